''' <summary>
''' Edits, for each pile type, the number of soil layers and each layer's values, which are kept in
''' the shared nCouche, h and k arrays; one layer of one type is shown at a time, chosen by i_type
''' and i_sol. OK and every navigation button first write the text boxes back into the arrays
''' through Lecture_Sol and lecture_Couche, then move the indexes and redraw through Affichage. On
''' load the arrays are copied into k1, h1 and ncouche1 so that Cancel can put them back, and the
''' arrays are then widened for any new types. The pressure combo decides whether TextK is shown and
''' typed in MPa or KPa, while the array holds KPa in both cases.
''' </summary>
Public Class frmSols
    ''' <summary>
    ''' One-based index of the layer shown in the boxes; it is used as the second index of h and k.
    ''' </summary>
    Dim i_sol As Integer = 1
    ''' <summary>
    ''' One-based index of the pile type shown; it runs from 1 to Ty.
    ''' </summary>
    Dim i_type As Integer = 1
    Dim Ty1 As Integer = Ty
    ''' <summary>
    ''' Snapshot of the layer counts, sized from Ty when the form is created, so Cancel can restore
    ''' them.
    ''' </summary>
    Dim ncouche1(Ty) As Integer
    ''' <summary>
    ''' Snapshots of k and h taken at load; Cancel copies them back.
    ''' </summary>
    Dim k1(,,) As Double
    Dim h1(,) As Double
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The current fields are saved before closing so the last edited layer is not lost; a
        ' value that can't be read keeps the dialog open.
        Dim lecture_ok As Boolean = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' Both reads run even if the first one fails, and they share the one flag.
        Call Lecture_Sol(lecture_ok)
        Call lecture_Couche(lecture_ok)
        If Not lecture_ok Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' The snapshot is restored only when the first type had layers at load; otherwise the
        ' edits are kept.
        If ncouche1(1) > 0.1 Then
            ' A type that had no snapshot has a zero in ncouche1, so its count goes back to zero.
            For i As Integer = 1 To Ty
                nCouche(i) = ncouche1(i)
                For j As Integer = 1 To nCouche(i)
                    k(i, j, 1) = k1(i, j, 1)
                    k(i, j, 2) = k1(i, j, 2)
                    h(i, j) = h1(i, j)
                Next
            Next
        End If
        Me.Close()
    End Sub
    ''''''''''''gestion evenementiels pour les textbox K '
    Private Sub TextK_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextK.Enter
        ' Selecting the whole text lets the next keystroke replace the old value.
        TextK.SelectionStart = 0
        TextK.SelectionLength = TextK.Text.Length
    End Sub
    Private Sub Textk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextK.KeyPress
        ' Each value box sends its keys to the shared Gestion_Keypress with the same True
        ' argument.
        Gestion_Keypress(e, TextK, True)
    End Sub
    ' fin du traitement textbox K
    ''''''''''''gestion evenementiels pour les textbox Nsol '
    Private Sub TextNsol_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNsol.Enter
        TextNsol.SelectionStart = 0
        TextNsol.SelectionLength = TextNsol.Text.Length
    End Sub
    Private Sub Textnsol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNsol.KeyPress
        Gestion_Keypress(e, TextNsol, True)
    End Sub
    ' fin du traitement textbox Nsol

    ''''''''''''gestion evenementiels pour les textbox Ep '
    Private Sub TextEp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEp.Enter
        TextEp.SelectionStart = 0
        TextEp.SelectionLength = TextEp.Text.Length
    End Sub

    Private Sub Textep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEp.KeyPress
        Gestion_Keypress(e, TextEp, True)
    End Sub
    ' fin du traitement textbox Ep

    ''''''''''''gestion evenementiels pour les textbox Pf '
    Private Sub TextPf_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPf.Enter
        TextPf.SelectionStart = 0
        TextPf.SelectionLength = TextPf.Text.Length
    End Sub
    Private Sub TextPf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextPf.KeyPress
        Gestion_Keypress(e, TextPf, True)
    End Sub
    ' fin du traitement textbox Pf

    Private Sub frmSols_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The snapshot is taken before the resize below, which adds room for the types added in
        ' Pieux.
        Stockage_provisoire()
        ' The item order sets the unit codes: index 0 means MPa and index 1 means KPa, as
        ' Affichage and lecture_Couche expect.
        CBoxPression.Items.Add("Les unités de pression sont en MPa")
        CBoxPression.Items.Add("Les unités de pression sont en KPa")
        ' No item is selected yet, so index -1 shows the value in MPa.
        Call affichage()

        'si on a ajouter au moins un pieu on doit augmenter les tableaux de valeur k et h '
        'redim preserve ne marche pas pour la premiere dimension : les couches saisies sont recopiees '
        If Ty + 1 > h.GetLength(0) Then
            Dim k_temp(,,) As Double = k
            Dim h_temp(,) As Double = h
            ' ReDim without Preserve clears the arrays, so the old values are copied back from the
            ' temporaries.
            ReDim k(Ty, k_temp.GetUpperBound(1), 2)
            ReDim h(Ty, h_temp.GetUpperBound(1))
            ' nCouche has one dimension, so Preserve can grow it; each new type starts with 0
            ' layers.
            ReDim Preserve nCouche(Ty)
            For i As Integer = 1 To h_temp.GetUpperBound(0)
                For j As Integer = 1 To h_temp.GetUpperBound(1)
                    k(i, j, 1) = k_temp(i, j, 1)
                    k(i, j, 2) = k_temp(i, j, 2)
                    h(i, j) = h_temp(i, j)
                Next
            Next
        End If
        TextNsol.Focus()
    End Sub

    Private Sub Stockage_provisoire()
        ' A type added in Pieux since the soils were entered is not in nCouche yet.
        Dim nb_type As Integer = Math.Min(Ty, UBound(nCouche))
        ' Only the first type's count decides whether a snapshot is taken.
        If nCouche(1) <> 0 Then
            
            ' The layer dimension is sized with Maxx over the first nb_type counts.
            ReDim k1(Ty, Maxx(nCouche, nb_type), 2)
            ReDim h1(Ty, Maxx(nCouche, nb_type))

            For i As Integer = 1 To nb_type
                ncouche1(i) = nCouche(i)
                For j As Integer = 1 To ncouche1(i)
                    k1(i, j, 1) = k(i, j, 1)
                    k1(i, j, 2) = k(i, j, 2)
                    h1(i, j) = h(i, j)
                Next
            Next
            
        Else
            ncouche1(Ty) = 0
        End If

    End Sub

    Private Sub Affichage()
        Dim i_s As String
        Dim i_t As String

        Dim Sk As String

        ' Index -1, when no unit has been picked, is treated like MPa.
        Select Case CBoxPression.SelectedIndex
            Case -1, 0
                ' The stored KPa value is divided for display, so 12000 is shown as "12.000".
                Sk = Format(k(i_type, i_sol, 2) / 1000, "##0.000")
                Label3.Text = "(MPa)"
                Label4.Text = "(MPa)"
            Case 1
                ' KPa is shown as a whole number, so 12000 is shown as "12000".
                Sk = Format(k(i_type, i_sol, 2), "#####0")
                Label3.Text = "(KPa)"
                Label4.Text = "(KPa)"

        End Select

        Dim Sep As String = Format(h(i_type, i_sol), "#0.000")
        Dim Snsol As String = Format(nCouche(i_type), "#0")
        i_s = Format(i_sol, "#0")
        i_t = Format(i_type, "#0")
        TextEp.Text = Sep
        TextK.Text = Sk
        TextNsol.Text = Snsol
        GB1.Text = "Couche de sol n°" & i_s & " :"
        lblTypePieu.Text = "Caractéristiques des couches de sol pour le pieu de type n°" & i_t & " :"

    End Sub

    Private Sub Lecture_Sol(Optional ByRef lecture_ok As Boolean = True)
        Try
            ' Non-numeric or empty text fails the conversion and shows a message; the stored count
            ' then keeps its old value, and lecture_ok is set to False.
            nCouche(i_type) = TextNsol.Text
        Catch ex As Exception
            Dim msg As String = "Erreur de lecture " & vbCrLf & "Exception : " & ex.Message
            MsgBox(msg, vbExclamation, Me.Text)
            lecture_ok = False
        End Try

    End Sub
    Private Sub lecture_Couche(Optional ByRef lecture_ok As Boolean = True)
        Try

            ' If the thickness converts but K does not, the thickness is saved, K keeps its old
            ' value and lecture_ok is set to False.
            h(i_type, i_sol) = TextEp.Text
            k(i_type, i_sol, 2) = TextK.Text
            Select Case CBoxPression.SelectedIndex
                Case -1, 0
                    ' An MPa entry is stored in KPa, so 2.5 is stored as 2500.
                    k(i_type, i_sol, 2) = k(i_type, i_sol, 2) * 1000
                Case 1
            End Select

        Catch ex As Exception
            Dim msg As String = "Erreur de lecture " & vbCrLf & "Exception : " & ex.Message
            MsgBox(msg, vbExclamation, Me.Text)
            lecture_ok = False
        End Try
    End Sub

    Private Sub BtnPlusCouche_Click(sender As System.Object, e As System.EventArgs) Handles BtnPlusCouche.Click
        ' The read flags are not checked here, so a bad value only shows a message and the move
        ' goes on.
        Lecture_Sol()
        Call lecture_Couche()
        i_sol = i_sol + 1
        Dim Sprem As String
        ' Past the count, the index steps back, but the code below still runs with the current
        ' layer.
        If i_sol > nCouche(i_type) Then
            Dim msg As String = "Le nombre de couches de sol pour le type de pieu n°" & i_type & " est limité à " & nCouche(i_type)
            MsgBox(msg, vbExclamation, Me.Text)
            i_sol = i_sol - 1
            TextNsol.Focus()
        End If

        'traitement pour ajouter une couche de sol '
        'redim preserve ne marche pas pour plus d'une '
        If nCouche(i_type) + 1 > h.GetLength(1) Then
            ' The temporaries have the new size, and slots that were not copied stay at zero.
            Dim k_temp(Ty, Maxx(nCouche, Ty), 2) As Double
            Dim h_temp(Ty, Maxx(nCouche, Ty)) As Double

            For i As Integer = 1 To Ty
                ' Only layers 1 to the old upper bound exist in h, so the copy stops there.
                For j As Integer = 1 To h.GetLength(1) - 1
                    k_temp(i, j, 1) = k(i, j, 1)
                    k_temp(i, j, 2) = k(i, j, 2)
                    h_temp(i, j) = h(i, j)
                Next
            Next

            ReDim k(Ty, Maxx(nCouche, Ty), 2)
            ReDim h(Ty, Maxx(nCouche, Ty))


            For i As Integer = 1 To Ty
                For j As Integer = 1 To Maxx(nCouche, Ty)
                    k(i, j, 1) = k_temp(i, j, 1)
                    k(i, j, 2) = k_temp(i, j, 2)
                    h(i, j) = h_temp(i, j)
                Next
            Next

            Erase k_temp
            Erase h_temp

        End If

        Sprem = Format(i_sol, "#0")
        GB1.Text = "Couche de sol n°" & Sprem & " :"

        ' A thickness above 0.001 marks a layer as already entered; otherwise the boxes are
        ' cleared for a new entry.
        If h(i_type, i_sol) > 0.001 Then
            Call affichage()

        Else
            TextK.Text = ""
            TextEp.Text = ""
        End If
     
        TextEp.Focus()
    End Sub

    Private Sub BtnMoinsCouche_Click(sender As System.Object, e As System.EventArgs) Handles BtnMoinsCouche.Click
        Lecture_Sol()
        Call lecture_Couche()
        ' The current values are saved even when there is no earlier layer to move to.
        If i_sol = 1 Then Exit Sub

        i_sol = i_sol - 1
        ' Only the layer index moves, and the type stays the same.
        Call affichage()

    End Sub

    Private Sub BtnPieuPlus_Click(sender As System.Object, e As System.EventArgs) Handles BtnPieuPlus.Click
        Lecture_Sol()
        Call lecture_Couche()
        i_type = i_type + 1
        Dim Sprem As String
        Dim Stype As String
        If i_type > Ty Then
            Dim msg As String = "Le nombre de type de pieu est limité à " & Ty
            MsgBox(msg, vbExclamation, Me.Text)
            i_type = i_type - 1
            TextNsol.Focus()
        Else
            ' A new type always opens on its first layer.
            i_sol = 1
            Sprem = Format(i_sol, "#0")
            Stype = Format(i_type, "#0")
            GB1.Text = "Couche de sol n°" & Sprem & " :"
            lblTypePieu.Text = "Caractéristiques des couches de sol pour le pieu de type n°" & Stype & " :"
            ' Load has already grown h to Ty rows, so this index is in range.
            If h(i_type, i_sol) > 0.001 Then
                Call affichage()

            Else
                TextK.Text = ""
                TextEp.Text = ""
                ' The count box is also cleared, because an unfilled type has no count yet.
                TextNsol.Text = ""
            End If
         
            TextNsol.Focus()
        End If

    End Sub

    Private Sub BtnPieuMoins_Click(sender As System.Object, e As System.EventArgs) Handles BtnPieuMoins.Click
        Lecture_Sol()
        Call lecture_Couche()
        If i_type = 1 Then Exit Sub

        ' i_sol is kept, so the previous type is shown at the same layer number.
        i_type = i_type - 1
        Call affichage()


    End Sub

    Private Sub CBoxPression_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBoxPression.SelectedIndexChanged
        ' The boxes are refilled from the stored values in the new unit, which replaces any text
        ' that was not saved.
        Call affichage()
    End Sub
End Class
