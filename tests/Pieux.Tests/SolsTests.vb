''' <summary>
''' Menu Sols (frmSols): soil layers per pile type.
''' </summary>
Public Class SolsTests

    ''' <summary>
    ''' Each test starts from Preparer's state. The soil arrays nCouche, h and k are indexed by pile
    ''' type first.
    ''' </summary>
    Public Sub New()
        Preparer()
    End Sub

    Private Sub SaisirCouche(ByVal f As frmSols, ByVal epaisseur As String, ByVal module_k As String)
        f.TextEp.Text = epaisseur
        f.TextK.Text = module_k
    End Sub

    <Fact>
    Public Sub Couches_de_deux_types_de_pieux()
        ' OuvrirDeuxTypes gives a project with two pile types, so BtnPieuPlus and BtnPieuMoins
        ' have a type to move to.
        Assert.True(OuvrirDeuxTypes())
        ' A new set of soils, as for a project whose soils are not entered yet.
        ReDim nCouche(1), h(1, 1), k(1, 1, 2)
        Dim f As New frmSols()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                f.TextNsol.Text = "3"
                SaisirCouche(f, "4", "5")
                f.BtnPieuPlus.PerformClick()
                f.TextNsol.Text = "2"
                SaisirCouche(f, "5", "20")
                f.BtnPlusCouche.PerformClick()
                SaisirCouche(f, "5", "40")
                ' Back on type 1, the form stands on its second layer, because the 10 and 20 typed
                ' next land in layers 2 and 3.
                f.BtnPieuMoins.PerformClick()
                SaisirCouche(f, "4", "10")
                f.BtnPlusCouche.PerformClick()
                SaisirCouche(f, "4", "20")
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal({3, 2}, {nCouche(1), nCouche(2)})
        ' Moduli are stored at third index 2 and scaled by 1000: "5" becomes 5000 in k(1, 1, 2).
        Assert.Equal({5000.0, 10000, 20000}, {k(1, 1, 2), k(1, 2, 2), k(1, 3, 2)})
        Assert.Equal({20000.0, 40000}, {k(2, 1, 2), k(2, 2, 2)})
        ' Type 1 keeps 4 m for all three of its layers, and type 2 keeps 5 m for both of its
        ' layers.
        Assert.Equal({4.0, 4, 4, 5, 5}, {h(1, 1), h(1, 2), h(1, 3), h(2, 1), h(2, 2)})
    End Sub

    <Fact>
    Public Sub Annuler_rend_les_modules_de_chaque_type()
        Assert.True(OuvrirDeuxTypes())
        Dim f As New frmSols()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' A 99 is typed on a layer of each type, so Cancel must restore values across both
                ' types, not only the type on screen.
                SaisirCouche(f, "4", "99")
                f.BtnPieuPlus.PerformClick()
                SaisirCouche(f, "5", "99")
                f.BtnPlusCouche.PerformClick()
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal({3, 2}, {nCouche(1), nCouche(2)})
        ' The first-layer moduli of the opened project, 10000 and 20000, come back after Cancel.
        Assert.Equal({10000.0, 20000}, {k(1, 1, 2), k(2, 1, 2)})
    End Sub

    <Fact>
    Public Sub Une_couche_de_plus_puis_annuler()
        Assert.True(OuvrirExemple())
        Dim f As New frmSols()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' The 7 and 99 sit on layer 1 when the count rises to 4, and BtnPlusCouche stores
                ' them.
                SaisirCouche(f, "7", "99")
                f.TextNsol.Text = "4"
                f.BtnPlusCouche.PerformClick()
                ' Past the 3 layers the arrays hold, they grow with both moduli of every layer.
                Assert.Equal({5000.0, 99000}, {k(1, 1, 1), k(1, 1, 2)})
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        ' Cancel restores the layer count of 3, along with layer 1's 4 m and 10000, even though
        ' the arrays grew.
        Assert.Equal(3, nCouche(1))
        Assert.Equal({4.0, 10000}, {h(1, 1), k(1, 1, 2)})
    End Sub

    <Fact>
    Public Sub Un_type_ajoute_apres_les_sols()
        Assert.True(OuvrirExemple())
        ' Pieux adds a second type, as frmSemelle's next-type arrow grows the arrays.
        Ty = 2
        ReDim Preserve nf(2), ipp(2), dp(2), alpha(2), l(2)
        Dim f As New frmSols()
        Dim boites = AvecBoites(
            Sub()
                f.Show()
                ' Only the pile arrays were grown above, so frmSols itself must make room for the
                ' layers of type 2 before one 6 m layer is entered there.
                f.BtnPieuPlus.PerformClick()
                f.TextNsol.Text = "1"
                SaisirCouche(f, "6", "30")
                f.OK_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        Assert.Equal({3, 1}, {nCouche(1), nCouche(2)})
        ' The example soils of type 1 stay whole, while type 2 gets 30 × 1000.
        Assert.Equal({5000.0, 10000, 20000, 40000, 30000}, {k(1, 1, 1), k(1, 1, 2), k(1, 2, 2), k(1, 3, 2), k(2, 1, 2)})
        Assert.Equal({4.0, 4, 4, 6}, {h(1, 1), h(1, 2), h(1, 3), h(2, 1)})

        ' A third type, then Annuler: the soils of the first two stay as they were.
        Ty = 3
        ReDim Preserve nf(3), ipp(3), dp(3), alpha(3), l(3)
        f = New frmSols()
        boites = AvecBoites(
            Sub()
                f.Show()
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Empty(boites)
        ' Cancel leaves type 3 with zero layers and keeps the values of types 1 and 2 untouched.
        Assert.Equal({3, 1, 0}, {nCouche(1), nCouche(2), nCouche(3)})
        Assert.Equal({10000.0, 40000, 30000}, {k(1, 1, 2), k(1, 3, 2), k(2, 1, 2)})
        Assert.Equal({4.0, 6}, {h(1, 3), h(2, 1)})
    End Sub

End Class
