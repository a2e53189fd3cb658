<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeisme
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnAnnul As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents RbtnSismique As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Textags As System.Windows.Forms.TextBox
    Friend WithEvents Textagb As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RbtnNonSismique As System.Windows.Forms.RadioButton
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeisme))
        Me.BtnAnnul = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.RbtnSismique = New System.Windows.Forms.RadioButton
        Me.RbtnNonSismique = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Textags = New System.Windows.Forms.TextBox
        Me.Textagb = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BtnAnnul
        '
        Me.BtnAnnul.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnul.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAnnul.Location = New System.Drawing.Point(237, 173)
        Me.BtnAnnul.Name = "BtnAnnul"
        Me.BtnAnnul.Size = New System.Drawing.Size(147, 28)
        Me.BtnAnnul.TabIndex = 27
        Me.BtnAnnul.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(29, 174)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(146, 28)
        Me.BtnOK.TabIndex = 26
        Me.BtnOK.Text = "OK"
        '
        'RbtnSismique
        '
        Me.RbtnSismique.Enabled = False
        Me.RbtnSismique.Location = New System.Drawing.Point(24, 48)
        Me.RbtnSismique.Name = "RbtnSismique"
        Me.RbtnSismique.Size = New System.Drawing.Size(152, 16)
        Me.RbtnSismique.TabIndex = 29
        Me.RbtnSismique.Text = "Pieu en zone sismique"
        '
        'RbtnNonSismique
        '
        Me.RbtnNonSismique.Location = New System.Drawing.Point(24, 12)
        Me.RbtnNonSismique.Name = "RbtnNonSismique"
        Me.RbtnNonSismique.Size = New System.Drawing.Size(176, 16)
        Me.RbtnNonSismique.TabIndex = 30
        Me.RbtnNonSismique.Text = "Pieu en zone non sismique"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Symbol", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label4.Location = New System.Drawing.Point(42, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 27)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "g"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Symbol", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 28)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "g"
        '
        'Textags
        '
        Me.Textags.Enabled = False
        Me.Textags.Location = New System.Drawing.Point(248, 127)
        Me.Textags.Name = "Textags"
        Me.Textags.Size = New System.Drawing.Size(40, 20)
        Me.Textags.TabIndex = 34
        '
        'Textagb
        '
        Me.Textagb.Enabled = False
        Me.Textagb.Location = New System.Drawing.Point(248, 89)
        Me.Textagb.Name = "Textagb"
        Me.Textagb.Size = New System.Drawing.Size(40, 20)
        Me.Textagb.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(62, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 14)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "s (combinaison ELU accidentelle) :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(62, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 14)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "b (combinaison ELU accidentelle) :"
        '
        'frmSeisme
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(412, 214)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Textags)
        Me.Controls.Add(Me.Textagb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RbtnNonSismique)
        Me.Controls.Add(Me.RbtnSismique)
        Me.Controls.Add(Me.BtnAnnul)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSeisme"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Résistance au seisme"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
