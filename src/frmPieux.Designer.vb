<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPieux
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPieux))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHypo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHypoCalcul = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeisme = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVérification = New System.Windows.Forms.ToolStripMenuItem()
        Me.MatériauxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBeton = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAcier = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGeometrie = New System.Windows.Forms.ToolStripMenuItem()
        Me.TirantsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSols = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharges = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExecution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNoteDeCalcul = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCourbesMoment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranchant = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeplac = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalculatriceWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalculetteBA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCombinaisonAciersHA = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApropos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.mnuHypo, Me.MatériauxToolStripMenuItem, Me.mnuGeometrie, Me.TirantsToolStripMenuItem, Me.mnuSols, Me.mnuCharges, Me.mnuExecution, Me.mnuResultats, Me.ToolsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(870, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(50, 20)
        Me.FileMenu.Text = "&Fichier"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NewToolStripMenuItem.Text = "&Nouveau"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.OpenToolStripMenuItem.Text = "&Ouvrir"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(219, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SaveToolStripMenuItem.Text = "&Enregistrer"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SaveAsToolStripMenuItem.Text = "Enregistrer &sous"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(219, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.PrintToolStripMenuItem.Text = "&Imprimer"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "&Aperçu avant impression"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Configuration de l'impression"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(219, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ExitToolStripMenuItem.Text = "&Quitter"
        '
        'mnuHypo
        '
        Me.mnuHypo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHypoCalcul, Me.mnuSeisme, Me.mnuVérification})
        Me.mnuHypo.Name = "mnuHypo"
        Me.mnuHypo.Size = New System.Drawing.Size(76, 20)
        Me.mnuHypo.Text = "Hypothèses"
        '
        'mnuHypoCalcul
        '
        Me.mnuHypoCalcul.Name = "mnuHypoCalcul"
        Me.mnuHypoCalcul.Size = New System.Drawing.Size(236, 22)
        Me.mnuHypoCalcul.Text = "Hypothèses de calcul"
        '
        'mnuSeisme
        '
        Me.mnuSeisme.Name = "mnuSeisme"
        Me.mnuSeisme.Size = New System.Drawing.Size(236, 22)
        Me.mnuSeisme.Text = "Résistance au seisme"
        '
        'mnuVérification
        '
        Me.mnuVérification.Name = "mnuVérification"
        Me.mnuVérification.Size = New System.Drawing.Size(236, 22)
        Me.mnuVérification.Text = "Vérification avec aciers imposés"
        '
        'MatériauxToolStripMenuItem
        '
        Me.MatériauxToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBeton, Me.mnuAcier})
        Me.MatériauxToolStripMenuItem.Name = "MatériauxToolStripMenuItem"
        Me.MatériauxToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.MatériauxToolStripMenuItem.Text = "Matériaux"
        '
        'mnuBeton
        '
        Me.mnuBeton.Name = "mnuBeton"
        Me.mnuBeton.Size = New System.Drawing.Size(209, 22)
        Me.mnuBeton.Text = "Caractéristiques du béton"
        '
        'mnuAcier
        '
        Me.mnuAcier.Name = "mnuAcier"
        Me.mnuAcier.Size = New System.Drawing.Size(209, 22)
        Me.mnuAcier.Text = "Caractéristiques de l'acier"
        '
        'mnuGeometrie
        '
        Me.mnuGeometrie.Name = "mnuGeometrie"
        Me.mnuGeometrie.Size = New System.Drawing.Size(45, 20)
        Me.mnuGeometrie.Text = "Pieux"
        '
        'TirantsToolStripMenuItem
        '
        Me.TirantsToolStripMenuItem.Name = "TirantsToolStripMenuItem"
        Me.TirantsToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.TirantsToolStripMenuItem.Text = "Tirants"
        '
        'mnuSols
        '
        Me.mnuSols.Name = "mnuSols"
        Me.mnuSols.Size = New System.Drawing.Size(38, 20)
        Me.mnuSols.Text = "Sols"
        '
        'mnuCharges
        '
        Me.mnuCharges.Name = "mnuCharges"
        Me.mnuCharges.Size = New System.Drawing.Size(59, 20)
        Me.mnuCharges.Text = "Charges"
        '
        'mnuExecution
        '
        Me.mnuExecution.Name = "mnuExecution"
        Me.mnuExecution.Size = New System.Drawing.Size(66, 20)
        Me.mnuExecution.Text = "Exécution"
        '
        'mnuResultats
        '
        Me.mnuResultats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNoteDeCalcul, Me.mnuPlan, Me.mnuCourbesMoment, Me.mnuTranchant, Me.mnuPl, Me.mnuRot, Me.mnuDeplac})
        Me.mnuResultats.Name = "mnuResultats"
        Me.mnuResultats.Size = New System.Drawing.Size(64, 20)
        Me.mnuResultats.Text = "Résultats"
        '
        'mnuNoteDeCalcul
        '
        Me.mnuNoteDeCalcul.Name = "mnuNoteDeCalcul"
        Me.mnuNoteDeCalcul.Size = New System.Drawing.Size(248, 22)
        Me.mnuNoteDeCalcul.Text = "Note de calcul"
        '
        'mnuPlan
        '
        Me.mnuPlan.Name = "mnuPlan"
        Me.mnuPlan.Size = New System.Drawing.Size(248, 22)
        Me.mnuPlan.Text = "Plan de coffrage et ferraillage"
        '
        'mnuCourbesMoment
        '
        Me.mnuCourbesMoment.Name = "mnuCourbesMoment"
        Me.mnuCourbesMoment.Size = New System.Drawing.Size(248, 22)
        Me.mnuCourbesMoment.Text = "Courbes des moments"
        '
        'mnuTranchant
        '
        Me.mnuTranchant.Name = "mnuTranchant"
        Me.mnuTranchant.Size = New System.Drawing.Size(248, 22)
        Me.mnuTranchant.Text = "Courbes des efforts tranchant"
        '
        'mnuPl
        '
        Me.mnuPl.Name = "mnuPl"
        Me.mnuPl.Size = New System.Drawing.Size(248, 22)
        Me.mnuPl.Text = "Courbes des pressions limites"
        '
        'mnuRot
        '
        Me.mnuRot.Name = "mnuRot"
        Me.mnuRot.Size = New System.Drawing.Size(248, 22)
        Me.mnuRot.Text = "Courbes des rotations de sections"
        '
        'mnuDeplac
        '
        Me.mnuDeplac.Name = "mnuDeplac"
        Me.mnuDeplac.Size = New System.Drawing.Size(248, 22)
        Me.mnuDeplac.Text = "Courbes des déplacements"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculatriceWindows, Me.mnuModuleK, Me.mnuCalculetteBA, Me.mnuCombinaisonAciersHA})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(46, 20)
        Me.ToolsMenu.Text = "&Outils"
        '
        'mnuCalculatriceWindows
        '
        Me.mnuCalculatriceWindows.Name = "mnuCalculatriceWindows"
        Me.mnuCalculatriceWindows.Size = New System.Drawing.Size(261, 22)
        Me.mnuCalculatriceWindows.Text = "Calculatrice Windows"
        '
        'mnuModuleK
        '
        Me.mnuModuleK.Name = "mnuModuleK"
        Me.mnuModuleK.Size = New System.Drawing.Size(261, 22)
        Me.mnuModuleK.Text = "Détermination du module de réaction"
        '
        'mnuCalculetteBA
        '
        Me.mnuCalculetteBA.Name = "mnuCalculetteBA"
        Me.mnuCalculetteBA.Size = New System.Drawing.Size(261, 22)
        Me.mnuCalculetteBA.Text = "Calculette Section BA circulaire"
        '
        'mnuCombinaisonAciersHA
        '
        Me.mnuCombinaisonAciersHA.Name = "mnuCombinaisonAciersHA"
        Me.mnuCombinaisonAciersHA.Size = New System.Drawing.Size(261, 22)
        Me.mnuCombinaisonAciersHA.Text = "Combinaison aciers HA"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAide, Me.ToolStripSeparator8, Me.mnuApropos})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "&Aide"
        '
        'mnuAide
        '
        Me.mnuAide.Image = CType(resources.GetObject("mnuAide.Image"), System.Drawing.Image)
        Me.mnuAide.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuAide.Name = "mnuAide"
        Me.mnuAide.Size = New System.Drawing.Size(158, 22)
        Me.mnuAide.Text = "Aide"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(155, 6)
        '
        'mnuApropos
        '
        Me.mnuApropos.Name = "mnuApropos"
        Me.mnuApropos.Size = New System.Drawing.Size(158, 22)
        Me.mnuApropos.Text = "&À propos de ..."
        '
        'frmPieux
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 453)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmPieux"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pieux"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuApropos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCharges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGeometrie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSols As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExecution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNoteDeCalcul As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MatériauxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBeton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAcier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuCourbesMoment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranchant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeplac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHypo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalculatriceWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalculetteBA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCombinaisonAciersHA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TirantsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHypoCalcul As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeisme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVérification As System.Windows.Forms.ToolStripMenuItem

End Class
