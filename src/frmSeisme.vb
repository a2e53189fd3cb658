''' <summary>
''' A dialog for editing three values kept outside the form: the seismic flag sism (0 means
''' non-seismic, 1 means seismic) and the steel and concrete coefficients sgs and sgb. Affichage
''' loads the values into the controls when the form opens. OK runs Lecture to write the controls
''' back, then Verification, and closes the form only if the checks pass. The radio handler updates
''' sism as soon as the option changes and enables or clears the two boxes. Cancel closes the form
''' without calling Lecture.
''' </summary>
Public Class frmSeisme


    Private Sub frmSeisme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Affichage()
    End Sub

    Private Sub Affichage()
        ' "#0.00" always gives two decimals, so 0.5 shows as "0.50".
        Dim sgstemp As String = Format(sgs, "#0.00")
        Dim sgbtemp As String = Format(sgb, "#0.00")
        Textags.Text = sgstemp
        Textagb.Text = sgbtemp
        ' Any sism value other than 0 or 1 leaves the radio button unchanged.
        Select Case sism
            Case 0
                RbtnNonSismique.Checked = True
            Case 1
                RbtnNonSismique.Checked = False
        End Select
    End Sub
    Private Sub Lecture()

        If RbtnNonSismique.Checked = True Then
            sism = 0
        Else
            sism = 1
        End If

        ' The non-seismic handler leaves the boxes empty, and this turns them into "0" before the
        ' numeric assignments below.
        If Textagb.Text = "" Then Textagb.Text = "0"
        If Textags.Text = "" Then Textags.Text = "0"
        sgs = Textags.Text
        sgb = Textagb.Text

    End Sub
    ''' <summary>
    ''' Sets verif only to False, so the caller must start it at True. Both messages can appear
    ''' together. Non-seismic mode skips all checks.
    ''' </summary>
    Private Sub Verification(ByRef verif As Boolean)

        Dim Texte As String
        If sism >= 1 Then

            If sgb = 0 Then
                Texte = "Le coefficient sur le béton est nul !!!"
                MsgBox(Texte, MsgBoxStyle.Information, Me.Text)
                verif = False
            End If
            If sgs = 0 Then
                Texte = "Le coefficient sur l'acier est nul !!!"
                MsgBox(Texte, MsgBoxStyle.Information, Me.Text)
                verif = False
            End If
        End If

    End Sub

    Private Sub Textagb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textagb.Enter
        Textagb.SelectionStart = 0
        Textagb.SelectionLength = Len(Textagb.Text)
    End Sub

    Private Sub Textagb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textagb.KeyPress
        Call Gestion_Keypress(e, Textagb, True)
    End Sub

    Private Sub Textags_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textags.Enter
        Textags.SelectionStart = 0
        Textags.SelectionLength = Len(Textags.Text)
    End Sub

    Private Sub Textags_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Textags.KeyPress
        Call Gestion_Keypress(e, Textags, True)
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim verif As Boolean = True
        Lecture()
        Call Verification(verif)
        If verif = False Then
            Exit Sub
        End If
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub BtnAnnul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnul.Click
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub RbtnNonSismique_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnNonSismique.CheckedChanged
        ' Clearing the boxes here means a later Lecture stores 0 for both coefficients.
        If RbtnNonSismique.Checked = True Then
            sism = 0
            Textagb.Enabled = False
            Textagb.Text = ""
            Textags.Enabled = False
            Textags.Text = ""
        Else
            sism = 1
            Textagb.Enabled = True
            Textags.Enabled = True
        End If
    End Sub
End Class
