<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeton
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBeton))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextEnr = New System.Windows.Forms.TextBox
        Me.RbtnAutre = New System.Windows.Forms.RadioButton
        Me.Rbtn4cm = New System.Windows.Forms.RadioButton
        Me.Rbtn7cm = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RbtnTresprej = New System.Windows.Forms.RadioButton
        Me.RbtnPrej = New System.Windows.Forms.RadioButton
        Me.RbtnPeuprej = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextFc = New System.Windows.Forms.TextBox
        Me.TextCg = New System.Windows.Forms.TextBox
        Me.TextGb = New System.Windows.Forms.TextBox
        Me.BtnAnnul = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextEd = New System.Windows.Forms.TextBox
        Me.TextEi = New System.Windows.Forms.TextBox
        Me.TextEdBAEL = New System.Windows.Forms.TextBox
        Me.TextEiBAEL = New System.Windows.Forms.TextBox
        Me.RbtnYoung = New System.Windows.Forms.RadioButton
        Me.RbtnYoungBAEL = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(241, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Contrainte caractéristique à 28 jour  (MPa) :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(403, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Plus grande dimension du granulat utilisé dans la confection du béton Cg (cm) :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 236)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "µ=0.4   coefficient de frottement acier sur béton"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextEnr)
        Me.GroupBox1.Controls.Add(Me.RbtnAutre)
        Me.GroupBox1.Controls.Add(Me.Rbtn4cm)
        Me.GroupBox1.Controls.Add(Me.Rbtn7cm)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 262)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(271, 129)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enrobage des aciers  (CCTG 62 art. C.5.4,4) :"
        '
        'TextEnr
        '
        Me.TextEnr.Location = New System.Drawing.Point(161, 98)
        Me.TextEnr.Name = "TextEnr"
        Me.TextEnr.Size = New System.Drawing.Size(58, 20)
        Me.TextEnr.TabIndex = 3
        '
        'RbtnAutre
        '
        Me.RbtnAutre.Location = New System.Drawing.Point(15, 98)
        Me.RbtnAutre.Name = "RbtnAutre"
        Me.RbtnAutre.Size = New System.Drawing.Size(138, 23)
        Me.RbtnAutre.TabIndex = 2
        Me.RbtnAutre.Text = "Autre - valeur en cm :"
        '
        'Rbtn4cm
        '
        Me.Rbtn4cm.Location = New System.Drawing.Point(15, 61)
        Me.Rbtn4cm.Name = "Rbtn4cm"
        Me.Rbtn4cm.Size = New System.Drawing.Size(241, 30)
        Me.Rbtn4cm.TabIndex = 1
        Me.Rbtn4cm.Text = "4 cm - Pieux exécutés avec tube ou chemise"
        '
        'Rbtn7cm
        '
        Me.Rbtn7cm.Location = New System.Drawing.Point(15, 23)
        Me.Rbtn7cm.Name = "Rbtn7cm"
        Me.Rbtn7cm.Size = New System.Drawing.Size(226, 30)
        Me.Rbtn7cm.TabIndex = 0
        Me.Rbtn7cm.Text = "7 cm - Pieux exécutés sans tube, barrettes"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtnTresprej)
        Me.GroupBox2.Controls.Add(Me.RbtnPrej)
        Me.GroupBox2.Controls.Add(Me.RbtnPeuprej)
        Me.GroupBox2.Location = New System.Drawing.Point(303, 262)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(197, 129)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fissuration :"
        '
        'RbtnTresprej
        '
        Me.RbtnTresprej.Location = New System.Drawing.Point(15, 95)
        Me.RbtnTresprej.Name = "RbtnTresprej"
        Me.RbtnTresprej.Size = New System.Drawing.Size(138, 23)
        Me.RbtnTresprej.TabIndex = 2
        Me.RbtnTresprej.Text = "Trés préjudiciable"
        '
        'RbtnPrej
        '
        Me.RbtnPrej.Location = New System.Drawing.Point(15, 68)
        Me.RbtnPrej.Name = "RbtnPrej"
        Me.RbtnPrej.Size = New System.Drawing.Size(117, 16)
        Me.RbtnPrej.TabIndex = 1
        Me.RbtnPrej.Text = "Préjudiciable"
        '
        'RbtnPeuprej
        '
        Me.RbtnPeuprej.Location = New System.Drawing.Point(15, 31)
        Me.RbtnPeuprej.Name = "RbtnPeuprej"
        Me.RbtnPeuprej.Size = New System.Drawing.Size(117, 15)
        Me.RbtnPeuprej.TabIndex = 0
        Me.RbtnPeuprej.Text = "Peu préjudiciable"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(27, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "b  (combinaison ELU fondamentale) :"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("GreekC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 23)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "g"
        '
        'TextFc
        '
        Me.TextFc.Location = New System.Drawing.Point(253, 9)
        Me.TextFc.Name = "TextFc"
        Me.TextFc.Size = New System.Drawing.Size(66, 20)
        Me.TextFc.TabIndex = 0
        '
        'TextCg
        '
        Me.TextCg.Enabled = False
        Me.TextCg.Location = New System.Drawing.Point(405, 66)
        Me.TextCg.Name = "TextCg"
        Me.TextCg.Size = New System.Drawing.Size(65, 20)
        Me.TextCg.TabIndex = 2
        '
        'TextGb
        '
        Me.TextGb.Location = New System.Drawing.Point(253, 39)
        Me.TextGb.Name = "TextGb"
        Me.TextGb.Size = New System.Drawing.Size(66, 20)
        Me.TextGb.TabIndex = 1
        '
        'BtnAnnul
        '
        Me.BtnAnnul.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnul.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAnnul.Location = New System.Drawing.Point(328, 410)
        Me.BtnAnnul.Name = "BtnAnnul"
        Me.BtnAnnul.Size = New System.Drawing.Size(161, 30)
        Me.BtnAnnul.TabIndex = 29
        Me.BtnAnnul.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(68, 410)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(161, 30)
        Me.BtnOK.TabIndex = 28
        Me.BtnOK.Text = "OK"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TextEd)
        Me.GroupBox3.Controls.Add(Me.TextEi)
        Me.GroupBox3.Controls.Add(Me.TextEdBAEL)
        Me.GroupBox3.Controls.Add(Me.TextEiBAEL)
        Me.GroupBox3.Controls.Add(Me.RbtnYoung)
        Me.GroupBox3.Controls.Add(Me.RbtnYoungBAEL)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(491, 131)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Module d'Young du béton (MPa) :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(278, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Module différé"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(278, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Module différé"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Module instantané"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Module instantané"
        '
        'TextEd
        '
        Me.TextEd.Location = New System.Drawing.Point(358, 96)
        Me.TextEd.Name = "TextEd"
        Me.TextEd.Size = New System.Drawing.Size(100, 20)
        Me.TextEd.TabIndex = 5
        '
        'TextEi
        '
        Me.TextEi.Location = New System.Drawing.Point(130, 96)
        Me.TextEi.Name = "TextEi"
        Me.TextEi.Size = New System.Drawing.Size(100, 20)
        Me.TextEi.TabIndex = 4
        '
        'TextEdBAEL
        '
        Me.TextEdBAEL.Location = New System.Drawing.Point(358, 42)
        Me.TextEdBAEL.Name = "TextEdBAEL"
        Me.TextEdBAEL.Size = New System.Drawing.Size(100, 20)
        Me.TextEdBAEL.TabIndex = 3
        '
        'TextEiBAEL
        '
        Me.TextEiBAEL.Location = New System.Drawing.Point(130, 42)
        Me.TextEiBAEL.Name = "TextEiBAEL"
        Me.TextEiBAEL.Size = New System.Drawing.Size(100, 20)
        Me.TextEiBAEL.TabIndex = 2
        '
        'RbtnYoung
        '
        Me.RbtnYoung.AutoSize = True
        Me.RbtnYoung.Location = New System.Drawing.Point(15, 73)
        Me.RbtnYoung.Name = "RbtnYoung"
        Me.RbtnYoung.Size = New System.Drawing.Size(183, 17)
        Me.RbtnYoung.TabIndex = 1
        Me.RbtnYoung.TabStop = True
        Me.RbtnYoung.Text = "Modules renseignés directement :"
        Me.RbtnYoung.UseVisualStyleBackColor = True
        '
        'RbtnYoungBAEL
        '
        Me.RbtnYoungBAEL.AutoSize = True
        Me.RbtnYoungBAEL.Location = New System.Drawing.Point(15, 19)
        Me.RbtnYoungBAEL.Name = "RbtnYoungBAEL"
        Me.RbtnYoungBAEL.Size = New System.Drawing.Size(238, 17)
        Me.RbtnYoungBAEL.TabIndex = 0
        Me.RbtnYoungBAEL.TabStop = True
        Me.RbtnYoungBAEL.Text = "Modules établis suivant les formules du BAEL"
        Me.RbtnYoungBAEL.UseVisualStyleBackColor = True
        '
        'frmBeton
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(513, 454)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnAnnul)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TextGb)
        Me.Controls.Add(Me.TextCg)
        Me.Controls.Add(Me.TextFc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBeton"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caractéristique du béton"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextFc As System.Windows.Forms.TextBox
    Friend WithEvents TextCg As System.Windows.Forms.TextBox
    Friend WithEvents TextGb As System.Windows.Forms.TextBox
    Friend WithEvents TextEnr As System.Windows.Forms.TextBox
    Friend WithEvents RbtnAutre As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn4cm As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn7cm As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnTresprej As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnPrej As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnPeuprej As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAnnul As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnYoung As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnYoungBAEL As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextEd As System.Windows.Forms.TextBox
    Friend WithEvents TextEi As System.Windows.Forms.TextBox
    Friend WithEvents TextEdBAEL As System.Windows.Forms.TextBox
    Friend WithEvents TextEiBAEL As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
