''' <summary>
''' Menu Pieux (frmSemelle): pile types and rows typed as a user would, with French input.
''' </summary>
Public Class SemelleTests

    ''' <summary>
    ''' Each test starts from the state Preparer sets, because the dialogs read and write shared
    ''' arrays such as Ty, nf, dp, np and y.
    ''' </summary>
    Public Sub New()
        Preparer()
    End Sub

    ''' <summary>
    ''' Fills the fields of the pile type on screen. Alpha is typed as 0 and the Articule option is
    ''' chosen, so the tests vary only the diameter, the length and the row count.
    ''' </summary>
    Private Sub SaisirType(ByVal f As frmSemelle, ByVal diametre As String, ByVal longueur As String, ByVal files As String)
        f.TextDp.Text = diametre
        f.TextAlpha.Text = "0"
        f.TextL.Text = longueur
        f.TextNf.Text = files
        f.RbtnArticule.Checked = True
    End Sub

    ''' <summary>
    ''' Fills one row: its pile count in TextNp and its position in TextY. Both are typed as text
    ''' with French decimal commas.
    ''' </summary>
    Private Sub SaisirFile(ByVal f As frmSemelle, ByVal pieux As String, ByVal position As String)
        f.TextNp.Text = pieux
        f.TextY.Text = position
    End Sub

    <Fact>
    Public Sub Un_type_avec_deux_files()
        Dim f As New frmSemelle()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextTY.Text = "1"
                SaisirType(f, "80", "12", "2")
                SaisirFile(f, "2", "-1,5")
                ' BtnFilPlus stores the row on screen and moves to the next one, so the last row
                ' is left for OK_Button to store.
                f.BtnFilPlus.PerformClick()
                SaisirFile(f, "3", "1,5")
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal(1, Ty)
        Assert.Equal(2, nf(1))
        ' The diameter is typed in centimetres and kept in metres: "80" gives 0.8.
        Assert.Equal(0.8, dp(1))
        ' With Articule chosen in SaisirType, ipp(1) is expected to be 2.
        Assert.Equal(2, ipp(1))
        Assert.Equal({2, 3}, {np(1, 1), np(1, 2)})
        ' "-1,5" reads as -1.5, so the comma is taken as the decimal separator.
        Assert.Equal({-1.5, 1.5}, {y(1, 1), y(1, 2)})
    End Sub

    <Fact>
    Public Sub Trois_types_aux_nombres_de_files_differents()
        Dim f As New frmSemelle()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextTY.Text = "3"
                SaisirType(f, "80", "12", "3")
                SaisirFile(f, "1", "-2")
                f.BtnFilPlus.PerformClick()
                SaisirFile(f, "2", "0")
                f.BtnFilPlus.PerformClick()
                SaisirFile(f, "3", "2")
                ' BtnPieuPlus stores the last row of type 1 and opens type 2, where SaisirType
                ' then fills the type fields again.
                f.BtnPieuPlus.PerformClick()
                ' A new type opens on its first row.
                Assert.Equal("File n°1", f.lblFiles.Text)
                SaisirType(f, "60", "10", "2")
                SaisirFile(f, "4", "-1")
                f.BtnFilPlus.PerformClick()
                SaisirFile(f, "5", "1")
                f.BtnPieuPlus.PerformClick()
                SaisirType(f, "50", "8", "1")
                SaisirFile(f, "6", "3")
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal(3, Ty)
        Assert.Equal({3, 2, 1}, {nf(1), nf(2), nf(3)})
        Assert.Equal({0.8, 0.6, 0.5}, {dp(1), dp(2), dp(3)})
        ' Pile counts run on across types from 1 to 6, so each value shows which type and row it
        ' went to.
        Assert.Equal({1, 2, 3, 4, 5, 6}, {np(1, 1), np(1, 2), np(1, 3), np(2, 1), np(2, 2), np(3, 1)})
        Assert.Equal({-2.0, 0, 2, -1, 1, 3}, {y(1, 1), y(1, 2), y(1, 3), y(2, 1), y(2, 2), y(3, 1)})

        ' Reopened on a last type with fewer rows than the first, then cancelled after a change.
        Dim f2 As New frmSemelle()
        boites = AvecBoites(
            Sub()
                f2.Show()
                ' These values are typed into the reopened form and then abandoned. Cancel must
                ' leave every row of every type as OK stored it.
                SaisirFile(f2, "9", "9")
                f2.BtnFilPlus.PerformClick()
                f2.Cancel_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal({1, 2, 3, 4, 5, 6}, {np(1, 1), np(1, 2), np(1, 3), np(2, 1), np(2, 2), np(3, 1)})
        Assert.Equal(-2.0, y(1, 1))
    End Sub

    <Fact>
    Public Sub Annuler_sur_un_nouveau_projet_puis_rouvrir()
        Dim boites = AvecBoites(
            Sub()
                ' Both dialogs are made and cancelled inside one action, so a second opening after
                ' a cancel on an empty project must also collect no text.
                Dim f As New frmSemelle()
                f.Show()
                f.Cancel_Button.PerformClick()
                Dim f2 As New frmSemelle()
                f2.Show()
                f2.Cancel_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        ' With nothing typed and a cancel, Ty stays 0 and dp(1) stays 0.
        Assert.Equal(0, Ty)
        Assert.Equal(0.0, dp(1))
    End Sub

    <Fact>
    Public Sub Valeur_illisible_garde_le_dialogue_ouvert()
        ' The example project supplies existing rows, and its np(1, 1) is 2, as the last assert
        ' checks.
        Assert.True(OuvrirExemple())
        Dim f As New frmSemelle()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextNp.Text = ""
                ' An empty pile count cannot be read, so the row is not left: the label stays on
                ' row 1 and one "Erreur de lecture" text is collected.
                f.BtnFilPlus.PerformClick()
                Assert.Equal("File n°1", f.lblFiles.Text)
                f.TextNp.Text = "5"
                ' "1,,2" has two commas, so reading the length fails on OK. This gives the second
                ' text and keeps the dialog shown.
                f.TextL.Text = "1,,2"
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Equal(2, boites.Count)
        Assert.All(boites, Sub(texte) Assert.Contains("Erreur de lecture", texte))
        Assert.True(f.Visible)
        ' Cancel puts back the example's np(1, 1) of 2, although "5" was typed.
        f.Cancel_Button.PerformClick()
        Assert.Equal(2, np(1, 1))
    End Sub

    <Fact>
    Public Sub Une_file_de_plus_s_enregistre_et_se_verifie()
        Assert.True(OuvrirExemple())
        Dim f As New frmSemelle()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' Raising the row count to 3 lets the two BtnFilPlus clicks reach row 3.
                f.TextNf.Text = "3"
                f.BtnFilPlus.PerformClick()
                f.BtnFilPlus.PerformClick()
                SaisirFile(f, "2", "4,5")
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal(3, nf(1))
        Assert.Equal(4.5, y(1, 3))

        Dim fichier As String = IO.Path.GetTempFileName()
        Dim lignes As String() = Enregistrer(fichier)
        ' The saved file is expected to hold exactly three lines after the "Aciers projetés" line,
        ' matching the three rows of type 1.
        Assert.Equal(3, lignes.Length - 1 - Array.IndexOf(lignes, "Aciers projetés"))
        ' Preparer resets the state first, so nf(1) = 3 can only come from reading the file back.
        Preparer()
        Assert.True(Ouvrir(fichier))
        Assert.Equal(3, nf(1))
        IO.File.Delete(fichier)

        ' The bars dialog reaches the new row.
        Dim verif As New frmVerif()
        ' frmVerif must follow the new row count too: two BtnFilePlus clicks from row 1 reach row
        ' 3.
        boites = AvecBoites(
            Sub()
                verif.Show()
                verif.BtnFilePlus.PerformClick()
                verif.BtnFilePlus.PerformClick()
                Assert.Equal("File n°3", verif.lblFiles.Text)
                verif.BtnAnnuler.PerformClick()
            End Sub)
        Assert.Empty(boites)
    End Sub

End Class
