Imports System.IO

''' <summary>
''' Splash, Tirants, Matériaux > béton, the calculation note, the reaction modulus, and the Outils
''' and Aide menus.
''' </summary>
Public Class DialoguesTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test here starts from Preparer: French
    ''' culture, a reset project and no seismic zone.
    ''' </summary>
    Public Sub New()
        Preparer()
    End Sub

    <Fact>
    Public Sub A_propos_montre_le_splash_qui_se_ferme_seul()
        Dim fenetre As New frmPieux()
        Dim vu As String = Nothing
        ' PerformClick on the menu returns only once the modal splash has closed, so this timer,
        ' whose ticks still run in the splash's message loop, is what reads the labels while it is
        ' open; nothing here clicks the splash.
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
        ' Since only the splash's own timer closes it, the time the click took bounds its
        ' self-closing delay.
        Assert.InRange(chrono.ElapsedMilliseconds, 2000, 10000)
        Assert.Equal("Pieux Version 1.0.0", vu)
    End Sub

    <Fact>
    Public Sub Tirants_saisis_vont_au_calcul_et_au_fichier()
        Assert.True(OuvrirExemple())
        Executer()
        ' Moment of the first load case at point 0 of row 1 of type 1, taken before any tie
        ' exists.
        Dim sans_tirant As Double = m(1, 1, 1, 0)

        Dim f As New frmTirant()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' A new project has no ties, and Affichage shows nbTirant with the "#0" pattern.
                Assert.Equal("0", f.TextNbTirant.Text)
                f.TextNbTirant.Text = "1"
                ' Comma decimals, as the fr-FR culture set by Preparer reads them.
                f.TextYtirant.Text = "-2,5"
                f.TextMuTirant.Text = "50000"
                ' 30 degrees is stored as 30 × π / 180 = π/6 ≈ 0.5236 rad.
                f.TextAlphaTirant.Text = "30"
                f.BtnOK.PerformClick()
            End Sub)
        ' No box means Lecture read all four fields and OK disposed the dialog.
        Assert.Empty(boites)
        Assert.Equal(1, nbTirant)
        Assert.Equal(-2.5, Ytirant)
        Assert.Equal(Math.PI / 6, alphaTirant, 12)
        Executer()
        Assert.NotEqual(sans_tirant, m(1, 1, 1, 0))
        ' The piles and the tie, whose force acts along its axis, carry N together.
        Dim somme_n As Double = nbTirant * n(1, 0, 0) * Math.Cos(alphaTirant)
        For jf As Integer = 1 To nf(1)
            somme_n += np(1, jf) * n(1, 1, jf)
        Next
        Assert.Equal(n0(1), somme_n, 6)

        ' GetTempFileName creates an empty file that Enregistrer overwrites; Preparer then clears
        ' the ties, so the values checked after Ouvrir can only have come through the file.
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
                ' CDbl fails on the empty string after "2" has been converted but not yet stored,
                ' so Lecture stores none of the four values.
                f.TextMuTirant.Text = ""
                f.BtnOK.PerformClick()
                ' The refused OK leaves the dialog open; Annuler disposes it without reading.
                f.BtnAnnuler.PerformClick()
            End Sub)
        Assert.Contains("Erreur de lecture", Assert.Single(boites))
        ' Still the new project's 0, though "2" was typed.
        Assert.Equal(0, nbTirant)
    End Sub

    <Fact>
    Public Sub Beton_d_un_nouveau_projet_garde_ses_modules()
        ' Values of the new project left by Preparer; OK with untouched fields must give them back
        ' to 6 decimals.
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

        ' A field that can't be read keeps the dialog open, and Annuler leaves fc as it was.
        f = New frmBeton()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextFc.Text = "30"
                ' "1,,5" is not a number under fr-FR, so the read fails.
                f.TextGb.Text = "1,,5"
                f.BtnOK.PerformClick()
            End Sub)
        Assert.Contains("Le format des données entrées n'est pas valide", Assert.Single(boites))
        Assert.False(f.IsDisposed)
        f.BtnAnnul.PerformClick()
        ' 25 is fc in a new project, so the typed 30 was not kept.
        Assert.Equal(25, fc)
    End Sub

    <Fact>
    Public Sub Acier_saisi_puis_refuse_sans_rien_garder()
        Dim f As New frmAcier()
        Assert.Empty(AvecBoites(
            Sub()
                f.Show()
                f.TextespMax.Text = "40"
                f.BtnOK.PerformClick()
            End Sub))
        ' The spacing is typed in centimetres and stored in metres: 40 gives 0.4.
        Assert.Equal(0.4, espMax)

        ' A spacing that can't be read, then one the check refuses: both keep the dialog open,
        ' and Annuler leaves the stored spacings as they were.
        f = New frmAcier()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.Textespmin.Text = "1,,2"
                f.BtnOK.PerformClick()
                ' This spacing reads fine, but the check refuses 8 as under 10 cm.
                f.Textespmin.Text = "8"
                f.TextespMax.Text = "50"
                f.BtnOK.PerformClick()
            End Sub)
        Assert.Equal(2, boites.Count)
        Assert.Contains("Erreur de lecture", boites(0))
        Assert.Contains("Le CCTG 62 recommande un espacement supérieur à 10 cm.", boites(1))
        f.BtnAnnul.PerformClick()
        ' 0.11 is the new project's value; 0.4 comes from the first dialog's OK.
        Assert.Equal({0.11, 0.4}, {espmin, espMax})
    End Sub

    <Fact>
    Public Sub Charges_en_MN_et_lecture_refusee_sans_rien_garder()
        Assert.True(OuvrirExemple())
        Dim f As New frmCharges()
        Assert.Empty(AvecBoites(
            Sub()
                f.Show()
                ' Index 1 of the unit list is MN, the unit the test name gives; 2,5 MN is stored
                ' as 2500, the same scale as the example's 1500.
                f.CBoxUnite.SelectedIndex = 1
                f.TextN1.Text = "2,5"
                f.OK_Button.PerformClick()
            End Sub))
        Assert.Equal(2500.0, n0(1))

        ' A box that can't be read after a valid one: Annuler leaves every load as it was.
        f = New frmCharges()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.CBoxUnite.SelectedIndex = 1
                f.TextN1.Text = "3"
                f.TextT2.Text = "1,,2"
                f.OK_Button.PerformClick()
                ' The refused OK keeps the dialog open; Cancel then closes it.
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Contains("Erreur de lecture", Assert.Single(boites))
        ' n0(1) keeps the 2500 of the first dialog, not the typed 3; the other loads are the
        ' example file's.
        Assert.Equal({2500.0, 500}, {n0(1), n0(2)})
        Assert.Equal({100.0, 150}, {t0(1), t0(2)})
    End Sub

    <Fact>
    Public Sub Seisme_garde_ses_coefficients()
        ' Coefficients set before the dialog opens; OK without edits must keep them as they are.
        sism = 1
        sgb = 1.3
        sgs = 1
        Dim f As New frmSeisme()
        Assert.Empty(AvecBoites(
            Sub()
                f.Show()
                f.BtnOK.PerformClick()
            End Sub))
        Assert.Equal(1, sism)
        Assert.Equal({1.3, 1.0}, {sgb, sgs})
    End Sub

    <Fact>
    Public Sub Note_de_calcul_reprend_les_resultats()
        Assert.True(OuvrirExemple())
        Dim fenetre As frmPieux = Executer()
        ' The Word application writes each paragraph of the note to Console.Out when made visible,
        ' so redirecting Console.Out captures the note; Finally restores the console even if the
        ' menu throws.
        Dim sortie As New StringWriter()
        Dim console_avant As TextWriter = Console.Out
        Console.SetOut(sortie)
        Try
            fenetre.mnuNoteDeCalcul.PerformClick()
        Finally
            Console.SetOut(console_avant)
        End Try
        Dim note As String = sortie.ToString()
        ' Expected strings are built from the computed results with Format, so they carry the
        ' fr-FR comma decimals the note's text must match.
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
        ' Showing the main window shows the splash, which AvecBoites closes.
        AvecBoites(Sub() fenetre.Show())
        fenetre.mnuModuleK.PerformClick()
        Dim f As frmK = fenetre.MdiChildren.OfType(Of frmK)().Single()
        f.Textalfa.Text = "0,5"
        f.TextR.Text = "0,4"
        f.TextE.Text = "10"
        f.Textmu.Text = "0,33"
        f.BtnCalcul.PerformClick()
        ' Two decimals with a comma, as fr-FR formats them.
        Assert.Equal("50,53", f.lblK.Text)
        ' Below R = 0,3 m, K depends on neither R nor mu.
        f.TextR.Text = "0,2"
        f.BtnCalcul.PerformClick()
        Assert.Equal("44,94", f.lblK.Text)
        ' With E empty the calculation shows one box and lblK keeps the last result.
        f.TextE.Text = ""
        Assert.Contains("Mauvaise entrée de donnée", Assert.Single(AvecBoites(Sub() f.BtnCalcul.PerformClick())))
        Assert.Equal("44,94", f.lblK.Text)
        fenetre.Hide()
    End Sub

    <Fact>
    Public Sub Outils_lancent_leurs_programmes_et_l_aide_dit_son_erreur()
        Dim chemin As String = Environment.GetEnvironmentVariable("PATH")
        ' The stubs folder under the root goes ahead of the process's own search path; Finally
        ' puts PATH back for the tests that follow.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Racine, "stubs") & Path.PathSeparator & chemin)
        Dim fenetre As New frmPieux()
        Try
            ' Each Outils item must start its program without showing any box.
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCalculatriceWindows.PerformClick()))
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCalculetteBA.PerformClick()))
            Assert.Empty(AvecBoites(Sub() fenetre.mnuCombinaisonAciersHA.PerformClick()))
            Assert.Contains("Impossible d'afficher l'Aide", Assert.Single(AvecBoites(Sub() fenetre.mnuAide.PerformClick())))
        Finally
            Environment.SetEnvironmentVariable("PATH", chemin)
        End Try
    End Sub

End Class
