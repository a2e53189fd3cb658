<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerif
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Obligatoire pour le Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Windows Form Designer
    'Elle peut être modifiée avec le Windows Form Designer.  Ne la modifiez pas
    'avec l'éditeur de code.
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ChkBxCentral As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBxTransversal As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents CBoxTransversal As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxLitCentral1 As System.Windows.Forms.ComboBox
    Friend WithEvents Textna As System.Windows.Forms.TextBox
    Friend WithEvents BtnPieuPlus As System.Windows.Forms.Button
    Friend WithEvents BtnPieuMoins As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPieux As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents BtnFileMoins As System.Windows.Forms.Button
    Friend WithEvents BtnFilePlus As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerif))
        Me.ChkBxCentral = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBoxLitCentral1 = New System.Windows.Forms.ComboBox
        Me.CBoxTransversal = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ChkBxTransversal = New System.Windows.Forms.CheckBox
        Me.BtnAnnuler = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.Textna = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.BtnPieuPlus = New System.Windows.Forms.Button
        Me.BtnPieuMoins = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblPieux = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblFiles = New System.Windows.Forms.Label
        Me.BtnFileMoins = New System.Windows.Forms.Button
        Me.BtnFilePlus = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkBxCentral
        '
        Me.ChkBxCentral.AutoSize = True
        Me.ChkBxCentral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBxCentral.Location = New System.Drawing.Point(16, 110)
        Me.ChkBxCentral.Name = "ChkBxCentral"
        Me.ChkBxCentral.Size = New System.Drawing.Size(168, 19)
        Me.ChkBxCentral.TabIndex = 2
        Me.ChkBxCentral.Text = "Aciers Longitudinaux :"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 21)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Diamètre HA :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBoxLitCentral1
        '
        Me.CBoxLitCentral1.Items.AddRange(New Object() {"", "8", "10", "12", "14", "16", "20", "25", "32", "40"})
        Me.CBoxLitCentral1.Location = New System.Drawing.Point(104, 143)
        Me.CBoxLitCentral1.Name = "CBoxLitCentral1"
        Me.CBoxLitCentral1.Size = New System.Drawing.Size(56, 21)
        Me.CBoxLitCentral1.TabIndex = 8
        '
        'CBoxTransversal
        '
        Me.CBoxTransversal.Items.AddRange(New Object() {"6", "8", "10", "12", "14", "16"})
        Me.CBoxTransversal.Location = New System.Drawing.Point(104, 226)
        Me.CBoxTransversal.Name = "CBoxTransversal"
        Me.CBoxTransversal.Size = New System.Drawing.Size(56, 21)
        Me.CBoxTransversal.TabIndex = 25
        Me.CBoxTransversal.Text = "6"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 226)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 21)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Diamètre HA :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkBxTransversal
        '
        Me.ChkBxTransversal.AutoSize = True
        Me.ChkBxTransversal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBxTransversal.Location = New System.Drawing.Point(16, 186)
        Me.ChkBxTransversal.Name = "ChkBxTransversal"
        Me.ChkBxTransversal.Size = New System.Drawing.Size(162, 19)
        Me.ChkBxTransversal.TabIndex = 26
        Me.ChkBxTransversal.Text = "Aciers Transversaux :"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAnnuler.Location = New System.Drawing.Point(272, 268)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(91, 32)
        Me.BtnAnnuler.TabIndex = 29
        Me.BtnAnnuler.Text = "Annuler"
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(86, 268)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(91, 32)
        Me.BtnOK.TabIndex = 30
        Me.BtnOK.Text = "OK"
        '
        'Textna
        '
        Me.Textna.Location = New System.Drawing.Point(296, 143)
        Me.Textna.Name = "Textna"
        Me.Textna.Size = New System.Drawing.Size(32, 20)
        Me.Textna.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(193, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Nombre de barres :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnPieuPlus
        '
        Me.BtnPieuPlus.Image = My.Resources.Resources.ARW02RT
        Me.BtnPieuPlus.Location = New System.Drawing.Point(103, 46)
        Me.BtnPieuPlus.Name = "BtnPieuPlus"
        Me.BtnPieuPlus.Size = New System.Drawing.Size(76, 22)
        Me.BtnPieuPlus.TabIndex = 58
        Me.BtnPieuPlus.UseVisualStyleBackColor = True
        '
        'BtnPieuMoins
        '
        Me.BtnPieuMoins.Image = My.Resources.Resources.ARW02LT
        Me.BtnPieuMoins.Location = New System.Drawing.Point(21, 46)
        Me.BtnPieuMoins.Name = "BtnPieuMoins"
        Me.BtnPieuMoins.Size = New System.Drawing.Size(76, 22)
        Me.BtnPieuMoins.TabIndex = 57
        Me.BtnPieuMoins.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblPieux)
        Me.GroupBox1.Controls.Add(Me.BtnPieuMoins)
        Me.GroupBox1.Controls.Add(Me.BtnPieuPlus)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 74)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        '
        'lblPieux
        '
        Me.lblPieux.AutoSize = True
        Me.lblPieux.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPieux.Location = New System.Drawing.Point(38, 16)
        Me.lblPieux.Name = "lblPieux"
        Me.lblPieux.Size = New System.Drawing.Size(119, 15)
        Me.lblPieux.TabIndex = 59
        Me.lblPieux.Text = "Pieux de type n°1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFiles)
        Me.GroupBox2.Controls.Add(Me.BtnFileMoins)
        Me.GroupBox2.Controls.Add(Me.BtnFilePlus)
        Me.GroupBox2.Location = New System.Drawing.Point(233, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 74)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        '
        'lblFiles
        '
        Me.lblFiles.AutoSize = True
        Me.lblFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiles.Location = New System.Drawing.Point(72, 16)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(57, 15)
        Me.lblFiles.TabIndex = 59
        Me.lblFiles.Text = "File n°1"
        '
        'BtnFileMoins
        '
        Me.BtnFileMoins.Image = My.Resources.Resources.ARW02LT
        Me.BtnFileMoins.Location = New System.Drawing.Point(21, 46)
        Me.BtnFileMoins.Name = "BtnFileMoins"
        Me.BtnFileMoins.Size = New System.Drawing.Size(76, 22)
        Me.BtnFileMoins.TabIndex = 57
        Me.BtnFileMoins.UseVisualStyleBackColor = True
        '
        'BtnFilePlus
        '
        Me.BtnFilePlus.Image = My.Resources.Resources.ARW02RT
        Me.BtnFilePlus.Location = New System.Drawing.Point(103, 46)
        Me.BtnFilePlus.Name = "BtnFilePlus"
        Me.BtnFilePlus.Size = New System.Drawing.Size(76, 22)
        Me.BtnFilePlus.TabIndex = 58
        Me.BtnFilePlus.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "La section minimale d'acier pour le pieu de type n°1 est de 25 cm²."
        '
        'frmVerif
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(449, 309)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Textna)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.ChkBxTransversal)
        Me.Controls.Add(Me.CBoxTransversal)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CBoxLitCentral1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ChkBxCentral)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerif"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vérification avec aciers imposés"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
