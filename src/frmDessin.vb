' Draws, on the form's surface, a reinforcement sheet for one chosen type and row: a centred title
' block, a half elevation with bars and hoops, a round cross-section with numbered leaders, and
' two text tables. Load fills the two combo boxes, picking a type rebuilds the row list, and
' either choice calls Refresh so the Paint handler redraws from the new selection. Every position
' is worked out again at each paint from the form's current width and height and from values
' looked up by type, or by type and row. The print page handler only works out a printable area
' from the default page settings.
Imports System.Drawing.Printing

Public Class frmDessin
    ''' <summary>
    ''' WithEvents is what lets the Handles clause on pdoc_PrintPage attach to this document's
    ''' PrintPage event.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument
    ''' <summary>
    ''' One-based type and row used by the Paint handler; each paint overwrites them from the combo
    ''' boxes, falling back to 1.
    ''' </summary>
    Dim i_typ As Integer = 1
    Dim i_file As Integer = 1

    ''' <summary>
    ''' Takes the printable height and width as paper size minus opposite margins, takes the
    ''' top-left origin at the margins, and sets portrait orientation on the default page settings.
    ''' </summary>
    Public Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        Dim ptMargins As Double
        Dim rptHeight, rptWidth As Double
        Dim rptLeft, rptTop As Integer
        ptMargins = PrinterUnitConvert.Convert(ptMargins, PrinterUnit.Display, PrinterUnit.TenthsOfAMillimeter)
        With pdoc.DefaultPageSettings
            rptHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            rptWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            rptLeft = .Margins.Left
            rptTop = .Margins.Top
            .Landscape = False

        End With

    End Sub

    Private Sub Frmdessin_Paint(ByVal sender As Object, ByVal pe As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = pe.Graphics
        ' Create pen.
        Dim myPen As New Pen(Drawing.Color.Black, 2)
        Dim curFont As New Font("Times New Roman", 24)
        Dim myBrush As New SolidBrush(Color.Black)
        ' Drawing coordinates are taken from the whole form size, not the client area, so the
        ' layout scales when the form is resized.
        Dim rs As Integer = Me.Height
        Dim rw As Integer = Me.Width

        ' SelectedIndex is -1 when nothing is chosen, so no selection draws type 1; otherwise the
        ' zero-based index is shifted to the one-based numbering used by the lookups.
        If CBoxPieu.SelectedIndex >= 0 Then
            i_typ = CBoxPieu.SelectedIndex + 1
        Else
            i_typ = 1
        End If
        If CBoxFile.SelectedIndex >= 0 Then
            i_file = CBoxFile.SelectedIndex + 1
        Else
            i_file = 1
        End If
        Dim s_typ As String = Format(i_typ, "##")
        Dim s_file As String = Format(i_file, "##")
        Dim s1 As String = "Pieu de type n°" & s_typ & " - File n°" & s_file
        Dim xs As Double
        Dim ys As Double
        Dim XX, x As Double
        Dim TT As Double
        Dim b As Single
        Dim cx, cy, xc, yc As Single
        Dim alfa As Double
        Dim xo, yo, ray, yp As Double

        curFont = New Font("Times New Roman", 12, FontStyle.Bold)
        ys = 25
        Dim sizeImageString As SizeF = g.MeasureString(s1, curFont)
        'go and measure the size of the string in memory
        xc = (rw - sizeImageString.Width) / 2
        g.DrawString(s1, curFont, myBrush, xc, ys)
        ' make the font smaller
        curFont = New Font("Times New Roman", 9, FontStyle.Regular)
        ' The value is multiplied by 100 before being printed with a cm suffix; the same factor is
        ' used for the spacing and the inner dimension further down.
        s_typ = Format(dp(i_typ) * 100, "#0")
        s1 = "diamètre : " & s_typ & " cm"
        ' Create a string.
        ' go and measure the size of the string in memory
        sizeImageString = g.MeasureString(s1, curFont)
        ' go and measure the size of the string in memory
        xc = (rw - sizeImageString.Width) / 2
        ys = 50
        g.DrawString(s1, curFont, myBrush, xc, ys)
        s_typ = Format(np(i_typ, i_file), "#0")
        s1 = "Nombre de pieux identiques : " & s_typ
        ys = 65
        sizeImageString = g.MeasureString(s1, curFont)
        ' go and measure the size of the string in memory
        xc = (rw - sizeImageString.Width) / 2
        g.DrawString(s1, curFont, myBrush, xc, ys)

        XX = 0.1 * rw
        TT = 0.8 * rs
        cy = (l(i_typ)) / 2
        ' The scale is chosen so that x * l(i_typ) / 2 equals 0.7 * rs: the half elevation always
        ' spans 70% of the form height. With rs = 600 it runs from y = 480 up to y = 60.
        x = 0.7 * rs / cy
        ' Dessin de la demi elevation
        myPen = New Pen(Drawing.Color.Black, 2)
        ' Draw line to screen.
        g.DrawLine(myPen, CSng(XX), CSng(TT), CSng(XX), CSng(TT - x * l(i_typ) / 2))
        g.DrawLine(myPen, CSng(XX + x * dp(i_typ)), CSng(TT), CSng(XX + x * dp(i_typ)), CSng(TT - x * l(i_typ) / 2))
        ' Create pen.
        myPen = New Pen(Drawing.Color.Black, 1)
        ' Create dashed pen.
        myPen.DashStyle = Drawing2D.DashStyle.DashDotDot
        myPen.DashOffset = 25
        ' Draw dshed line to screen.
        g.DrawLine(myPen, CSng(XX - 30), CSng(TT), CSng(XX + x * dp(i_typ) + 30), CSng(TT))
        g.DrawLine(myPen, CSng(XX - 30), CSng(TT - x * l(i_typ) / 2), CSng(XX + x * dp(i_typ) + 30), CSng(TT - x * l(i_typ) / 2))
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        myPen = New Pen(Drawing.Color.Black, 1)
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        ' These two thin lines sit inset by enr from each outer edge; the interior bars below are
        ' spread evenly between them.
        g.DrawLine(myPen, CSng(XX + x * enr), CSng(TT), CSng(XX + x * enr), CSng(TT - x * l(i_typ) / 2))
        g.DrawLine(myPen, CSng(XX + x * (dp(i_typ) - enr)), CSng(TT), CSng(XX + x * (dp(i_typ) - enr)), CSng(TT - x * l(i_typ) / 2))
        Dim nb As Integer
        Dim i As Integer
        ' Picks how many interior bar lines to draw between the two inset lines. With 8 bars, 8/2
        ' = 4 equals 8\2, so nb = 3. With 7 bars, 3.5 > 3, so nb = 3. With 4 or fewer bars no
        ' interior lines are drawn. The spacing b then splits the inner width into nb + 1 equal
        ' gaps.
        If nbarL(i_typ, i_file) / 2 > 2 Then
            If nbarL(i_typ, i_file) / 2 > nbarL(i_typ, i_file) \ 2 Then
                nb = nbarL(i_typ, i_file) \ 2
            Else
                nb = nbarL(i_typ, i_file) \ 2 - 1
            End If
            b = x * (dp(i_typ) - 2 * enr) / (nb + 1)
            For i = 1 To nb
                g.DrawLine(myPen, CSng(XX + x * enr + i * b), CSng(TT), CSng(XX + x * enr + i * b), CSng(TT - x * l(i_typ) / 2))
            Next

        End If

        ' Creation des cadres
        For i = 1 To nbarT(i_typ, i_file) \ 2 - 2
            g.DrawLine(myPen, CSng(XX + x * enr), CSng(TT - i * x * st(i_typ, i_file)), CSng(XX + x * (dp(i_typ) - enr)), CSng(TT - i * x * st(i_typ, i_file)))
        Next
        s1 = "ELEVATION"
        ys = 5
        sizeImageString = g.MeasureString(s1, curFont)
        'go and measure the size of the string in memory
        xc = (XX + x * dp(i_typ) / 2 - sizeImageString.Width / 2) + 1
        g.DrawString(s1, curFont, myBrush, xc, ys)

        Dim nbarre As String = Format(nbarT(i_typ, i_file), "#0")
        Dim diam As String = Format(phiAt(i_typ, i_file) * 1000, "#0")
        Dim esp As String = Format(st(i_typ, i_file) * 100, "##")
        s1 = nbarre & " cadres HA" & diam & "  e= " & esp
        sizeImageString = g.MeasureString(s1, curFont)
        ' go and measure the size of the string in memory
        xc = (XX + x * dp(i_typ) + 40)
        yc = (TT - x * l(i_typ) / 2)
        g.DrawString(s1, curFont, myBrush, xc, yc)

        ' dessin de la section
        x = 120
        xs = 0.66 * rw - x * dp(i_typ) / 2
        XX = 150
        TT = XX + x * dp(i_typ)

        myPen = New Pen(Drawing.Color.Black, 2)
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        g.DrawEllipse(myPen, CSng(xs), CSng(XX), CSng(x * dp(i_typ)), CSng(x * dp(i_typ)))
        myPen = New Pen(Drawing.Color.Black, 1)
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        g.DrawEllipse(myPen, CSng(xs + x * enr), CSng(XX + x * enr), CSng(x * (dp(i_typ) - 2 * enr)), CSng(x * (dp(i_typ) - 2 * enr)))
        ' Bars are evenly spaced on a circle just inside the inset ring, 3 pixels in so that each
        ' 6-pixel bar mark stays inside it. The first bar is at the top (angle 0). Because x grows
        ' with the sine, the rest follow clockwise. ys is reused here as an x coordinate.
        alfa = 2 * Math.PI / nbarL(i_typ, i_file)
        xo = xs + x * dp(i_typ) / 2
        yo = XX + x * dp(i_typ) / 2
        ray = x * (dp(i_typ) / 2 - enr) - 3
        For i = 1 To nbarL(i_typ, i_file)
            ys = xo + ray * Math.Sin((i - 1) * alfa)
            yp = yo - ray * Math.Cos((i - 1) * alfa)
            g.DrawEllipse(myPen, CSng(ys - 3), CSng(yp - 3), 6, 6)

        Next

        s1 = "COUPE"
        sizeImageString = g.MeasureString(s1, curFont)
        'go and measure the size of the string in memory
        xc = (xs + x * dp(i_typ) / 2 - sizeImageString.Width / 2)
        ys = 100
        g.DrawString(s1, curFont, myBrush, xc, ys)
        s1 = "1"
        sizeImageString = g.MeasureString(s1, curFont)
        'go and measure the size of the string in memory
        xc = (xs + x * dp(i_typ) / 2 - sizeImageString.Width / 2)
        ' Mark 1 sits 20 pixels above the section. Its leader runs to the top bar, at the same
        ' centre and radius as the loop above.
        yc = (XX - 20) - sizeImageString.Height / 2
        g.DrawString(s1, curFont, myBrush, xc, yc)
        g.DrawEllipse(myPen, xc - 5, yc - 5, 20, 20)
        xo = xs + x * dp(i_typ) / 2
        yo = XX + x * dp(i_typ) / 2
        ray = x * (dp(i_typ) / 2 - enr) - 3
        ys = xo
        yp = yo - ray
        g.DrawLine(myPen, CSng(ys), CSng(yp), xc + 5, yc + 15)
        s1 = "2"
        sizeImageString = g.MeasureString(s1, curFont)
        'go and measure the size of the string in memory
        xc = xs + x * dp(i_typ) + 30 - sizeImageString.Width / 2
        yc = XX + x * dp(i_typ) / 2 - sizeImageString.Height / 2
        g.DrawString(s1, curFont, myBrush, xc, yc)
        g.DrawEllipse(myPen, xc - 5, yc - 5, 20, 20)
        alfa = 2 * Math.PI / nbarL(i_typ, i_file)
        ys = xo + ray * Math.Sin(alfa)
        yp = yo - ray * Math.Cos(alfa) + 6
        g.DrawLine(myPen, CSng(ys), CSng(yp), xc - 5, yc + 5)

        ' dessin des tableaux descriptifs
        s1 = "Armatures longitudinales"
        ' Both tables are placed below the section's bottom edge TT, at fixed offsets of 100, 140,
        ' 200 and 240 pixels, and start 50 pixels left of the section.
        yc = TT + 100
        xc = xs - 50
        curFont = New Font("Times New Roman", 9, FontStyle.Bold)
        g.DrawString(s1, curFont, myBrush, xc, yc)
        curFont = New Font("Times New Roman", 9, FontStyle.Regular)

        s1 = "1"
        sizeImageString = g.MeasureString(s1, curFont)
        xc = (xs - 50 - sizeImageString.Width / 2)
        yc = TT + 140

        g.DrawString(s1, curFont, myBrush, xc, yc)
        xc = (xs - 60)
        yc = TT + 140
        ' cx centres the digit vertically inside its 20-pixel circle.
        cx = (20 - sizeImageString.Height) / 2
        myPen = New Pen(Drawing.Color.Black, 1)
        g.DrawEllipse(myPen, xc, yc - cx, 20, 20)
        nbarre = Format(nbarL(i_typ, i_file), "#0")
        diam = Format(phiAL(i_typ, i_file) * 1000, "#0")
        esp = Format(l(i_typ), "#0.00")
        s1 = "--  " & nbarre & " HA" & diam & " x " & esp
        xc = xs - 35
        yc = TT + 140
        g.DrawString(s1, curFont, myBrush, xc, yc)

        s1 = "Armatures Transversales"
        yc = TT + 200
        xc = xs - 50
        curFont = New Font("Times New Roman", 9, FontStyle.Bold)
        g.DrawString(s1, curFont, myBrush, xc, yc)
        curFont = New Font("Times New Roman", 9, FontStyle.Regular)

        s1 = "2"
        sizeImageString = g.MeasureString(s1, curFont)
        xc = (xs - 50 - sizeImageString.Width / 2)
        yc = TT + 240

        g.DrawString(s1, curFont, myBrush, xc, yc)
        xc = (xs - 60)
        yc = TT + 240
        cx = (20 - sizeImageString.Height) / 2
        myPen = New Pen(Drawing.Color.Black, 1)
        g.DrawEllipse(myPen, xc, yc - cx, 20, 20)
        nbarre = Format(nbarT(i_typ, i_file), "#0")

        diam = Format(phiAt(i_typ, i_file) * 1000, "#0")
        esp = Format(lT(i_typ, i_file), "#0.00")
        Dim Ent As String = Format(st(i_typ, i_file) * 100, "#0")

        s1 = "--  " & nbarre & " cadres HA" & diam & " x " & esp & "  e= " & Ent
        Dim sizeImageS As SizeF = g.MeasureString(s1, curFont)
        yc = TT + 240
        xc = xs - 35
        g.DrawString(s1, curFont, myBrush, xc, yc)
        myPen = New Pen(Drawing.Color.Black, 1)
        ' After the hoop line, a 40-pixel circle sketch is drawn just past the text. Under it is a
        ' dimension line with end ticks, labelled with the inner size (dp minus twice enr) times
        ' 100.
        xc = (xs + sizeImageS.Width)
        yc = TT + 240
        g.DrawEllipse(myPen, xc, yc - 10, 40, 40)
        ys = yc + 50
        g.DrawLine(myPen, xc, CSng(ys - 5), xc, CSng(ys + 5))
        XX = xc + 40
        g.DrawLine(myPen, CSng(XX), CSng(ys - 5), CSng(XX), CSng(ys + 5))
        g.DrawLine(myPen, xc, CSng(ys), CSng(XX), CSng(ys))
        s_typ = Format((dp(i_typ) - 2 * enr) * 100, "#0")
        s1 = s_typ
        g.DrawString(s1, curFont, myBrush, xc + 15, ys + 5)

    End Sub


    Private Sub frmDessin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Additems()

    End Sub
    ''' <summary>
    ''' The type list has one entry per value from 1 to Ty. The row list starts with nf(1) entries,
    ''' matching the type 1 that Paint falls back to.
    ''' </summary>
    Private Sub Additems()
        Dim i As Integer

        For i = 1 To Ty
            CBoxPieu.Items.Add("Pieux de type n° : " & i)
        Next
        ' The row list holds the rows of type 1, shown first, and is rebuilt when CBoxPieu changes.
        For i = 1 To nf(1)
            CBoxFile.Items.Add("File n° : " & i)
        Next

    End Sub

    Private Sub CBoxPieu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxPieu.SelectedIndexChanged
        ' The row list takes the rows of the chosen type, from row 1. Refresh repaints at once,
        ' and the Paint handler reads the new selection.
        CBoxFile.Items.Clear()
        ' With SelectedIndex -1, for example after the list is cleared, this reads nf(0).
        For i As Integer = 1 To nf(CBoxPieu.SelectedIndex + 1)
            CBoxFile.Items.Add("File n° : " & i)
        Next
        Me.Refresh()

    End Sub

    Private Sub CBoxFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxFile.SelectedIndexChanged
        ' Refresh invalidates and repaints at once, so Paint reads the new row index.
        Me.Refresh()

    End Sub
End Class
