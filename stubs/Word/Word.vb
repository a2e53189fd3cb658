' Stand-in for Microsoft Word's interop types (Microsoft.Office.Interop.Word): Word is a host
' program that can't be had here. It holds only the members that Affichage_Note_de_Calcul.vb
' calls. The document keeps its paragraphs as they are typed; making the application visible
' writes the document's text, one paragraph a line, to standard output in UTF-8.

Namespace Microsoft.Office.Interop.Word

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
        wdHeaderFooterFirstPage = 2
        wdHeaderFooterEvenPages = 3
    End Enum

    Public Enum WdPageNumberAlignment
        wdAlignPageNumberLeft = 0
        wdAlignPageNumberCenter = 1
        wdAlignPageNumberRight = 2
        wdAlignPageNumberInside = 3
        wdAlignPageNumberOutside = 4
    End Enum

    Public Enum WdSaveOptions
        wdPromptToSaveChanges = -2
        wdSaveChanges = -1
        wdDoNotSaveChanges = 0
    End Enum

    Public Enum WdTabAlignment
        wdAlignTabLeft = 0
        wdAlignTabCenter = 1
        wdAlignTabRight = 2
    End Enum

    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
    End Enum

    Public Enum WdLineWidth
        wdLineWidth025pt = 2
        wdLineWidth050pt = 4
        wdLineWidth075pt = 6
        wdLineWidth100pt = 8
        wdLineWidth150pt = 12
        wdLineWidth225pt = 18
    End Enum

    Public Class Application
        Private m_visible As Boolean
        Public ReadOnly Property Documents As New Documents(Me)
        Public Property Selection As Selection

        ''' <summary>
        ''' Showing the application shows its documents: their text goes to standard output.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal value As Boolean)
                If value And Not m_visible Then
                    ' The console may have fallen back to ASCII; a writer set by Console.SetOut is kept.
                    If Console.Out.Encoding.Equals(Console.OutputEncoding) Then Console.OutputEncoding = New System.Text.UTF8Encoding(False)
                    For Each doc As Document In Documents.Items
                        For i As Integer = 1 To doc.Paragraphs.Count
                            Console.Out.WriteLine(doc.Paragraphs(i).Range.Text)
                        Next
                    Next
                    Console.Out.Flush()
                End If
                m_visible = value
            End Set
        End Property

        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            Documents.Items.Clear()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents
        Private ReadOnly m_application As Application
        Friend ReadOnly Items As New List(Of Document)

        Friend Sub New(ByVal application As Application)
            m_application = application
        End Sub

        ''' <summary>
        ''' A new document holds one empty paragraph, where the application's selection then sits.
        ''' </summary>
        Public Function Add() As Document
            Dim doc As New Document()
            Items.Add(doc)
            m_application.Selection = New Selection(doc)
            Return doc
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Range As New Range()
        Public ReadOnly Property PageSetup As New PageSetup()
        Public ReadOnly Property Sections As New Sections()
        Public ReadOnly Property Paragraphs As New Paragraphs()
    End Class

    Public Class Range
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font()
        Public Property Bold As Integer
        Public Property Italic As Integer
        Public Property Underline As Integer

        Public Sub [Select]()
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
        Public Property Color As Integer
    End Class

    Public Class PageSetup
        Public ReadOnly Property TextColumns As New TextColumns()
        Public Property OddAndEvenPagesHeaderFooter As Boolean
    End Class

    Public Class TextColumns
        Public Property Count As Integer = 1

        Public Sub SetCount(ByVal NumColumns As Integer)
            Count = NumColumns
        End Sub
    End Class

    Public Class Sections
        Private ReadOnly m_section As New Section()

        ''' <summary>
        ''' The document has a single section, number 1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Section
            Get
                If Index <> 1 Then Throw New ArgumentOutOfRangeException("Index")
                Return m_section
            End Get
        End Property
    End Class

    Public Class Section
        Public ReadOnly Property Headers As New HeadersFooters()
        Public ReadOnly Property Footers As New HeadersFooters()
    End Class

    ''' <summary>
    ''' A collection whose items are made on first use, one per key (headers, footers, borders).
    ''' </summary>
    Public Class KeyedItems(Of TKey, TItem As New)
        Private ReadOnly m_items As New Dictionary(Of TKey, TItem)

        Default Public ReadOnly Property Item(ByVal Index As TKey) As TItem
            Get
                If Not m_items.ContainsKey(Index) Then m_items(Index) = New TItem()
                Return m_items(Index)
            End Get
        End Property
    End Class

    Public Class HeadersFooters
        Inherits KeyedItems(Of WdHeaderFooterIndex, HeaderFooter)
    End Class

    Public Class HeaderFooter
        Public ReadOnly Property Range As New Range()
        Public ReadOnly Property PageNumbers As New PageNumbers()
    End Class

    Public Class PageNumbers
        Public Property Alignment As WdPageNumberAlignment
        Public Property RestartNumberingAtSection As Boolean
        Public Property StartingNumber As Integer

        Public Sub Add(Optional ByVal PageNumberAlignment As Object = Nothing)
            If PageNumberAlignment IsNot Nothing Then Alignment = CType(PageNumberAlignment, WdPageNumberAlignment)
        End Sub
    End Class

    Public Class Paragraphs
        Friend ReadOnly Items As New List(Of Paragraph) From {New Paragraph()}

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Paragraphs are numbered from 1, as in Word.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Paragraph
            Get
                Return Items(Index - 1)
            End Get
        End Property
    End Class

    Public Class Paragraph
        Public ReadOnly Property Range As New Range()
        Public ReadOnly Property TabStops As New TabStops()
        Public ReadOnly Property Borders As New Borders()
    End Class

    Public Class TabStops
        Public ReadOnly Positions As New List(Of Single)

        Public Sub Add(ByVal Position As Single, Optional ByVal Alignment As Object = Nothing)
            Positions.Add(Position)
        End Sub
    End Class

    Public Class Borders
        Inherits KeyedItems(Of WdBorderType, Border)
    End Class

    Public Class Border
        Public Property Visible As Boolean
        Public Property Color As Integer
        Public Property LineWidth As WdLineWidth
    End Class

    ''' <summary>
    ''' The insertion point, always at the end of the document: typed text goes into the last
    ''' paragraph, and a paragraph mark (TypeParagraph, or a line break in the text) starts a new
    ''' one.
    ''' </summary>
    Public Class Selection
        Private ReadOnly m_document As Document

        Friend Sub New(ByVal document As Document)
            m_document = document
        End Sub

        Public Sub TypeText(ByVal Text As String)
            Dim parts() As String = Text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(CChar(vbCr))
            For i As Integer = 0 To parts.Length - 1
                If i > 0 Then TypeParagraph()
                Dim last As Range = m_document.Paragraphs(m_document.Paragraphs.Count).Range
                last.Text = last.Text & parts(i)
            Next
        End Sub

        Public Sub TypeParagraph()
            m_document.Paragraphs.Items.Add(New Paragraph())
        End Sub
    End Class

End Namespace
