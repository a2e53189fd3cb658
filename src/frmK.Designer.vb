<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmK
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
        Me.Textalfa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextE = New System.Windows.Forms.TextBox()
        Me.TextR = New System.Windows.Forms.TextBox()
        Me.Textmu = New System.Windows.Forms.TextBox()
        Me.BtnCalcul = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblK = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Textalfa
        '
        Me.Textalfa.Location = New System.Drawing.Point(307, 23)
        Me.Textalfa.Name = "Textalfa"
        Me.Textalfa.Size = New System.Drawing.Size(100, 20)
        Me.Textalfa.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Module pressiométrique moyen de la couche E (MPa) :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Coefficient de Poisson (0,33 en général) :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(202, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Rayon du pieu (m) :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(265, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Coefficient rhéologique dépendant de la nature du sol :"
        '
        'TextE
        '
        Me.TextE.Location = New System.Drawing.Point(307, 109)
        Me.TextE.Name = "TextE"
        Me.TextE.Size = New System.Drawing.Size(100, 20)
        Me.TextE.TabIndex = 2
        '
        'TextR
        '
        Me.TextR.Location = New System.Drawing.Point(307, 66)
        Me.TextR.Name = "TextR"
        Me.TextR.Size = New System.Drawing.Size(100, 20)
        Me.TextR.TabIndex = 1
        '
        'Textmu
        '
        Me.Textmu.Location = New System.Drawing.Point(307, 152)
        Me.Textmu.Name = "Textmu"
        Me.Textmu.Size = New System.Drawing.Size(100, 20)
        Me.Textmu.TabIndex = 3
        '
        'BtnCalcul
        '
        Me.BtnCalcul.Location = New System.Drawing.Point(191, 185)
        Me.BtnCalcul.Name = "BtnCalcul"
        Me.BtnCalcul.Size = New System.Drawing.Size(75, 23)
        Me.BtnCalcul.TabIndex = 4
        Me.BtnCalcul.Text = "Calcul"
        Me.BtnCalcul.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 221)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(290, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Le module instantané de réaction du sol  est calculé égal à :"
        '
        'lblK
        '
        Me.lblK.AutoSize = True
        Me.lblK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.Location = New System.Drawing.Point(345, 216)
        Me.lblK.Name = "lblK"
        Me.lblK.Size = New System.Drawing.Size(51, 22)
        Me.lblK.TabIndex = 10
        Me.lblK.Text = "22,60"
        Me.lblK.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(410, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "(MPa)"
        '
        'frmK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 252)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnCalcul)
        Me.Controls.Add(Me.Textmu)
        Me.Controls.Add(Me.TextR)
        Me.Controls.Add(Me.TextE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Textalfa)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmK"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcul du module de réaction K"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Textalfa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextE As System.Windows.Forms.TextBox
    Friend WithEvents TextR As System.Windows.Forms.TextBox
    Friend WithEvents Textmu As System.Windows.Forms.TextBox
    Friend WithEvents BtnCalcul As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblK As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
