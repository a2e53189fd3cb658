<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCharges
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCharges))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TextN1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextT1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextM1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextM2 = New System.Windows.Forms.TextBox
        Me.TextT2 = New System.Windows.Forms.TextBox
        Me.TextN2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.CBoxUnite = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbtnELS = New System.Windows.Forms.RadioButton
        Me.RbtnELUs = New System.Windows.Forms.RadioButton
        Me.RbtnELUa = New System.Windows.Forms.RadioButton
        Me.RbtnELUfond = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(366, 496)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annuler"
        '
        'TextN1
        '
        Me.TextN1.Location = New System.Drawing.Point(119, 79)
        Me.TextN1.Name = "TextN1"
        Me.TextN1.Size = New System.Drawing.Size(63, 20)
        Me.TextN1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Effort vertical  N :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Effort horizontal T :"
        '
        'TextT1
        '
        Me.TextT1.Location = New System.Drawing.Point(119, 124)
        Me.TextT1.Name = "TextT1"
        Me.TextT1.Size = New System.Drawing.Size(63, 20)
        Me.TextT1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Efforts soutenus :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(50, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Moment M :"
        '
        'TextM1
        '
        Me.TextM1.Location = New System.Drawing.Point(119, 169)
        Me.TextM1.Name = "TextM1"
        Me.TextM1.Size = New System.Drawing.Size(63, 20)
        Me.TextM1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Efforts instantanés :"
        '
        'TextM2
        '
        Me.TextM2.Location = New System.Drawing.Point(119, 321)
        Me.TextM2.Name = "TextM2"
        Me.TextM2.Size = New System.Drawing.Size(63, 20)
        Me.TextM2.TabIndex = 14
        '
        'TextT2
        '
        Me.TextT2.Location = New System.Drawing.Point(119, 276)
        Me.TextT2.Name = "TextT2"
        Me.TextT2.Size = New System.Drawing.Size(63, 20)
        Me.TextT2.TabIndex = 12
        '
        'TextN2
        '
        Me.TextN2.Location = New System.Drawing.Point(119, 231)
        Me.TextN2.Name = "TextN2"
        Me.TextN2.Size = New System.Drawing.Size(63, 20)
        Me.TextN2.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Moment M :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 279)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Effort horizontal T :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Effort vertical  N :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 459)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "NOTA :"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 481)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(324, 45)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Les efforts indiqués sont ceux venant directement sur la semelle Le programme calc" & _
            "ule automatiquement la répartition des efforts entre chaques pieux."
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = My.Resources.Resources.desspieu3
        Me.PictureBox1.Location = New System.Drawing.Point(256, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(252, 366)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(188, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "(KN)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(188, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "(KN)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(188, 234)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "(KN)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(188, 171)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "(KN.m)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(188, 324)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "(KN.m)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(188, 279)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "(KN)"
        '
        'CBoxUnite
        '
        Me.CBoxUnite.FormattingEnabled = True
        Me.CBoxUnite.Location = New System.Drawing.Point(19, 12)
        Me.CBoxUnite.Name = "CBoxUnite"
        Me.CBoxUnite.Size = New System.Drawing.Size(208, 21)
        Me.CBoxUnite.TabIndex = 30
        Me.CBoxUnite.Text = "Les unités sont en KN et KN.m"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnELS)
        Me.GroupBox1.Controls.Add(Me.RbtnELUs)
        Me.GroupBox1.Controls.Add(Me.RbtnELUa)
        Me.GroupBox1.Controls.Add(Me.RbtnELUfond)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 381)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 69)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Type de combinaison :"
        '
        'RbtnELS
        '
        Me.RbtnELS.AutoSize = True
        Me.RbtnELS.Location = New System.Drawing.Point(34, 42)
        Me.RbtnELS.Name = "RbtnELS"
        Me.RbtnELS.Size = New System.Drawing.Size(45, 17)
        Me.RbtnELS.TabIndex = 3
        Me.RbtnELS.TabStop = True
        Me.RbtnELS.Text = "ELS"
        Me.RbtnELS.UseVisualStyleBackColor = True
        '
        'RbtnELUs
        '
        Me.RbtnELUs.AutoSize = True
        Me.RbtnELUs.Location = New System.Drawing.Point(343, 19)
        Me.RbtnELUs.Name = "RbtnELUs"
        Me.RbtnELUs.Size = New System.Drawing.Size(91, 17)
        Me.RbtnELUs.TabIndex = 2
        Me.RbtnELUs.TabStop = True
        Me.RbtnELUs.Text = "ELU Sismique"
        Me.RbtnELUs.UseVisualStyleBackColor = True
        '
        'RbtnELUa
        '
        Me.RbtnELUa.AutoSize = True
        Me.RbtnELUa.Location = New System.Drawing.Point(194, 19)
        Me.RbtnELUa.Name = "RbtnELUa"
        Me.RbtnELUa.Size = New System.Drawing.Size(99, 17)
        Me.RbtnELUa.TabIndex = 1
        Me.RbtnELUa.TabStop = True
        Me.RbtnELUa.Text = "ELU Accidentel"
        Me.RbtnELUa.UseVisualStyleBackColor = True
        '
        'RbtnELUfond
        '
        Me.RbtnELUfond.AutoSize = True
        Me.RbtnELUfond.Location = New System.Drawing.Point(34, 19)
        Me.RbtnELUfond.Name = "RbtnELUfond"
        Me.RbtnELUfond.Size = New System.Drawing.Size(110, 17)
        Me.RbtnELUfond.TabIndex = 0
        Me.RbtnELUfond.TabStop = True
        Me.RbtnELUfond.Text = "ELU Fondamental"
        Me.RbtnELUfond.UseVisualStyleBackColor = True
        '
        'frmCharges
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 536)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CBoxUnite)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextM2)
        Me.Controls.Add(Me.TextT2)
        Me.Controls.Add(Me.TextN2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextM1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextT1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextN1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCharges"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Charges appliquées sur la semelle de fondation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextT1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextM2 As System.Windows.Forms.TextBox
    Friend WithEvents TextT2 As System.Windows.Forms.TextBox
    Friend WithEvents TextN2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CBoxUnite As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnELS As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnELUs As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnELUa As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnELUfond As System.Windows.Forms.RadioButton

End Class
