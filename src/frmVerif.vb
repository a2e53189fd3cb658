Public Class frmVerif
    Private i_typ As Integer = 1
    Private i_file As Integer = 1
    Private phiAtproj1(,), phiALproj1(,) As Double    ' sauvegarde
    Private nbarLproj1(,) As Integer    ' sauvegarde

    Private Sub frmVerif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Juil 2007: teste d'abord si les tableaux de nbarLproj et phijL_proj
        'ont eu le temps d'être redimensionnés par le Module_calculenv 
        '(certains PCs sont trop lent)
        If phiALproj Is Nothing Then
            ReDim phiAtproj(Ty, Maxx(nf, Ty))
            ReDim phiALproj(Ty, Maxx(nf, Ty))
            ReDim nbarLproj(Ty, Maxx(nf, Ty))
        Else
            ' ReDim without Preserve clears all three arrays, when a type or a row was added. Only
            ' phiALproj is tested, so the other two are taken to have the same shape.
            If (Ty + 1) > phiALproj.GetLength(0) Or (Maxx(nf, Ty) + 1) > phiALproj.GetLength(1) Then
                ReDim phiAtproj(Ty, Maxx(nf, Ty))
                ReDim phiALproj(Ty, Maxx(nf, Ty))
                ReDim nbarLproj(Ty, Maxx(nf, Ty))
            End If
        End If


        'End of Juil 2007
        ' Annuler gives back the bars as they were on opening.
        phiAtproj1 = phiAtproj.Clone()
        phiALproj1 = phiALproj.Clone()
        nbarLproj1 = nbarLproj.Clone()

        Call affichage()

        Call Acier_min()

    End Sub

    Private Sub Affichage()
        lblPieux.Text = "Pieux de type n°" & i_typ
        lblFiles.Text = "File n°" & i_file

        'Lit les valeurs au bon endroit
        If phiAtproj(i_typ, i_file) > 0.001 Then
            'Il y a un acier transversal
            ChkBxTransversal.Checked = True
            ' Matches the exact values Lecture stores (text / 1000). Any other diameter leaves the
            ' combo text as it was.
            If phiAtproj(i_typ, i_file) = 6 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(0)
            If phiAtproj(i_typ, i_file) = 8 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(1)
            If phiAtproj(i_typ, i_file) = 10 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(2)
            If phiAtproj(i_typ, i_file) = 12 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(3)
            If phiAtproj(i_typ, i_file) = 14 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(4)
            If phiAtproj(i_typ, i_file) = 16 / 1000# Then CBoxTransversal.Text = CBoxTransversal.Items(5)
        Else
            'Il n'y pas d'acier transversal
            ChkBxTransversal.Checked = False
            CBoxTransversal.Enabled = False
            CBoxTransversal.Text = ""
        End If

        If phiALproj(i_typ, i_file) > 0.001 Then
            'Il y a un acier longitudinal central
            ChkBxCentral.Checked = True
            CBoxLitCentral1.Enabled = True
            Textna.Enabled = True
            CBoxLitCentral1.Text = phiALproj(i_typ, i_file) * 1000#
            Textna.Text = nbarLproj(i_typ, i_file)
        Else
            'Il n'y a pas d'acier longitudinal
            ChkBxCentral.Checked = False
            CBoxLitCentral1.Enabled = False
            CBoxLitCentral1.Text = ""
            CBoxLitCentral1.Enabled = False
            Textna.Text = ""
            Textna.Enabled = False
        End If

    End Sub
    Private Sub Lecture()
        'On lit les valeurs

        If ChkBxTransversal.Checked Then
            ' An empty or non-numeric diameter is stored as 0, as the bar count below. Unchecked
            ' boxes leave the arrays alone because CheckedChanged has already zeroed them.
            phiAtproj(i_typ, i_file) = If(IsNumeric(CBoxTransversal.Text), CDbl(CBoxTransversal.Text), 0) / 1000.0#
        End If

        If ChkBxCentral.Checked Then
            'Ecrit dans le tableau
            phiALproj(i_typ, i_file) = If(IsNumeric(CBoxLitCentral1.Text), CDbl(CBoxLitCentral1.Text), 0) / 1000.0#


            'Ecriture de nbarLproj
            If IsNumeric(Textna.Text) Then
                nbarLproj(i_typ, i_file) = Textna.Text
            Else
                ' A non-numeric count is stored as 0, which then fails Verification.
                nbarLproj(i_typ, i_file) = 0
            End If
        End If
    End Sub

    Private Sub Verification(ByRef verif As Boolean)
        Dim S_barre As Double
        Dim S_necess As Double
        Dim i As Integer
        Dim res, res2, res3 As String

        ' Every row of every type is checked, not just the one on screen. The first shortfall
        ' shows the message, sets verif False and stops.
        For i = 1 To Ty
            If dp(i) < 1 Then
                ' Section values are in m² and shown ×10000 as cm². For dp = 0.8 this gives
                ' 0.005 × π × 0.64 / 4 ≈ 0.0025133, shown as 25.13 cm².
                S_necess = 0.005 * Math.PI * dp(i) ^ 2 / 4
            Else
                ' For dp = 1.2: 0.005 × √(1/1.2) × π × 1.44 / 4 ≈ 0.0051622, above the 0.0035 × π ×
                ' 1.44 / 4 ≈ 0.0039584 floor, so 51.62 cm² is required.
                S_necess = 0.005 * Math.Sqrt(1 / dp(i)) * Math.PI * dp(i) ^ 2 / 4
                If S_necess < 0.0035 * Math.PI * dp(i) ^ 2 / 4 Then _
                                S_necess = 0.0035 * Math.PI * dp(i) ^ 2 / 4
            End If

            Dim j1 As Integer
            For j1 = 1 To nf(i)
                ' A row with no longitudinal steel has count or diameter 0, so it fails whenever
                ' the required section is above zero.
                S_barre = nbarLproj(i, j1) * Math.PI * phiALproj(i, j1) ^ 2 / 4
                If S_barre < S_necess Then
                    res = Format(S_barre * 10000, "###0.00")
                    res2 = Format(S_necess * 10000, "###0.00")
                    res3 = "Section d'acier insuffisante: " + res + " cm² prévu pour" + res2 + " cm² requis. Modifiez vos aciers !"
                    MsgBox(res3, MsgBoxStyle.Critical, Me.Text)
                    verif = False
                    Exit Sub
                End If
            Next
        Next
    End Sub

    '  ************ gestion pour le clavier ***************


    Private Sub Acier_min()
        Dim section_min As Double
        Dim N_section, N_typ As String

        ' Same formula as in Verification; keep both in step or the label and the check will
        ' disagree.
        If dp(i_typ) < 1 Then
            section_min = 0.005 * Math.PI * dp(i_typ) ^ 2 / 4
        Else
            section_min = 0.005 * Math.Sqrt(1 / dp(i_typ)) * Math.PI * dp(i_typ) ^ 2 / 4
            If section_min < 0.0035 * Math.PI * dp(i_typ) ^ 2 / 4 Then _
                            section_min = 0.0035 * Math.PI * dp(i_typ) ^ 2 / 4
        End If


        N_typ = Format(i_typ, "##")
        N_section = Format(section_min * 10000, "###0.00")
        Label1.Text = "La section minimale d'acier pour le pieu de type n°" + N_typ + " est de " + N_section + " cm²."

        Exit Sub

    End Sub
    Private Sub ChkBxCentral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBxCentral.CheckedChanged
        If Not ChkBxCentral.Checked Then
            CBoxLitCentral1.Enabled = False
            Textna.Enabled = False
            ' Unchecking erases the stored values at once; checking again does not bring them
            ' back.
            phiALproj(i_typ, i_file) = 0
            nbarLproj(i_typ, i_file) = 0
        Else
            CBoxLitCentral1.Enabled = True
            Textna.Enabled = True
        End If
    End Sub
    Private Sub ChkBxTransversal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBxTransversal.CheckedChanged
        If Not ChkBxTransversal.Checked Then
            CBoxTransversal.Enabled = False
            phiAtproj(i_typ, i_file) = 0
        Else
            CBoxTransversal.Enabled = True
        End If
    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        phiAtproj = phiAtproj1
        phiALproj = phiALproj1
        nbarLproj = nbarLproj1
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim verif As Boolean = True
        ' Lecture must run first so the row on screen is saved before every row is checked.
        Call Lecture()
        'On vérifie que toutes les aciers longitudinaux soient supérieurs à l'acier minimal pour chaque pieu
        Call Verification(verif)
        ' On failure the dialog stays open.
        If verif = False Then Exit Sub

        Me.Dispose()
        Me.Finalize()

    End Sub

#Region "Clavier"
    Private Sub Textna_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textna.Enter
        'lors de l'entrée dans le txtbox Textna
        Textna.SelectionStart = 0
        ' Select all so that typing replaces the count.
        Textna.SelectionLength = Textna.Text.Length()
    End Sub
    Private Sub Textna_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textna.KeyPress
        Gestion_Keypress(e, Textna, True)
    End Sub

#End Region

    Private Sub BtnPieuMoins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPieuMoins.Click
        ' Save the current row before the index moves, or its edits are lost.
        Call Lecture()
        i_typ = i_typ - 1
        If i_typ = 0 Then i_typ = 1
        i_file = 1
        ' The minimum section depends only on dp(i_typ), so it is refreshed on type changes only.
        Call Acier_min()
        Call affichage()
    End Sub

    Private Sub BtnPieuPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPieuPlus.Click
        Call Lecture()
        i_typ = i_typ + 1
        If i_typ > Ty Then i_typ = Ty
        i_file = 1
        Call Acier_min()
        Call affichage()

    End Sub

    Private Sub BtnFileMoins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileMoins.Click
        Call Lecture()
        i_file = i_file - 1
        If i_file = 0 Then i_file = 1
        Call affichage()

    End Sub

    Private Sub BtnFilePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFilePlus.Click
        Call Lecture()
        i_file = i_file + 1
        If i_file > nf(i_typ) Then i_file = nf(i_typ)
        Call affichage()

    End Sub

End Class
