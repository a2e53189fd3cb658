''' <summary>
''' Holds the calculation's shared state as public module fields: structure geometry, loads,
''' material constants, and arrays of results and reinforcement. Other code reads and writes these
''' fields directly. Mise_a_zero_generale puts the inputs back to minimal arrays and default
''' material values, and sets every result array to Nothing. Maxx and Maxxx find maxima over the
''' 1-based parts of integer arrays. Gestion_Keypress filters keystrokes in numeric text boxes: it
''' turns the unshifted top-row characters &amp; é " ' ( - è _ ç à into the digits 1 to 0 and turns
''' "." into ",".
''' </summary>
Module General

#Region "Variables"

    Public l_strFileName As String

    'Caractéristique
    'Structure
    Public nomAffaire As String
    Public ingenieur As String

    ''' <summary>
    ''' These are declared with upper bound 2, so indices 0 to 2 exist, and Mise_a_zero_generale
    ''' re-dimensions them to that same size.
    ''' </summary>
    Public n0(2) As Double
    Public t0(2) As Double
    Public m0(2) As Double

    Public Ty As Integer
    Public sism As Integer
    Public Encastre As Boolean = True

    ''' <summary>
    ''' Mise_a_zero_generale gives k the shape (1, 1, 2), so it has a third index running from 0 to
    ''' 2 for each row and column pair.
    ''' </summary>
    Public k(,,) As Double
    Public h(,) As Double
    Public dp() As Double
    Public alpha() As Double
    Public l() As Double
    Public y(,) As Double
    Public nCouche() As Integer


    'Longueur limites Pn fonct de h h(,)- Pn donnee par le dm coeff dimensionnels sans dimension
    Public nf() As Integer 'nombre de files
    Public np(,) As Integer
    Public ipp() As Integer

    'Evaluation des epsilons
    Public ro1(,) As Double
    Public ro2(,) As Double
    Public ro3(,) As Double

    Public dyp(,,,) As Double
    ''' <summary>
    ''' Only Eyb(1) and Eyb(2) are assigned, in Mise_a_zero_generale, from fc, so they go stale if
    ''' fc changes later without a recompute.
    ''' </summary>
    Public Eyb(2) As Double
    Public Choix_Eyb As Integer

    Public om(,,,) As Double
    Public z(,) As Double
    Public pl(,,,) As Double
    Public m(,,,) As Double
    Public t(,,,) As Double
    Public n(,,) As Double

    Public z0(2) As Double
    Public om0(2) As Double
    Public y0(2) As Double

    Public fe As Integer
    Public Eys As Double
    Public enr As Double
    Public fc As Integer
    Public Affichage_Courbe As Integer
    Public fis As Integer


    Public Vgs As Double
    Public Vgb As Double
    Public espMax As Double
    Public espmin As Double

    Public sgs As Double
    Public sgb As Double

    Public Ytirant As Double
    Public muTirant As Double
    Public alphaTirant As Double

    Public Fond72 As Integer

    Public max_M(,,) As Double
    Public max_T(,,) As Double
    Public max_Rot(,,) As Double
    Public max_Depl(,,) As Double
    Public max_Pl(,,) As Double

    Public Nra(,) As Double
    Public Nrb(,) As Double

    Public Mra(,) As Double
    Public Mrb(,) As Double

    Public Yn0(,) As Double

    Public Sb(,) As Double
    Public Sbmoy(,) As Double
    Public Sa(,,) As Double

    Public phiAt(,) As Double
    Public phiAL(,) As Double

    Public phiAtproj(,) As Double
    Public phiALproj(,) As Double

    Public st(,) As Double

    Public lT(,) As Double

    Public nbarT(,) As Integer
    Public nbarL(,) As Integer

    Public nbarLproj(,) As Integer

    Public Precision As Integer

    Public nbTirant As Integer

    Public type_comb As Integer

#End Region

    ''' <summary>
    ''' Restores the defaults in two phases: input arrays are re-created with upper bound 1, so
    ''' element 1 exists and holds zero, and result arrays are set to Nothing. Any code that reads a
    ''' result array before re-dimensioning it after this call will raise NullReferenceException.
    ''' </summary>
    Public Sub Mise_a_zero_generale()
        k = Nothing
        nCouche = Nothing
        n0 = Nothing
        t0 = Nothing
        m0 = Nothing

        h = Nothing
        dp = Nothing
        alpha = Nothing
        l = Nothing
        y = Nothing
        nf = Nothing

        np = Nothing
        ipp = Nothing

        ' Each ReDim gives a new array filled with zeros, so no value from the previous job
        ' survives in these inputs.
        ReDim nf(1)
        ReDim np(1, 1)
        ReDim ipp(1)
        ReDim dp(1)
        ReDim alpha(1)
        ReDim l(1)
        ReDim y(1, 1)
        ReDim n0(2)
        ReDim t0(2)
        ReDim m0(2)

        ReDim k(1, 1, 2)
        ReDim h(1, 1)
        ReDim nCouche(1)

        ' These are the default material and safety values, in force until the user changes them.
        ' Examples are concrete fc = 25, steel fe = 500 and Eys = 200000, with factors 1.5 and
        ' 1.15.
        Ty = 0
        Encastre = True
        fis = 1
        fc = 25
        Vgb = 1.5
        Choix_Eyb = 1
        ' Must follow the fc assignment. With fc = 25, 25^(1/3) ≈ 2.924, so the deferred modulus
        ' Eyb(1) ≈ 10819 and the instantaneous Eyb(2) ≈ 32164.
        Eyb(1) = 3700 * (fc) ^ (1 / 3)
        Eyb(2) = 11000 * (fc) ^ (1 / 3)

        fe = 500
        Eys = 200000
        enr = 0.04
        Vgs = 1.15
        espmin = 0.11
        espMax = 0.3

        Precision = 10

        Fond72 = 1

        nbTirant = 0
        Ytirant = 0
        muTirant = 0
        alphaTirant = 0

        type_comb = 0

        ' These result arrays stay Nothing until a computation re-dimensions them.
        z = Nothing
        m = Nothing
        t = Nothing
        n = Nothing
        pl = Nothing
        dyp = Nothing
        om = Nothing
        z0 = Nothing
        om0 = Nothing
        y0 = Nothing

        ro1 = Nothing
        ro2 = Nothing
        ro3 = Nothing

        max_M = Nothing
        max_T = Nothing
        max_Rot = Nothing
        max_Depl = Nothing
        max_Pl = Nothing

        phiAt = Nothing
        phiAL = Nothing

        st = Nothing
        nbarT = Nothing
        nbarL = Nothing

        lT = Nothing
        phiAtproj = Nothing
        phiALproj = Nothing
        nbarLproj = Nothing

        Nra = Nothing
        Nrb = Nothing

        Mra = Nothing
        Mrb = Nothing

        Yn0 = Nothing

        Sb = Nothing
        Sbmoy = Nothing
        Sa = Nothing

        Yn0 = Nothing

        ' Only these three result vectors are re-created, with bound 2 to match their declaration,
        ' so they can be indexed at once.
        ReDim z0(2)
        ReDim om0(2)
        ReDim y0(2)

    End Sub

    ''' <summary>
    ''' Scans aa(1) through aa(i) and skips index 0, starting from 0, so the result is never
    ''' negative. For aa = {9, 3, 7} and i = 2 it returns 7, with the 9 skipped. When i = 0, or
    ''' every value is 0 or less, it returns 0. If i is past the upper bound, it throws.
    ''' </summary>
    Public Function Maxx(ByVal aa() As Integer, ByVal i As Integer) As Integer
        Dim j As Integer
        Maxx = 0

        For j = 1 To i

            If aa(j) > Maxx Then

                Maxx = aa(j)

            End If
        Next
    End Function

    ''' <summary>
    ''' This is the 2-D form of Maxx: it covers rows 1 to i and columns 1 to j, skips row and column
    ''' 0, and has the same floor of 0.
    ''' </summary>
    Public Function Maxxx(ByVal aa(,) As Integer, ByVal i As Integer, ByVal j As Integer) As Integer
        Dim ix As Integer
        Dim jx As Integer
        Maxxx = 0

        For ix = 1 To i
            For jx = 1 To j
                If aa(ix, jx) > Maxxx Then
                    Maxxx = aa(ix, jx)

                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' Returns the absolute key code for a digit, backspace (8), minus (45) or comma (44), and 0
    ''' for anything else. For example, 50 ("2") returns 50 and 65 ("A") returns 0. A negative code
    ''' is first made positive.
    ''' </summary>
    Public Function checkAscii(ByVal keyAscii As Integer) As Integer
        checkAscii = Math.Abs(keyAscii)

        If keyAscii < 0 Then
            If Math.Abs(keyAscii) = 44 Then Exit Function
        End If
        If Math.Abs(keyAscii) = 45 Then Exit Function

        If Math.Abs(keyAscii) = 8 Then Exit Function
        If Math.Abs(keyAscii) = 44 Then Exit Function

        If Math.Abs(keyAscii) < Asc("0") Or Math.Abs(keyAscii) > Asc("9") Then
            checkAscii = 0

        End If
    End Function

    ''' <summary>
    ''' Meant to be called from a KeyPress handler. A mapped character is appended as its digit, and
    ''' Handled is set so the raw character is not inserted. The text is appended at the end, not at
    ''' the caret.
    ''' </summary>
    Public Sub Gestion_Keypress(ByRef ee As System.Windows.Forms.KeyPressEventArgs, ByVal text1 As System.Windows.Forms.TextBox, ByVal positif As Boolean)

        Dim keyAscii As Integer

        keyAscii = Asc(ee.KeyChar)

        ' A fully selected field is emptied first, so typing replaces the whole value; a key that
        ' is rejected below leaves it as it is.
        If text1.SelectionLength = text1.Text.Length And (checkAscii(keyAscii) <> 0 Or InStr(".&é""'(-è_çà", ee.KeyChar) > 0) Then text1.Clear()

        ' A "." key becomes "," as the decimal separator. The SelectionStart value is past the
        ' end, which puts the caret at the end.
        If keyAscii = 46 Then
            text1.Text = text1.Text & ","
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("&") Then
            text1.Text = text1.Text & "1"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("é") Then
            text1.Text = text1.Text & "2"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("""") Then
            text1.Text = text1.Text & "3"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("'") Then
            text1.Text = text1.Text & "4"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("(") Then
            text1.Text = text1.Text & "5"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf positif = True Then
            If keyAscii = Asc("-") Then
                text1.Text = text1.Text & "6"
                text1.SelectionStart = Len(text1.Text) + 1
                ee.Handled = True
                Exit Sub
            End If
        End If

        ' This is a separate chain from the one above, so the last four top-row characters are
        ' mapped whatever positif is.
        If keyAscii = Asc("è") Then
            text1.Text = text1.Text & "7"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("_") Then
            text1.Text = text1.Text & "8"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("ç") Then
            text1.Text = text1.Text & "9"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True

        ElseIf keyAscii = Asc("à") Then
            text1.Text = text1.Text & "0"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        End If


        ' This is the final gate. Mapped characters also return 0 here, so they stay suppressed
        ' after being appended. Only digits, backspace, comma and minus keep Handled False and are
        ' inserted by the text box itself.
        keyAscii = checkAscii(keyAscii)

        If keyAscii = 0 Then ee.Handled = True
    End Sub


End Module
