''' <summary>
''' Reads and writes a pile-design data file as space-separated text, storing every value in
''' module-level variables declared elsewhere. Lecture_fichier checks the title line with titre,
''' then loops over the remaining lines. While the section selector k is 0, Donnees maps a keyword
''' line to a section number. The matching handler (Hypo, Geom, Tirants, Charges, SOLS, Aciers) then
''' consumes that section's lines, advancing a shared line counter and setting the selector back to
''' 0 once the section is complete. Geom, SOLS and Aciers size their arrays from Ty and nf, so the
''' pile section must come before the soil and steel sections. Ecriture_Fichier writes the same
''' layout back, so the reader and the writer must change together.
''' </summary>
Module Lecture
    ''' <summary>
    ''' Caption and icon for the warning that titre shows.
    ''' </summary>
    Private title As String = "Pieux : module de lecture/écriture"
    Private style As MsgBoxStyle = MsgBoxStyle.Critical
    ''' <summary>
    ''' Sets Donnee_OK to False when a section keyword is not recognized or when any exception is
    ''' raised while opening or parsing; the path comes from l_strFileName.
    ''' </summary>
    Public Sub Lecture_fichier(ByRef Donnee_OK As Boolean)
        Dim IC, k, i_type, i_file, i_couche, k_ligne, k_acier As Integer
        Dim strLectureBuffer As String
        Dim oRead As System.IO.StreamReader
        Try 'la procedure traitement d'erreurs d'ouverture de fichier peut être très compliquée, non adaptée au fichier de visual
            Donnee_OK = True 'variable pour signifier que la donnee est ok

            IC = 1
            k_ligne = 1
            k_acier = 1
            oRead = System.IO.File.OpenText(l_strFileName)
            strLectureBuffer = oRead.ReadLine()
            ' The first line is only checked for the header word; if it is empty the loop never
            ' runs and nothing is read.
            If strLectureBuffer <> "" Then titre(strLectureBuffer)
            ' ReadLine returns Nothing at end of file, which VB string comparison treats as equal
            ' to "", so reading stops at end of file or at the first blank line.
            While (strLectureBuffer <> "")
                IC = IC + 1
                strLectureBuffer = oRead.ReadLine()
                If strLectureBuffer <> "" Then
                    ' k starts at 0, so the line after the title must be a section keyword. Each
                    ' handler receives k by reference and sets it back to 0 after its last line,
                    ' so the following line is tested as a keyword again. k_ligne, i_type, i_file,
                    ' i_couche and k_acier carry position state between calls within a section.
                    Select Case k
                        Case 0
                            Donnees(strLectureBuffer, k, Donnee_OK)
                            ' An unrecognized keyword ends reading at once; values already read
                            ' stay assigned, and the Finally block still closes the reader.
                            If Donnee_OK = False Then
                                Exit Sub
                            End If
                        Case 1
                            Hypo(strLectureBuffer, k_ligne, k)
                        Case 2
                            Geom(strLectureBuffer, k_ligne, k, i_type, i_file)
                        Case 3
                            Tirants(strLectureBuffer, k_ligne, k)
                        Case 4
                            Charges(strLectureBuffer, k_ligne, k)
                        Case 5
                            SOLS(strLectureBuffer, k_ligne, k, i_type, i_couche)
                        Case 6
                            Aciers(strLectureBuffer, k_ligne, k, k_acier)
                    End Select
                End If
            End While
            Exit Sub
        Catch excpt As Exception

            ' Any exception, such as a failed CDbl or CInt conversion or an index past an array
            ' bound, lands here, so every malformed file reports this one message.
            MsgBox("Fichier non compatible avec cette version logicielle" & vbCrLf & "Exception: " & excpt.Message)
            Donnee_OK = False
        Finally
            ' oRead is still Nothing if OpenText threw, so Close is only called on an opened
            ' reader.
            If Not oRead Is Nothing Then
                oRead.Close()
            End If
        End Try


    End Sub

    Private Sub titre(ByVal toto As String)
        Dim dd, ss As Integer
        Dim msg As String
        toto = LCase(toto)
        toto = Trim(toto)
        dd = Len(toto)
        ' The title is lowercased first, so any capitalization of "pieux" matches; a missing
        ' header only shows a warning and reading continues.
        ss = InStr(toto, "pieux", CompareMethod.Binary)
        If ss = 0 Then
            msg = "Il manque l'entête pieux dans votre fichier."
            MsgBox(msg, style, title)
        End If
    End Sub
    ''' <summary>
    ''' Recognizes a section keyword line and sets choixx to its section number; a comment line
    ''' leaves choixx at 0, so the next line is tested again.
    ''' </summary>
    Private Sub Donnees(ByVal toto As String, ByRef choixx As Integer, ByRef Donnee_OK As Boolean)
        Dim ctw(15), dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim mot(10) As String
        Dim motcle As String

        toto = LCase(toto)
        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        ' A line beginning with an apostrophe is a comment; elsewhere, any text after an
        ' apostrophe is cut off below.
        If mot(1) = "'" Then
            'pas d'action,on court-circuite cette ligne
        Else
            dd = InStr(1, toto, "'", CompareMethod.Binary)
            If dd <> 0 Then
                toto = Left(toto, dd - 1)
                toto = Trim(toto)
            End If
            lg = Len(toto)
            ss = 0
            ctw(1) = 1
            mot(1) = toto
            ' Splits on spaces: each pass cuts mot(ss) at its first space into the word and the
            ' trimmed rest, stored in mot(ss + 1), so a run of spaces acts as one separator. For
            ' "sols 2 x", mot holds "sols", "2", "x". mot has room for ten words; an eleventh
            ' raises an index error that the Catch in Lecture_fichier receives.
            Do
                ss = ss + 1
                dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
                ctw(ss) = dd
                motcle = mot(ss)
                If dd <> 0 Then
                    mot(ss) = Left(motcle, dd - 1)
                    mot(ss + 1) = Right(motcle, lg - dd)
                    mot(ss + 1) = Trim(mot(ss + 1))
                    lg = Len(mot(ss + 1))
                End If
            Loop Until ctw(ss) = 0


            ' Only the first three letters of the first word count, so "Hypothese", "Pieux",
            ' "Tirants", "Charges", "sols" and "Aciers projetés" as written by Ecriture_Fichier
            ' all match.
            motcle = Left(mot(1), 3)

            Select Case motcle
                Case "hyp"
                    choixx = 1
                Case "pie"
                    choixx = 2
                Case "tir"
                    choixx = 3
                Case "cha"
                    choixx = 4
                Case "sol"
                    choixx = 5
                Case "aci"
                    choixx = 6
                ' choixx stays 0 here; Lecture_fichier stops reading when it sees Donnee_OK set to
                ' False.
                Case Else
                    Donnee_OK = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reads the five hypothesis lines, with k as the line number within the section (1 to 5).
    ''' Unlike Donnees, it neither lowercases nor strips apostrophe comments, so text fields keep
    ''' their case.
    ''' </summary>
    Private Sub Hypo(ByVal toto As String, ByRef k As Integer, ByRef choixx As Integer)
        Dim ctw(15), dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim mot(10) As String
        Dim motcle As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0

        Select Case k
            Case 1
                ' Each of these is a single word, since spaces separate fields; Ecriture_Fichier
                ' writes them joined by one space.
                nomAffaire = mot(1)
                ingenieur = mot(2)
            Case 2
                fc = mot(1)
                ' Verification_point runs only when the text does not parse as a number in the
                ' current culture; it turns the first "." into "," before CDbl converts the text.
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                Vgb = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                Eyb(1) = CDbl(mot(3))
                If Not IsNumeric(mot(4)) Then Verification_point(mot(4))
                Eyb(2) = CDbl(mot(4))
                If Not IsNumeric(mot(5)) Then Verification_point(mot(5))
                enr = CDbl(mot(5))
                fis = mot(6)
                Choix_Eyb = mot(7)
            Case 3
                fe = mot(1)
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                Vgs = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                Eys = CDbl(mot(3))
                If Not IsNumeric(mot(4)) Then Verification_point(mot(4))
                espmin = CDbl(mot(4))
                If Not IsNumeric(mot(5)) Then Verification_point(mot(5))
                espMax = CDbl(mot(5))
            Case 4
                sism = mot(1)
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                sgb = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                sgs = CDbl(mot(3))
            Case 5
                Precision = mot(1)
                Fond72 = mot(2)
        End Select
        ' After the fifth line, the counter returns to 1 and choixx to 0, which hands the next
        ' line back to Donnees.
        k = k + 1
        If k = 6 Then
            k = 1
            choixx = 0
        End If
    End Sub

    Private Sub Geom(ByVal toto As String, ByRef k As Integer, ByRef choixx As Integer, ByRef i_type As Integer, ByRef i_file As Integer)
        Dim ctw(15), dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim i, j As Integer
        Dim mot(10) As String
        Dim motcle As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0

        If k = 1 Then
            Ty = CInt(mot(1))
            Encastre = CBool(mot(2))
            ' ReDim clears these arrays, so nf stays zero for types not yet read; the sums below
            ' rely on that.
            ReDim dp(Ty), ipp(Ty), l(Ty), alpha(Ty), nf(Ty)
            i_type = 1
        Else
            dd = 0
            For i = 1 To i_type - 1
                dd = dd + nf(i)
            Next i

            If k = i_type - 1 + dd + 2 Then
                If Not IsNumeric(mot(1)) Then Verification_point(mot(1))
                dp(i_type) = CDbl(mot(1))
                ipp(i_type) = CInt(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                l(i_type) = CDbl(mot(3))
                If Not IsNumeric(mot(4)) Then Verification_point(mot(4))
                alpha(i_type) = CDbl(mot(4))
                nf(i_type) = mot(5)


                ' On the first header, y and np do not exist yet, so they are sized before the
                ' copy below reads them.
                If k = 2 Then ReDim y(Ty, maxx(nf, Ty)), np(Ty, maxx(nf, Ty))
                Dim tab1(Ty, maxx(nf, Ty)) As Double
                Dim tab2(Ty, maxx(nf, Ty)) As Integer
                ' ReDim without Preserve clears y and np, so rows of earlier types are copied to
                ' tab1/tab2, the arrays are resized to the current maxx(nf, Ty) bound, and the
                ' rows are copied back; types not yet read have nf = 0 and copy nothing.
                For i = 1 To i_type - 1
                    For j = 1 To nf(i)
                        tab1(i, j) = y(i, j)
                        tab2(i, j) = np(i, j)
                    Next j
                Next i
                ReDim y(Ty, maxx(nf, Ty)), np(Ty, maxx(nf, Ty))
                For i = 1 To Ty
                    For j = 1 To nf(i)
                        y(i, j) = tab1(i, j)
                        np(i, j) = tab2(i, j)
                    Next j
                Next i
                tab1 = Nothing
                tab2 = Nothing
                i_file = 1
            Else
                np(i_type, i_file) = mot(1)
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                y(i_type, i_file) = CDbl(mot(2))

                i_file = i_file + 1
                If k = i_type - 1 + dd + 2 + nf(i_type) Then i_type = i_type + 1
            End If
        End If


        k = k + 1

        dd = 100000000
        If nf(Ty) > 0.1 Then
            dd = 0
            For i = 1 To Ty
                dd = dd + nf(i)
            Next i
        End If
        If k = Ty + dd + 2 Then
            k = 1
            choixx = 0
            ' SOLS starts from this value, because Lecture_fichier passes it the same i_type
            ' variable.
            i_type = 1
        End If
    End Sub
    ''' <summary>
    ''' Reads the single tie line; the counter goes back to 1 right after it, so this section is
    ''' always exactly one line.
    ''' </summary>
    Private Sub Tirants(ByVal toto As String, ByRef k As Integer, ByRef choixx As Integer)
        Dim dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim ctw(15) As Integer
        Dim motcle As String
        Dim mot(10) As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0


        Select Case k

            Case 1
                nbTirant = CInt(mot(1))
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                Ytirant = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                muTirant = CDbl(mot(3))
                If Not IsNumeric(mot(4)) Then Verification_point(mot(4))
                alphaTirant = CDbl(mot(4))
        End Select
        k = k + 1
        If k = 2 Then
            k = 1
            choixx = 0
        End If
    End Sub
    Private Sub Charges(ByVal toto As String, ByRef k As Integer, ByRef choixx As Integer)
        Dim dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim ctw(15) As Integer
        Dim motcle As String
        Dim mot(10) As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0

        Select Case k
            Case 1
                type_comb = CInt(mot(1))
            Case 2
                If Not IsNumeric(mot(1)) Then Verification_point(mot(1))
                n0(1) = CDbl(mot(1))
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                t0(1) = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                m0(1) = CDbl(mot(3))
            Case 3
                If Not IsNumeric(mot(1)) Then Verification_point(mot(1))
                n0(2) = CDbl(mot(1))
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                t0(2) = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                m0(2) = CDbl(mot(3))
        End Select
        k = k + 1
        If k = 4 Then
            k = 1
            choixx = 0
        End If

    End Sub
    ''' <summary>
    ''' Reads the soil section: for each type, a count line nCouche(i_type) followed by that many
    ''' layer lines (h, then two values in k). k1 is the line counter here, while k names the
    ''' module-level layer array.
    ''' </summary>
    Private Sub SOLS(ByVal toto As String, ByRef k1 As Integer, ByRef choixx As Integer, ByRef i_type As Integer, ByRef i_couche As Integer)
        Dim dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim i, j As Integer
        Dim ctw(15) As Integer
        Dim motcle As String
        Dim mot(10) As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0

        dd = 0
        For i = 1 To i_type - 1
            dd = dd + nCouche(i)
        Next i

        ' The first line sizes nCouche, h and k from Ty, so the pile section must already have set
        ' Ty; i_type is expected to be 1 on entry, as Geom leaves it.
        If k1 = 1 Then
            ReDim nCouche(Ty)
            nCouche(i_type) = mot(1)
            ReDim h(Ty, maxx(nCouche, Ty)), k(Ty, maxx(nCouche, Ty), 2)
            i_type = 1
            i_couche = 1
        Else
            ' A later count line resizes h and k to the new layer bound. Because ReDim clears
            ' them, earlier types' layers are copied out and back, as in Geom.
            If k1 = dd + i_type Then
                nCouche(i_type) = mot(1)

                Dim tab1(Ty, maxx(nCouche, Ty)) As Double
                Dim tab2(Ty, maxx(nCouche, Ty), 2) As Double
                For i = 1 To i_type - 1
                    For j = 1 To nCouche(i)
                        tab1(i, j) = h(i, j)
                        tab2(i, j, 1) = k(i, j, 1)
                        tab2(i, j, 2) = k(i, j, 2)
                    Next j
                Next i
                ReDim h(Ty, maxx(nCouche, Ty)), k(Ty, maxx(nCouche, Ty), 2)
                For i = 1 To Ty
                    For j = 1 To nCouche(i)
                        h(i, j) = tab1(i, j)
                        k(i, j, 1) = tab2(i, j, 1)
                        k(i, j, 2) = tab2(i, j, 2)
                    Next j
                Next i
                tab1 = Nothing
                tab2 = Nothing
                i_couche = 1
            Else
                If Not IsNumeric(mot(1)) Then Verification_point(mot(1))
                h(i_type, i_couche) = CDbl(mot(1))
                If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
                k(i_type, i_couche, 1) = CDbl(mot(2))
                If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
                k(i_type, i_couche, 2) = CDbl(mot(3))
                i_couche = i_couche + 1
                dd = 0
                For i = 1 To i_type
                    dd = dd + nCouche(i)
                Next i

                If k1 = dd + i_type Then i_type = i_type + 1
            End If

        End If

        k1 = k1 + 1
        ' The section ends once the last type's last layer has been read and i_type passes Ty.
        If i_type > Ty Then
            k1 = 1
            choixx = 0
        End If
    End Sub
    ''' <summary>
    ''' Reads the designed steel lines: Ty blocks of maxx(nf, Ty) rows each. k is the line counter
    ''' and k1 the current type, held in k_acier by Lecture_fichier.
    ''' </summary>
    Private Sub Aciers(ByVal toto As String, ByRef k As Integer, ByRef choixx As Integer, ByRef k1 As Integer)
        Dim dd, ss, lg As Integer 'counting words and index of a (new) word
        Dim ctw(15) As Integer
        Dim jj As Integer
        Dim motcle As String
        Dim mot(10) As String

        toto = Trim(toto)
        mot(1) = Left(toto, 1)
        lg = Len(toto)
        ss = 0
        ctw(1) = 1
        mot(1) = toto
        Do
            ss = ss + 1
            dd = InStr(1, mot(ss), " ", CompareMethod.Binary)
            ctw(ss) = dd
            motcle = mot(ss)
            If dd <> 0 Then
                mot(ss) = Left(motcle, dd - 1)
                mot(ss + 1) = Right(motcle, lg - dd)
                mot(ss + 1) = Trim(mot(ss + 1))
                lg = Len(mot(ss + 1))
            End If
        Loop Until ctw(ss) = 0
        ' Each type takes maxx(nf, Ty) lines, so line k past type k1's block starts the next type,
        ' and jj is the row within the type's block.
        If k > k1 * maxx(nf, Ty) Then k1 = k1 + 1
        jj = k - (k1 - 1) * maxx(nf, Ty)
        ' Arrays from an earlier read are reused unless they are missing or smaller than Ty types
        ' of maxx(nf, Ty) rows.
        If phiALproj Is Nothing Then
            ReDim phiAtproj(Ty, maxx(nf, Ty)), phiALproj(Ty, maxx(nf, Ty)), nbarLproj(Ty, maxx(nf, Ty))
        ElseIf (Ty + 1) > phiALproj.GetLength(0) Or (maxx(nf, Ty) + 1) > phiALproj.GetLength(1) Then
            ReDim phiAtproj(Ty, maxx(nf, Ty)), phiALproj(Ty, maxx(nf, Ty)), nbarLproj(Ty, maxx(nf, Ty))
        End If
        If Not IsNumeric(mot(1)) Then Verification_point(mot(1))
        phiAtproj(k1, jj) = CDbl(mot(1))
        If Not IsNumeric(mot(2)) Then Verification_point(mot(2))
        phiALproj(k1, jj) = CDbl(mot(2))
        If Not IsNumeric(mot(3)) Then Verification_point(mot(3))
        nbarLproj(k1, jj) = CInt(mot(3))
        k = k + 1
        If k = maxx(nf, Ty) * Ty + 1 Then
            k = 1
            choixx = 0
        End If
    End Sub
    ''' <summary>
    ''' Changes only the first "." in the text to ","; the argument is ByRef, so the caller's mot
    ''' entry is changed before CDbl reads it.
    ''' </summary>
    Private Sub Verification_point(ByRef tata As String)
        Dim ss As Integer
        ss = InStr(1, tata, ".", CompareMethod.Binary)
        If ss <> 0 Then
            ' The Mid statement overwrites one character in place, so the length is unchanged.
            Mid(tata, ss) = ","
        End If
    End Sub
    ''' <summary>
    ''' Writes every module value in the layout Lecture_fichier reads: a title containing "Pieux",
    ''' section keywords whose first three letters Donnees recognizes, and fields joined by single
    ''' spaces. Numbers are converted by string concatenation in the current culture's format, which
    ''' CDbl parses back under the same culture.
    ''' </summary>
    Public Sub Ecriture_Fichier()
        Dim oWrite As System.IO.StreamWriter
        Try
            Dim i_type, i_file, i_couche As Integer
            'open file
            oWrite = System.IO.File.CreateText(l_strFileName)
            'write lines of text
            oWrite.WriteLine("Pieux beton arme")
            oWrite.WriteLine("Hypothese")
            oWrite.WriteLine(nomAffaire & " " & ingenieur)
            oWrite.WriteLine(fc & " " & Vgb & " " & Eyb(1) & " " & Eyb(2) & " " & enr & " " & fis & " " & Choix_Eyb)
            oWrite.WriteLine(fe & " " & Vgs & " " & Eys & " " & espmin & " " & espMax)
            oWrite.WriteLine(sism & " " & sgb & " " & sgs)
            oWrite.WriteLine(Precision & " " & Fond72)
            oWrite.WriteLine("Pieux")
            ' Encastre is written as its Boolean text, which CBool converts back in Geom.
            oWrite.WriteLine(Ty & " " & Encastre)
            For i_type = 1 To Ty
                ' Each header is followed by nf(i_type) rows, matching the line positions Geom
                ' computes.
                oWrite.WriteLine(dp(i_type) & " " & ipp(i_type) & " " & l(i_type) & " " & alpha(i_type) & " " & nf(i_type))
                For i_file = 1 To nf(i_type)
                    oWrite.WriteLine(np(i_type, i_file) & " " & y(i_type, i_file))
                Next i_file
            Next i_type
            oWrite.WriteLine("Tirants")
            oWrite.WriteLine(nbTirant & " " & Ytirant & " " & muTirant & " " & alphaTirant)
            oWrite.WriteLine("Charges")
            oWrite.WriteLine(type_comb)
            oWrite.WriteLine(n0(1) & " " & t0(1) & " " & m0(1))
            oWrite.WriteLine(n0(2) & " " & t0(2) & " " & m0(2))
            oWrite.WriteLine("sols")
            For i_type = 1 To Ty
                ' A count line, then its layers, matching the positions SOLS computes.
                oWrite.WriteLine(nCouche(i_type))
                For i_couche = 1 To nCouche(i_type)
                    oWrite.WriteLine(h(i_type, i_couche) & " " & k(i_type, i_couche, 1) & " " & k(i_type, i_couche, 2))
                Next i_couche
            Next i_type
            oWrite.WriteLine("Aciers projetés")
            For i_type = 1 To Ty
                ' Every type writes maxx(nf, Ty) rows, the fixed block size Aciers uses to tell
                ' types apart.
                For i_couche = 1 To maxx(nf, Ty)
                    oWrite.WriteLine(phiAtproj(i_type, i_couche) & " " & phiALproj(i_type, i_couche) & " " & nbarLproj(i_type, i_couche))
                Next i_couche
            Next i_type
            ' Flush pushes buffered text to the file before Close runs in Finally.
            oWrite.Flush()
        Catch excpt As Exception
            ' If writing fails partway, the file keeps only what was written before the error,
            ' since CreateText has already replaced its previous content.
            MsgBox("Le fichier n'a pu être ouvert ou écrit" & vbCrLf & "Merci de vérifier si le nom de fichier est correct, et si vous avez la permission d'écrire dans le répertoire indiqué " & vbCrLf & vbCrLf & "Exception: " & excpt.Message)
        Finally
            If Not oWrite Is Nothing Then
                oWrite.Close()
            End If
        End Try


    End Sub
End Module
