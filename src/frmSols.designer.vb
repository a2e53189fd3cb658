<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSols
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
        Me.TextEp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTypePieu = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextK = New System.Windows.Forms.TextBox()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextPf = New System.Windows.Forms.TextBox()
        Me.BtnPlusCouche = New System.Windows.Forms.Button()
        Me.BtnMoinsCouche = New System.Windows.Forms.Button()
        Me.TextNsol = New System.Windows.Forms.TextBox()
        Me.BtnPieuPlus = New System.Windows.Forms.Button()
        Me.BtnPieuMoins = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CBoxPression = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GB1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 305)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Annuler"
        '
        'TextEp
        '
        Me.TextEp.Location = New System.Drawing.Point(251, 27)
        Me.TextEp.Name = "TextEp"
        Me.TextEp.Size = New System.Drawing.Size(49, 20)
        Me.TextEp.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "K module instantané de réaction de la couche :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(90, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Epaisseur de la couche de sol :"
        '
        'lblTypePieu
        '
        Me.lblTypePieu.AutoSize = True
        Me.lblTypePieu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypePieu.Location = New System.Drawing.Point(12, 12)
        Me.lblTypePieu.Name = "lblTypePieu"
        Me.lblTypePieu.Size = New System.Drawing.Size(353, 13)
        Me.lblTypePieu.TabIndex = 9
        Me.lblTypePieu.Text = "Caractéristiques des couches de sol pour le pieu de type n° :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(96, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Nombres de couches de sols :"
        '
        'TextK
        '
        Me.TextK.Location = New System.Drawing.Point(251, 61)
        Me.TextK.Name = "TextK"
        Me.TextK.Size = New System.Drawing.Size(49, 20)
        Me.TextK.TabIndex = 3
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.Label4)
        Me.GB1.Controls.Add(Me.Label3)
        Me.GB1.Controls.Add(Me.Label2)
        Me.GB1.Controls.Add(Me.Label1)
        Me.GB1.Controls.Add(Me.TextPf)
        Me.GB1.Controls.Add(Me.BtnPlusCouche)
        Me.GB1.Controls.Add(Me.BtnMoinsCouche)
        Me.GB1.Controls.Add(Me.Label6)
        Me.GB1.Controls.Add(Me.TextEp)
        Me.GB1.Controls.Add(Me.Label5)
        Me.GB1.Controls.Add(Me.TextK)
        Me.GB1.Location = New System.Drawing.Point(15, 94)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(364, 160)
        Me.GB1.TabIndex = 1
        Me.GB1.TabStop = False
        Me.GB1.Text = "Couche de sol n° 1 :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Pression de fluage totale de la couche :"
        '
        'TextPf
        '
        Me.TextPf.Enabled = False
        Me.TextPf.Location = New System.Drawing.Point(251, 95)
        Me.TextPf.Name = "TextPf"
        Me.TextPf.Size = New System.Drawing.Size(49, 20)
        Me.TextPf.TabIndex = 12
        '
        'BtnPlusCouche
        '
        Me.BtnPlusCouche.Image = Global.Pieux.My.Resources.Resources.ARW02RT
        Me.BtnPlusCouche.Location = New System.Drawing.Point(182, 127)
        Me.BtnPlusCouche.Name = "BtnPlusCouche"
        Me.BtnPlusCouche.Size = New System.Drawing.Size(76, 22)
        Me.BtnPlusCouche.TabIndex = 5
        Me.BtnPlusCouche.UseVisualStyleBackColor = True
        '
        'BtnMoinsCouche
        '
        Me.BtnMoinsCouche.Image = Global.Pieux.My.Resources.Resources.ARW02LT
        Me.BtnMoinsCouche.Location = New System.Drawing.Point(100, 127)
        Me.BtnMoinsCouche.Name = "BtnMoinsCouche"
        Me.BtnMoinsCouche.Size = New System.Drawing.Size(76, 22)
        Me.BtnMoinsCouche.TabIndex = 4
        Me.BtnMoinsCouche.UseVisualStyleBackColor = True
        '
        'TextNsol
        '
        Me.TextNsol.Location = New System.Drawing.Point(262, 52)
        Me.TextNsol.Name = "TextNsol"
        Me.TextNsol.Size = New System.Drawing.Size(41, 20)
        Me.TextNsol.TabIndex = 0
        '
        'BtnPieuPlus
        '
        Me.BtnPieuPlus.Image = Global.Pieux.My.Resources.Resources.ARW02RT
        Me.BtnPieuPlus.Location = New System.Drawing.Point(197, 270)
        Me.BtnPieuPlus.Name = "BtnPieuPlus"
        Me.BtnPieuPlus.Size = New System.Drawing.Size(76, 22)
        Me.BtnPieuPlus.TabIndex = 7
        Me.BtnPieuPlus.UseVisualStyleBackColor = True
        '
        'BtnPieuMoins
        '
        Me.BtnPieuMoins.Image = Global.Pieux.My.Resources.Resources.ARW02LT
        Me.BtnPieuMoins.Location = New System.Drawing.Point(115, 270)
        Me.BtnPieuMoins.Name = "BtnPieuMoins"
        Me.BtnPieuMoins.Size = New System.Drawing.Size(76, 22)
        Me.BtnPieuMoins.TabIndex = 6
        Me.BtnPieuMoins.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Pieux.My.Resources.Resources.desspieu2
        Me.PictureBox1.Location = New System.Drawing.Point(400, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(249, 322)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'CBoxPression
        '
        Me.CBoxPression.FormattingEnabled = True
        Me.CBoxPression.Location = New System.Drawing.Point(167, 308)
        Me.CBoxPression.Name = "CBoxPression"
        Me.CBoxPression.Size = New System.Drawing.Size(212, 21)
        Me.CBoxPression.TabIndex = 10
        Me.CBoxPression.Text = "Les unités de pression sont en MPa"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(315, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "(m)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(315, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "(MPa)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(315, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "(MPa)"
        '
        'frmSols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 346)
        Me.Controls.Add(Me.CBoxPression)
        Me.Controls.Add(Me.BtnPieuPlus)
        Me.Controls.Add(Me.BtnPieuMoins)
        Me.Controls.Add(Me.TextNsol)
        Me.Controls.Add(Me.GB1)
        Me.Controls.Add(Me.lblTypePieu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSols"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caractéristiques des couches de terrain sous la fondation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextEp As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTypePieu As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextK As System.Windows.Forms.TextBox
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextNsol As System.Windows.Forms.TextBox
    Friend WithEvents BtnPlusCouche As System.Windows.Forms.Button
    Friend WithEvents BtnMoinsCouche As System.Windows.Forms.Button
    Friend WithEvents BtnPieuPlus As System.Windows.Forms.Button
    Friend WithEvents BtnPieuMoins As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextPf As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBoxPression As System.Windows.Forms.ComboBox

End Class
