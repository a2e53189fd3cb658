' Analyses a group of piles under a cap in two load cases and then checks their reinforcement.
' Calcul_Pieux first builds each pile type's head stiffness from its soil layers. It then solves
' the cap's vertical, rotational and horizontal displacement, integrates displacement, rotation,
' moment, shear and soil reaction down every file of piles, and stores the sum of the two cases as
' case 3. Calcul_Ferraillage reads the case-3 maximum moment and shear from those shared arrays.
' It checks the longitudinal steel with a bisection on the neutral-axis ordinate Yn0 and sizes the
' stirrups, so Calcul_Pieux must run first.
Imports System.Math

Module Calcul

    ''' <summary>
    ''' Runs in a fixed order: head stiffnesses ro1–ro3 per type and case, tirant and pile sums, the
    ''' 3×3 cap solve, head values per file, integration down each file, then case 3 as the sum of
    ''' cases 1 and 2. h and k are reversed in layer order partway through and restored before the
    ''' end.
    ''' </summary>
    Sub Calcul_Pieux()
        '--------------------------------------------------------------------
        '   Calcul des efforts, moments, rotations et déplacements le long des pieux
        '--------------------------------------------------------------------
        Dim iPt As Integer
        ' Per-item stiffness terms, reused for each pile of a file and for each tirant, sized to
        ' the larger of the biggest pile count per file and the tirant count.
        Dim MM(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        Dim MK(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        Dim MT(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        Dim MN(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        Dim Mo(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        Dim EI(2, Ty) As Double                                     ' Rigidité en flexion des pieux
        Dim MAMB(Max(Maxxx(np, Ty, Maxx(nf, Ty)), nbTirant)) As Double
        ' Per-layer work arrays indexed by layer number, sized to the largest layer count over all
        ' types and overwritten for each type and case.
        Dim hc(Maxx(nCouche, Ty)) As Double
        Dim kc(Maxx(nCouche, Ty)) As Double
        Dim kp(Maxx(nCouche, Ty)) As Double
        Dim ak2(Maxx(nCouche, Ty)) As Double
        Dim lambdaiv(Maxx(nCouche, Ty)) As Double
        Dim rosscal(Maxx(nCouche, Ty)) As Double
        Dim ro1a(Maxx(nCouche, Ty)) As Double
        Dim ro1b(Maxx(nCouche, Ty)) As Double
        Dim ro1c(Maxx(nCouche, Ty)) As Double
        Dim ro2a(Maxx(nCouche, Ty)) As Double
        Dim ro2b(Maxx(nCouche, Ty)) As Double
        Dim rig1(Maxx(nCouche, Ty)) As Double
        Dim rig2(Maxx(nCouche, Ty)) As Double
        Dim rig3(Maxx(nCouche, Ty)) As Double
        ' Transfer coefficients per sub-step: each layer is cut into Precision equal steps and
        ' c1–c4 are rebuilt at every step.
        Dim c1(Precision) As Double
        Dim c2(Precision) As Double
        Dim c3(Precision) As Double
        Dim c4(Precision) As Double
        Dim x1(Precision) As Double
        Dim x2(Precision) As Double
        Dim x3(Precision) As Double
        Dim x4(Precision) As Double
        Dim MB(2, Ty) As Double                                     ' Raideur axiale des pieux
        ' Head displacements per case, type and file; slot (case, 0, 0) holds the tirant values.
        Dim Y0t(2, Ty, Maxx(nf, Ty)) As Double
        Dim Z0t(2, Ty, Maxx(nf, Ty)) As Double
        Dim Nlb0(2, Ty, Maxx(nf, Ty)) As Double
        Dim lambda() As Double
        Dim roi#, Tlamb#, TETA#, kappa#, PTc#, roiv#, Delta#, pbx#, STc#
        Dim tX#, tY1#, tZ#, tC#, tC1#, tC2#
        Dim sX#, sY#, sZ#, sC#, sC1#, sC2#
        Dim Det#, a11#, a12#, a21#, a22#, hTmp#, kTmp#
        Dim i, iut, it, ic, ik, jf, ip, iden As Integer

        ' lambda is indexed by layer in the stiffness loop and by sub-step in the integration
        ' loop, so it takes the larger of the two sizes.
        If Maxx(nCouche, Ty) > Precision Then
            ReDim lambda(Maxx(nCouche, Ty))
        Else
            ReDim lambda(Precision)
        End If
        ReDim ro1(2, Ty)
        ReDim ro2(2, Ty)
        ReDim ro3(2, Ty)
        ' First index 1 and 2 are the two cases and 3 their sum; in n, type 0 and file 0 hold the
        ' tirant axial force.
        ReDim max_M(3, Ty, Maxx(nf, Ty))
        ReDim max_T(3, Ty, Maxx(nf, Ty))
        ReDim max_Rot(3, Ty, Maxx(nf, Ty))
        ReDim max_Depl(3, Ty, Maxx(nf, Ty))
        ReDim max_Pl(3, Ty, Maxx(nf, Ty))
        ' ik is the last station index; stations run from 0 at the head to nCouche·Precision, e.g.
        ' 3 layers at Precision 10 give stations 0 to 30.
        ik = Maxx(nCouche, Ty) * Precision
        ReDim m(3, Ty, Maxx(nf, Ty), ik)
        ReDim t(3, Ty, Maxx(nf, Ty), ik)
        ReDim z(Ty, ik)
        ReDim pl(3, Ty, Maxx(nf, Ty), ik)
        ReDim dyp(3, Ty, Maxx(nf, Ty), ik)
        ReDim om(3, Ty, Maxx(nf, Ty), ik)
        ReDim n(3, Ty, Maxx(nf, Ty))

        ' EI must exist before rosscal is formed, and Mise_a_jour_K rebuilds k(…,1) from k(…,2) so
        ' both cases see current soil moduli.
        Rigidite_Flex(EI)
        Mise_a_jour_K()
        For i = 1 To Ty
            For iut = 1 To 2
                For it = 1 To nCouche(i)              ' Boucle sur les couches étudiées
                    ' rosscal is β⁴ of a beam on an elastic foundation, β⁴ = k·dp/(4·EI), and
                    ' lambda = β·h is the layer's dimensionless thickness; rosscal 0.0016 gives β
                    ' = 0.2, so a 5 m layer has lambda 1.
                    rosscal(it) = k(i, it, iut) * dp(i) / (4 * EI(iut, i))
                    If rosscal(it) = 0 Then
                        ' Without soil the coefficients are the polynomial terms (2h)ⁿ/n!, which
                        ' the hyperbolic branch approaches as lambda goes to 0 because it works
                        ' with 2·lambda.
                        ak2(it) = ((2 * h(i, it)) ^ 4) / 24
                        hc(it) = 2 * h(i, it)
                        kc(it) = (2 * h(i, it)) ^ 2 / 2
                        kp(it) = (2 * h(i, it)) ^ 3 / 6
                    Else
                        lambdaiv(it) = 1 / rosscal(it)
                        lambda(it) = h(i, it) * rosscal(it) ^ 0.25
                        ' Layers with lambda ≤ 0.025 take the same polynomial form, which agrees
                        ' with the hyperbolic branch to leading order at that size.
                        If lambda(it) <= 0.025 Then
                            ak2(it) = ((2 * h(i, it)) ^ 4) / 24
                            hc(it) = 2 * h(i, it)
                            kc(it) = (2 * h(i, it)) ^ 2 / 2
                            kp(it) = (2 * h(i, it)) ^ 3 / 6
                        Else
                            ' hc, kc, kp and ak2 are these combinations divided by β, β², β³ and
                            ' β⁴. For small lambda, ro1b ≈ 2·lambda gives hc ≈ 2h and ro1c ≈
                            ' 2·lambda² gives kc ≈ 2h², matching the polynomial branch.
                            ro1a(it) = 0.5 * (fnch(2 * lambda(it)) + Cos(2 * lambda(it)))
                            ro1b(it) = 0.5 * (fnsh(2 * lambda(it)) + Sin(2 * lambda(it)))
                            ro1c(it) = 0.5 * (fnch(2 * lambda(it)) - Cos(2 * lambda(it)))
                            ro2a(it) = 0.5 * (fnsh(2 * lambda(it)) - Sin(2 * lambda(it)))
                            hc(it) = ro1b(it) / rosscal(it) ^ 0.25
                            kc(it) = ro1c(it) / rosscal(it) ^ 0.5
                            kp(it) = ro2a(it) / rosscal(it) ^ 0.75
                            ak2(it) = (ro1a(it) - 1) / rosscal(it)
                        End If
                    End If

                    ' Layer 1 is the bottom of the stored order, so its stiffness comes from the
                    ' end condition chosen by ipp(i). Each higher layer carries the stiffness of
                    ' everything beneath it up to its own top. rig1–rig3 stay divided by EI until
                    ' the head.
                    If it = 1 Then                    ' Calcul de la matrice de rigidité
                        Select Case ipp(i)
                            Case 1
                                ' For ipp 1, no soil gives no stiffness at all; with soil, 1 +
                                ' ro1a scales all three terms.
                                If k(i, it, iut) = 0 Then
                                    rig1(it) = 0
                                    rig2(it) = 0
                                    rig3(it) = 0
                                Else
                                    rig1(it) = 2 * (2 * hc(it) * rosscal(it)) / (1 + ro1a(it))
                                    rig2(it) = 2 * kc(it) * rosscal(it) / (1 + ro1a(it))
                                    rig3(it) = 2 * kp(it) * rosscal(it) / (1 + ro1a(it))
                                End If
                            Case 2
                                If k(i, it, iut) = 0 Then
                                    ' Without soil, case 2 gives 3/h³, 3/h², 3/h and case 3 gives
                                    ' 12/h³, 6/h², 4/h. These equal the stiffness terms, divided
                                    ' by EI, of a beam of length h pinned or clamped at its far
                                    ' end.
                                    rig1(it) = 3 / h(i, it) ^ 3
                                    rig2(it) = 3 / h(i, it) ^ 2
                                    rig3(it) = 3 / h(i, it)
                                Else
                                    rig1(it) = 4 * ro1a(it) / kp(it)
                                    rig2(it) = 2 * hc(it) / kp(it)
                                    rig3(it) = 2 * kc(it) / kp(it)
                                End If
                            Case 3
                                If k(i, it, iut) = 0 Then
                                    rig1(it) = 12 / h(i, it) ^ 3
                                    rig2(it) = 6 / h(i, it) ^ 2
                                    rig3(it) = 4 / h(i, it)
                                Else
                                    rig1(it) = 4 * hc(it) / ak2(it)
                                    rig2(it) = 2 * kc(it) / ak2(it)
                                    rig3(it) = 2 * kp(it) / ak2(it)
                                End If
                        End Select
                    Else
                        ' For upper layers, roi and roiv combine the stiffness below (rig of it−1)
                        ' with this layer's hc, kc, kp, ak2. Each new term is a weighted sum of
                        ' the three old ones over roiv, so a zero roiv makes the results infinite
                        ' or NaN.
                        roi = (rig1(it - 1) * rig3(it - 1) - rig2(it - 1) ^ 2 + 4 * rosscal(it)) / 4
                        roiv = (2 + ak2(it) * roi + kp(it) * rig1(it - 1) / 2 + kc(it) * rig2(it - 1) + hc(it) * rig3(it - 1)) / 2
                        rig1(it) = rig1(it - 1) / 2 + hc(it) * roi + ak2(it) * rosscal(it) * rig1(it - 1) / 2 + kp(it) * rosscal(it) * rig2(it - 1)
                        rig1(it) = (rig1(it) + kc(it) * rosscal(it) * rig3(it - 1)) * (2 / roiv)
                        rig2(it) = rig2(it - 1) + kc(it) * roi + hc(it) * rig1(it - 1) / 2 + ak2(it) * rosscal(it) * rig2(it - 1) + kp(it) * rosscal(it) * rig3(it - 1)
                        rig2(it) = rig2(it) / roiv
                        rig3(it) = (rig3(it - 1) + kp(it) * roi + kc(it) * rig1(it - 1) / 2 + hc(it) * rig2(it - 1) + ak2(it) * rosscal(it) * rig3(it - 1)) / roiv
                    End If
                Next
                ' Scaled back by EI, these are the head stiffnesses used later as t = ro1·dyp −
                ' ro2·om and m = −ro2·dyp + ro3·om.
                ro1(iut, i) = rig1(nCouche(i)) * EI(iut, i)
                ro2(iut, i) = rig2(nCouche(i)) * EI(iut, i)
                ro3(iut, i) = rig3(nCouche(i)) * EI(iut, i)
            Next
        Next

        ' Contribution des tirants
        tX = 0 : tY1 = 0 : tZ = 0 : tC = 0 : tC1 = 0 : tC2 = 0
        ' Each tirant adds μ rotated by alphaTirant: MM = μ·cos²α, MT = μ·sin²α, MAMB =
        ' μ·sinα·cosα. At α = 30°, cos2α = 0.5 gives MM 0.75μ, MT 0.25μ and MAMB ≈ 0.433μ. All
        ' tirants share μ, α and Ytirant, so the totals are nbTirant times one tirant.
        For ik = 1 To nbTirant
            MM(ik) = (muTirant / 2) + (muTirant / 2 * Cos(2 * alphaTirant))
            MK(ik) = 0
            MT(ik) = (muTirant / 2) - (muTirant / 2 * Cos(2 * alphaTirant))
            MN(ik) = 0
            Mo(ik) = 0
            MAMB(ik) = muTirant / 2 * Sin(2 * alphaTirant)

            tX = tX + MM(ik)
            ' With MK and MN zero this adds MM·Ytirant², the rotational term of a spring placed at
            ' ordinate Ytirant.
            tY1 = tY1 + MK(ik) + Ytirant * (MM(ik) * Ytirant + 2 * MN(ik))
            tZ = tZ + MT(ik)
            tC = tC + MM(ik) * Ytirant + MN(ik)
            tC1 = tC1 + MAMB(ik) * Ytirant + Mo(ik)
            tC2 = tC2 + MAMB(ik)
        Next

        Rigidite_Long(MB)
        ' Free head (Encastre False): the head carries no moment, so MK, MN and Mo are zero and
        ' only axial and lateral stiffness enter the sums.
        If Encastre = False Then
            For iut = 1 To 2
                ' The sums restart from the tirant totals for each case because MB and ro1 differ
                ' between cases.
                sX = tX : sY = tY1 : sZ = tZ : sC = tC : sC1 = tC1 : sC2 = tC2
                For i = 1 To Ty
                    For ic = 1 To nf(i)             ' Boucle sur les files de l'îlot
                        For ik = 1 To np(i, ic)     ' Boucle sur les pieux de la file
                            ' Axial stiffness MB and lateral stiffness ro1 are rotated by the
                            ' inclination: MM = MB·cos²α + ro1·sin²α and MT = MB·sin²α +
                            ' ro1·cos²α. At α = 0, MM = MB, MT = ro1 and MAMB = 0. The values do
                            ' not depend on ik, so a file of np piles adds them np times.
                            MM(ik) = (MB(iut, i) + ro1(iut, i)) / 2 + ((MB(iut, i) - ro1(iut, i)) / 2) * Cos(2 * alpha(i))
                            MK(ik) = 0
                            MT(ik) = (MB(iut, i) + ro1(iut, i)) / 2 - ((MB(iut, i) - ro1(iut, i)) / 2) * Cos(2 * alpha(i))
                            MN(ik) = 0
                            Mo(ik) = 0
                            MAMB(ik) = ((MB(iut, i) - ro1(iut, i)) / 2) * Sin(2 * alpha(i))
                            sX = sX + MM(ik)
                            sY = sY + MM(ik) * y(i, ic) ^ 2
                            sZ = sZ + MT(ik)
                            sC = sC + MM(ik) * y(i, ic)
                            sC1 = sC1 + MAMB(ik) * y(i, ic)
                            sC2 = sC2 + MAMB(ik)
                        Next
                    Next
                Next
                ' Résolution du système pour obtenir z0, om0 et y0
                Tlamb = sY * sZ - sC1 ^ 2
                ' Tlamb, PTc, STc, TETA, kappa and pbx are the cofactors of the symmetric matrix
                ' [[sX, sC, sC2], [sC, sY, sC1], [sC2, sC1, sZ]], and Delta is its determinant.
                ' z0, om0 and y0 are therefore its inverse applied to n0, m0, t0. A zero Delta
                ' makes the Double divisions return infinity or NaN without an exception.
                PTc = sC1 * sC2 - sC * sZ
                STc = sC * sC1 - sY * sC2
                TETA = sX * sZ - sC2 ^ 2
                kappa = sX * sY - sC ^ 2
                pbx = sC * sC2 - sX * sC1
                Delta = sX * Tlamb + sC * PTc + sC2 * STc
                z0(iut) = ((n0(iut) * Tlamb) + (m0(iut) * PTc) + (t0(iut) * STc)) / Delta
                om0(iut) = ((PTc * n0(iut)) + (TETA * m0(iut)) + (pbx * t0(iut))) / Delta
                y0(iut) = ((STc * n0(iut)) + (pbx * m0(iut)) + (kappa * t0(iut))) / Delta
            Next
            ' Déplacements et efforts en tête de pieu
            For iut = 1 To 2
                For i = 1 To Ty
                    For ic = 1 To nf(i)
                        ' Every file shares the cap's horizontal displacement, while the vertical
                        ' one adds cap rotation times the file ordinate: z0 = 0.01, om0 = 0.002
                        ' and y = 3 give 0.016.
                        Y0t(iut, i, ic) = y0(iut)
                        Z0t(iut, i, ic) = z0(iut) + (y(i, ic) * om0(iut))
                        ' dyp is the displacement across the pile axis and Nlb0 the one along it,
                        ' both rotated by alpha(i).
                        dyp(iut, i, ic, 0) = Y0t(iut, i, ic) * Cos(alpha(i)) - Z0t(iut, i, ic) * Sin(alpha(i))
                        ' The rotation is chosen so that the head moment −ro2·dyp + ro3·om is
                        ' zero, matching m = 0 below.
                        om(iut, i, ic, 0) = (ro2(iut, i) / ro3(iut, i)) * dyp(iut, i, ic, 0)
                        Nlb0(iut, i, ic) = Y0t(iut, i, ic) * Sin(alpha(i)) + Z0t(iut, i, ic) * Cos(alpha(i))
                        ' Axial force is the axial stiffness times the displacement along the
                        ' axis.
                        n(iut, i, ic) = MB(iut, i) * Nlb0(iut, i, ic)
                        m(iut, i, ic, 0) = 0
                        t(iut, i, ic, 0) = ro1(iut, i) * dyp(iut, i, ic, 0) - ro2(iut, i) * om(iut, i, ic, 0)
                    Next
                Next
            Next
        Else
            If Encastre = True Then
                ' Pieux encastrés en tête
                For iut = 1 To 2
                    sX = tX : sY = tY1 : sZ = tZ : sC = tC : sC1 = tC1 : sC2 = tC2
                    For i = 1 To Ty
                        For ic = 1 To nf(i)             ' Boucle sur les files de l'îlot
                            For ik = 1 To np(i, ic)     ' Boucle sur les pieux de la file
                                ' A fixed head adds the rotational stiffness ro3 and the couplings
                                ' ro2·sinα and −ro2·cosα between cap rotation and translation.
                                MM(ik) = (MB(iut, i) + ro1(iut, i)) / 2 + ((MB(iut, i) - ro1(iut, i)) / 2) * Cos(2 * alpha(i))
                                MK(ik) = ro3(iut, i)
                                MT(ik) = (MB(iut, i) + ro1(iut, i)) / 2 - ((MB(iut, i) - ro1(iut, i)) / 2) * Cos(2 * alpha(i))
                                MN(ik) = ro2(iut, i) * Sin(alpha(i))
                                Mo(ik) = -ro2(iut, i) * Cos(alpha(i))
                                MAMB(ik) = ((MB(iut, i) - ro1(iut, i)) / 2) * Sin(2 * alpha(i))
                                sX = sX + MM(ik)
                                sY = sY + MK(ik) + y(i, ic) * (MM(ik) * y(i, ic) + 2 * MN(ik))
                                sZ = sZ + MT(ik)
                                sC = sC + MM(ik) * y(i, ic) + MN(ik)
                                sC1 = sC1 + MAMB(ik) * y(i, ic) + Mo(ik)
                                sC2 = sC2 + MAMB(ik)
                            Next
                        Next
                    Next
                    ' Résolution du système pour obtenir z0, om0 et y0
                    Tlamb = sY * sZ - sC1 ^ 2
                    PTc = sC1 * sC2 - sC * sZ
                    STc = sC * sC1 - sY * sC2
                    TETA = sX * sZ - sC2 ^ 2
                    kappa = sX * sY - sC ^ 2
                    pbx = sC * sC2 - sX * sC1
                    Delta = sX * Tlamb + sC * PTc + sC2 * STc
                    z0(iut) = ((n0(iut) * Tlamb) + (m0(iut) * PTc) + (t0(iut) * STc)) / Delta
                    om0(iut) = ((PTc * n0(iut)) + (TETA * m0(iut)) + (pbx * t0(iut))) / Delta
                    y0(iut) = ((STc * n0(iut)) + (pbx * m0(iut)) + (kappa * t0(iut))) / Delta
                Next
                ' Déplacements et efforts en tête de pieu
                For iut = 1 To 2
                    For i = 1 To Ty
                        For ic = 1 To nf(i)
                            Y0t(iut, i, ic) = y0(iut)
                            Z0t(iut, i, ic) = z0(iut) + (y(i, ic) * om0(iut))
                            ' A fixed head turns with the cap, so its moment depends on both dyp
                            ' and om0.
                            om(iut, i, ic, 0) = om0(iut)
                            dyp(iut, i, ic, 0) = Y0t(iut, i, ic) * Cos(alpha(i)) - Z0t(iut, i, ic) * Sin(alpha(i))
                            Nlb0(iut, i, ic) = Y0t(iut, i, ic) * Sin(alpha(i)) + Z0t(iut, i, ic) * Cos(alpha(i))
                            n(iut, i, ic) = MB(iut, i) * Nlb0(iut, i, ic)
                            m(iut, i, ic, 0) = -ro2(iut, i) * dyp(iut, i, ic, 0) + ro3(iut, i) * om(iut, i, ic, 0)
                            t(iut, i, ic, 0) = ro1(iut, i) * dyp(iut, i, ic, 0) - ro2(iut, i) * om(iut, i, ic, 0)
                        Next
                    Next
                Next
            End If
        End If

        ' nbTirant is a count, so this test holds for one or more tirants; their axial
        ' displacement and force go in slot (case, 0, 0).
        If nbTirant > 0.1 Then
            For iut = 1 To 2
                Y0t(iut, 0, 0) = y0(iut)
                Z0t(iut, 0, 0) = z0(iut) + (Ytirant * om0(iut))
                Nlb0(iut, 0, 0) = Y0t(iut, 0, 0) * Sin(alphaTirant) + Z0t(iut, 0, 0) * Cos(alphaTirant)
                n(iut, 0, 0) = muTirant * Nlb0(iut, 0, 0)
            Next
        End If

        ' Détermination du maximum de M, T, rotation, déplacement et réaction du sol
        For iut = 1 To 2
            For i = 1 To Ty
                For ic = 1 To nf(i)
                    ' Only cases 1 and 2 are reset here; case-3 maxima start at zero from the
                    ' ReDim above.
                    max_M(iut, i, ic) = 0
                    max_T(iut, i, ic) = 0
                    max_Rot(iut, i, ic) = 0
                    max_Depl(iut, i, ic) = 0
                    max_Pl(iut, i, ic) = 0
                Next
            Next
        Next
        ' Inversion de l'ordre des couches
        For i = 1 To Ty
            ' Only h and k(…,2) are swapped, and k(…,1) is then rebuilt from k(…,2)/Fond72, so
            ' layer 1 becomes the top layer for the downward integration. With an odd count, the
            ' middle layer stays in place.
            For ik = 1 To nCouche(i) \ 2
                hTmp = h(i, ik)
                kTmp = k(i, ik, 2)
                h(i, ik) = h(i, nCouche(i) - ik + 1)
                k(i, ik, 2) = k(i, nCouche(i) - ik + 1, 2)
                h(i, nCouche(i) - ik + 1) = hTmp
                k(i, nCouche(i) - ik + 1, 2) = kTmp
            Next

            For ik = 1 To nCouche(i)
                k(i, ik, 1) = k(i, ik, 2) / Fond72
            Next
            For jf = 1 To nf(i)
                For iut = 1 To 2
                    ' Inverts the 2×2 head stiffness to recover dyp and om at station 0 from t and
                    ' m, undoing t = ro1·dyp − ro2·om, m = −ro2·dyp + ro3·om. A zero Det yields
                    ' infinite or NaN values.
                    Det = ro1(iut, i) * ro3(iut, i) - ro2(iut, i) ^ 2
                    a11 = ro3(iut, i) / Det
                    a12 = ro2(iut, i) / Det
                    a21 = ro2(iut, i) / Det
                    a22 = ro1(iut, i) / Det
                    iPt = 0
                    dyp(iut, i, jf, iPt) = a11 * t(iut, i, jf, 0) + a12 * m(iut, i, jf, 0)
                    om(iut, i, jf, iPt) = a21 * t(iut, i, jf, 0) + a22 * m(iut, i, jf, 0)
                    ' m and t are divided by EI so that the transfer step works without EI; they
                    ' are multiplied back after integration.
                    m(iut, i, jf, iPt) = m(iut, i, jf, 0) / EI(iut, i)
                    t(iut, i, jf, iPt) = t(iut, i, jf, 0) / EI(iut, i)
                    z(i, iPt) = 0
                    For it = 1 To nCouche(i)
                        For ip = 1 To Precision
                            ' Here rosscal is k·dp/EI, four times the β⁴ of the stiffness loop.
                            ' lambdaiv is 1/β⁴, and lambda(ip) is β times the sub-step length
                            ' h/Precision.
                            rosscal(it) = k(i, it, iut) * dp(i) / EI(iut, i)
                            If k(i, it, iut) = 0 Then
                                c1(ip) = 1
                                c2(ip) = h(i, it) / Precision
                                c3(ip) = ((h(i, it) / Precision) ^ 2) / 2
                                c4(ip) = ((h(i, it) / Precision) ^ 3) / 6
                            Else
                                lambdaiv(it) = 4 * EI(iut, i) / (k(i, it, iut) * dp(i))
                                lambda(ip) = h(i, it) / Precision / lambdaiv(it) ^ 0.25
                                ' With no soil, or lambda ≤ 0.01, the step uses the terms 1, s,
                                ' s²/2 and s³/6 of a free beam over the step length s.
                                If lambda(ip) <= 0.01 Then
                                    c1(ip) = 1
                                    c2(ip) = h(i, it) / Precision
                                    c3(ip) = ((h(i, it) / Precision) ^ 2) / 2
                                    c4(ip) = ((h(i, it) / Precision) ^ 3) / 6
                                Else
                                    ' x1–x4 combine cosh, sinh, cos and sin of the step's lambda;
                                    ' c2–c4 rescale them by 1/β, 1/β² and 1/β³ into step-length
                                    ' units.
                                    x1(ip) = fnch(lambda(ip)) * Cos(lambda(ip))
                                    x2(ip) = 0.5 * (fnsh(lambda(ip)) * Cos(lambda(ip)) + fnch(lambda(ip)) * Sin(lambda(ip)))
                                    x3(ip) = 0.5 * (fnsh(lambda(ip)) * Sin(lambda(ip)))
                                    x4(ip) = 0.25 * (fnch(lambda(ip)) * Sin(lambda(ip)) - fnsh(lambda(ip)) * Cos(lambda(ip)))
                                    c1(ip) = x1(ip)
                                    c2(ip) = x2(ip) * lambdaiv(it) ^ 0.25
                                    c3(ip) = x3(ip) * lambdaiv(it) ^ 0.5
                                    c4(ip) = x4(ip) * lambdaiv(it) ^ 0.75
                                End If
                            End If

                            ' One transfer step: the new state (dyp, om, m, t) is a 4×4 matrix
                            ' times the old one, with the soil terms scaled by rosscal. All four
                            ' lines read station iPt and write iPt + 1, so their order does not
                            ' matter.
                            dyp(iut, i, jf, iPt + 1) = c1(ip) * dyp(iut, i, jf, iPt) - c2(ip) * om(iut, i, jf, iPt) + c3(ip) * m(iut, i, jf, iPt) + c4(ip) * t(iut, i, jf, iPt)
                            om(iut, i, jf, iPt + 1) = rosscal(it) * c4(ip) * dyp(iut, i, jf, iPt) + c1(ip) * om(iut, i, jf, iPt) - c2(ip) * m(iut, i, jf, iPt) - c3(ip) * t(iut, i, jf, iPt)
                            m(iut, i, jf, iPt + 1) = -rosscal(it) * c3(ip) * dyp(iut, i, jf, iPt) + rosscal(it) * c4(ip) * om(iut, i, jf, iPt) + c1(ip) * m(iut, i, jf, iPt) + c2(ip) * t(iut, i, jf, iPt)
                            t(iut, i, jf, iPt + 1) = -rosscal(it) * c2(ip) * dyp(iut, i, jf, iPt) + rosscal(it) * c3(ip) * om(iut, i, jf, iPt) - rosscal(it) * c4(ip) * m(iut, i, jf, iPt) + c1(ip) * t(iut, i, jf, iPt)
                            ' Depth grows by one sub-step. z is kept per type, so every file and
                            ' case rewrites the same values.
                            z(i, iPt + 1) = z(i, iPt) + h(i, it) / Precision
                            iPt = iPt + 1
                            ' These maxima are checked after each step, so station 0 does not
                            ' enter max_Rot or max_Depl for cases 1 and 2.
                            If max_Rot(iut, i, jf) < Abs(om(iut, i, jf, iPt)) Then max_Rot(iut, i, jf) = Abs(om(iut, i, jf, iPt))
                            If max_Depl(iut, i, jf) < Abs(dyp(iut, i, jf, iPt)) Then max_Depl(iut, i, jf) = Abs(dyp(iut, i, jf, iPt))
                        Next
                    Next
                    ' iden tracks the layer holding station ip and steps up once ip passes a
                    ' multiple of Precision.
                    iden = 1

                    For ip = 0 To iPt
                        If ip > (Precision * iden) Then iden = iden + 1
                        m(iut, i, jf, ip) = m(iut, i, jf, ip) * EI(iut, i)
                        If max_M(iut, i, jf) < Abs(m(iut, i, jf, ip)) Then max_M(iut, i, jf) = Abs(m(iut, i, jf, ip))
                        t(iut, i, jf, ip) = t(iut, i, jf, ip) * EI(iut, i)
                        If max_T(iut, i, jf) < Abs(t(iut, i, jf, ip)) Then max_T(iut, i, jf) = Abs(t(iut, i, jf, ip))
                        ' At a layer boundary the next layer's modulus is used. With Precision 10,
                        ' stations 0–9 use layer 1, station 10 uses layer 2, and station 11 moves
                        ' iden to 2. The last station, where iden = nCouche, uses the last layer.
                        If ip = (Precision * iden) And iden <> nCouche(i) Then
                            ' Soil reaction is −k times the lateral displacement, with k still in
                            ' the reversed, top-down order.
                            pl(iut, i, jf, ip) = (-k(i, iden + 1, iut) * dyp(iut, i, jf, ip))
                        Else
                            pl(iut, i, jf, ip) = (-k(i, iden, iut) * dyp(iut, i, jf, ip))
                        End If
                        If max_Pl(iut, i, jf) < Abs(pl(iut, i, jf, ip)) Then max_Pl(iut, i, jf) = Abs(pl(iut, i, jf, ip))
                    Next
                Next
            Next
        Next
        ' Rétablissement de l'ordre des couches
        For i = 1 To Ty
            ' Swapping again restores the stored bottom-up order, and k(…,1) is rebuilt to match
            ' it.
            For ik = 1 To nCouche(i) \ 2
                hTmp = h(i, ik)
                kTmp = k(i, ik, 2)
                h(i, ik) = h(i, nCouche(i) - ik + 1)
                k(i, ik, 2) = k(i, nCouche(i) - ik + 1, 2)
                h(i, nCouche(i) - ik + 1) = hTmp
                k(i, nCouche(i) - ik + 1, 2) = kTmp
            Next
            For ik = 1 To nCouche(i)
                k(i, ik, 1) = k(i, ik, 2) / Fond72
            Next
        Next

        ' Cumul des deux cas de charge
        For i = 1 To Ty
            For jf = 1 To nf(i)
                ' Case 3 is the station-by-station sum of cases 1 and 2, so its maxima come from
                ' the summed curves, not from adding the separate maxima.
                n(3, i, jf) = n(1, i, jf) + n(2, i, jf)
                ' Station 0 is included in every case-3 maximum.
                For ip = 0 To nCouche(i) * Precision
                    dyp(3, i, jf, ip) = dyp(1, i, jf, ip) + dyp(2, i, jf, ip)
                    If max_Depl(3, i, jf) < Abs(dyp(3, i, jf, ip)) Then max_Depl(3, i, jf) = Abs(dyp(3, i, jf, ip))
                    om(3, i, jf, ip) = om(1, i, jf, ip) + om(2, i, jf, ip)
                    If max_Rot(3, i, jf) < Abs(om(3, i, jf, ip)) Then max_Rot(3, i, jf) = Abs(om(3, i, jf, ip))
                    m(3, i, jf, ip) = m(1, i, jf, ip) + m(2, i, jf, ip)
                    If max_M(3, i, jf) < Abs(m(3, i, jf, ip)) Then max_M(3, i, jf) = Abs(m(3, i, jf, ip))
                    t(3, i, jf, ip) = t(1, i, jf, ip) + t(2, i, jf, ip)
                    If max_T(3, i, jf) < Abs(t(3, i, jf, ip)) Then max_T(3, i, jf) = Abs(t(3, i, jf, ip))
                    pl(3, i, jf, ip) = pl(1, i, jf, ip) + pl(2, i, jf, ip)
                    If max_Pl(3, i, jf) < Abs(pl(3, i, jf, ip)) Then max_Pl(3, i, jf) = Abs(pl(3, i, jf, ip))
                Next
            Next
        Next

        ' Only local arrays are released; the shared results stay for Calcul_Ferraillage.
        Erase MM, MK, MT, MN, Mo, EI, MAMB, hc, kc, kp, ak2, lambdaiv, rosscal,
            ro1a, ro1b, ro1c, ro2a, ro2b, rig1, rig2, rig3, c1, c2, c3, c4,
            x1, x2, x3, x4, MB, Y0t, Z0t, Nlb0, lambda
    End Sub

    ''' <summary>
    ''' Inertia of a solid circular section, π·dp⁴/64, times Eyb of each case and 1000; dp = 1 gives
    ''' an inertia of about 0.0491.
    ''' </summary>
    Private Sub Rigidite_Flex(ByRef EI(,) As Double)
        Dim Inertie#, i&, iut&

        For i = 1 To Ty
            ' Calcul de l'inertie de la section circulaire
            Inertie = PI * dp(i) ^ 4 / 64
            For iut = 1 To 2
                EI(iut, i) = Eyb(iut) * Inertie * 1000
            Next
        Next
    End Sub

    ''' <summary>
    ''' Keeps k(…,1) equal to k(…,2)/Fond72, so it must run again whenever k(…,2) changes.
    ''' </summary>
    Private Sub Mise_a_jour_K()
        Dim i&, it&

        For i = 1 To Ty
            For it = 1 To nCouche(i)
                k(i, it, 1) = k(i, it, 2) / Fond72
            Next
        Next

    End Sub


    ''' <summary>
    ''' Axial stiffness E·A/l of each pile type per case, scaled by 1000, with A = π·dp²/4; dp = 1
    ''' and l = 10 give A ≈ 0.785 and E·0.0785·1000.
    ''' </summary>
    Private Sub Rigidite_Long(ByRef µ(,) As Double)
        Dim Section#, i&

        For i = 1 To Ty
            Section = PI * dp(i) ^ 2 / 4
            µ(1, i) = Eyb(1) * Section / l(i) * 1000
            µ(2, i) = Eyb(2) * Section / l(i) * 1000
        Next
    End Sub

    ''' <summary>
    ''' cosh from exponentials (fnsh below builds sinh the same way). Exp returns infinity above
    ''' about 709, which then spreads through the coefficients.
    ''' </summary>
    Private Function fnch(ByVal x As Double) As Double
        fnch = (Exp(x) + Exp(-x)) / 2
    End Function

    Private Function fnsh(ByVal x As Double) As Double
        fnsh = (Exp(x) - Exp(-x)) / 2
    End Function


    ' Calcul du ferraillage des pieux
    Sub Calcul_Ferraillage(ByRef Verif As Boolean)
        '-----------------------------------------------------------------------------
        '   Vérification des aciers longitudinaux et transversaux nécessaires
        '   pour résister aux sollicitations de flexion composée et de cisaillement.
        '-----------------------------------------------------------------------------
        Dim fct0#, k0#
        Dim Tr#, Asi#, fel#, d1#
        Dim dio(10) As Double

        ' Outputs are per pile type and file. Verif is only ever set to False here, so the caller
        ' sets it True beforehand; the missing-bar message leaves it unchanged.
        ReDim st(Ty, Maxx(nf, Ty))
        ReDim nbarL(Ty, Maxx(nf, Ty))
        ReDim phiAL(Ty, Maxx(nf, Ty))
        ReDim phiAt(Ty, Maxx(nf, Ty))
        ReDim nbarT(Ty, Maxx(nf, Ty))
        ReDim lT(Ty, Maxx(nf, Ty))
        ReDim Nra(Ty, Maxx(nf, Ty))
        ReDim Nrb(Ty, Maxx(nf, Ty))
        ReDim Mra(Ty, Maxx(nf, Ty))
        ReDim Mrb(Ty, Maxx(nf, Ty))
        ReDim Yn0(Ty, Maxx(nf, Ty))
        ReDim Sb(Ty, Maxx(nf, Ty))
        ReDim Sbmoy(Ty, Maxx(nf, Ty))
        ReDim Sa(Ty, Maxx(nf, Ty), 1)

        ' Fills dio with ten bar diameters in metres.
        Call Aciers(dio)

        Dim k0b#, gb#, gel#
        Dim i&, ip&
        Dim Ms#
        Dim Msg$
        Dim Ns#, Asmin#, srmax1#, tauib#, mt#
        Dim sTr$, sAsi$, sType$, sFile$, sTau$, sK0$

        ' Vérification des aciers longitudinaux
        For i = 1 To Ty                                 ' Boucle sur les différents diamètres de pieux
            ' Minimum longitudinal steel in m². dp = 0.8 gives 0.0157·0.16 ≈ 0.00251 m²; dp =
            ' 1.2 gives max(0.005·0.913·3.1416·0.36, 0.011·0.36) ≈ 0.00516 m².
            If dp(i) < 1 Then
                Asi = 0.005 * PI * dp(i) ^ 2 / 4
            Else
                Asi = 0.005 * Sqrt(1 / dp(i)) * PI * dp(i) ^ 2 / 4
                If Asi < 0.0035 * PI * dp(i) ^ 2 / 4 Then Asi = 0.0035 * PI * dp(i) ^ 2 / 4
            End If

            For ip = 1 To nf(i)
                ' Only checking is done: the projected bar count and diameters are taken as given.
                ' Tr is their area, e.g. 20 bars of 0.025 give 20·π·0.025²/4 ≈ 0.00982 m², or
                ' 98.17 cm².
                If phiALproj(i, ip) > 0.001 Then
                    Tr = nbarLproj(i, ip) * PI * phiALproj(i, ip) ^ 2 / 4
                    nbarL(i, ip) = nbarLproj(i, ip)
                    phiAL(i, ip) = phiALproj(i, ip)
                    phiAt(i, ip) = phiAtproj(i, ip)
                Else
                    Msg = "Cette version logicielle ne permet que la vérification !"
                    MsgBox(Msg, MsgBoxStyle.Exclamation, "Module de calcul")
                    Exit Sub
                End If
                ' Areas are shown in cm² (×10000), and failing the minimum stops every later
                ' check.
                If Tr < Asi Then
                    sTr = Format((Tr) * 10000, "###0.00")
                    sAsi = Format((Asi * 10000), "###0.00")
                    Msg = "Section d'acier insuffisante: " & sTr & " cm² prévu pour" & sAsi & " cm² requis. Modifiez vos aciers !"
                    MsgBox(Msg, MsgBoxStyle.Critical, "Module Calcul_ferraillage")
                    Verif = False
                    Exit Sub
                End If

                ' Radius of the longitudinal bar centres: half the diameter less cover, half a bar
                ' and one stirrup. dp = 1, enr = 0.05, bars 0.02 and stirrups 0.01 give 0.43.
                d1 = dp(i) / 2 - enr - phiAL(i, ip) / 2 - phiAt(i, ip)
                ' type_comb 1–3 run the ultimate check and 4 the service check; any other value
                ' checks nothing here.
                Select Case type_comb
                    Case 1, 2, 3
                        ' Only a net downward-signed load is kept: n0 = −500 and −200 give Ns =
                        ' −700, while 300 and −100 sum to 200 and give 0.
                        If (n0(1) + n0(2)) > 0 Then
                            Ns = 0
                        Else
                            Ns = n0(1) + n0(2)
                        End If
                        ' Ms is the largest |M| of the summed case 3 along the file, as left by
                        ' Calcul_Pieux.
                        Ms = max_M(3, i, ip)
                        Call Calcul_ELU_section_circulaire((dp(i) / 2), 1, Tr, d1, Ns, Ms, Verif, i, ip)
                        If Verif = False Then Exit Sub
                    Case 4
                        If (n0(1) + n0(2)) > 0 Then
                            Ns = 0
                        Else
                            Ns = n0(1) + n0(2)
                        End If
                        Ms = max_M(3, i, ip)
                        Call Calcul_ELS_section_circulaire((dp(i) / 2), 1, Tr, d1, Ns, Ms, Verif, i, ip)
                        If Verif = False Then Exit Sub
                End Select
            Next
        Next

        ' Calcul des armatures transversales
        '*******************************************

        For i = 1 To Ty
            For ip = 1 To nf(i)
                ' Here d1 starts from the full diameter rather than the radius used above, giving
                ' the depth for the shear check.
                d1 = dp(i) - enr - phiAL(i, ip) / 2 - phiAt(i, ip)
                mt = max_T(3, i, ip) / 1000

                ' max_T is scaled by 1/1000, so 800 gives 0.8; with dp = 1 and d1 = 0.92, tauib =
                ' 1.4·0.8/0.92 ≈ 1.22.
                tauib = 1.4 * mt / (dp(i) * d1)
                gb = Vgb
                gel = Vgs
                ' Limit on tauib: fc = 30 and gb = 1.5 give 4 for fis 1 (cap 5) and 3 for fis 2 or
                ' 3 (cap 4). Any other fis leaves k0 at 0, so any positive tauib fails.
                Select Case fis
                    Case 1
                        k0 = 0.2 * fc / gb
                        If k0 > 5 Then k0 = 5
                    Case 2, 3
                        k0 = 0.15 * fc / gb
                        If k0 > 4 Then k0 = 4
                End Select

                If tauib > k0 Then
                    sTau = Format(tauib, "##0.##")
                    sK0 = Format(k0, "##0.##")
                    sFile = Format(ip, "##")
                    sType = Format(i, "##")
                    Msg = "La contrainte de cisaillement de l'âme du pieu de type " & sType & " de la" & vbCrLf
                    Msg = Msg & "file n°" & sFile & " calculée égal à " & sTau & " MPa est supérieure au " & vbCrLf
                    Msg = Msg & "cisaillement admissible (= " & sK0 & " MPa)! Modifiez la dimension du pieu."
                    MsgBox(Msg, MsgBoxStyle.Critical, "Calcul_Ferraillage")
                    Verif = False
                    Exit Sub
                End If

                ' Largest stirrup spacing. d1 = 0.92 outside a seismic zone gives 0.828, then the
                ' 0.35 cap, then 0.3 from 15 bars of 0.02.
                If sism = 1 Then
                    srmax1 = 0.5 * d1
                Else
                    srmax1 = 0.9 * d1
                End If
                If srmax1 > 0.35 Then srmax1 = 0.35
                If srmax1 > 15 * phiAL(i, ip) Then srmax1 = 15 * phiAL(i, ip)
                ' fc = 30 gives k0b = 2.4; the 3.3 cap is reached from fc = 45 upward.
                k0b = 0.06 * fc + 0.6
                If k0b > 3.3 Then k0b = 3.3

                ' Section minimale d'armatures transversales
                Asmin = 0.4 * dp(i) / fe

                ' fis 3 removes the k0b term from fel below; a fis outside 1–3 leaves fct0 at 0.
                Select Case fis
                    Case 1, 2
                        fct0 = 1
                    Case 3
                        fct0 = 0
                End Select

                ' fel is the stirrup area needed per metre of pile. Outside a seismic zone the k0b
                ' term lowers it, and it is never allowed below Asmin.
                If sism = 1 Then
                    fel = tauib * dp(i) * 1.25 / (0.8 * fe)
                Else
                    fel = (tauib - (0.3 * fct0 * k0b)) * dp(i) * gel / (0.9 * fe)
                End If

                If Asmin > fel Then
                    fel = Asmin
                End If

                ' Spacing given by two stirrup legs of area π·φ²/4 against fel: φ = 0.01 and fel =
                ' 0.0005 give 0.314.
                st(i, ip) = (2 * PI * phiAt(i, ip) ^ 2 / 4) / fel

                ' The srmax1 cap applies in and out of a seismic zone.
                Select Case sism
                    Case 0, 1
                        If st(i, ip) > srmax1 Then st(i, ip) = srmax1
                End Select

                ' Whole stirrup count over length l, then the spacing is recomputed and rounded to
                ' centimetres: l = 12 and st = 0.3 give 41 stirrups at 0.29.
                nbarT(i, ip) = Fix(l(i) / st(i, ip)) + 1
                st(i, ip) = Round(l(i) / nbarT(i, ip) * 100) / 100
                ' Stirrup length in metres, rounded to centimetres, with d1 now a diameter in cm.
                ' dp = 1, enr = 0.05 and φL = 0.02 give π·90 + 20 ≈ 302.7, so 3.03.
                d1 = (dp(i) - 2 * enr) * 100
                lT(i, ip) = Round(PI * d1 + 10 * phiAL(i, ip) * 100) / 100
            Next
        Next

    End Sub

    ''' <summary>
    ''' Finds the neutral-axis ordinate Yn0 at which concrete plus steel resist exactly Ns. It first
    ''' widens a symmetric bracket around 0 until the residual changes sign, then halves the
    ''' bracket. Each trial must call N_resistant_beton before N_resistant_acier, since the former
    ''' sets the strain slope ubs0 that the latter reads. Yn0, Nrb, Mrb, Nra and Mra are left at the
    ''' last trial.
    ''' </summary>
    Private Sub Calcul_ELU_section_circulaire(ByVal R As Double, ByVal couronne As Integer, ByVal Asi As Double _
                                              , ByVal rayon As Double, ByVal Ns As Double, ByVal Ms As Double, ByRef Verif As Boolean _
                                              , ByVal i_typ As Integer, ByVal i_file As Integer)
        ':********************************************************
        ': Calcul de la section en béton armé par la méthode des tiges
        ': Ns en KN
        ': Ms en KN.m
        ': Asi en m2 = pi*d²/4
        '//////////////////////////////////////////////////////////
        Dim k0#, ubs0#, Ms1#, Ns1#
        Dim kp(couronne) As Double
        Dim ys0#, ys0v#
        Dim ys() As Double
        Dim i&, nnp&
        Dim MR#
        Dim Msg$
        Dim NR0#, asn#
        Dim rayona(couronne) As Double
        ReDim ys(couronne)
        Dim Ns0#, Ns0v#

        ' ys holds the design steel stress here: fe/Vgs, or fe/sgs for type_comb 3; type_comb 2
        ' reaches Stop.
        For i = 1 To couronne
            rayona(i) = rayon
            kp(i) = Asi
            Select Case type_comb
                Case 1
                    ys(i) = fe / Vgs
                Case 2
                    Stop
                Case 3    'Cas accidentel
                    ys(i) = fe / sgs
            End Select
        Next

        ' k0 is the design concrete strength, 0.85·fc over the case's factor; fc = 30 and Vgb =
        ' 1.5 give 17.
        Select Case type_comb
            Case 1
                k0 = fc * 0.85 / Vgb
            Case 2
                Stop
            Case 3    'Cas accidentel
                k0 = fc * 0.85 / sgb
        End Select

        ' Recherche des bornes de la solution
        asn = R
        ys0 = 0
        ys0v = 0
        nnp = 1
        ' Pass j widens the bracket to [−j·R, j·R]. The loop ends only when the residuals at the
        ' two ends have opposite signs, so a residual of exactly zero at either end does not end
        ' it.
        Do
            ys0 = ys0 - asn
            Yn0(i_typ, i_file) = ys0
            Call N_resistant_beton(ubs0, R, k0, rayona(1), i_typ, i_file)
            Nra(i_typ, i_file) = 0
            For i = 1 To couronne
                Call N_resistant_acier(Ns1, Ms1, ubs0, R, rayona, ys, kp, i, i_typ, i_file)
                Nra(i_typ, i_file) = Nra(i_typ, i_file) + Ns1
            Next

            ' Residual: resistance minus the applied Ns.
            Ns0 = Nrb(i_typ, i_file) + Nra(i_typ, i_file) - Ns
            ys0v = ys0v + asn
            Yn0(i_typ, i_file) = ys0v
            Call N_resistant_beton(ubs0, R, k0, rayona(1), i_typ, i_file)
            Nra(i_typ, i_file) = 0
            For i = 1 To couronne
                Call N_resistant_acier(Ns1, Ms1, ubs0, R, rayona, ys, kp, i, i_typ, i_file)
                Nra(i_typ, i_file) = Nra(i_typ, i_file) + Ns1
            Next
            Ns0v = Nrb(i_typ, i_file) + Nra(i_typ, i_file) - Ns

            nnp = nnp + 1
            ' nnp reaches 50 after 49 widenings, so the bracket never exceeds [−49R, 49R].
            If nnp = 50 Then
                Msg = "Recherche des bornes de la solution:" & vbCrLf
                Msg = Msg & "Aucune solution trouvée aprés plus de 50 itérations"
                MsgBox(Msg, MsgBoxStyle.Critical, "Module Calcul_Ferraillage")
                Verif = False
                Exit Sub
            End If

        Loop Until Ns0 * Ns0v < 0

        ' After the swap ys0 is always the end with a positive residual, and the bisection keeps
        ' it that way.
        If Ns0 < 0 Then
            asn = ys0
            ys0 = ys0v
            ys0v = asn
        End If

        ' Recherche de la solution par dichotomie
        nnp = 1
        ' Halves the bracket until its width is under 0.0005; with R = 0.5 and a first width of 1,
        ' eleven halvings are enough.
        Do
            Yn0(i_typ, i_file) = (ys0 + ys0v) / 2
            Call N_resistant_beton(ubs0, R, k0, rayona(1), i_typ, i_file)
            Nra(i_typ, i_file) = 0
            Mra(i_typ, i_file) = 0
            For i = 1 To couronne
                Call N_resistant_acier(Ns1, Ms1, ubs0, R, rayona, ys, kp, i, i_typ, i_file)
                Nra(i_typ, i_file) = Nra(i_typ, i_file) + Ns1
                Mra(i_typ, i_file) = Mra(i_typ, i_file) + Ms1
            Next
            NR0 = Nrb(i_typ, i_file) + Nra(i_typ, i_file)
            MR = Mrb(i_typ, i_file) + Mra(i_typ, i_file)

            If (NR0 - Ns) > 0 Then
                ys0 = Yn0(i_typ, i_file)
            Else
                ys0v = Yn0(i_typ, i_file)
            End If

            nnp = nnp + 1
            ' Unlike the bracket failure, this Exit Do still leaves the last midpoint in the
            ' shared arrays.
            If nnp = 1000 Then
                Msg = "Recherche de la solution:" & vbCrLf
                Msg = Msg & "Aucune solution trouvée aprés plus de 1000 itérations" & vbCrLf
                Msg = Msg & "Détails du calcul : " & vbCrLf & "y0 : " & Yn0(i_typ, i_file) & vbCrLf
                Msg = Msg & "N résistant (KN) = " & NR0 & vbCrLf
                Msg = Msg & "M résistant (KN.m) = " & MR
                MsgBox(Msg, MsgBoxStyle.Critical, "Module Calcul_Ferraillage")
                Verif = False
                Exit Do
            End If

        Loop Until Abs(ys0v - ys0) < 0.0005

    End Sub

    ''' <summary>
    ''' Service check: finds Yn0 so that the section's N/M ratio, from N_y0 and M_y0 on a linear
    ''' stress profile, equals Ns/Ms. The profile is then scaled to give the concrete and steel
    ''' stresses Sb, Sbmoy and Sa. A zero Ms makes every residual infinite or NaN.
    ''' </summary>
    Private Sub Calcul_ELS_section_circulaire(ByVal R As Double, ByVal couronne As Integer, ByVal Asi As Double _
                                              , ByVal rayon As Double, ByVal Ns As Double, ByVal Ms As Double, ByRef Verif As Boolean _
                                              , ByVal i_typ As Integer, ByVal i_file As Integer)
        ':********************************************************
        ': Calcul de la section en béton armé par la méthode des tiges
        ': Ns en KN
        ': Ms en KN.m
        ': Asi en m2 = pi*d²/4
        '//////////////////////////////////////////////////////////
        Dim Ms1#, Ns1#
        Dim kp(couronne) As Double
        Dim ys0#, ys0v#
        Dim ys() As Double
        Dim i&, nnp&
        Dim fnal#
        Dim msg$
        Dim asn#
        Dim Ns0#, Ns0v#, u0#, ub0#
        ReDim ys(couronne)

        ' Unlike the ultimate check, ys holds the ring radius here, which M_y0 reads.
        For i = 1 To couronne
            ys(i) = rayon
            kp(i) = Asi
        Next

        ' Recherche des bornes de la solution
        asn = R
        ys0 = 0
        ys0v = 0
        nnp = 1
        Do
            ys0 = ys0 - asn
            Yn0(i_typ, i_file) = ys0
            u0 = Yn0(i_typ, i_file) / R

            ' u0 is Yn0 over R, and ub0 clamps it to ±1 for the arcsine-based integrals.
            Select Case u0
                Case Is > 1
                    ub0 = 1
                Case Is < -1
                    ub0 = -1
                Case Else
                    ub0 = u0
            End Select
            Call N_y0(Ns1, u0, ub0, kp, couronne, R)
            Call M_y0(Ms1, u0, ub0, kp, couronne, R, ys)
            ' This is zero when Ns1/(R·Ms1) equals Ns/Ms. Since N = fnal·R³·Ns1 and M =
            ' fnal·R⁴·Ms1, the section then has the applied ratio of force to moment.
            Ns0 = Ns1 - R * Ms1 * Ns / Ms

            ys0v = ys0v + asn
            Yn0(i_typ, i_file) = ys0v
            u0 = Yn0(i_typ, i_file) / R

            Select Case u0
                Case Is > 1
                    ub0 = 1
                Case Is < -1
                    ub0 = -1
                Case Else
                    ub0 = u0
            End Select
            Call N_y0(Ns1, u0, ub0, kp, couronne, R)
            Call M_y0(Ms1, u0, ub0, kp, couronne, R, ys)
            Ns0v = Ns1 - R * Ms1 * Ns / Ms

            nnp = nnp + 1
            If nnp = 50 Then
                msg = "Recherche des bornes de la solution:" & vbCrLf
                msg = msg & "Aucune solution trouvée aprés plus de 50 itérations"
                MsgBox(msg, MsgBoxStyle.Critical, "Vérification section ELS")
                Verif = False
                Exit Sub
            End If

        Loop Until Ns0 * Ns0v < 0

        ' As in the ultimate check, ys0 ends up on the positive-residual side that the bisection
        ' keeps.
        If Ns0 < 0 Then
            asn = ys0
            ys0 = ys0v
            ys0v = asn
        End If

        ' Recherche de la solution par dichotomie
        nnp = 1
        Do
            Yn0(i_typ, i_file) = (ys0 + ys0v) / 2      ' calcul dans l'intervalle [ys0,ys0v]
            u0 = Yn0(i_typ, i_file) / R

            Select Case u0
                Case Is > 1
                    ub0 = 1
                Case Is < -1
                    ub0 = -1
                Case Else
                    ub0 = u0
            End Select
            Call N_y0(Ns1, u0, ub0, kp, couronne, R)
            Call M_y0(Ms1, u0, ub0, kp, couronne, R, ys)

            Ns0 = Ns1 - R * Ms1 * Ns / Ms
            If Ns0 > 0 Then
                ys0 = Yn0(i_typ, i_file)
            Else
                ys0v = Yn0(i_typ, i_file)
            End If
            nnp = nnp + 1
            If nnp = 1000 Then
                msg = "Recherche de la solution:" & vbCrLf
                msg = msg & "Aucune solution trouvée aprés plus de 1000 itérations" & vbCrLf
                msg = msg & "Détails du calcul : " & vbCrLf & "y0 : " & Yn0(i_typ, i_file) & vbCrLf
                msg = msg & "N  (KN) = " & Ns1 & vbCrLf
                msg = msg & "M  (KN.m) = " & Ms1
                MsgBox(msg, MsgBoxStyle.Critical, "Vérification section ELS")
                Verif = False
                Exit Sub
            End If

        Loop Until Abs(ys0v - ys0) < 0.0005

        ' Calcul des contraintes
        If Ns > 0.1 Then
            ' fnal scales the unit profile to the applied force, or to the moment when Ns is not
            ' above 0.1.
            fnal = Ns / (Ns1 * R ^ 3)
        Else
            fnal = Ms / (Ms1 * R ^ 4)
        End If
        ' Stress at the top fibre u = 1, proportional to that fibre's distance from Yn0.
        Sb(i_typ, i_file) = fnal * (R - Yn0(i_typ, i_file))
        ' 2·(fnf0(1) − fnf0(ub0)) is the compressed area of the unit disc above ub0; when it
        ' exceeds 0.1 it is replaced by the mean stress over that area.
        Sbmoy(i_typ, i_file) = 2 * (fnf0(1) - fnf0(ub0))
        If Sbmoy(i_typ, i_file) > 0.1 Then
            Sbmoy(i_typ, i_file) = (fnal * R * 2 * (u0 * (fnf0(ub0) - fnf0(1)) - fnf1(ub0))) / Sbmoy(i_typ, i_file)
        End If
        For i = 1 To couronne
            ' Steel stress at the lowest point of each ring, at ordinate −ys, weighted by the same
            ' factor 15 used in N_y0.
            Sa(i_typ, i_file, i) = 15 * fnal * (-ys(i) - Yn0(i_typ, i_file))
        Next

    End Sub

    ''' <summary>
    ''' dio(1)–dio(6) run from 0.006 to 0.016 in steps of 0.002, and dio(0) is left at 0.
    ''' </summary>
    Private Sub Aciers(ByRef dio() As Double)
        Dim i&
        ' Initialisation des diamètres d'acier
        ' ------------------------------------
        For i = 1 To 6
            dio(i) = 0.006 + 0.002 * (i - 1)
        Next
        dio(7) = 0.02
        dio(8) = 0.025
        dio(9) = 0.032
        dio(10) = 0.04
    End Sub

    ''' <summary>
    ''' Concrete part for the current Yn0: picks the strain slope k from Yn0, then integrates the
    ''' stress over the compressed part of the disc with the fnf chord moments. It writes Nrb and
    ''' Mrb and returns k to the caller.
    ''' </summary>
    Private Sub N_resistant_beton(ByRef k As Double, ByVal R As Double, ByVal fcj As Double _
                                  , ByVal ra As Double, ByVal i_typ As Integer, ByVal i_file As Integer)
        Dim c0#, c1#, c2#, eb#, u0#, u0v#, ub0#, ub0v#
        Dim ri# = R - ra
        Dim ysv#, ys0#
        Dim diam# = 2 * R
        ' Switch point between the first two branches: R = 0.5 and ra = 0.43 give ri = 0.07 and
        ' ys0 = (20 + 0.49)/27 − 0.5 ≈ 0.259.
        ys0 = ((20 * diam + 7 * ri) / 27) - R
        ' The three cases cover every real Yn0; only a NaN reaches Case Else. With the values
        ' above, Yn0 = 0.3 gives k = 10/0.73 ≈ 13.7, and Yn0 = 0 gives 3.5/0.5 = 7.
        Select Case Yn0(i_typ, i_file)
            Case Is >= ys0
                k = 10 / (Yn0(i_typ, i_file) + R - ri)
            Case Is > -R
                k = 3.5 / (diam - (Yn0(i_typ, i_file) + R))
            Case Is <= -R
                k = 3.5 / (diam - (7 * (Yn0(i_typ, i_file) + R) / 4))
            Case Else
                MsgBox("Problème", MsgBoxStyle.OkOnly)
                Stop
        End Select

        u0 = Yn0(i_typ, i_file) / R
        Select Case u0
            Case Is > 1
                ub0 = 1
            Case Is < -1
                ub0 = -1
            Case Else
                ub0 = u0
        End Select

        ' ysv lies eb/k beyond Yn0; with the clamped ub0 and ub0v, it splits the compressed zone
        ' into two ranges of integration.
        eb = 2
        ysv = Yn0(i_typ, i_file) + eb / k
        u0v = ysv / R

        ' c0, c1 and c2 expand (k·R)²·(u − u0v)², so the squared part integrates in closed form as
        ' c0·fnf2 − c1·fnf1 + c2·fnf0.
        c0 = (k * R) ^ 2
        c1 = 2 * c0 * u0v
        c2 = c0 * u0v ^ 2

        Select Case u0v
            Case Is > 1
                ub0v = 1
            Case Is < -1
                ub0v = -1
            Case Else
                ub0v = u0v
        End Select

        Nrb(i_typ, i_file) = (c0 * fnf2(ub0v) - (c1 * fnf1(ub0v)) + (c2 * fnf0(ub0v))) - (c0 * fnf2(ub0) - c1 * fnf1(ub0) + (c2 - 4) * fnf0(ub0)) - PI
        ' Scaled by −fcj·R²/2 and 1000 to give Nrb; Mrb below uses one more power of u and of R.
        Nrb(i_typ, i_file) = (fcj * R ^ 2 * Nrb(i_typ, i_file) / -2) * 1000

        Mrb(i_typ, i_file) = (c0 * fnf3(ub0v) - c1 * fnf2(ub0v) + c2 * fnf1(ub0v)) - (c0 * fnf3(ub0) - c1 * fnf2(ub0) + (c2 - 4) * fnf1(ub0))
        Mrb(i_typ, i_file) = (fcj * R ^ 3 * Mrb(i_typ, i_file) / -2) * 1000

    End Sub


    ''' <summary>
    ''' Steel ring resultant for strain slope k. The ring's area a(i) is spread over u = cosθ as
    ''' (a/π)·du/√(1−u²). Strain k·R·(ra0·u − y0) is elastic between ub0v and ub0p and held at ±es
    ''' beyond. Returns the force Na and its moment Ma.
    ''' </summary>
    Private Sub N_resistant_acier(ByRef Na As Double, ByRef Ma As Double, ByVal k As Double _
                                  , ByVal R As Double, ByVal ra() As Double, ByVal fei() As Double _
                                  , ByVal a() As Double, ByVal i As Integer, ByVal i_typ As Integer _
                                  , ByVal i_file As Integer)
        Dim es As Double
        ' es is fei/Eys times 1000, the scale of the strain k·R·(ra0·u − y0) it is compared with.
        es = (fei(i) / Eys) * 1000
        Dim ra0 As Double
        Dim y0 As Double = Yn0(i_typ, i_file) / R
        ra0 = ra(i) / R
        Dim u0v As Double
        Dim ub0v As Double
        ' u0p and u0v are the ring coordinates where the strain reaches +es and −es.
        ' ub0p and ub0v clamp them to ±1, which covers a ring that is wholly past yield on that
        ' side.
        Dim u0p As Double = ((k * R * y0) + es) / (k * R * ra0)
        u0v = ((k * R * y0) - es) / (k * R * ra0)
        Dim ub0p As Double

        Select Case u0p
            Case Is > 1
                ub0p = 1
            Case Is < -1
                ub0p = -1
            Case Else
                ub0p = u0p
        End Select

        Select Case u0v
            Case Is > 1
                ub0v = 1
            Case Is < -1
                ub0v = -1
            Case Else
                ub0v = u0v
        End Select

        ' The es·fng0 terms, with fng0(±1) = ±π/2, add the yielded parts at constant ±es. A ring
        ' wholly past +es has ub0p = ub0v = −1, so Na = es·π before scaling and Eys·es·a(i) after.
        Na = (k * R * ra0 * fng1(ub0p)) - (((k * R * y0) + es) * fng0(ub0p)) - (((k * R * ra0 * fng1(ub0v)) - ((k * R * y0) - es) * fng0(ub0v)))
        Na = Na * Eys * a(i) / PI

        Ma = k * R * ra0 * fng2(ub0p) - (((k * R * y0) + es) * fng1(ub0p)) - ((k * R * ra0 * fng2(ub0v)) - ((k * R * y0) - es) * fng1(ub0v))
        Ma = ra0 * R * Eys * a(i) * Ma / PI

    End Sub

    ''' <summary>
    ''' Normal force of the unit linear stress profile u − u0. The concrete term is the integral
    ''' from ub0 to 1 of (u − u0)·2√(1−u²) du. Each ring, whose mean ordinate is 0, adds −u0·a
    ''' weighted by 15 and divided by R².
    ''' </summary>
    Private Sub N_y0(ByRef Ny0 As Double, ByVal u0 As Double, ByVal ub0 As Double, ByVal a() As Double _
                     , ByVal couronne As Integer, ByVal R As Double)
        Dim i As Integer
        Dim Ny00 As Double

        Ny00 = 0
        For i = 1 To couronne
            Ny00 = Ny00 + a(i) * u0
        Next
        Ny0 = (2 * (u0 * (fnf0(ub0) - fnf0(1)) - fnf1(ub0))) - (15 * Ny00 / R ^ 2)

    End Sub

    ''' <summary>
    ''' Moment of the same profile: the concrete integral from ub0 to 1 of (u − u0)·u·2√(1−u²) du,
    ''' plus 15·a·ra0²/2 for each ring divided by R². The 7.5 comes from the mean of cos²θ over a
    ''' ring, which is 1/2.
    ''' </summary>
    Private Sub M_y0(ByRef My0 As Double, ByVal u0 As Double, ByVal ub0 As Double, ByVal a() As Double _
                     , ByVal couronne As Integer, ByVal R As Double, ByVal ra() As Double)
        Dim i As Integer
        Dim ra0 As Double
        Dim My00 As Double

        My00 = 0
        For i = 1 To couronne
            ra0 = ra(i) / R
            My00 = My00 + (a(i) * ra0 ^ 2)
        Next

        My0 = (2 * (u0 * fnf1(ub0) + fnf2(1) - fnf2(ub0))) + (7.5 * My00 / R ^ 2)

    End Sub


    'Accès aux fonctions fn...

    Private Function fnf0(ByVal x As Double) As Double
        ' fnf0–fnf3 are antiderivatives of uⁿ·√(1−u²) for n = 0 to 3, the chord-width moments of a
        ' unit disc; fnf0(1) = π/4. Callers clamp x to [−1, 1], because outside it Asin and the
        ' roots give NaN.
        fnf0 = 0.5 * (Asin(x) + x * (1 - x ^ 2) ^ 0.5)
    End Function
    Private Function fnf1(ByVal x As Double) As Double
        fnf1 = ((1 - x ^ 2) ^ (3 / 2)) / (-3)
    End Function
    Private Function fnf2(ByVal x As Double) As Double
        fnf2 = (Asin(x) - (x * (1 - 2 * (x ^ 2)) * (1 - x ^ 2) ^ 0.5)) / (8)
    End Function
    Private Function fnf3(ByVal x As Double) As Double
        fnf3 = (((1 - x ^ 2) ^ 2.5) / 5) - (((1 - x ^ 2) ^ (1.5)) / 3)
    End Function
    ''' <summary>
    ''' fng0–fng2 are antiderivatives of uⁿ/√(1−u²) for n = 0 to 2, the weights of a thin ring
    ''' projected on its diameter, with fng0(±1) = ±π/2.
    ''' </summary>
    Private Function fng0(ByVal x As Double) As Double
        fng0 = Asin(x)
    End Function
    Private Function fng1(ByVal x As Double) As Double
        fng1 = -(1 - x ^ 2) ^ 0.5
    End Function
    Private Function fng2(ByVal x As Double) As Double
        fng2 = 0.5 * (Asin(x) - x * (1 - x ^ 2) ^ 0.5)
    End Function

End Module
