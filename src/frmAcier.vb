''' <summary>
''' Dialog for editing steel parameters held in shared variables: yield strength fe, the coefficient
''' Vgs, Young's modulus Eys and the minimum and maximum bar spacings. On load, Affichage formats
''' those values into the text boxes, with spacings multiplied by 100 so they appear in centimetres.
''' OK runs Lecture to write the boxes back into the shared variables, then Verification to confirm
''' or reject them. If either step fails, the earlier values are restored and the dialog stays open.
''' Cancel closes the dialog without reading the boxes.
''' </summary>
Public Class frmAcier
#Region "INITIALISATIONS"
#Region "Initialisation des fonctions"
    Private Sub frmAcier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Affichage()
    End Sub

#End Region
#Region "Procèdures spécifiques à la proc"
#End Region
#End Region
#Region "PROCEDURES GENERALES"
    '----------------------------------------------------------------------
    ' PROCEDURE AFFICHAGE
    '----------------------------------------------------------------------
    Private Sub Affichage()

        Dim sEspmin As String
        Dim sEspmax As String
        ' Rayon is fixed at 1, so the Select below always checks RbtnDiamCCTG.
        Dim Rayon As Integer = 1
        Dim sFe As String
        Dim gs As String
        Dim Es As String

        ' With the "###" pattern a zero value shows as an empty box. Lecture turns an empty box
        ' back into 0.
        sFe = Format(fe, "###")
        gs = Format(Vgs, "##.00")
        ' The final 0 forces at least one digit, so 200000 shows as "200000" and 0 shows as "0".
        Es = Format(Eys, "#####0")
        ' Spacings are stored in metres and shown in centimetres, so 0.15 is displayed as 15.
        sEspmin = Format(espmin * 100, "#0")
        sEspmax = Format(espMax * 100, "#0")


        TextFe.Text = sFe
        TextGs.Text = gs
        TextEs.Text = Es
        Textespmin.Text = sEspmin
        TextespMax.Text = sEspmax

        Select Case Rayon
            Case 1
                RbtnDiamCCTG.Checked = True
            Case 2


        End Select
    End Sub
#Region "Lecture"
    Private Sub Lecture()
        ' An empty box becomes "0" both on screen and in the value. Text that is not numeric makes
        ' the implicit conversion throw, and BtnOK_Click catches that.
        If TextFe.Text = "" Then TextFe.Text = "0"
        fe = TextFe.Text

        If TextGs.Text = "" Then TextGs.Text = "0"
        Vgs = TextGs.Text

        If TextEs.Text = "" Then TextEs.Text = "0"
        Eys = TextEs.Text

        If Textespmin.Text = "" Then Textespmin.Text = "0"
        espmin = Textespmin.Text
        ' Dividing by 100 turns the entered centimetres back into metres, so 15 becomes 0.15.
        espmin = espmin / 100

        If TextespMax.Text = "" Then TextespMax.Text = "0"
        espMax = TextespMax.Text
        espMax = espMax / 100
    End Sub
#End Region

#Region "Vérification"
    '----------------------------------------------------------------------
    ' PROCEDURE VERIFICATION
    ' vérification des valeurs saisies
    '----------------------------------------------------------------------
    Private Sub Verification(ByRef verif As Boolean)


        Dim Msg As String
        Dim Reponse As Integer

        ' No is the default button. A reply of No rejects the value, puts focus back in its box
        ' and stops any further checks.
        If fe <> 400 And fe <> 500 Then
            Msg = "La limite élastique des aciers est différente de 400 Mpa" & vbCrLf & "et de 500 Mpa." & vbCrLf & "Confirmez-vous cette valeur ?"
            Reponse = MsgBox(Msg, MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text)
            If Reponse = vbNo Then
                verif = False
                TextFe.Focus()
                Exit Sub
            End If
        End If
        If Eys <> 200000 Then
            Msg = "La valeur du module d'Young est différente de 200 000 Mpa" & vbCrLf & "Confirmez-vous cette valeur ?"
            Reponse = MsgBox(Msg, MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text)
            If Reponse = vbNo Then
                verif = False
                TextEs.Focus()
                Exit Sub
            End If
        End If
        ' A zero coefficient is rejected without a choice. The later checks still run, so several
        ' messages can appear in turn.
        If Vgs = 0 Then
            Msg = "Aucune valeur n'a été indiquée pour le coefficient sur l'acier."
            MsgBox(Msg, MsgBoxStyle.Critical, Text)
            verif = False
        End If

        ' A zero spacing also passes the 0.1 test below. The user therefore sees this error first
        ' and then the CCTG question.
        If espmin = 0 Then
            Msg = "Aucune valeur d'espacement minimal des " & vbCrLf & "barres longitudinales n'a été indiquée."
            MsgBox(Msg, MsgBoxStyle.Critical, Text)
            verif = False
        End If

        ' Spacings are held in metres, so 0.1 is 10 cm. Here Yes means the user wants to change
        ' the value.
        If espmin <= 0.1 Then
            Msg = "Espacement minimal :" & vbCrLf & "Le CCTG 62 recommande un espacement supérieur à 10 cm. " & vbCrLf & "Voulez-vous modifier votre valeur ?"
            Reponse = MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Text)
            If Reponse = vbYes Then
                verif = False
                Textespmin.Focus()
                Exit Sub
            End If
        End If

        ' This check is reached only when the user did not answer Yes to the minimum-spacing
        ' question.
        If espMax = 0 Then
            Msg = "Aucune valeur d'espacement maximal des " & vbCrLf & "barres longitudinales n'a été indiquée."
            MsgBox(Msg, MsgBoxStyle.Critical, Text)
            verif = False
        End If

    End Sub

#End Region

#End Region

#Region "LIMITATIONS SAISIE"
#Region "Masquage des zones de texte"

    Private Sub TextFe_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFe.Enter
        ' Selecting the whole text on entry means the first key typed replaces the value.
        TextFe.SelectionStart = 0
        TextFe.SelectionLength = TextFe.Text.Length()
    End Sub

    Private Sub TextFe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFe.KeyPress
        Call Gestion_Keypress(e, TextFe, True)
    End Sub

    Private Sub Textgs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextGs.Enter
        TextGs.SelectionStart = 0
        TextGs.SelectionLength = TextGs.Text.Length()
    End Sub

    Private Sub Textgs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextGs.KeyPress
        Call Gestion_Keypress(e, TextGs, True)
    End Sub

    Private Sub Textes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEs.Enter
        TextEs.SelectionStart = 0
        TextEs.SelectionLength = TextEs.Text.Length()
    End Sub

    Private Sub Textes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEs.KeyPress
        Call Gestion_Keypress(e, TextEs, True)
    End Sub
#End Region


#End Region
#Region "GESTION DES BOUTONS"
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        Dim verif As Boolean
        ' Lecture writes the shared variables one by one. If a later box fails to convert, the
        ' earlier ones are already changed, so all five values are saved here first.
        Dim fe_avant As Integer = fe
        Dim Vgs_avant As Double = Vgs, Eys_avant As Double = Eys, espmin_avant As Double = espmin, espMax_avant As Double = espMax
        verif = True
        ' Lecture stores the entries before Verification runs; when verif ends False the values
        ' from before are put back and the dialog stays open.
        Try
            Call Lecture()
        Catch ex As Exception
            MsgBox("Erreur de lecture " & vbCrLf & "Exception : " & ex.Message, MsgBoxStyle.Exclamation, Text)
            verif = False
        End Try
        ' Verification runs only when every box was read without an exception.
        If verif Then Call Verification(verif)
        If verif = False Then
            fe = fe_avant : Vgs = Vgs_avant : Eys = Eys_avant : espmin = espmin_avant : espMax = espMax_avant
            Exit Sub
        Else

            ' Closes the dialog after the new values have been accepted.
            Me.Dispose()
            Me.Finalize()
        End If
    End Sub

    Private Sub BtnAnnul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnul.Click
        ' Cancel never calls Lecture, so the shared variables keep whatever they held before the
        ' dialog opened.
        Me.Dispose()
        Me.Finalize()
    End Sub
#End Region
End Class
