<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCourbe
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
        Me.CBoxType = New System.Windows.Forms.ComboBox()
        Me.CBoxFile = New System.Windows.Forms.ComboBox()
        Me.Image = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBoxSoutenus = New System.Windows.Forms.CheckBox()
        Me.CBoxInstantane = New System.Windows.Forms.CheckBox()
        Me.CBoxTotal = New System.Windows.Forms.CheckBox()
        CType(Me.Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBoxType
        '
        Me.CBoxType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CBoxType.FormattingEnabled = True
        Me.CBoxType.Location = New System.Drawing.Point(12, 642)
        Me.CBoxType.Name = "CBoxType"
        Me.CBoxType.Size = New System.Drawing.Size(116, 21)
        Me.CBoxType.TabIndex = 4
        Me.CBoxType.Text = "Pieux de type n°1"
        '
        'CBoxFile
        '
        Me.CBoxFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CBoxFile.FormattingEnabled = True
        Me.CBoxFile.Location = New System.Drawing.Point(134, 642)
        Me.CBoxFile.Name = "CBoxFile"
        Me.CBoxFile.Size = New System.Drawing.Size(72, 21)
        Me.CBoxFile.TabIndex = 5
        Me.CBoxFile.Text = "File n°1"
        '
        'Image
        '
        Me.Image.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image.BackColor = System.Drawing.Color.White
        Me.Image.Location = New System.Drawing.Point(0, 0)
        Me.Image.Name = "Image"
        Me.Image.Size = New System.Drawing.Size(985, 635)
        Me.Image.TabIndex = 0
        Me.Image.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(747, 643)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Label1"
        '
        'CBoxSoutenus
        '
        Me.CBoxSoutenus.AutoSize = True
        Me.CBoxSoutenus.ForeColor = System.Drawing.Color.Red
        Me.CBoxSoutenus.Location = New System.Drawing.Point(230, 644)
        Me.CBoxSoutenus.Name = "CBoxSoutenus"
        Me.CBoxSoutenus.Size = New System.Drawing.Size(118, 17)
        Me.CBoxSoutenus.TabIndex = 7
        Me.CBoxSoutenus.Text = "Sous effort soutenu"
        Me.CBoxSoutenus.UseVisualStyleBackColor = True
        '
        'CBoxInstantane
        '
        Me.CBoxInstantane.AutoSize = True
        Me.CBoxInstantane.ForeColor = System.Drawing.Color.DarkGreen
        Me.CBoxInstantane.Location = New System.Drawing.Point(354, 644)
        Me.CBoxInstantane.Name = "CBoxInstantane"
        Me.CBoxInstantane.Size = New System.Drawing.Size(129, 17)
        Me.CBoxInstantane.TabIndex = 8
        Me.CBoxInstantane.Text = "Sous effort instantané"
        Me.CBoxInstantane.UseVisualStyleBackColor = True
        '
        'CBoxTotal
        '
        Me.CBoxTotal.AutoSize = True
        Me.CBoxTotal.Location = New System.Drawing.Point(485, 644)
        Me.CBoxTotal.Name = "CBoxTotal"
        Me.CBoxTotal.Size = New System.Drawing.Size(100, 17)
        Me.CBoxTotal.TabIndex = 9
        Me.CBoxTotal.Text = "Sous effort total"
        Me.CBoxTotal.UseVisualStyleBackColor = True
        '
        'frmCourbe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(984, 673)
        Me.Controls.Add(Me.CBoxTotal)
        Me.Controls.Add(Me.CBoxInstantane)
        Me.Controls.Add(Me.CBoxSoutenus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBoxFile)
        Me.Controls.Add(Me.CBoxType)
        Me.Controls.Add(Me.Image)
        Me.Name = "frmCourbe"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Image As System.Windows.Forms.PictureBox
    Friend WithEvents CBoxType As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxFile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBoxSoutenus As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxInstantane As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxTotal As System.Windows.Forms.CheckBox

End Class
