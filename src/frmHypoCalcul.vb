''' <summary>
''' Edits two shared calculation settings, General.Precision and General.Fond72, through radio
''' buttons and a text box. On load, Affichage copies the current values into the controls. On OK,
''' Lecture writes the controls back before the form is disposed, while Annuler disposes it without
''' writing anything. A Precision of 10 maps to the standard button, and any other value selects the
''' other button and shows the value in TextPrecision.
''' </summary>
Public Class frmHypoCalcul

    Private Sub frmHypoCalcul_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Affichage()
    End Sub
    Private Sub Affichage()
        Dim Val As String
        Select Case General.Precision
            Case 10
                RbtnPrecisionStandard.Checked = True
            Case Else
                RbtnPrecisionAutre.Checked = True
                ' With the "###" format, 25 shows as "25" and 0 shows as an empty box.
                Val = Format(General.Precision, "###")
                TextPrecision.Text = Val
        End Select

        ' Values other than 1 or 2 leave both radio buttons in their designer state.
        Select Case General.Fond72
            Case 1
                RbtnModulIdent.Checked = True
            Case 2
                RbtnModulOkFond.Checked = True
            Case Else
        End Select

    End Sub
    Private Sub Lecture()

        If RbtnPrecisionStandard.Checked = True Then General.Precision = 10

        If RbtnPrecisionAutre.Checked = True Then
            Try
                ' An empty box is turned into "0" so that the conversion stores 0 instead of
                ' throwing.
                If TextPrecision.Text = "" Then TextPrecision.Text = "0"
                ' Non-numeric text makes this implicit conversion throw, so Precision keeps its
                ' earlier value and a message is shown.
                General.Precision = TextPrecision.Text
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End If

        If RbtnModulOkFond.Checked = True Then General.Fond72 = 2
        If RbtnModulIdent.Checked = True Then General.Fond72 = 1

    End Sub
    Private Sub Verification(ByRef verif As Boolean)

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim verif As Boolean = True
        Lecture()
        Verification(verif)
        If verif = False Then Exit Sub
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub RbtnPrecisionAutre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnPrecisionAutre.CheckedChanged
        If RbtnPrecisionAutre.Checked Then
            TextPrecision.Enabled = True
            TextPrecision.Focus()
        Else
            TextPrecision.Enabled = False
            ' Clearing the box here means it only holds text while the other-precision button is
            ' checked.
            TextPrecision.Text = ""
        End If
    End Sub

    Private Sub TextPrecision_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPrecision.Enter
        TextPrecision.SelectionStart = 0
        TextPrecision.SelectionLength = TextPrecision.Text.Length
    End Sub

    Private Sub TextPrecision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextPrecision.KeyPress
        Gestion_Keypress(e, TextPrecision, True)
    End Sub
End Class
