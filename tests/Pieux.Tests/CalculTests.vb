Public Class CalculTests

    Public Sub New()
        Preparer()
    End Sub

    ''' <summary>
    ''' The head forces of every pile, row by row, add up to the applied N and T.
    ''' </summary>
    Private Sub VerifierEquilibre(ByVal iut As Integer, ByVal n_applique As Double, ByVal t_applique As Double)
        Dim somme_n, somme_t As Double
        For i As Integer = 1 To Ty
            For jf As Integer = 1 To nf(i)
                somme_n += np(i, jf) * n(iut, i, jf)
                somme_t += np(i, jf) * t(iut, i, jf, 0)
            Next
        Next
        Assert.Equal(n_applique, somme_n, 6)
        Assert.Equal(t_applique, somme_t, 6)
    End Sub

    <Fact>
    Public Sub Execution_de_l_exemple_equilibre_les_charges()
        Assert.True(OuvrirExemple())
        Executer()
        VerifierEquilibre(1, n0(1), t0(1))
        VerifierEquilibre(2, n0(2), t0(2))
        VerifierEquilibre(3, n0(1) + n0(2), t0(1) + t0(2))
        For Each valeur As Double In m
            Assert.False(Double.IsNaN(valeur))
        Next
        ' Calcul_Ferraillage ran with the imposed bars.
        Assert.Equal(0.02, phiAL(1, 1))
        Assert.True(nbarT(1, 1) > 0)
        Assert.True(Nrb(1, 1) <> 0)
    End Sub

    <Fact>
    Public Sub Deux_types_avec_plus_de_tirants_que_de_pieux_par_file()
        Assert.True(OuvrirDeuxTypes())
        Executer()
        ' Type 1 has 3 layers (30 points), type 2 only 2: the cumulated profile of type 1 runs
        ' to its toe.
        Dim pointe As Integer = nCouche(1) * Precision
        Assert.Equal(m(1, 1, 1, pointe) + m(2, 1, 1, pointe), m(3, 1, 1, pointe))
        Assert.Equal(dyp(1, 1, 1, pointe) + dyp(2, 1, 1, pointe), dyp(3, 1, 1, pointe))
        Assert.NotEqual(0.0, dyp(3, 1, 1, pointe))
    End Sub

    <Fact>
    Public Sub En_zone_sismique_les_cadres_restent_sous_l_espacement_maximal()
        Assert.True(OuvrirExemple())
        sism = 1
        sgb = 1.15
        sgs = 1
        ' HA16 stirrups alone would be spaced about 0,63 m; 15 HA20 diameters cap it at 0,30 m.
        phiAtproj(1, 1) = 0.016
        Executer()
        Assert.InRange(st(1, 1), 0.2, 15 * phiAL(1, 1))
    End Sub

    <Fact>
    Public Sub Courbes_tracent_les_couches_a_leur_profondeur()
        Assert.True(OuvrirExemple())
        ' Layers of 2, 4 and 6 m under the 12 m pile: boundaries 2, 6 and 12 m below the head.
        h(1, 1) = 2 : h(1, 2) = 4 : h(1, 3) = 6
        Dim fenetre As frmPieux = Executer()
        fenetre.mnuCourbesMoment.PerformClick()
        Dim image As PictureBox = fenetre.MdiChildren.OfType(Of frmCourbe)().Single().Image
        Dim trace As New Bitmap(image.Width, image.Height)
        image.DrawToBitmap(trace, New Rectangle(0, 0, image.Width, image.Height))
        Dim lignes As New List(Of Integer)
        For ligne As Integer = 0 To image.Height - 1
            If trace.GetPixel(20, ligne).ToArgb() = Color.Aqua.ToArgb() Then lignes.Add(ligne)
        Next
        Dim pixels_par_metre As Double = (image.Height - 30) / l(1)
        Assert.Equal({2.0, 6, 12}, lignes.Select(Function(ligne) Math.Round((ligne - 10) / pixels_par_metre)))
    End Sub

    <Fact>
    Public Sub Courbes_proposent_les_files_du_type_choisi()
        ' The curves are a child of the shown main window; its splash is closed at once.
        Dim fenetre As New frmPieux()
        AvecBoites(Sub() fenetre.Show())
        Assert.True(OuvrirDeuxTypes())
        Executer()
        fenetre.mnuDeplac.PerformClick()
        Dim f As frmCourbe = fenetre.MdiChildren.OfType(Of frmCourbe)().Single()
        Assert.Equal(nf(1), f.CBoxFile.Items.Count)
        f.CBoxType.SelectedIndex = 1
        Assert.Equal(nf(2), f.CBoxFile.Items.Count)
        fenetre.Hide()
    End Sub

    <Fact>
    Public Sub Plan_garde_ses_listes_dans_la_fenetre()
        ' The drawing is a child of the shown main window; its splash is closed at once.
        Dim fenetre As New frmPieux()
        AvecBoites(Sub() fenetre.Show())
        Assert.True(OuvrirDeuxTypes())
        Executer()
        fenetre.mnuPlan.PerformClick()
        Dim f As frmDessin = fenetre.MdiChildren.OfType(Of frmDessin)().Single()
        Assert.Equal(Ty, f.CBoxPieu.Items.Count)
        Assert.InRange(f.CBoxFile.Right, f.CBoxPieu.Right, f.ClientSize.Width)
        fenetre.Hide()
    End Sub

End Class
