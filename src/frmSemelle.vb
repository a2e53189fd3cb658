Imports System.Math

Public Class frmSemelle
    Private i_pieu As Integer = 1
    Private i_file As Integer = 1
    ''' <summary>
    ''' Backups are sized from Ty and the largest row count when the form is built, so both must be
    ''' set before the dialog is created. Index 0 is never used; types and rows run from 1.
    ''' </summary>
    Private dp1(Ty) As Double   ' sauvegarde
    Private l1(Ty) As Double    ' sauvegarde
    Private alpha1(Ty) As Double    ' sauvegarde
    Private y1(Ty, Maxx(nf, Ty)) As Double    ' sauvegarde
    Private np1(Ty, Maxx(nf, Ty)) As Integer    ' sauvegarde
    Private ipp1(Ty) As Integer ' sauvegarde
    Private nf1(Ty) As Integer ' sauvegarde
    Private TY1 As Integer  ' sauvegarde
    Private Encastre1 As Boolean  ' sauvegarde
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim lecture_ok As Boolean = True
        'saisie des caractéristiques géométriques
        Call Lecture(lecture_ok)
        ' A value that can't be read keeps the dialog open with its backups, for Annuler. The
        ' result is set only then, as setting it closes a modal dialog.
        If Not lecture_ok Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
        ' The backups are released only after Lecture has written the entry back.
        dp1 = Nothing
        l1 = Nothing
        alpha1 = Nothing
        y1 = Nothing
        np1 = Nothing
        ipp1 = Nothing
        nf1 = Nothing

        'Redimensionnement des tableaux si nécessaire
        'Redimensionnement des tableaux si nécessaire
        If phiALproj Is Nothing Then
            ReDim phiAtproj(Ty, Maxx(nf, Ty))
            ReDim phiALproj(Ty, Maxx(nf, Ty))
            ReDim nbarLproj(Ty, Maxx(nf, Ty))
        Else
            If (Ty + 1) > phiALproj.GetLength(0) Or (Maxx(nf, Ty) + 1) > phiALproj.GetLength(1) Then
                ReDim phiAtproj(Ty, Maxx(nf, Ty))
                ReDim phiALproj(Ty, Maxx(nf, Ty))
                ReDim nbarLproj(Ty, Maxx(nf, Ty))
            End If
        End If
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        'Sauvegarde des caractéristiques géométriques
        Call Lecture_initialisation()
        dp1 = Nothing
        l1 = Nothing
        alpha1 = Nothing
        y1 = Nothing
        np1 = Nothing
        ipp1 = Nothing
        nf1 = Nothing
        Close()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the value.
    ''' </summary>
    Private Sub TextTY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTY.Enter
        TextTY.SelectionStart = 0
        TextTY.SelectionLength = TextTY.Text.Length
    End Sub

    Private Sub TextTY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTY.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextTY, True)
    End Sub

    Private Sub Textdp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDp.Enter
        TextDp.SelectionStart = 0
        TextDp.SelectionLength = TextDp.Text.Length
    End Sub

    Private Sub Textdp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextDp.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextDp, True)
    End Sub

    Private Sub TextAlpha_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextAlpha.Enter
        TextAlpha.SelectionStart = 0
        TextAlpha.SelectionLength = TextAlpha.Text.Length
    End Sub

    Private Sub Textalpha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextAlpha.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextAlpha, False)
    End Sub

    Private Sub TextL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextL.Enter
        TextL.SelectionStart = 0
        TextL.SelectionLength = TextL.Text.Length
    End Sub

    Private Sub Textl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextL.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextL, True)
    End Sub

    Private Sub TextNf_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNf.Enter
        TextNf.SelectionStart = 0
        TextNf.SelectionLength = TextNf.Text.Length
    End Sub

    Private Sub Textnf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNf.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextNf, True)
    End Sub

    Private Sub TextNp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNp.Enter
        TextNp.SelectionStart = 0
        TextNp.SelectionLength = TextNp.Text.Length
    End Sub

    Private Sub Textnp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNp.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextNp, True)
    End Sub

    Private Sub TextY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextY.Enter
        TextY.SelectionStart = 0
        TextY.SelectionLength = TextY.Text.Length
    End Sub

    Private Sub TextY_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextY.KeyPress
        'Fonction de gestion du KeyPress
        Call Gestion_Keypress(e, TextY, False)
    End Sub

    Private Sub frmSemelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The backup is taken before anything is shown or edited, so Cancel can bring back the
        ' values from before the dialog opened.
        Call initialisation()
        Call Affichage()
    End Sub

    Private Sub initialisation()
        Dim i, j As Integer
        For i = 1 To Ty
            dp1(i) = dp(i)
            ipp1(i) = ipp(i)
            l1(i) = l(i)
            alpha1(i) = alpha(i)
            nf1(i) = nf(i)
            For j = 1 To nf(i)
                np1(i, j) = np(i, j)
                y1(i, j) = y(i, j)
            Next j
        Next i
        TY1 = Ty
        Encastre1 = Encastre
    End Sub

    Private Sub Lecture_initialisation()
        Dim i, j As Integer
        ' ReDim discards whatever was entered in the dialog; the arrays are then refilled from the
        ' backups taken at load. Upper bound 1 at least, as Mise_a_zero_generale leaves a new
        ' project, so that index 1 stays usable.
        ReDim nf(Max(TY1, 1))    ' nombre de files de pieux
        ReDim np(Max(TY1, 1), Max(Maxx(nf1, TY1), 1))   ' nombre de pieux par file
        ReDim ipp(Max(TY1, 1))  '  condition en pied de pieu = 1 (libre), 2 (articule), 3 (encastre)
        ReDim dp(Max(TY1, 1))               ' diamètre des pieux
        ReDim alpha(Max(TY1, 1))             '  inclinaison des pieux
        ReDim l(Max(TY1, 1))                 ' longueur des pieux
        ReDim y(Max(TY1, 1), Max(Maxx(nf1, TY1), 1)) ' position de chaque file suivant l'axe de la semelle
        For i = 1 To TY1
            dp(i) = dp1(i)
            ipp(i) = ipp1(i)
            l(i) = l1(i)
            alpha(i) = alpha1(i)
            nf(i) = nf1(i)
            For j = 1 To nf1(i)
                np(i, j) = np1(i, j)
                y(i, j) = y1(i, j)
            Next j
        Next i
        ' Ty is restored last, after every array has been resized to TY1.
        Ty = TY1
        Encastre = Encastre1
    End Sub

    Private Sub Affichage()
        ' affichage des données du pieu
        Dim str1, str2 As String
        Dim str3, str4, str5, str6, str7, str8, str9 As String
        str3 = Format(Ty, "#0")
        ' Stored values are converted back for display: 0.6 m shows as 60 and 0.5236 rad as 30.00.
        str2 = Format(dp(i_pieu) * 100, "#0")
        str5 = Format(l(i_pieu), "#0.00")
        str4 = Format(i_pieu, "#0")
        str1 = Format(alpha(i_pieu) * 180 / PI, "#0.00")
        str6 = Format(nf(i_pieu), "#0")
        str7 = Format(i_file, "#0")
        str8 = Format(np(i_pieu, i_file), "#0")
        str9 = Format(y(i_pieu, i_file), "#0.00")

        TextTY.Text = str3
        lblCaracteristique.Text = "Caractéristiques du pieu n°" & str4 & " :"
        ' ipp codes: 1 free, 2 pinned, 3 fixed toe; any other value leaves all three buttons as
        ' they were.
        Select Case ipp(i_pieu)
            Case 1
                RbtnLibre.Checked = True
            Case 2
                RbtnArticule.Checked = True
            Case 3
                RbtnEncastre.Checked = True
        End Select
        TextDp.Text = str2
        TextAlpha.Text = str1
        TextL.Text = str5
        TextNf.Text = str6
        lblNbFiles.Text = "Nombre de files de pieux de type n°" & str4 & " :"
        lblFiles.Text = "File n°" & str7
        TextNp.Text = str8
        TextY.Text = str9
        ' Encastre drives the head condition, fixed on the footing when True and pinned when
        ' False.
        If Encastre = False Then
            RbtnTeteArticule.Checked = True
        ElseIf Encastre = True Then
            RbtnTeteEncastre.Checked = True
        End If
        Exit Sub

    End Sub

    Private Sub Efface_Affichage()
        ' efface les données du pieu
        Dim str3, str4, str7 As String
        str3 = Format(Ty, "#0")
        str4 = Format(i_pieu, "#0")
        str7 = Format(i_file, "#0")

        TextTY.Text = str3
        lblCaracteristique.Text = "Caractéristiques du pieu n°" & str4 & " :"
        RbtnLibre.Checked = False
        RbtnArticule.Checked = False
        RbtnEncastre.Checked = False
        TextDp.Text = ""
        TextAlpha.Text = ""
        TextL.Text = ""
        TextNf.Text = ""
        lblNbFiles.Text = "Nombre de files de pieux de type n°" & str4 & " :"
        lblFiles.Text = "File n°" & str7
        TextNp.Text = ""
        TextY.Text = ""
    End Sub

    Private Sub Lecture(Optional ByRef lecture_ok As Boolean = True)
        ' On a conversion error the message is shown, lecture_ok is set to False and the fields
        ' after the failing one keep their old values.
        Try
            If TextTY.Text = "" Then
                TextTY.Text = "0"
            End If
            Ty = CInt(TextTY.Text)
            ' For an Integer, Nothing is 0, so an empty or zero type count stops here before any
            ' other field is read.
            If Ty = Nothing Then
                Exit Sub
            End If

            dp(i_pieu) = CDbl(TextDp.Text)
            ' The diameter is typed in cm and stored in metres: 60 cm gives 0.6.
            dp(i_pieu) = dp(i_pieu) / 100
            If RbtnLibre.Checked = True Then
                ipp(i_pieu) = 1
            End If
            If RbtnArticule.Checked = True Then
                ipp(i_pieu) = 2
            End If
            If RbtnEncastre.Checked = True Then
                ipp(i_pieu) = 3
            End If

            alpha(i_pieu) = CDbl(TextAlpha.Text)
            ' The inclination is typed in degrees and stored in radians: 30° gives about 0.5236.
            alpha(i_pieu) = alpha(i_pieu) * PI / 180

            l(i_pieu) = CDbl(TextL.Text)
            nf(i_pieu) = CInt(TextNf.Text)
            np(i_pieu, i_file) = CInt(TextNp.Text)
            y(i_pieu, i_file) = CDbl(TextY.Text)

            If RbtnTeteEncastre.Checked = True Then
                Encastre = True
            End If
            If RbtnTeteArticule.Checked = True Then
                Encastre = False
            End If


        Catch ex As Exception
            Dim msg As String
            msg = "Erreur de lecture " & vbCrLf & _
              "Exception : " & ex.Message
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            lecture_ok = False
        End Try
    End Sub

    Private Sub BtnPieuPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPieuPlus.Click
        Dim str, str1, str2 As String
        Dim yp(,) As Double
        Dim npp(,) As Integer
        Dim i, j As Integer

        'on lit et on saisit le nombre de pieux
        If TextTY.Text = "" Then
            TextTY.Text = "0"
        End If
        Ty = CInt(TextTY.Text)
        If Ty = Nothing Then
            str2 = "Vous devez indiquer le nombre de type de pieux  "
            MsgBox(str2, MsgBoxStyle.Exclamation, Me.Text)
            TextTY.Focus()
            Exit Sub
        End If

        ' Moving past the declared number of types is refused until that count is raised.
        If i_pieu + 1 > Ty Then
            str2 = "Le nombre de type de pieux est limité à " & Ty & vbCrLf & _
            "Modifiez cette valeur !"
            MsgBox(str2, MsgBoxStyle.Exclamation, Me.Text)
            TextTY.Focus()
            Exit Sub
        End If

        Call Lecture()

        i_pieu = i_pieu + 1
        i_file = 1

        'Redimensionnement des tables si nécessaire
        If (i_pieu + 1) > dp.GetLength(0) Then
            ' One-dimensional arrays can keep their contents through ReDim Preserve. They grow to
            ' Ty types at once, since Maxx below reads up to Ty.
            ReDim Preserve nf(Ty), ipp(Ty), dp(Ty), alpha(Ty), l(Ty)
            'On en profite pour agrandir le tableau yp
            ReDim yp(Ty, Maxx(nf, Ty))
            ReDim npp(Ty, Maxx(nf, Ty))

            For i = 1 To Ty
                For j = 1 To nf(i)
                    yp(i, j) = y(i, j)
                    npp(i, j) = np(i, j)
                Next j
            Next i
            ' Preserve can only grow the last dimension, so y and np are copied out to yp and npp,
            ' reallocated with more types, and copied back.
            ReDim y(Ty, Maxx(nf, Ty))
            ReDim np(Ty, Maxx(nf, Ty))
            For i = 1 To Ty
                For j = 1 To nf(i)
                    y(i, j) = yp(i, j)
                    np(i, j) = npp(i, j)
                Next j
            Next i
            yp = Nothing
            npp = Nothing
        End If
        str = Format(i_pieu, "#0")
        str1 = Format(i_file, "#0")
        lblCaracteristique.Text = "Caractéristiques du pieu n°" & str & " :"
        lblNbFiles.Text = "Nombre de files de pieux de type n°" & str & " :"
        lblFiles.Text = "File n°" & str1
        ' A diameter above 0.1 m (10 cm) marks a type already entered; otherwise the fields are
        ' cleared for a new entry.
        If dp(i_pieu) > 0.1 Then
            Affichage()
        Else
            Efface_Affichage()
        End If
        TextDp.Focus()
    End Sub

    Private Sub BtnPieuMoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPieuMoins.Click
        If i_pieu = 1 Then Exit Sub
        ' The current type is read before the index moves, so its entry is stored under its own
        ' number.
        Call Lecture()
        i_pieu = i_pieu - 1
        i_file = 1
        Affichage()
    End Sub

    Private Sub BtnFilPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFilPlus.Click
        Dim str, str2 As String
        Dim yp(,) As Double
        Dim npp(,) As Integer
        Dim i, j As Integer

        'on lit et on saisit le nombre de files de pieux
        If TextNf.Text = "" Then
            TextNf.Text = "0"
        End If
        nf(i_pieu) = CInt(TextNf.Text)
        If nf(i_pieu) = Nothing Then
            str2 = "Vous devez indiquer le nombre de files de pieux  "
            MsgBox(str2, MsgBoxStyle.Exclamation, Me.Text)
            TextNf.Focus()
            Exit Sub
        End If

        ' Moving past the declared number of rows for this type is refused until that count is
        ' raised.
        If i_file + 1 > nf(i_pieu) Then
            str2 = "Le nombre de file de pieux est limité à " & nf(i_pieu) & vbCrLf & _
            "Modifiez cette valeur !"
            MsgBox(str2, MsgBoxStyle.Exclamation, Me.Text)
            TextNf.Focus()
            Exit Sub
        End If

        ' Only the current row's count and position are stored here, not the whole type as Lecture
        ' would store it. A value that can't be read keeps the current row.
        Try
            np(i_pieu, i_file) = CInt(TextNp.Text)
            y(i_pieu, i_file) = CDbl(TextY.Text)
        Catch ex As Exception
            MsgBox("Erreur de lecture " & vbCrLf & "Exception : " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            TextNp.Focus()
            Exit Sub
        End Try
        i_file = i_file + 1

        'Redimensionnement des tables si nécessaire
        If (i_file + 1) > y.GetLength(1) Then
            'On agrandi le tableau yp
            ' Ty may not be read yet, so every type the arrays hold is kept (UBound(nf)).
            ReDim yp(UBound(nf), Maxx(nf, UBound(nf)))
            ReDim npp(UBound(nf), Maxx(nf, UBound(nf)))
            For i = 1 To UBound(nf)
                For j = 1 To y.GetLength(1) - 1
                    yp(i, j) = y(i, j)
                    npp(i, j) = np(i, j)
                Next
            Next
            ReDim y(UBound(nf), Maxx(nf, UBound(nf)))
            ReDim np(UBound(nf), Maxx(nf, UBound(nf)))
            For i = 1 To UBound(nf)
                For j = 1 To nf(i)
                    y(i, j) = yp(i, j)
                    np(i, j) = npp(i, j)
                Next
            Next
        End If

        'Affichage dans les zones de texte
        str = Format(i_file, "#0")
        lblFiles.Text = "File n°" & str
        ' A nonzero pile count marks a row already entered; otherwise the boxes are emptied.
        If np(i_pieu, i_file) > 0.1 Then
            TextNp.Text = CStr(np(i_pieu, i_file))
            TextY.Text = CStr(y(i_pieu, i_file))
        Else
            TextNp.Text = ""
            TextY.Text = ""
        End If
        TextNp.Focus()
    End Sub

    Private Sub BtnFilMoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFilMoins.Click
        Dim str As String
        If i_file = 1 Then Exit Sub
        ' The current row is stored before stepping back to the previous one.
        Call Lecture()
        i_file = i_file - 1
        str = Format(i_file, "#0")
        lblFiles.Text = "File n°" & str
        Affichage()
        TextNp.Focus()
    End Sub

End Class
