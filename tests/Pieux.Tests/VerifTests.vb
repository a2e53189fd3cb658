''' <summary>
''' Hypothèses > Vérification avec aciers imposés (frmVerif).
''' </summary>
Public Class VerifTests

    ''' <summary>
    ''' Each test resets the shared state, because frmVerif reads pile types and rows from it and
    ''' writes the bars back into it.
    ''' </summary>
    Public Sub New()
        Preparer()
    End Sub

    ''' <summary>
    ''' Ticks the transversal and central boxes, then types the transversal diameter, the central
    ''' bar diameter in millimetres and the bar count.
    ''' </summary>
    Private Sub SaisirAciers(ByVal f As frmVerif, ByVal transversal As String, ByVal longitudinal As String, ByVal nombre As String)
        f.ChkBxTransversal.Checked = True
        f.CBoxTransversal.Text = transversal
        f.ChkBxCentral.Checked = True
        f.CBoxLitCentral1.Text = longitudinal
        f.Textna.Text = nombre
    End Sub

    <Fact>
    Public Sub Aciers_de_deux_types_vont_a_leur_file()
        Assert.True(OuvrirDeuxTypes())
        ' Empties the bar arrays for two types of two rows each, so any value found after OK was
        ' written by the dialog.
        ReDim phiAtproj(2, 2), phiALproj(2, 2), nbarLproj(2, 2)
        Dim f As New frmVerif()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                SaisirAciers(f, "8", "20", "10")
                f.BtnFilePlus.PerformClick()
                SaisirAciers(f, "10", "25", "8")
                ' Row 2 of type 1 is stored, and type 2 opens on its row 1, as the label shows.
                f.BtnPieuPlus.PerformClick()
                Assert.Equal("File n°1", f.lblFiles.Text)
                SaisirAciers(f, "12", "16", "16")
                f.BtnOK.PerformClick()
            End Sub)
        Assert.Empty(boites)
        ' Diameters are stored in metres, so "20" becomes 0.02. Row 2 of type 2 was never filled
        ' and stays 0.
        Assert.Equal({0.02, 0.025, 0.016, 0}, {phiALproj(1, 1), phiALproj(1, 2), phiALproj(2, 1), phiALproj(2, 2)})
        Assert.Equal({10, 8, 16}, {nbarLproj(1, 1), nbarLproj(1, 2), nbarLproj(2, 1)})
        Assert.Equal(0.012, phiAtproj(2, 1))
    End Sub

    <Fact>
    Public Sub Section_insuffisante_refusee()
        Assert.True(OuvrirExemple())
        Dim f As New frmVerif()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' Four 12 mm bars give 4 × π × 0.6² ≈ 4.52 cm², which is under the requirement. OK
                ' is refused with one text, and Annuler follows.
                SaisirAciers(f, "8", "12", "4")
                f.BtnOK.PerformClick()
                f.BtnAnnuler.PerformClick()
            End Sub)
        Assert.Contains("Section d'acier insuffisante: 4,52 cm² prévu pour25,13 cm² requis.", Assert.Single(boites))
        ' Annuler gives back the bars read from the file.
        Assert.Equal({12, 20}, {nbarLproj(1, 1), phiALproj(1, 1) * 1000})
    End Sub

    <Fact>
    Public Sub Pieu_de_plus_d_un_metre_et_diametre_laisse_vide()
        Assert.True(OuvrirExemple())
        ' At 1.2 m the pile section is π × 0.6² m², or about 11310 cm². Taking 0.5 % gives 56.55,
        ' and dividing by √1.2 ≈ 1.0954 gives 51.62.
        dp(1) = 1.2
        Dim f As New frmVerif()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' 0,5 % / √1,2 of the pile's section.
                Assert.Contains("est de 51,62 cm²", f.Label1.Text)
                ' The example's bars are 12 of 20 mm, giving 12 × π × 1² ≈ 37.70 cm², so OK is
                ' refused and the dialog stays open.
                f.BtnOK.PerformClick()
                ' A ticked box left without its diameter counts as no bar.
                f.CBoxLitCentral1.Text = ""
                f.BtnFilePlus.PerformClick()
                ' The row change stores the empty diameter of row 1 as 0.
                Assert.Equal(0.0, phiALproj(1, 1))
                f.BtnAnnuler.PerformClick()
            End Sub)
        Assert.Contains("37,70 cm² prévu pour51,62 cm² requis.", Assert.Single(boites))
    End Sub

End Class
