Imports System.IO

''' <summary>
''' Splash, Tirants, Matériaux > béton, the calculation note, the reaction modulus, and the Outils
''' and Aide menus.
''' </summary>
Public Class DialoguesTests

    Public Sub New()
        Preparer()
    End Sub

    <Fact>
    Public Sub A_propos_montre_le_splash_qui_se_ferme_seul()
        Dim fenetre As New frmPieux()
        Dim vu As String = Nothing
        Dim minuterie As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler minuterie.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is frmSplash Then vu = CType(f, frmSplash).lblTitre.Text & " " & CType(f, frmSplash).lblVersion.Text
                Next
            End Sub
        minuterie.Start()
        Dim chrono As Stopwatch = Stopwatch.StartNew()
        fenetre.mnuApropos.PerformClick()
        minuterie.Dispose()
        Assert.InRange(chrono.ElapsedMilliseconds, 2000, 10000)
        Assert.Equal("Pieux Version 1.0.0", vu)
    End Sub

    <Fact>
    Public Sub Tirants_saisis_vont_au_calcul_et_au_fichier()
        Assert.True(OuvrirExemple())
        Executer()
        Dim sans_tirant As Double = m(1, 1, 1, 0)

        Dim f As New frmTirant()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                Assert.Equal("0", f.TextNbTirant.Text)
                f.TextNbTirant.Text = "1"
                f.TextYtirant.Text = "-2,5"
                f.TextMuTirant.Text = "50000"
                f.TextAlphaTirant.Text = "30"
                f.BtnOK.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal(1, nbTirant)
        Assert.Equal(-2.5, Ytirant)
        Assert.Equal(Math.PI / 6, alphaTirant, 12)
        Executer()
        Assert.NotEqual(sans_tirant, m(1, 1, 1, 0))

        Dim fichier As String = Path.GetTempFileName()
        Enregistrer(fichier)
        Preparer()
        Assert.True(Ouvrir(fichier))
        Assert.Equal({1.0, -2.5, 50000}, {nbTirant, Ytirant, muTirant})
        Assert.Equal(Math.PI / 6, alphaTirant, 12)
        File.Delete(fichier)
    End Sub

    <Fact>
    Public Sub Tirants_refuse_une_valeur_illisible()
        Dim f As New frmTirant()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextNbTirant.Text = "2"
                f.TextMuTirant.Text = ""
                f.BtnOK.PerformClick()
                f.BtnAnnuler.PerformClick()
            End Sub)
        Assert.Contains("Erreur de lecture", Assert.Single(boites))
        Assert.Equal(0, nbTirant)
    End Sub

    <Fact>
    Public Sub Beton_d_un_nouveau_projet_garde_ses_modules()
        Dim differe As Double = Eyb(1)
        Dim instantane As Double = Eyb(2)
        Dim f As New frmBeton()
        Assert.Empty(AvecBoites(
            Sub()
                f.Show()
                f.BtnOK.PerformClick()
            End Sub))
        Assert.Equal(differe, Eyb(1), 6)
        Assert.Equal(instantane, Eyb(2), 6)
    End Sub

    <Fact>
    Public Sub Note_de_calcul_reprend_les_resultats()
        Assert.True(OuvrirExemple())
        Dim fenetre As frmPieux = Executer()
        Dim sortie As New StringWriter()
        Dim console_avant As TextWriter = Console.Out
        Console.SetOut(sortie)
        Try
            fenetre.mnuNoteDeCalcul.PerformClick()
        Finally
            Console.SetOut(console_avant)
        End Try
        Dim note As String = sortie.ToString()
        Assert.Contains("ro1=" & Format(ro1(2, 1), "#0.00000"), note)
        Assert.Contains("dz0 (mm) = " & Format(z0(1) * 1000, "#0.0000"), note)
        Assert.Contains("N (KN) = " & Format(n(3, 1, 2), "#0.0000"), note)
        Assert.Contains("Moment maximal " & Format(max_M(3, 1, 1), "##0.000") & "(KN.m)", note)
        Assert.Contains("IV - Calcul ferraillage :", note)
        Assert.Contains("N résistant béton (Kn) = " & Format(Nrb(1, 1), "#0.000"), note)
    End Sub

    <Fact>
    Public Sub Module_de_reaction_calcule_et_refuse_un_champ_vide()
        ' The dialog is a child of the shown main window; its splash is closed at once.
        Dim fenetre As New frmPieux()
        AvecBoites(Sub() fenetre.Show())
        fenetre.mnuModuleK.PerformClick()
        Dim f As frmK = fenetre.MdiChildren.OfType(Of frmK)().Single()
        f.Textalfa.Text = "0,5"
        f.TextR.Text = "0,4"
        f.TextE.Text = "10"
        f.Textmu.Text = "0,33"
        f.BtnCalcul.PerformClick()
        Assert.Equal("63,16", f.lblK.Text)
        ' Below R = 0,3 m, K depends on neither R nor mu.
        f.TextR.Text = "0,2"
        f.BtnCalcul.PerformClick()
        Assert.Equal("44,94", f.lblK.Text)
        f.TextE.Text = ""
        Assert.Contains("Mauvaise entrée de donnée", Assert.Single(AvecBoites(Sub() f.BtnCalcul.PerformClick())))
        Assert.Equal("44,94", f.lblK.Text)
        fenetre.Hide()
    End Sub

    <Fact>
    Public Sub Outils_lancent_leurs_programmes_et_l_aide_dit_son_erreur()
        Dim chemin As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Racine, "stubs") & Path.PathSeparator & chemin)
        Dim fenetre As New frmPieux()
        Try
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCalculatriceWindows.PerformClick()))
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCalculetteBA.PerformClick()))
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCombinaisonAciersHA.PerformClick()))
            Assert.Contains("Impossible d'afficher l'Aide", Assert.Single(AvecBoites(Sub() fenetre.mnuAide.PerformClick())))
        Finally
            Environment.SetEnvironmentVariable("PATH", chemin)
        End Try
    End Sub

End Class
