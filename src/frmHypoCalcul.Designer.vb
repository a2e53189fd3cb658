<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHypoCalcul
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnAnnuler = New System.Windows.Forms.Button
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.TextPrecision = New System.Windows.Forms.TextBox
        Me.RbtnPrecisionAutre = New System.Windows.Forms.RadioButton
        Me.RbtnPrecisionStandard = New System.Windows.Forms.RadioButton
        Me.GB2 = New System.Windows.Forms.GroupBox
        Me.RbtnModulIdent = New System.Windows.Forms.RadioButton
        Me.RbtnModulOkFond = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GB1.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.Location = New System.Drawing.Point(422, 301)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 0
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(503, 301)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnuler.TabIndex = 1
        Me.BtnAnnuler.Text = "Annuler"
        Me.BtnAnnuler.UseVisualStyleBackColor = True
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.TextPrecision)
        Me.GB1.Controls.Add(Me.RbtnPrecisionAutre)
        Me.GB1.Controls.Add(Me.RbtnPrecisionStandard)
        Me.GB1.Location = New System.Drawing.Point(12, 12)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(566, 82)
        Me.GB1.TabIndex = 2
        Me.GB1.TabStop = False
        Me.GB1.Text = "Nombre de points de calcul du torseur des forces et déformations par couches de s" & _
            "ols :"
        '
        'TextPrecision
        '
        Me.TextPrecision.Location = New System.Drawing.Point(382, 47)
        Me.TextPrecision.Name = "TextPrecision"
        Me.TextPrecision.Size = New System.Drawing.Size(46, 20)
        Me.TextPrecision.TabIndex = 2
        '
        'RbtnPrecisionAutre
        '
        Me.RbtnPrecisionAutre.AutoSize = True
        Me.RbtnPrecisionAutre.Location = New System.Drawing.Point(6, 48)
        Me.RbtnPrecisionAutre.Name = "RbtnPrecisionAutre"
        Me.RbtnPrecisionAutre.Size = New System.Drawing.Size(370, 17)
        Me.RbtnPrecisionAutre.TabIndex = 1
        Me.RbtnPrecisionAutre.TabStop = True
        Me.RbtnPrecisionAutre.Text = "Précisions de calcul différente. Nombre de points de calcul par couche = "
        Me.RbtnPrecisionAutre.UseVisualStyleBackColor = True
        '
        'RbtnPrecisionStandard
        '
        Me.RbtnPrecisionStandard.AutoSize = True
        Me.RbtnPrecisionStandard.Location = New System.Drawing.Point(6, 17)
        Me.RbtnPrecisionStandard.Name = "RbtnPrecisionStandard"
        Me.RbtnPrecisionStandard.Size = New System.Drawing.Size(303, 17)
        Me.RbtnPrecisionStandard.TabIndex = 0
        Me.RbtnPrecisionStandard.TabStop = True
        Me.RbtnPrecisionStandard.Text = "Précision de calcul standard : 10 points par couches de sol"
        Me.RbtnPrecisionStandard.UseVisualStyleBackColor = True
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.RbtnModulIdent)
        Me.GB2.Controls.Add(Me.RbtnModulOkFond)
        Me.GB2.Location = New System.Drawing.Point(12, 109)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(566, 82)
        Me.GB2.TabIndex = 3
        Me.GB2.TabStop = False
        Me.GB2.Text = "Conformité aux prescriptions du CCTG 62 :"
        '
        'RbtnModulIdent
        '
        Me.RbtnModulIdent.AutoSize = True
        Me.RbtnModulIdent.Location = New System.Drawing.Point(6, 48)
        Me.RbtnModulIdent.Name = "RbtnModulIdent"
        Me.RbtnModulIdent.Size = New System.Drawing.Size(413, 17)
        Me.RbtnModulIdent.TabIndex = 1
        Me.RbtnModulIdent.TabStop = True
        Me.RbtnModulIdent.Text = "Module de réaction sous efforts soutenus identique à celui sous efforts instantan" & _
            "és"
        Me.RbtnModulIdent.UseVisualStyleBackColor = True
        '
        'RbtnModulOkFond
        '
        Me.RbtnModulOkFond.AutoSize = True
        Me.RbtnModulOkFond.Location = New System.Drawing.Point(6, 17)
        Me.RbtnModulOkFond.Name = "RbtnModulOkFond"
        Me.RbtnModulOkFond.Size = New System.Drawing.Size(513, 17)
        Me.RbtnModulOkFond.TabIndex = 0
        Me.RbtnModulOkFond.TabStop = True
        Me.RbtnModulOkFond.Text = "Module de réaction sous efforts soutenus moitié de celui sous efforts instantanés " & _
            "(prescription CCTG 62)"
        Me.RbtnModulOkFond.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 213)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 82)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lois d'interaction sol-pieu:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(6, 48)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(506, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "Loi élasto-plastique à une pente (cf figure du commentaire de l'article 3.1 de l'" & _
            "annexe C.5 du CCTG 62)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 17)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(254, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Loi uniquement élastique sans palier de plasticité"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'frmHypoCalcul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(590, 336)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.MaximizeBox = False
        Me.Name = "frmHypoCalcul"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hypothèses de calcul"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.GB2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnPrecisionAutre As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnPrecisionStandard As System.Windows.Forms.RadioButton
    Friend WithEvents TextPrecision As System.Windows.Forms.TextBox
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnModulIdent As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnModulOkFond As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
