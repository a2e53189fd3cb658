''' <summary>
''' Edits two sets of load values (N, T and M, held in entries 1 and 2 of General.n0, t0 and m0) and
''' the combination type in General.type_comb, showing the loads in a unit chosen from CBoxUnite.
''' The loads are stored in kN and kN.m: Affichage converts them to the selected unit for display,
''' and lecture converts the boxes back when OK is clicked. Load fills the unit list, displays the
''' values, then selects kN, and each later unit change redraws the boxes from General. The form
''' closes on OK only when lecture leaves Verif true; Cancel closes without writing anything to
''' General.
''' </summary>
Public Class frmCharges
    
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Verif starts true and lecture clears it through ByRef on a parse error or a missing
        ' combination type, so the form then stays open for the user to correct the entry.
        Dim Verif As Boolean = True
        ' traitement
        lecture(Verif)
        ' gestion fermeture
        If Not Verif Then
            Exit Sub
        End If
        ' This is reached only after a successful read, so General already holds the new values
        ' when the form goes away.
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without calling lecture, so anything typed in the boxes is dropped and General
        ' keeps its previous values.
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub TextN1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextN1.Enter
        ' Selecting the whole text on entry lets a newly typed value replace the old one instead
        ' of being appended to it; each load box has the same pair of handlers.
        TextN1.SelectionStart = 0
        TextN1.SelectionLength = TextN1.Text.Length
    End Sub

    Private Sub Textn1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextN1.KeyPress
        ' Key handling is passed to the shared Gestion_Keypress, and each load box passes False.
        Gestion_Keypress(e, TextN1, False)
    End Sub

    Private Sub TextN2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextN2.Enter
        TextN2.SelectionStart = 0
        TextN2.SelectionLength = TextN2.Text.Length
    End Sub

    Private Sub Textn2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextN2.KeyPress
        Gestion_Keypress(e, TextN2, False)
    End Sub

    Private Sub TextT1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextT1.Enter
        TextT1.SelectionStart = 0
        TextT1.SelectionLength = TextT1.Text.Length
    End Sub

    Private Sub TextT1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextT1.KeyPress
        Gestion_Keypress(e, TextT1, False)
    End Sub

    Private Sub TextT2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextT2.Enter
        TextT2.SelectionStart = 0
        TextT2.SelectionLength = TextT2.Text.Length
    End Sub

    Private Sub TextT2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextT2.KeyPress
        Gestion_Keypress(e, TextT2, False)
    End Sub

    Private Sub TextM1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextM1.Enter
        TextM1.SelectionStart = 0
        TextM1.SelectionLength = TextM1.Text.Length
    End Sub

    Private Sub TextM1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextM1.KeyPress
        Gestion_Keypress(e, TextM1, False)
    End Sub

    Private Sub TextM2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextM2.Enter
        TextM2.SelectionStart = 0
        TextM2.SelectionLength = TextM2.Text.Length
    End Sub

    Private Sub TextM2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextM2.KeyPress
        Gestion_Keypress(e, TextM2, False)
    End Sub

    Private Sub frmCharges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Affichage runs here while no unit is selected yet (index -1), which it treats as kN;
        ' setting index 0 afterwards raises SelectedIndexChanged and redraws the boxes in kN.
        Additems()
        Affichage()

        ' UNITES
        CBoxUnite.SelectedIndex = 0
    End Sub

    Private Sub Additems()
        ' The order of these items fixes the index meaning used by Affichage and lecture: 0 is kN,
        ' 1 is MN and 2 is DaN.
        CBoxUnite.Items.Add("Les unités sont en KN et KN.m")
        CBoxUnite.Items.Add("Les unités sont en MN et MN.m")
        CBoxUnite.Items.Add("Les unités sont en DaN et DaN.m")
    End Sub

    Private Sub Affichage()
        ' type_comb
        Select Case (General.type_comb)
            ' A type_comb outside 1 to 4, such as the 0 that lecture writes when nothing is
            ' checked, leaves the radio buttons as they are.
            Case 1
                RbtnELUfond.Checked = True
            Case 2
                RbtnELUa.Checked = True
            Case 3
                RbtnELUs.Checked = True
            Case 4
                RbtnELS.Checked = True
        End Select

        Dim sM1 As String = Nothing, sM2 As String = Nothing, sN1 As String = Nothing, sN2 As String = Nothing, sT1 As String = Nothing, sT2 As String = Nothing
        ' The stored values are in kN, and each case converts them only for display; for example,
        ' with n0(1) = 250, index 0 shows 250.00, index 1 divides by 1000 and shows 0.25000, and
        ' index 2 multiplies by 100 and shows 25000.
        Select Case CBoxUnite.SelectedIndex
            Case -1, 0
                sN1 = Format(General.n0(1), "#0.00")
                sN2 = Format(General.n0(2), "#0.00")
                sT1 = Format(General.t0(1), "#0.00")
                sT2 = Format(General.t0(2), "#0.00")
                sM1 = Format(General.m0(1), "#0.00")
                sM2 = Format(General.m0(2), "#0.00")
                Label12.Text = "(KN)"
                Label13.Text = "(KN)"
                Label14.Text = "(KN)"
                Label15.Text = "(KN)"
                Label16.Text = "(KN.m)"
                Label17.Text = "(KN.m)"
            Case 1
                sN1 = Format(General.n0(1) / 1000.0#, "0.00000")
                sN2 = Format(General.n0(2) / 1000.0#, "0.00000")
                sT1 = Format(General.t0(1) / 1000.0#, "0.00000")
                sT2 = Format(General.t0(2) / 1000.0#, "0.00000")
                sM1 = Format(General.m0(1) / 1000.0#, "0.00000")
                sM2 = Format(General.m0(2) / 1000.0#, "0.00000")
                Label12.Text = "(MN)"
                Label13.Text = "(MN)"
                Label14.Text = "(MN)"
                Label15.Text = "(MN)"
                Label16.Text = "(MN.m)"
                Label17.Text = "(MN.m)"
            Case 2
                sN1 = Format(General.n0(1) * 100.0#, "#####0")
                sN2 = Format(General.n0(2) * 100.0#, "#####0")
                sT1 = Format(General.t0(1) * 100.0#, "#####0")
                sT2 = Format(General.t0(2) * 100.0#, "#####0")
                sM1 = Format(General.m0(1) * 100.0#, "#####0")
                sM2 = Format(General.m0(2) * 100.0#, "#####0")
                Label12.Text = "(DaN)"
                Label13.Text = "(DaN)"
                Label14.Text = "(DaN)"
                Label15.Text = "(DaN)"
                Label16.Text = "(DaN.m)"
                Label17.Text = "(DaN.m)"
        End Select

        ' The boxes are rewritten from General, so changing the unit discards anything typed since
        ' the last OK; because OK rereads these texts, the precision of the display format (two
        ' decimals in kN, five in MN, whole numbers in DaN) is what gets stored.
        TextN1.Text = sN1
        TextN2.Text = sN2
        TextT1.Text = sT1
        TextT2.Text = sT2
        TextM1.Text = sM1
        TextM2.Text = sM2
        
    End Sub

    ''' <summary>
    ''' Parses the six boxes with CDbl under the current culture, converts them back to kN, then
    ''' reads the combination type; Verif is only ever set False here, never True, so the caller
    ''' must start it at True.
    ''' </summary>
    Private Sub lecture(ByRef Verif As Boolean)
        ' Each value is stored before the next box is parsed, so a parse error partway through
        ' puts back the loads kept here.
        Dim n0_avant() As Double = General.n0.Clone()
        Dim t0_avant() As Double = General.t0.Clone()
        Dim m0_avant() As Double = General.m0.Clone()
        Try
            ' unité kn et kn.m
            General.n0(1) = CDbl(TextN1.Text)
            General.n0(2) = CDbl(TextN2.Text)

            General.t0(1) = CDbl(TextT1.Text)
            General.t0(2) = CDbl(TextT2.Text)

            General.m0(1) = CDbl(TextM1.Text)
            General.m0(2) = CDbl(TextM2.Text)
            ' This is the inverse of the display conversion: 0.25 typed in MN becomes 250 kN, and
            ' 25000 typed in DaN becomes 250 kN.
            Select Case CBoxUnite.SelectedIndex
                Case -1, 0
                    ' kn et kn.m
                Case 1
                    General.n0(1) = General.n0(1) * 1000.0#
                    General.n0(2) = General.n0(2) * 1000.0#
                    General.t0(1) = General.t0(1) * 1000.0#
                    General.t0(2) = General.t0(2) * 1000.0#
                    General.m0(1) = General.m0(1) * 1000.0#
                    General.m0(2) = General.m0(2) * 1000.0#
                Case 2
                    General.n0(1) = General.n0(1) / 100.0#
                    General.n0(2) = General.n0(2) / 100.0#
                    General.t0(1) = General.t0(1) / 100.0#
                    General.t0(2) = General.t0(2) / 100.0#
                    General.m0(1) = General.m0(1) / 100.0#
                    General.m0(2) = General.m0(2) / 100.0#
            End Select

            ' type_comb
            General.type_comb = 0
            ' With no button checked, type_comb stays 0 and the user is warned; the loads already
            ' written above stay in General in that case, because the arrays are restored only in
            ' the Catch.
            If (RbtnELUfond.Checked) Then
                General.type_comb = 1
            End If
            If (RbtnELUa.Checked) Then
                General.type_comb = 2
            End If
            If (RbtnELUs.Checked) Then
                General.type_comb = 3
            End If
            If (RbtnELS.Checked) Then
                General.type_comb = 4
            End If
            If (General.type_comb = 0) Then
                MsgBox("Le type de combinaison n'a pas été renseigné !", MsgBoxStyle.Exclamation, Me.Text)
                Verif = False
            End If
        Catch ex As Exception
            ' A CDbl failure on any box lands here before type_comb is touched, so only the three
            ' arrays need restoring; assigning the clones replaces the array references that
            ' General holds.
            General.n0 = n0_avant
            General.t0 = t0_avant
            General.m0 = m0_avant
            MsgBox("Erreur de lecture " + vbCrLf + "Exception : " + ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Verif = False
        End Try
    End Sub

    Private Sub CBoxUnite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxUnite.SelectedIndexChanged
        Affichage()
    End Sub
End Class
