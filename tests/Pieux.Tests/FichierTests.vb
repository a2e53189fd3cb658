Imports System.IO

''' <summary>
''' File-level tests: reading the example, refusing a bad file, saving and rereading, Nouveau and
''' the cancelled file dialogs; Preparer runs before each one.
''' </summary>
Public Class FichierTests

    Public Sub New()
        Preparer()
    End Sub

    <Fact>
    Public Sub Nouveau_remet_tout_a_zero()
        Assert.True(OuvrirExemple())
        Dim fenetre As New frmPieux()
        ' Nouveau opens two boxes, both answered with their accept buttons; afterwards the project
        ' name reads "Exemple 1" while types, rows and loads are back to zero and fc to 25.
        Dim boites = AvecBoites(Sub() fenetre.NewToolStripMenuItem.PerformClick())
        Assert.Equal(2, boites.Count)
        Assert.Equal("Exemple 1", nomAffaire)
        Assert.Equal(0, Ty)
        Assert.Equal(0, nf(1))
        Assert.Equal(0.0, n0(1))
        Assert.Equal(25, fc)
    End Sub

    <Fact>
    Public Sub Ouvrir_lit_l_exemple()
        Assert.True(OuvrirExemple())
        Assert.Equal("Exemple", nomAffaire)
        Assert.Equal(1, Ty)
        Assert.Equal(2, nf(1))
        Assert.Equal(0.8, dp(1))
        Assert.Equal(-1.5, y(1, 1))
        Assert.Equal(3, nCouche(1))
        Assert.Equal(40000.0, k(1, 3, 2))
        Assert.Equal(1500.0, n0(1))
        Assert.Equal(12, nbarLproj(1, 2))
    End Sub

    <Fact>
    Public Sub Ouvrir_refuse_une_section_inconnue()
        Dim fichier As String = Path.GetTempFileName()
        ' Lines that don't form a section the reader knows: Ouvrir must return False.
        File.WriteAllLines(fichier, {"Pieux beton arme", "Fondations", "1 2 3"})
        Assert.False(Ouvrir(fichier))
        File.Delete(fichier)
    End Sub

    <Fact>
    Public Sub Enregistrer_puis_relire_donne_le_meme_projet()
        Assert.True(OuvrirExemple())
        Dim fichier As String = Path.GetTempFileName()
        ' Round trip: lines written, project reset, file reread and written again must give the
        ' same lines; two values are also checked after the read.
        Dim ecrit As String() = Enregistrer(fichier)
        Preparer()
        Assert.True(Ouvrir(fichier))
        Assert.Equal(ecrit, Enregistrer(fichier))
        Assert.Equal(1.5, y(1, 2))
        Assert.Equal(20000.0, k(1, 2, 2))
        File.Delete(fichier)
    End Sub

    <Fact>
    Public Sub Ouvrir_ou_enregistrer_sous_annules_ne_touchent_a_rien()
        Assert.True(OuvrirExemple())
        n0(1) = 1234
        Dim fenetre As New frmPieux()
        ' Both dialogs still hold the file of an earlier Ouvrir or Enregistrer sous.
        fenetre.OpenFileDialog1.FileName = Path.Combine(Racine, "data", "Exemple.txt")
        Dim fichier As String = Path.GetTempFileName()
        ' The file is deleted first, so its absence afterwards shows Save as wrote nothing.
        File.Delete(fichier)
        fenetre.SaveFileDialog1.FileName = fichier
        ' annuler closes each box instead of accepting it; n0(1) keeping the 1234 set above shows
        ' the example was not read again.
        AvecBoites(Sub() fenetre.OpenToolStripMenuItem.PerformClick(), annuler:=True)
        Assert.Equal(1234.0, n0(1))
        AvecBoites(Sub() fenetre.SaveAsToolStripMenuItem.PerformClick(), annuler:=True)
        Assert.False(File.Exists(fichier))
    End Sub

    <Fact>
    Public Sub Enregistrer_refuse_sans_nom_ou_avec_un_pied_libre_sous_tete_articulee()
        Assert.True(OuvrirExemple())
        Dim fenetre As New frmPieux()
        nomAffaire = ""
        ' With no project name, the save shows exactly one box.
        Dim boites = AvecBoites(Sub() fenetre.SaveToolStripMenuItem.PerformClick())
        Assert.Contains("Le nom de l'affaire n'a pas été renseigné.", Assert.Single(boites))
        nomAffaire = "Exemple"
        ' With Encastre False and ipp(1) = 1 the save shows a single box containing "est
        ' hypostatique".
        Encastre = False
        ipp(1) = 1
        boites = AvecBoites(Sub() fenetre.SaveToolStripMenuItem.PerformClick())
        Assert.Contains("est hypostatique", Assert.Single(boites))
    End Sub

    <Fact>
    Public Sub Deux_types_se_relisent_a_l_identique()
        Assert.True(OuvrirDeuxTypes())
        Assert.Equal({2, 1}, {nf(1), nf(2)})
        Assert.Equal({3, 2}, {nCouche(1), nCouche(2)})
        Assert.Equal(40000.0, k(2, 2, 2))
        Assert.Equal(3, nbTirant)
        ' Imposed bar diameters read for each type and row of the two-type file.
        Assert.Equal({0.02, 0.02, 0.016, 0}, {phiALproj(1, 1), phiALproj(1, 2), phiALproj(2, 1), phiALproj(2, 2)})
        Assert.Equal(10, nbarLproj(2, 1))
        Dim fichier As String = Path.GetTempFileName()
        Dim ecrit As String() = Enregistrer(fichier)
        Preparer()
        Assert.True(Ouvrir(fichier))
        ' Writing the reread project must give back exactly the lines first written, with both
        ' types, the ties and the imposed bars.
        Assert.Equal(ecrit, Enregistrer(fichier))
        File.Delete(fichier)
    End Sub

End Class
