<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcier
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextFe As System.Windows.Forms.TextBox
    Friend WithEvents TextGs As System.Windows.Forms.TextBox
    Friend WithEvents RbtnDiamCCTG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAnnul As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcier))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbtnDiamCCTG = New System.Windows.Forms.RadioButton
        Me.TextFe = New System.Windows.Forms.TextBox
        Me.TextGs = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextespMax = New System.Windows.Forms.TextBox
        Me.Textespmin = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.BtnAnnul = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.TextEs = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Caractéristiques des aciers :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(29, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Limite élastique de l'acier   fe (MPa) :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("GreekC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(334, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "g"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(348, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "s  (combinaison ELU fondamentale) :"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(212, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Dispositions constructives :"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(29, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(358, 22)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Crochets des cadres : angle de 135° avec retour de 10 diamètre"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(29, 151)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(409, 16)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Crochets des étriers et épingles : angle de 180° avec retour de 5 diamètre"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnDiamCCTG)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 194)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 61)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rayon du mandrin de cintrage :"
        '
        'RbtnDiamCCTG
        '
        Me.RbtnDiamCCTG.Location = New System.Drawing.Point(30, 31)
        Me.RbtnDiamCCTG.Name = "RbtnDiamCCTG"
        Me.RbtnDiamCCTG.Size = New System.Drawing.Size(168, 15)
        Me.RbtnDiamCCTG.TabIndex = 0
        Me.RbtnDiamCCTG.Text = "Diamètre suivant CCTG 65"
        '
        'TextFe
        '
        Me.TextFe.Location = New System.Drawing.Point(240, 43)
        Me.TextFe.Name = "TextFe"
        Me.TextFe.Size = New System.Drawing.Size(57, 20)
        Me.TextFe.TabIndex = 1
        '
        'TextGs
        '
        Me.TextGs.Location = New System.Drawing.Point(556, 43)
        Me.TextGs.Name = "TextGs"
        Me.TextGs.Size = New System.Drawing.Size(51, 20)
        Me.TextGs.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TextespMax)
        Me.GroupBox3.Controls.Add(Me.Textespmin)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(338, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(227, 86)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nombre maximum de barres longitudinales :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(180, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "(cm)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(181, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "(cm)"
        '
        'TextespMax
        '
        Me.TextespMax.Location = New System.Drawing.Point(112, 53)
        Me.TextespMax.Name = "TextespMax"
        Me.TextespMax.Size = New System.Drawing.Size(48, 20)
        Me.TextespMax.TabIndex = 3
        '
        'Textespmin
        '
        Me.Textespmin.Location = New System.Drawing.Point(112, 22)
        Me.Textespmin.Name = "Textespmin"
        Me.Textespmin.Size = New System.Drawing.Size(48, 20)
        Me.Textespmin.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Espace maximal :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Espace minimal :"
        '
        'BtnAnnul
        '
        Me.BtnAnnul.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnul.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAnnul.Location = New System.Drawing.Point(382, 309)
        Me.BtnAnnul.Name = "BtnAnnul"
        Me.BtnAnnul.Size = New System.Drawing.Size(128, 30)
        Me.BtnAnnul.TabIndex = 31
        Me.BtnAnnul.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(79, 309)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(128, 30)
        Me.BtnOK.TabIndex = 30
        Me.BtnOK.Text = "OK"
        '
        'TextEs
        '
        Me.TextEs.Location = New System.Drawing.Point(240, 73)
        Me.TextEs.Name = "TextEs"
        Me.TextEs.Size = New System.Drawing.Size(57, 20)
        Me.TextEs.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(36, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 15)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Module d'Young de l'acier  (MPa) :"
        '
        'frmAcier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.BtnAnnul
        Me.ClientSize = New System.Drawing.Size(635, 357)
        Me.Controls.Add(Me.TextEs)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BtnAnnul)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TextGs)
        Me.Controls.Add(Me.TextFe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAcier"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caractéristiques des aciers "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextEs As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextespMax As System.Windows.Forms.TextBox
    Friend WithEvents Textespmin As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
