<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSemelle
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextTY = New System.Windows.Forms.TextBox()
        Me.lblCaracteristique = New System.Windows.Forms.Label()
        Me.TextAlpha = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextDp = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextNf = New System.Windows.Forms.TextBox()
        Me.lblNbFiles = New System.Windows.Forms.Label()
        Me.TextL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtnEncastre = New System.Windows.Forms.RadioButton()
        Me.RbtnArticule = New System.Windows.Forms.RadioButton()
        Me.RbtnLibre = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnFilPlus = New System.Windows.Forms.Button()
        Me.BtnFilMoins = New System.Windows.Forms.Button()
        Me.TextNp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFiles = New System.Windows.Forms.Label()
        Me.TextY = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnPieuPlus = New System.Windows.Forms.Button()
        Me.BtnPieuMoins = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RbtnTeteEncastre = New System.Windows.Forms.RadioButton()
        Me.RbtnTeteArticule = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(486, 510)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 18
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 19
        Me.Cancel_Button.Text = "Annuler"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nombre de types de pieu différents :"
        '
        'TextTY
        '
        Me.TextTY.Location = New System.Drawing.Point(214, 61)
        Me.TextTY.Name = "TextTY"
        Me.TextTY.Size = New System.Drawing.Size(51, 20)
        Me.TextTY.TabIndex = 0
        '
        'lblCaracteristique
        '
        Me.lblCaracteristique.AutoSize = True
        Me.lblCaracteristique.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaracteristique.Location = New System.Drawing.Point(69, 98)
        Me.lblCaracteristique.Name = "lblCaracteristique"
        Me.lblCaracteristique.Size = New System.Drawing.Size(175, 13)
        Me.lblCaracteristique.TabIndex = 4
        Me.lblCaracteristique.Text = "Caractéristiques du pieu n°1 :"
        '
        'TextAlpha
        '
        Me.TextAlpha.Location = New System.Drawing.Point(214, 271)
        Me.TextAlpha.Name = "TextAlpha"
        Me.TextAlpha.Size = New System.Drawing.Size(51, 20)
        Me.TextAlpha.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(94, 274)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Inclinaison du pieu (°) :"
        '
        'TextDp
        '
        Me.TextDp.Location = New System.Drawing.Point(214, 135)
        Me.TextDp.Name = "TextDp"
        Me.TextDp.Size = New System.Drawing.Size(51, 20)
        Me.TextDp.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(92, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Diamètre du pieu (cm) :"
        '
        'TextNf
        '
        Me.TextNf.Location = New System.Drawing.Point(214, 347)
        Me.TextNf.Name = "TextNf"
        Me.TextNf.Size = New System.Drawing.Size(51, 20)
        Me.TextNf.TabIndex = 8
        '
        'lblNbFiles
        '
        Me.lblNbFiles.AutoSize = True
        Me.lblNbFiles.Location = New System.Drawing.Point(16, 350)
        Me.lblNbFiles.Name = "lblNbFiles"
        Me.lblNbFiles.Size = New System.Drawing.Size(192, 13)
        Me.lblNbFiles.TabIndex = 12
        Me.lblNbFiles.Text = "Nombre de files de pieux du type n° 1 : "
        '
        'TextL
        '
        Me.TextL.Location = New System.Drawing.Point(214, 309)
        Me.TextL.Name = "TextL"
        Me.TextL.Size = New System.Drawing.Size(51, 20)
        Me.TextL.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(95, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Longueur du pieu (m) :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnEncastre)
        Me.GroupBox1.Controls.Add(Me.RbtnArticule)
        Me.GroupBox1.Controls.Add(Me.RbtnLibre)
        Me.GroupBox1.Location = New System.Drawing.Point(108, 168)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 90)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Condition en pied du pieu :"
        '
        'RbtnEncastre
        '
        Me.RbtnEncastre.AutoSize = True
        Me.RbtnEncastre.Location = New System.Drawing.Point(10, 65)
        Me.RbtnEncastre.Name = "RbtnEncastre"
        Me.RbtnEncastre.Size = New System.Drawing.Size(90, 17)
        Me.RbtnEncastre.TabIndex = 5
        Me.RbtnEncastre.TabStop = True
        Me.RbtnEncastre.Text = "Pieu encastré"
        Me.RbtnEncastre.UseVisualStyleBackColor = True
        '
        'RbtnArticule
        '
        Me.RbtnArticule.AutoSize = True
        Me.RbtnArticule.Location = New System.Drawing.Point(10, 42)
        Me.RbtnArticule.Name = "RbtnArticule"
        Me.RbtnArticule.Size = New System.Drawing.Size(83, 17)
        Me.RbtnArticule.TabIndex = 4
        Me.RbtnArticule.TabStop = True
        Me.RbtnArticule.Text = "Pieu articulé"
        Me.RbtnArticule.UseVisualStyleBackColor = True
        '
        'RbtnLibre
        '
        Me.RbtnLibre.AutoSize = True
        Me.RbtnLibre.Location = New System.Drawing.Point(10, 19)
        Me.RbtnLibre.Name = "RbtnLibre"
        Me.RbtnLibre.Size = New System.Drawing.Size(68, 17)
        Me.RbtnLibre.TabIndex = 3
        Me.RbtnLibre.TabStop = True
        Me.RbtnLibre.Text = "Pieu libre"
        Me.RbtnLibre.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnFilPlus)
        Me.GroupBox2.Controls.Add(Me.BtnFilMoins)
        Me.GroupBox2.Controls.Add(Me.TextNp)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lblFiles)
        Me.GroupBox2.Controls.Add(Me.TextY)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 168)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Caractéristiques de la file de pieux :"
        '
        'BtnFilPlus
        '
        Me.BtnFilPlus.Image = My.Resources.ARW02RT
        Me.BtnFilPlus.Location = New System.Drawing.Point(131, 122)
        Me.BtnFilPlus.Name = "BtnFilPlus"
        Me.BtnFilPlus.Size = New System.Drawing.Size(54, 29)
        Me.BtnFilPlus.TabIndex = 14
        Me.BtnFilPlus.UseVisualStyleBackColor = True
        '
        'BtnFilMoins
        '
        Me.BtnFilMoins.Image = My.Resources.ARW02LT
        Me.BtnFilMoins.Location = New System.Drawing.Point(56, 122)
        Me.BtnFilMoins.Name = "BtnFilMoins"
        Me.BtnFilMoins.Size = New System.Drawing.Size(54, 29)
        Me.BtnFilMoins.TabIndex = 13
        Me.BtnFilMoins.UseVisualStyleBackColor = True
        '
        'TextNp
        '
        Me.TextNp.Location = New System.Drawing.Point(137, 50)
        Me.TextNp.Name = "TextNp"
        Me.TextNp.Size = New System.Drawing.Size(51, 20)
        Me.TextNp.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Nombre de pieux :"
        '
        'lblFiles
        '
        Me.lblFiles.AutoSize = True
        Me.lblFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiles.Location = New System.Drawing.Point(38, 25)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(51, 13)
        Me.lblFiles.TabIndex = 23
        Me.lblFiles.Text = "File n° 1 :"
        '
        'TextY
        '
        Me.TextY.Location = New System.Drawing.Point(137, 85)
        Me.TextY.Name = "TextY"
        Me.TextY.Size = New System.Drawing.Size(51, 20)
        Me.TextY.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Abscisse de la file :"
        '
        'BtnPieuPlus
        '
        Me.BtnPieuPlus.Image = My.Resources.ARW02RT
        Me.BtnPieuPlus.Location = New System.Drawing.Point(486, 426)
        Me.BtnPieuPlus.Name = "BtnPieuPlus"
        Me.BtnPieuPlus.Size = New System.Drawing.Size(127, 29)
        Me.BtnPieuPlus.TabIndex = 16
        Me.BtnPieuPlus.UseVisualStyleBackColor = True
        '
        'BtnPieuMoins
        '
        Me.BtnPieuMoins.Image = My.Resources.ARW02LT
        Me.BtnPieuMoins.Location = New System.Drawing.Point(293, 426)
        Me.BtnPieuMoins.Name = "BtnPieuMoins"
        Me.BtnPieuMoins.Size = New System.Drawing.Size(127, 29)
        Me.BtnPieuMoins.TabIndex = 15
        Me.BtnPieuMoins.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.desspieu1
        Me.PictureBox1.Location = New System.Drawing.Point(280, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(352, 383)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'RbtnTeteEncastre
        '
        Me.RbtnTeteEncastre.AutoSize = True
        Me.RbtnTeteEncastre.Location = New System.Drawing.Point(34, 12)
        Me.RbtnTeteEncastre.Name = "RbtnTeteEncastre"
        Me.RbtnTeteEncastre.Size = New System.Drawing.Size(166, 17)
        Me.RbtnTeteEncastre.TabIndex = 18
        Me.RbtnTeteEncastre.TabStop = True
        Me.RbtnTeteEncastre.Text = "Pieux encastrés sur la semelle"
        Me.RbtnTeteEncastre.UseVisualStyleBackColor = True
        '
        'RbtnTeteArticule
        '
        Me.RbtnTeteArticule.AutoSize = True
        Me.RbtnTeteArticule.Location = New System.Drawing.Point(34, 35)
        Me.RbtnTeteArticule.Name = "RbtnTeteArticule"
        Me.RbtnTeteArticule.Size = New System.Drawing.Size(159, 17)
        Me.RbtnTeteArticule.TabIndex = 19
        Me.RbtnTeteArticule.TabStop = True
        Me.RbtnTeteArticule.Text = "Pieux articulés sur la semelle"
        Me.RbtnTeteArticule.UseVisualStyleBackColor = True
        '
        'frmSemelle
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(644, 551)
        Me.Controls.Add(Me.RbtnTeteArticule)
        Me.Controls.Add(Me.RbtnTeteEncastre)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnPieuPlus)
        Me.Controls.Add(Me.BtnPieuMoins)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextNf)
        Me.Controls.Add(Me.lblNbFiles)
        Me.Controls.Add(Me.TextL)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextAlpha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextDp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCaracteristique)
        Me.Controls.Add(Me.TextTY)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSemelle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caractéristiques géométriques des pieux de fondation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextTY As System.Windows.Forms.TextBox
    Friend WithEvents lblCaracteristique As System.Windows.Forms.Label
    Friend WithEvents TextAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextDp As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextNf As System.Windows.Forms.TextBox
    Friend WithEvents lblNbFiles As System.Windows.Forms.Label
    Friend WithEvents TextL As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnEncastre As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnArticule As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnLibre As System.Windows.Forms.RadioButton
    Friend WithEvents BtnPieuMoins As System.Windows.Forms.Button
    Friend WithEvents BtnPieuPlus As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextNp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents TextY As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnFilPlus As System.Windows.Forms.Button
    Friend WithEvents BtnFilMoins As System.Windows.Forms.Button
    Friend WithEvents RbtnTeteEncastre As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnTeteArticule As System.Windows.Forms.RadioButton

End Class
