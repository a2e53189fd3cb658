<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDessin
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDessin))
        Me.CBoxPieu = New System.Windows.Forms.ComboBox
        Me.CBoxFile = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'CBoxPieu
        '
        Me.CBoxPieu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBoxPieu.FormattingEnabled = True
        Me.CBoxPieu.Location = New System.Drawing.Point(566, 452)
        Me.CBoxPieu.Name = "CBoxPieu"
        Me.CBoxPieu.Size = New System.Drawing.Size(121, 21)
        Me.CBoxPieu.TabIndex = 10
        Me.CBoxPieu.Text = "Pieux de type n° : 1"
        '
        'CBoxFile
        '
        Me.CBoxFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBoxFile.FormattingEnabled = True
        Me.CBoxFile.Location = New System.Drawing.Point(693, 452)
        Me.CBoxFile.Name = "CBoxFile"
        Me.CBoxFile.Size = New System.Drawing.Size(121, 21)
        Me.CBoxFile.TabIndex = 11
        Me.CBoxFile.Text = "File n° : 1"
        '
        'frmDessin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 485)
        Me.Controls.Add(Me.CBoxFile)
        Me.Controls.Add(Me.CBoxPieu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDessin"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dessin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CBoxPieu As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxFile As System.Windows.Forms.ComboBox
End Class
