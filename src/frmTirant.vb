Imports System.Math

''' <summary>
''' Ties dialog: count, position along the footing, stiffness and angle of the ties (nbTirant,
''' Ytirant, muTirant, alphaTirant). The angle is typed in degrees and stored in radians.
''' </summary>
Public Class frmTirant

    Private Sub frmTirant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Affichage()
    End Sub

    Private Sub Affichage()
        TextNbTirant.Text = Format(nbTirant, "#0")
        TextYtirant.Text = Format(Ytirant, "#0.00")
        TextMuTirant.Text = Format(muTirant, "#0.00")
        ' 0.5236 rad shows as 30.00.
        TextAlphaTirant.Text = Format(alphaTirant * 180 / PI, "#0.00")
    End Sub

    ''' <summary>
    ''' Every field is converted before any is stored, so a value that can't be read leaves all
    ''' four unchanged and verif False.
    ''' </summary>
    Private Sub Lecture(ByRef verif As Boolean)
        Try
            Dim nb As Integer = CInt(TextNbTirant.Text)
            Dim yt As Double = CDbl(TextYtirant.Text)
            Dim mu As Double = CDbl(TextMuTirant.Text)
            Dim alph As Double = CDbl(TextAlphaTirant.Text) * PI / 180
            nbTirant = nb
            Ytirant = yt
            muTirant = mu
            alphaTirant = alph
        Catch ex As Exception
            Dim msg As String = "Erreur de lecture " & vbCrLf & "Exception : " & ex.Message
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            verif = False
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim verif As Boolean = True
        Lecture(verif)
        If verif = False Then Exit Sub
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Dispose()
        Me.Finalize()
    End Sub

    Private Sub TextTirant_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNbTirant.Enter, TextYtirant.Enter, TextMuTirant.Enter, TextAlphaTirant.Enter
        Dim text1 As TextBox = CType(sender, TextBox)
        text1.SelectionStart = 0
        text1.SelectionLength = text1.Text.Length
    End Sub

    Private Sub TextPositif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNbTirant.KeyPress, TextMuTirant.KeyPress
        Gestion_Keypress(e, CType(sender, TextBox), True)
    End Sub

    Private Sub TextSigne_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextYtirant.KeyPress, TextAlphaTirant.KeyPress
        Gestion_Keypress(e, CType(sender, TextBox), False)
    End Sub
End Class
