''' <summary>
''' Builds a calculation report for a pile-supported footing as a Word document driven through COM
''' automation. Note_de_calcul runs a fixed sequence: CreationDocument quits any earlier Word
''' instance and opens a hidden one with a blank document. InitialisationDocument then sets fonts,
''' headers and footers and captures the insertion point, EcrireFichier writes every section through
''' that shared selection, and only after that is Word made visible. ThisApplication, ThisDocument
''' and selTextSelectionne are the state these steps share, so EcrireFichier cannot run before the
''' other two. Each of the three Affichage helpers types one line, closes it with a paragraph mark
''' and then formats the paragraph it just finished.
''' </summary>
Module Affichage_Note_de_Calcul
    'Module_version déclarations globales
    Friend WithEvents ThisApplication As Word.Application
    Friend WithEvents ThisDocument As Word.Document

    'obtention du texte sélectionné et du nom
    Dim selTextSelectionne As Word.Selection
    Dim cDerniereLettre As Char
    ''' <summary>
    ''' Entry point. The order of the three calls matters because each one uses the objects the
    ''' previous one set, and Word is shown only once the whole report has been written.
    ''' </summary>
    Sub Note_de_calcul()
        Try
            CreationDocument()
            InitialisationDocument()
            EcrireFichier()
            ThisApplication.Visible = True
        Catch ex As Exception
            ' An error whose Err.Number is 5825 is swallowed with nothing else done. Any other
            ' error quits Word without saving and is rethrown to the caller.
            If Err.Number = 5825 Then
            Else
                DestructionDocument()
                Throw ex
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Starting with DestructionDocument means a second call never leaves an earlier Word instance
    ''' running behind the new one.
    ''' </summary>
    Private Sub CreationDocument()
        DestructionDocument()
        ThisApplication = New Word.ApplicationClass
        ' Word is kept hidden while the document is built, and Note_de_calcul shows it at the end.
        ThisApplication.Visible = False
        ThisDocument = ThisApplication.Documents.Add

    End Sub
    ''' <summary>
    ''' Needs ThisDocument from CreationDocument. Its last step captures the selection that every
    ''' write in EcrireFichier goes through.
    ''' </summary>
    Private Sub InitialisationDocument()
        ThisDocument.Range.Font.Name = "arial"
        ThisDocument.PageSetup.TextColumns.SetCount(1)
        ' Turning this on gives even pages their own header and footer, so the two headers below
        ' can hold different texts.
        ThisDocument.PageSetup.OddAndEvenPagesHeaderFooter = True
        'en tête
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Text = "Poteau en béton armé: note de calcul"
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Font.Name = "arial"
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Italic = True
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Font.Size = 10
        ' Odd pages (primary header) get a shorter title pushed right by two tab characters, while
        ' even pages get the full title set just above.
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text = Chr(9) & Chr(9) & "Note de calcul"
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Name = "arial"
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Italic = True
        ThisDocument.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 10
        ' pied de page
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Font.Name = "arial"
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Italic = True
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Font.Size = 10
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Name = "arial"
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Italic = True
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 10
        ' Page numbers are added through the primary footer on the outer edge, and numbering
        ' restarts at 1 for this section.
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.Add(Word.WdPageNumberAlignment.wdAlignPageNumberOutside)
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.RestartNumberingAtSection = True
        ThisDocument.Sections(1).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers.StartingNumber = 1
        ' la page commence par le début
        ThisDocument.Range.Select()
        selTextSelectionne = ThisApplication.Selection

    End Sub
    ''' <summary>
    ''' Leaves Word alone when ThisApplication is Nothing, and always clears both references
    ''' afterwards so the next CreationDocument starts fresh.
    ''' </summary>
    Private Sub DestructionDocument()

        ' Processes pending window messages before Word is asked to quit.
        Application.DoEvents()
        If Not ThisApplication Is Nothing Then
            Try
                ' Quits without saving. A COMException here is ignored so that the references
                ' below are still cleared.
                ThisApplication.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)
            Catch com As System.Runtime.InteropServices.COMException
                ' un crash dans Word, et le processus a été tué(e)
            End Try
        End If

        ThisDocument = Nothing
        ThisApplication = Nothing
    End Sub
    ''' <summary>
    ''' Writes the report body in up to four numbered sections. Every write types at the shared
    ''' selection and then formats paragraph Count - 1, because the trailing TypeParagraph leaves an
    ''' empty last paragraph where the next text will go.
    ''' </summary>
    Private Sub EcrireFichier()
        Dim i, fi, fine, lite As Integer
        Dim texte, a, b, c As String
        ' définition des tabulations
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count).TabStops.Add(212.64531F, Word.WdTabAlignment.wdAlignTabRight)
        ' le premier paragraphe
        selTextSelectionne.TypeText(Chr(9)) 'tabulation
        selTextSelectionne.TypeText("Note de Calcul")
        selTextSelectionne.TypeParagraph()
        ' After TypeParagraph the title is paragraph Count - 1, so the formatting set here applies
        ' to it alone.
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Bold = 0
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Color = 16711680
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 14
        ' un saut de ligne
        selTextSelectionne.TypeText(vbCrLf)

        texte = "I - Rappel des hypothèses :"
        selTextSelectionne.TypeText(texte)
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Underline = 1
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 11
        selTextSelectionne.TypeText(vbCrLf)
        texte = "Semelle sur pieux "
        Affichage(texte)
        ' Format with "##" prints an integer with no padding, for example Ty = 3 gives "3".
        a = Format(Ty, "##")
        texte = "Nombre de type de pieux: " & a
        Affichage(texte)
        ' Type indices run from 1 to Ty, the same range used by every per-type array read below.
        For i = 1 To Ty ' boucle sur le nombre de pieux
            a = Format(i, "##")
            texte = "Pieu de type n°" & a
            Affichage(texte)
            ' dp is multiplied by 100 and printed in cm with no decimals, with Format rounding the
            ' value, for example 0.6 becomes "60 cm".
            a = Format(dp(i) * 100, "##")
            texte = "Diamètre :" & a & " cm"
            Affichage(texte)
        Next
        selTextSelectionne.TypeText(vbCrLf)

        selTextSelectionne.TypeText("II - Efforts et déplacements des pieux :")
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Underline = 1
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 11
        selTextSelectionne.TypeText(vbCrLf)

        'Boucle sur les pieux

        For i = 1 To Ty

            ' écriture des coefficients croisés

            a = Format(i, "##")
            texte = "COEFFICIENTS CROISES  en tête du pieu de type n°" & a & " :"
            Affichage1(texte)
            texte = "Sous efforts SOUTENUS :"
            Affichage2(texte)
            ' First index 1 holds the sustained-load values and 2 the instantaneous ones. Five
            ' decimals are shown, for example 0.1234567 prints as 0.12346, with the separator
            ' depending on locale.
            a = Format(ro1(1, i), "#0.00000")
            b = Format(ro2(1, i), "#0.00000")
            c = Format(ro3(1, i), "#0.00000")
            texte = "ro1=" & a
            Affichage(texte)
            texte = "ro2= " & b
            Affichage(texte)
            texte = "ro3 =" & c
            Affichage(texte)
            texte = "Sous efforts INSTANTANES :"
            Affichage2(texte)
            a = Format(ro1(2, i), "#0.00000")
            b = Format(ro2(2, i), "#0.00000")
            c = Format(ro3(2, i), "#0.00000")
            texte = "ro1=" & a
            Affichage(texte)
            texte = "ro2= " & b
            Affichage(texte)
            texte = "ro3 =" & c
            Affichage(texte)

        Next
        selTextSelectionne.TypeText(vbCrLf)
        texte = "Déplacements de la semelle :"  ' (cas tête de pieux non déplacés)
        Affichage2(texte)
        'Depl semelle
        texte = "Sous efforts soutenus :"
        Affichage1(texte)
        ' Index 1 is the sustained case and 2 the instantaneous case. Values are scaled by 1000 to
        ' match the mm and 10e-3 rad labels, for example 0.0025 prints as 2.5000.
        a = Format(z0(1) * 1000, "#0.0000")
        texte = "dz0 (mm) = " & a
        Affichage(texte)
        a = Format(om0(1) * 1000, "#0.0000")
        texte = "om0 (10e-3.rad) = " & a
        Affichage(texte)
        a = Format(y0(1) * 1000, "#0.0000")
        texte = "dy0 (mm) = " & a
        Affichage(texte)
        texte = "sous efforts instantanés :"
        Affichage1(texte)
        a = Format(z0(2) * 1000, "#0.0000")
        texte = "dz0 (mm) = " & a
        Affichage(texte)
        a = Format(om0(2) * 1000, "#0.0000")
        texte = "om0 (10e-3.rad) = " & a
        Affichage(texte)
        a = Format(y0(2) * 1000, "#0.0000")
        texte = "dy0 (mm) = " & a
        Affichage(texte)
        selTextSelectionne.TypeText(vbCrLf)
        texte = "sous efforts cumulés :"
        Affichage1(texte)
        ' The cumulated displacement is computed here as the sum of the two cases, for example
        ' z0(1) = 0.002 and z0(2) = 0.001 print as 3.0000 mm.
        a = Format((z0(1) + z0(2)) * 1000, "#0.0000")
        texte = "dz0 (mm) = " & a
        Affichage(texte)
        a = Format((om0(1) + om0(2)) * 1000, "#0.0000")
        texte = "om0 (10e-3.rad) = " & a
        Affichage(texte)
        a = Format((y0(1) + y0(2)) * 1000, "#0.0000")
        texte = "dy0 (mm) = " & a
        Affichage(texte)
        selTextSelectionne.TypeText(vbCrLf)
        For i = 1 To Ty ' boucle sur le nombre de pieux
            a = Format(i, "##")
            texte = "Efforts sur les pieux de type nø " & a & " :"
            Affichage2(texte)
            ' Each type has nf(i) files, so n, m and t are indexed by case, type and file, and m
            ' and t are only ever read at fourth index 0.
            For fine = 1 To nf(i) ' boucle sur le nombre de files de pieux
                a = Format(fine, "##")
                texte = "file nø " & a & " :"
                Affichage(texte)
                texte = "sous efforts soutenus :"
                Affichage1(texte)
                ' n has a combined entry at index 3, the sum of the two cases stored by
                ' Calcul_Pieux.
                a = Format(n(1, i, fine), "#0.0000")
                texte = "N (KN) = " & a
                Affichage(texte)
                a = Format(m(1, i, fine, 0), "#0.0000")
                texte = "M (KN.m) = " & a
                Affichage(texte)
                a = Format(t(1, i, fine, 0), "#0.0000")
                texte = "T (KN) = " & a
                Affichage(texte)
                texte = "sous efforts instantanés :"
                Affichage1(texte)
                a = Format(n(2, i, fine), "#0.0000")
                texte = "N (KN) = " & a
                Affichage(texte)
                a = Format(m(2, i, fine, 0), "#0.0000")
                texte = "M (KN.m) = " & a
                Affichage(texte)
                a = Format(t(2, i, fine, 0), "#0.0000")
                texte = "T (KN) = " & a
                Affichage(texte)
                texte = "sous efforts cumulés :"
                Affichage1(texte)
                ' Index 3 is read from m and t as well as from n, so all three arrays must be
                ' filled for the cumulated case.
                a = Format(n(3, i, fine), "#0.0000")
                texte = "N (KN) = " & a
                Affichage(texte)
                a = Format(m(3, i, fine, 0), "#0.0000")
                texte = "M (KN.m) = " & a
                Affichage(texte)
                a = Format(t(3, i, fine, 0), "#0.0000")
                texte = "T (KN) = " & a
                Affichage(texte)
            Next fine
        Next i
        ' fin de la boucle sur chaque pieu
        selTextSelectionne.TypeText(vbCrLf)

        ' For each type this block prints the type heading followed by the two case titles, with
        ' no values under them.
        For i = 1 To Ty
            fine = 1
            a = Format(i, "##")
            texte = "PIEU DE TYPE nø " & a & " :"
            Affichage(texte)
            texte = "sous efforts SOUTENUS :"
            Affichage(texte)
            fine = 2
            texte = "sous efforts INSTANTANES :"
            Affichage(texte)
        Next i
        selTextSelectionne.TypeText(vbCrLf)

        selTextSelectionne.TypeText("III - Résultats enveloppe :")
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Underline = 1
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 11
        selTextSelectionne.TypeText(vbCrLf)
        texte = "Attention:  les valeurs ci-dessous sont données en valeurs absolues"
        Affichage(texte)
        selTextSelectionne.TypeText(vbCrLf)

        ' Envelope maxima per type and file: fine selects the case (1 sustained, 2 instantaneous,
        ' 3 cumulated, as the titles show) and lite the file, so the max_ arrays are indexed by
        ' case, type and file.
        For i = 1 To Ty ' boucle sur le nombre de pieux
            fine = 1
            a = Format(i, "##")
            texte = "PIEU DE TYPE nø " & a & " :"
            Affichage(texte)
            texte = "sous efforts SOUTENUS :"
            Affichage(texte)
            For lite = 1 To nf(i)
                a = Format(max_M(fine, i, lite), "##0.000")
                texte = "Moment maximal " & a & "(KN.m)"
                Affichage(texte)
                a = Format(max_T(fine, i, lite), "##0.000")
                texte = "Effort tranchant maximal " & a & "(KN)"
                Affichage(texte)
                ' Rotation and displacement are scaled by 1000 as in section II, while moment,
                ' shear and limit pressure are printed as stored.
                a = Format(max_Rot(fine, i, lite) * 1000, "#0.000")
                texte = "Rotation maximale " & a & "(rad.10e3)"
                Affichage(texte)
                a = Format(max_Depl(fine, i, lite) * 1000, "####0.00")
                texte = "Déplacement maximal " & a & "(mm)"
                Affichage(texte)
                a = Format(max_Pl(fine, i, lite), "####0.00")
                texte = "Pression Limite maximale " & a & "(KPa)"
                Affichage(texte)

            Next lite
            ' ####################################################################################################################
            fine = 2
            For lite = 1 To nf(i)
                ' For cases 2 and 3 the case title sits inside the file loop, so it is repeated
                ' before each file, whereas case 1 prints its title once before its loop.
                texte = "sous efforts INSTANTANES :"
                Affichage(texte)
                a = Format(max_M(fine, i, lite), "##0.000")
                texte = "Moment maximal " & a & "(KN.m)"
                Affichage(texte)
                a = Format(max_T(fine, i, lite), "##0.000")
                texte = "Effort tranchant maximal " & a & "(KN)"
                Affichage(texte)
                a = Format(max_Rot(fine, i, lite) * 1000, "#0.000")
                texte = "Rotation maximale " & a & "(rad.10e3)"
                Affichage(texte)
                a = Format(max_Depl(fine, i, lite) * 1000, "####0.00")
                texte = "Déplacement maximal " & a & "(mm)"
                Affichage(texte)
                a = Format(max_Pl(fine, i, lite), "####0.00")
                texte = "Pression Limite maximale " & a & "(KPa)"
                Affichage(texte)

            Next lite
            '####################################################################################################################
            fine = 3
            For lite = 1 To nf(i)
                texte = "sous efforts CUMULES :"
                Affichage(texte)
                a = Format(max_M(fine, i, lite), "##0.000")
                texte = "Moment maximal " & a & "(KN.m)"
                Affichage(texte)
                a = Format(max_T(fine, i, lite), "##0.000")
                texte = "Effort tranchant maximal " & a & "(KN)"
                Affichage(texte)
                a = Format(max_Rot(fine, i, lite) * 1000, "#0.000")
                texte = "Rotation maximale " & a & "(rad.10e3)"
                Affichage(texte)
                a = Format(max_Depl(fine, i, lite) * 1000, "####0.00")
                texte = "Déplacement maximal " & a & "(mm)"
                Affichage(texte)
                a = Format(max_Pl(fine, i, lite), "####0.00")
                texte = "Pression Limite maximale " & a & "(KPa)"
                Affichage(texte)

            Next lite

        Next i
        selTextSelectionne.TypeText(vbCrLf)

        ' Si un calcul devait etre fait sans acier
        If phiALproj(1, 1) < 0.001 Then
        Else

            ' Section IV is written only when phiALproj(1, 1) is at least 0.001. A smaller value
            ' skips it, together with the bottom border below.
            selTextSelectionne.TypeText("IV - Calcul ferraillage :")
            selTextSelectionne.TypeParagraph()
            ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Underline = 1
            ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 11
            selTextSelectionne.TypeText(vbCrLf)
            For fi = 1 To Ty ' boucle sur le nombre de pieux
                fine = 1
                a = Format(fi, "##")
                texte = "PIEU DE TYPE nø " & a & " :"
                Affichage(texte)
                For lite = 1 To nf(fi)
                    a = Format(lite, "##")
                    texte = "fILE nø " & a & " :"
                    Affichage(texte)
                    texte = "Calcul à l'Etat Limite Ultime :"
                    Affichage(texte)
                    ' Ultimate limit state results are indexed by type and file. The totals are
                    ' the sums of the concrete and steel parts computed here, for example Nrb =
                    ' 1200 and Nra = 300 give 1500.000.
                    a = Format(Yn0(fi, lite), "#0.000")
                    texte = "Axe neutre Y0 (m) = " & a
                    Affichage(texte)
                    a = Format(Nrb(fi, lite), "#0.000")
                    texte = "N résistant béton (Kn) = " & a
                    Affichage(texte)
                    a = Format(Nra(fi, lite), "#0.000")
                    texte = "N résistant acier (Kn) = " & a
                    Affichage(texte)
                    a = Format(Nrb(fi, lite) + Nra(fi, lite), "#0.000")
                    texte = "N résistant Total (Kn) = " & a
                    Affichage(texte)
                    a = Format(Mrb(fi, lite), "#0.000")
                    texte = "M résistant béton(Kn.m) = " & a
                    Affichage(texte)
                    a = Format(Mra(fi, lite), "#0.000")
                    texte = "M résistant acier(Kn.m) = " & a
                    Affichage(texte)
                    a = Format(Mra(fi, lite) + Mrb(fi, lite), "#0.000")
                    texte = "M résistant Total(Kn.m) = " & a
                    Affichage(texte)
                    texte = " "
                    Affichage(texte)
                    texte = "Calcul à l'Etat Limite de Service :"
                    Affichage(texte)
                    a = Format(Sb(fi, lite), "#0.00")
                    texte = "Contrainte maximale béton sur la fibre supérieure(MPa) = " & a
                    Affichage(texte)
                    ' Only the first steel stress, Sa(fi, lite, 1), is written for each file.
                    For i = 1 To 1
                        a = Format(Sa(fi, lite, i), "#0.00")
                        texte = "Contrainte acier n°" & i & " (MPa) = " & a
                        Affichage(texte)
                    Next i
                    a = Format(Sbmoy(fi, lite), "#0.00")
                    texte = "Contrainte moyenne sur le béton comprimé (MPa) = " & a
                    Affichage(texte)
                    texte = " "
                    Affichage(texte)
                Next lite
            Next fi
            ' Count - 1 is the blank line typed last through Affichage, so the bottom border
            ' closes section IV just under the final file.
            ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Borders(Word.WdBorderType.wdBorderBottom).Visible = True
            ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Borders(Word.WdBorderType.wdBorderBottom).Color = 16711680
            ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Word.WdLineWidth.wdLineWidth225pt
        End If
    End Sub
    ''' <summary>
    ''' Body-text helper: types the line, ends it with a paragraph mark and sets the just-finished
    ''' paragraph to 9 pt, leaving the new empty paragraph for the next write.
    ''' </summary>
    Private Sub Affichage(ByVal toto As String)

        selTextSelectionne.TypeText(toto)
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 9
        ' Messages sur la mise en page

    End Sub

    ''' <summary>
    ''' Subheading helper: same typing as Affichage, but the finished paragraph becomes 10 pt bold.
    ''' </summary>
    Private Sub Affichage1(ByVal toto As String)

        selTextSelectionne.TypeText(toto)
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 10
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Bold = True
        ' Messages de présentation typés en gras

    End Sub
    ''' <summary>
    ''' Title helper: 9 pt like Affichage, plus underline style 2, which differs from the style 1
    ''' used on the numbered section titles.
    ''' </summary>
    Private Sub Affichage2(ByVal toto As String)

        selTextSelectionne.TypeText(toto)
        selTextSelectionne.TypeParagraph()
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Font.Size = 9
        'Surtitres
        ThisDocument.Paragraphs(ThisDocument.Paragraphs.Count - 1).Range.Underline = 2

    End Sub
End Module
