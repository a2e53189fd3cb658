<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTirant
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelNbTirant = New System.Windows.Forms.Label()
        Me.TextNbTirant = New System.Windows.Forms.TextBox()
        Me.LabelYtirant = New System.Windows.Forms.Label()
        Me.TextYtirant = New System.Windows.Forms.TextBox()
        Me.LabelMuTirant = New System.Windows.Forms.Label()
        Me.TextMuTirant = New System.Windows.Forms.TextBox()
        Me.LabelAlphaTirant = New System.Windows.Forms.Label()
        Me.TextAlphaTirant = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelNbTirant
        '
        Me.LabelNbTirant.Location = New System.Drawing.Point(12, 18)
        Me.LabelNbTirant.Name = "LabelNbTirant"
        Me.LabelNbTirant.Size = New System.Drawing.Size(300, 14)
        Me.LabelNbTirant.Text = "Nombre de tirants :"
        '
        'TextNbTirant
        '
        Me.TextNbTirant.Location = New System.Drawing.Point(318, 15)
        Me.TextNbTirant.Name = "TextNbTirant"
        Me.TextNbTirant.Size = New System.Drawing.Size(70, 20)
        Me.TextNbTirant.TabIndex = 0
        '
        'LabelYtirant
        '
        Me.LabelYtirant.Location = New System.Drawing.Point(12, 50)
        Me.LabelYtirant.Name = "LabelYtirant"
        Me.LabelYtirant.Size = New System.Drawing.Size(300, 14)
        Me.LabelYtirant.Text = "Position du tirant suivant l'axe de la semelle (m) :"
        '
        'TextYtirant
        '
        Me.TextYtirant.Location = New System.Drawing.Point(318, 47)
        Me.TextYtirant.Name = "TextYtirant"
        Me.TextYtirant.Size = New System.Drawing.Size(70, 20)
        Me.TextYtirant.TabIndex = 1
        '
        'LabelMuTirant
        '
        Me.LabelMuTirant.Location = New System.Drawing.Point(12, 82)
        Me.LabelMuTirant.Name = "LabelMuTirant"
        Me.LabelMuTirant.Size = New System.Drawing.Size(300, 14)
        Me.LabelMuTirant.Text = "Raideur du tirant (KN/m) :"
        '
        'TextMuTirant
        '
        Me.TextMuTirant.Location = New System.Drawing.Point(318, 79)
        Me.TextMuTirant.Name = "TextMuTirant"
        Me.TextMuTirant.Size = New System.Drawing.Size(70, 20)
        Me.TextMuTirant.TabIndex = 2
        '
        'LabelAlphaTirant
        '
        Me.LabelAlphaTirant.Location = New System.Drawing.Point(12, 114)
        Me.LabelAlphaTirant.Name = "LabelAlphaTirant"
        Me.LabelAlphaTirant.Size = New System.Drawing.Size(300, 14)
        Me.LabelAlphaTirant.Text = "Inclinaison du tirant (°) :"
        '
        'TextAlphaTirant
        '
        Me.TextAlphaTirant.Location = New System.Drawing.Point(318, 111)
        Me.TextAlphaTirant.Name = "TextAlphaTirant"
        Me.TextAlphaTirant.Size = New System.Drawing.Size(70, 20)
        Me.TextAlphaTirant.TabIndex = 3
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(232, 150)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "OK"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(313, 150)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnuler.TabIndex = 5
        Me.BtnAnnuler.Text = "Annuler"
        '
        'frmTirant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(400, 185)
        Me.Controls.Add(Me.LabelNbTirant)
        Me.Controls.Add(Me.TextNbTirant)
        Me.Controls.Add(Me.LabelYtirant)
        Me.Controls.Add(Me.TextYtirant)
        Me.Controls.Add(Me.LabelMuTirant)
        Me.Controls.Add(Me.TextMuTirant)
        Me.Controls.Add(Me.LabelAlphaTirant)
        Me.Controls.Add(Me.TextAlphaTirant)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTirant"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tirants"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelNbTirant As System.Windows.Forms.Label
    Friend WithEvents TextNbTirant As System.Windows.Forms.TextBox
    Friend WithEvents LabelYtirant As System.Windows.Forms.Label
    Friend WithEvents TextYtirant As System.Windows.Forms.TextBox
    Friend WithEvents LabelMuTirant As System.Windows.Forms.Label
    Friend WithEvents TextMuTirant As System.Windows.Forms.TextBox
    Friend WithEvents LabelAlphaTirant As System.Windows.Forms.Label
    Friend WithEvents TextAlphaTirant As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
End Class
