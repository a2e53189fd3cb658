' Edits a concrete material data set: fc, Vgb, Cg, the two Eyb moduli, cover enr and cracking
' class fis. On load, Affichage copies the stored values into text boxes and radio buttons. OK
' runs Lecture and then Verification on one shared verif flag, and closes the form only if both
' leave it True. Cancel closes without reading anything. The Young's modulus radio handlers switch
' which modulus boxes can be edited.
Imports Word = Microsoft.Office.Interop.Word
Imports System.Math

Public Class frmBeton
    ''' <summary>
    ''' Holds the percentage as a fraction, for example 0.025 for 2.5 %. Affichage resets it on
    ''' every load, and Lecture overwrites it from TextCg divided by 100.
    ''' </summary>
    Dim Cg As Single

#Region "Load"

    Private Sub frmBeton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Affichage()
    End Sub

    Private Sub Affichage()
        ' Any earlier Cg is discarded here, so the box always opens showing "2.5", from 0.025 *
        ' 100 formatted with "###.0".
        Cg = 2.5 / 100

        Dim fc28 As String = Format(fc, "###")
        Dim strVgb As String = Format(Vgb, "##.00")
        Dim strCg As String = Format(Cg * 100, "###.0")

        ' Eyb(2) feeds the Ei boxes and Eyb(1) feeds the Ed boxes. Lecture writes back into the
        ' same indices, so the pairing must stay matched.
        Dim EyEEi As String = Format(Eyb(2), "#####0.00")
        Dim EyEEd As String = Format(Eyb(1), "#####0.00")

        TextFc.Text = fc28
        TextGb.Text = strVgb
        TextCg.Text = strCg

        TextEiBAEL.Enabled = False
        TextEdBAEL.Enabled = False

        ' Choix_Eyb 1 puts the values in the read-only BAEL boxes, and 2 puts them in the editable
        ' boxes. Any other value checks neither radio, and the boxes stay empty.
        Select Case Choix_Eyb
            Case 1
                RbtnYoungBAEL.Checked = True
                TextEi.Enabled = False
                TextEd.Enabled = False
                TextEiBAEL.Text = EyEEi
                TextEdBAEL.Text = EyEEd
            Case 2
                RbtnYoung.Checked = True
                TextEi.Enabled = True
                TextEd.Enabled = True
                TextEi.Text = EyEEi
                TextEd.Text = EyEEd
        End Select

        ' enr is stored as the cm value divided by 100. Only a value of 7 or 3 cm picks a preset
        ' radio; any other value goes to the Autre field, shown in cm.
        Select Case Round(enr * 100, 2)
            Case 7
                Rbtn7cm.Checked = True
                TextEnr.Enabled = False
            ' The "4cm" radio maps to 0.03 here and in Lecture, so a stored 0.03 round-trips to
            ' the same radio.
            Case 3
                Rbtn4cm.Checked = True
                TextEnr.Enabled = False
            Case Else
                RbtnAutre.Checked = True
                TextEnr.Enabled = True
                Dim strenr As String = Format(enr * 100, "###.0")
                TextEnr.Text = strenr
        End Select

        ' A fis outside 1 to 3 leaves every cracking radio unchecked, and Lecture then keeps fis
        ' unchanged.
        Select Case fis
            Case 1
                RbtnPeuprej.Checked = True
            Case 2
                RbtnPrej.Checked = True
            Case 3
                RbtnTresprej.Checked = True
        End Select
    End Sub

#End Region
 
#Region "Gestion de la radio Groupbox Enrobage "

  
    ''' <summary>
    ''' This runs only on a mouse release over the radio. It clears the custom cover box so the user
    ''' types a fresh value.
    ''' </summary>
    Private Sub RbtnAutre_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RbtnAutre.MouseUp
        If RbtnAutre.Checked Then
            TextEnr.Text = ""
            TextEnr.Enabled = True
            TextEnr.Focus()
        End If
    End Sub

#End Region

   
#Region "Lecture & Vérification des données "

    ''' <summary>
    ''' Conversion stops at the first bad field. Values assigned before it are put back as they
    ''' were, and verif is set to False.
    ''' </summary>
    Private Sub Lecture(ByRef verif As Boolean)
        ' These snapshots are taken before any field is parsed, so the Catch block can put fc, Vgb
        ' and Eyb back.
        Dim fc_avant As Integer = fc
        Dim Vgb_avant As Double = Vgb
        ' Clone gives a separate array, so the element writes below cannot change the snapshot.
        Dim Eyb_avant() As Double = Eyb.Clone()
        Try
            fc = CInt(TextFc.Text)
            Vgb = CSng(TextGb.Text)
            Cg = CSng(TextCg.Text) / 100
            ' If neither modulus radio is checked, Choix_Eyb keeps its previous value.
            If RbtnYoungBAEL.Checked Then Choix_Eyb = 1
            If RbtnYoung.Checked Then Choix_Eyb = 2

            Select Case Choix_Eyb
                Case 1
                    ' Computes the moduli from the cube root of fc. For fc = 25, the cube root is
                    ' about 2.924, giving Eyb(2) ≈ 32164 and Eyb(1) ≈ 10819.
                    Eyb(2) = 11000 * fc ^ (1 / 3)
                    Eyb(1) = 3700 * fc ^ (1 / 3)
                Case 2
                    Eyb(2) = CDbl(TextEi.Text)
                    Eyb(1) = CDbl(TextEd.Text)
            End Select

            If Rbtn7cm.Checked Then enr = 0.07
            If Rbtn4cm.Checked Then enr = 0.03
            ' The Autre box is read in cm. For example, "5" gives enr = 0.05.
            If RbtnAutre.Checked Then enr = CSng(TextEnr.Text) / 100

            If RbtnPeuprej.Checked Then fis = 1
            If RbtnPrej.Checked Then fis = 2
            If RbtnTresprej.Checked Then fis = 3

        Catch ex As Exception
            fc = fc_avant
            Vgb = Vgb_avant
            ' Assigning the clone back replaces the Eyb array itself rather than copying its
            ' elements.
            Eyb = Eyb_avant
            Dim Message As String = "Le format des données entrées n'est pas valide"
            MsgBox(Message, MsgBoxStyle.Exclamation, Text)
            verif = False
        End Try
    End Sub

    ''' <summary>
    ''' This still runs after Lecture fails, so a restored Vgb of zero gives a second message. Only
    ''' exactly zero is rejected; negative values pass.
    ''' </summary>
    Private Sub Verification(ByRef verif As Boolean)

        If Vgb = 0 Then
            Dim Message As String = "Le coefficient sur le béton est nul" & vbCrLf _
                                    & "Cliquez 'OK' pour recommencez !"
            MsgBox(Message, MsgBoxStyle.Information, Text)
            verif = False
        End If

    End Sub

#End Region

#Region "Gestion Keypress et Entrée sur Textbox "

    ''' <summary>
    ''' Each Enter handler selects the whole text, so the first keystroke replaces the old value
    ''' instead of appending to it.
    ''' </summary>
    Private Sub TextFc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFc.Enter
        TextFc.SelectionStart = 0
        TextFc.SelectionLength = TextFc.Text.Length
    End Sub

    Private Sub TextFc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFc.KeyPress
        Gestion_Keypress(e, TextFc, True)
    End Sub

    Private Sub Textgb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextGb.Enter
        TextGb.SelectionStart = 0
        TextGb.SelectionLength = TextGb.Text.Length
    End Sub

    Private Sub Textgb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextGb.KeyPress
        Gestion_Keypress(e, TextGb, True)
    End Sub
    Private Sub Textcg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCg.Enter
        TextCg.SelectionStart = 0
        TextCg.SelectionLength = TextCg.Text.Length
    End Sub

    Private Sub Textcg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCg.KeyPress
        Gestion_Keypress(e, TextCg, True)
    End Sub

    Private Sub TextEi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEi.Enter
        TextEi.SelectionStart = 0
        TextEi.SelectionLength = TextEi.Text.Length
    End Sub

    Private Sub Textei_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEi.KeyPress
        Gestion_Keypress(e, TextEi, True)
    End Sub

    Private Sub TextEd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEd.Enter
        TextEd.SelectionStart = 0
        TextEd.SelectionLength = TextEd.Text.Length
    End Sub

    Private Sub Texted_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEd.KeyPress
        Gestion_Keypress(e, TextEd, True)
    End Sub

    Private Sub Textenr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnr.Enter
        TextEnr.SelectionStart = 0
        TextEnr.SelectionLength = TextEnr.Text.Length
    End Sub

    Private Sub Textenr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEnr.KeyPress
        Gestion_Keypress(e, TextEnr, True)
    End Sub

    Private Sub TextEdBAEL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEdBAEL.Enter
        TextEdBAEL.SelectionStart = 0
        TextEdBAEL.SelectionLength = TextEdBAEL.Text.Length

    End Sub

    Private Sub TextEdBAEL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdBAEL.KeyPress
        Gestion_Keypress(e, TextEdBAEL, True)

    End Sub
    Private Sub TextEiBAEL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEiBAEL.Enter
        TextEiBAEL.SelectionStart = 0
        TextEiBAEL.SelectionLength = TextEiBAEL.Text.Length

    End Sub

    Private Sub TextEiBAEL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEiBAEL.KeyPress
        Gestion_Keypress(e, TextEiBAEL, True)

    End Sub
#End Region

#Region "Fermeture de la  form"

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        ' verif starts True, and Lecture and Verification can only set it to False. One failure is
        ' therefore enough to keep the form open.
        Dim verif As Boolean = True

        Call Lecture(verif)
        Call Verification(verif)

        If verif = False Then
        Else
            ' The form is disposed only when verif is still True. Otherwise it stays open so the
            ' user can correct the fields.
            Me.Dispose()
            Me.Finalize()
        End If
    End Sub

    Private Sub BtnAnnul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAnnul.Click
        ' Closes without calling Lecture, so none of the edits in the boxes are stored.
        Me.Dispose()
        Me.Finalize()
    End Sub

#End Region

    ''' <summary>
    ''' This also fires when Affichage sets Checked during load. In that case it writes back the
    ''' same Choix_Eyb value.
    ''' </summary>
    Private Sub RbtnYoungBAEL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnYoungBAEL.CheckedChanged
        If RbtnYoungBAEL.Checked Then
            Choix_Eyb = 1
            ' The BAEL boxes are filled only in Affichage. Switching back to this radio does not
            ' recompute them from the current fc.
            TextEi.Enabled = False
            TextEd.Enabled = False
        End If
    End Sub

    Private Sub RbtnYoung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnYoung.CheckedChanged
        If RbtnYoung.Checked Then
            Choix_Eyb = 2
            TextEi.Enabled = True
            TextEd.Enabled = True
            ' Focus moves to TextEi so the user can type the instantaneous modulus right away.
            TextEi.Focus()
        End If
    End Sub

End Class
