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

End Class
