''' <summary>
''' Draws one result curve against depth for a chosen pile type and row, reading every value from
''' module-level arrays. Load sets the caption from Affichage_Courbe and fills the selectors. The
''' Image control's Paint event calls Affichage_Moment, which draws the axes, an outline down to
''' depth l(f), the layer boundaries, and up to three curves picked by the check boxes. Each
''' selector or check-box change only calls Image.Refresh, so the whole drawing is rebuilt from the
''' current selections on every paint. Affichage_Courbe must be set before the form opens, because
''' it picks both the caption and the array that is plotted.
''' </summary>
Public Class frmCourbe

    Dim i_typ As Integer
    Dim i_file As Integer
    Dim i_eff As Integer

    Private Sub frmCourbe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Additems()
        i_typ = 1
        i_file = 1
        i_eff = 1
        ' A value outside 1 to 5 leaves the designer caption in place, and Affichage_Moment then
        ' draws axes and layers but no curve.
        Select Case Affichage_Courbe
            Case 1
                Label1.Text = "courbe des moments"
            Case 2
                Label1.Text = "courbes des efforts tranchants"
            Case 3
                Label1.Text = "courbe des pressions limites"
            Case 4
                Label1.Text = "courbes des rotations"
            Case 5
                Label1.Text = "courbe des déplacements"
        End Select

    End Sub

    Private Sub Additems()
        Dim i As Integer

        ' Item index k stands for type k+1, which is the mapping Affichage_Moment and
        ' CBoxType_SelectedIndexChanged rely on.
        For i = 1 To Ty
            CBoxType.Items.Add("Pieux de type n° : " & i)
        Next

        ' The row list holds the rows of type 1, shown first, and is rebuilt when CBoxType changes.
        For i = 1 To nf(1)
            CBoxFile.Items.Add("File n° : " & i)
        Next

        ' If this changes the value, CheckedChanged fires and repaints, so the first picture shows
        ' the first set of curves.
        CBoxSoutenus.Checked = True
    End Sub

    ''' <summary>
    ''' Paint runs on every invalidation and draws onto e.Graphics, so nothing persists between
    ''' paints and each refresh redraws everything.
    ''' </summary>
    Private Sub Image_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Image.Paint
        Affichage_Moment(e)
    End Sub

    ''' <summary>
    ''' Coordinates are pixels with y growing downward: depth becomes y = 10 + ti × depth, and a
    ''' value becomes x = centre + rapport × value, so positive values go right of the centre line
    ''' and negative ones go left.
    ''' </summary>
    Private Sub Affichage_Moment(ByVal pe As System.Windows.Forms.PaintEventArgs)
        Dim myGraphics As Graphics = pe.Graphics
        Dim myPen As New Pen(Drawing.Color.Black, 1)
        Dim myPen_heavy As New Pen(Drawing.Color.Black, 2)
        Dim myFont As New Font("Times New Roman", 9, FontStyle.Regular)
        Dim myTextBrush As New SolidBrush(Color.Black)

        Dim ti As Double
        Dim moy As Single
        Dim f As Integer
        Dim e As Integer
        Dim Hauteur As Double
        Dim maxi_M As Double
        Dim maxi_Pl As Double
        Dim maxi_Rot As Double
        Dim maxi_Depl As Double
        Dim maxi_T As Double
        Dim rapport As Double
        Dim y As Single

        Dim x1 As Single
        Dim y1 As Single
        Dim x2 As Single
        Dim l1 As Single
        ' This local i_eff hides the class field of the same name, so the curve loops below never
        ' read or change the field.
        Dim i_eff As Integer
        Dim j As Integer

        ' A SelectedIndex of -1 means nothing is selected yet, as on the first paint after Load;
        ' it falls back to type 1, the same as index 0.
        Select Case CBoxType.SelectedIndex
            Case -1
                f = 1
            Case 0
                f = 1
            Case Else
                f = CBoxType.SelectedIndex + 1
        End Select

        ' The row box is cleared whenever the type changes, so -1 is common here and then means
        ' row 1.
        Select Case CBoxFile.SelectedIndex
            Case -1
                e = 1
            Case 0
                e = 1
            Case Else
                e = CBoxFile.SelectedIndex + 1
        End Select

        ' Pixels per depth unit are chosen so that depth l(f) fills the height minus 30 px. E.g. a
        ' 430 px image and l(f) = 20 give ti = 20, so depth 20 lands at y = 10 + 400 = 410,
        ' leaving 20 px below.
        ti = (Image.Height - 30) / l(f)
        moy = Image.Width / 2
        y = 10
        x1 = 10
        y1 = 10

        ' The heavy horizontal line at y = 10 marks depth zero, with 10 px margins on both sides;
        ' the heavy vertical line below it is the value-zero axis at mid-width.
        x2 = Image.Width - 10
        myGraphics.DrawLine(myPen_heavy, x1, y1, x2, y1)
        x1 = Image.Width / 2
        l1 = Image.Height - 10
        myGraphics.DrawLine(myPen_heavy, x1, y1, x1, l1)

        ' Three thin lines outline a 10 px wide strip centred on the axis, from depth zero down to
        ' depth l(f), on the same scale as the curves.
        x1 = moy + 5
        l1 = y + (ti * l(f))
        myGraphics.DrawLine(myPen, x1, y1, x1, l1)
        myGraphics.DrawLine(myPen, x1, l1, x1 - 10, l1)
        myGraphics.DrawLine(myPen, x1 - 10, y1, x1 - 10, l1)

        ' Depth of the last layer line is the sum of all h(f, j); each further line takes off one
        ' more thickness, from the last layer upward. E.g. thicknesses 2, 3, 5 give lines at 10, 5
        ' and 2.
        Hauteur = 0
        For j = 1 To nCouche(f)
            Hauteur = Hauteur + h(f, j)
        Next

        x1 = 10
        x2 = Image.Width - 10
        Dim myPen_couche As New Pen(Drawing.Color.Aqua, 1)
        y1 = y + (ti * Hauteur)
        myGraphics.DrawLine(myPen_couche, x1, y1, x2, y1)

        For j = 1 To nCouche(f) - 1
            Hauteur = Hauteur - h(f, nCouche(f) + 1 - j)
            y1 = y + (ti * Hauteur)
            myGraphics.DrawLine(myPen_couche, x1, y1, x2, y1)
        Next

        ' The largest of the three maxima whose boxes are checked sets the horizontal scale.
        ' maxi_M starts at 0, so an unchecked first box simply lets the later boxes decide.
        Select Case Affichage_Courbe
            Case 1
                If CBoxSoutenus.Checked = True Then maxi_M = max_M(1, f, e)
                If CBoxInstantane.Checked = True Then
                    If maxi_M < max_M(2, f, e) Then maxi_M = max_M(2, f, e)
                End If
                If CBoxTotal.Checked = True Then
                    If maxi_M < max_M(3, f, e) Then maxi_M = max_M(3, f, e)
                End If

                ' When no box is checked the maximum stays 0, and the 0.001 floor swaps the
                ' division for a scale of 1. Otherwise the maximum takes 45% of the width: a 400
                ' px image and a maximum of 90 give rapport = 2, so 90 plots at 200 + 180 = 380.
                If maxi_M < 0.001 Then
                    rapport = 1
                Else
                    rapport = (Image.Width * 0.45) / (maxi_M)
                End If
                ' The three passes draw index 1 in red, 2 in dark green and 3 in black. An
                ' unchecked box ends that pass at once through Exit Do.
                For i_eff = 1 To 3
                    j = 0
                    Do
                        If i_eff = 1 Then
                            If CBoxSoutenus.Checked = True Then
                                myPen = New Pen(Drawing.Color.Red, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 2 Then
                            If CBoxInstantane.Checked = True Then
                                myPen = New Pen(Drawing.Color.DarkGreen, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 3 Then
                            If CBoxTotal.Checked = True Then
                                myPen = New Pen(Drawing.Color.Black, 1)
                            Else
                                Exit Do
                            End If
                        End If

                        ' Each step joins point j to point j+1 at depths z(f, j) and z(f, j+1).
                        ' With nCouche(f) = 3 and Precision = 10, the loop draws 30 segments and
                        ' reads points 0 to 30.
                        y1 = y + (ti * z(f, j))
                        x1 = moy + (rapport * m(i_eff, f, e, j))
                        l1 = y + (ti * z(f, j + 1))
                        x2 = moy + (rapport * m(i_eff, f, e, j + 1))
                        myGraphics.DrawLine(myPen, x1, y1, x2, l1)
                        j = j + 1
                    Loop While j < nCouche(f) * Precision
                Next
            ' Same scaling and three passes as case 1, but the maxima come from max_T and the
            ' values from t.
            Case 2
                If CBoxSoutenus.Checked = True Then maxi_T = max_T(1, f, e)
                If CBoxInstantane.Checked = True Then
                    If maxi_T < max_T(2, f, e) Then maxi_T = max_T(2, f, e)
                End If
                If CBoxTotal.Checked = True Then
                    If maxi_T < max_T(3, f, e) Then maxi_T = max_T(3, f, e)
                End If

                If maxi_T < 0.001 Then
                    rapport = 1
                Else
                    rapport = (Image.Width * 0.45) / (maxi_T)
                End If
                For i_eff = 1 To 3
                    j = 0
                    Do
                        If i_eff = 1 Then
                            If CBoxSoutenus.Checked = True Then
                                myPen = New Pen(Drawing.Color.Red, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 2 Then
                            If CBoxInstantane.Checked = True Then
                                myPen = New Pen(Drawing.Color.DarkGreen, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 3 Then
                            If CBoxTotal.Checked = True Then
                                myPen = New Pen(Drawing.Color.Black, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        y1 = y + (ti * z(f, j))
                        x1 = moy + (rapport * t(i_eff, f, e, j))
                        l1 = y + (ti * z(f, j + 1))
                        x2 = moy + (rapport * t(i_eff, f, e, j + 1))
                        myGraphics.DrawLine(myPen, x1, y1, x2, l1)
                        j = j + 1
                    Loop While j < nCouche(f) * Precision
                Next

            ' Same pattern as case 1, with max_Pl for the scale and pl for the points.
            Case 3
                If CBoxSoutenus.Checked = True Then maxi_Pl = max_Pl(1, f, e)
                If CBoxInstantane.Checked = True Then
                    If maxi_Pl < max_Pl(2, f, e) Then maxi_Pl = max_Pl(2, f, e)
                End If
                If CBoxTotal.Checked = True Then
                    If maxi_Pl < max_Pl(3, f, e) Then maxi_Pl = max_Pl(3, f, e)
                End If
                If maxi_Pl < 0.001 Then
                    rapport = 1
                Else
                    rapport = (Image.Width * 0.45) / (maxi_Pl)
                End If
                For i_eff = 1 To 3
                    j = 0
                    Do
                        If i_eff = 1 Then
                            If CBoxSoutenus.Checked = True Then
                                myPen = New Pen(Drawing.Color.Red, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 2 Then
                            If CBoxInstantane.Checked = True Then
                                myPen = New Pen(Drawing.Color.DarkGreen, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 3 Then
                            If CBoxTotal.Checked = True Then
                                myPen = New Pen(Drawing.Color.Black, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        y1 = y + (ti * z(f, j))
                        x1 = moy + (rapport * pl(i_eff, f, e, j))
                        l1 = y + (ti * z(f, j + 1))
                        x2 = moy + (rapport * pl(i_eff, f, e, j + 1))
                        myGraphics.DrawLine(myPen, x1, y1, x2, l1)
                        j = j + 1
                    Loop While j < nCouche(f) * Precision
                Next
            ' Same pattern as case 1, with max_Rot and om.
            Case 4
                If CBoxSoutenus.Checked = True Then maxi_Rot = max_Rot(1, f, e)
                If CBoxInstantane.Checked = True Then
                    If maxi_Rot < max_Rot(2, f, e) Then maxi_Rot = max_Rot(2, f, e)
                End If
                If CBoxTotal.Checked = True Then
                    If maxi_Rot < max_Rot(3, f, e) Then maxi_Rot = max_Rot(3, f, e)
                End If
                ' Unlike cases 1 to 3, only an exact zero falls back to a scale of 1, so a small
                ' maximum such as 0.0005 still fills 45% of the width: 180 / 0.0005 = 360000 px
                ' per unit on a 400 px image.
                If maxi_Rot = 0 Then
                    rapport = 1
                Else
                    rapport = (Image.Width * 0.45) / (maxi_Rot)
                End If
                For i_eff = 1 To 3
                    j = 0
                    Do
                        If i_eff = 1 Then
                            If CBoxSoutenus.Checked = True Then
                                myPen = New Pen(Drawing.Color.Red, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 2 Then
                            If CBoxInstantane.Checked = True Then
                                myPen = New Pen(Drawing.Color.DarkGreen, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 3 Then
                            If CBoxTotal.Checked = True Then
                                myPen = New Pen(Drawing.Color.Black, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        y1 = y + (ti * z(f, j))
                        x1 = moy + (rapport * om(i_eff, f, e, j))
                        l1 = y + (ti * z(f, j + 1))
                        x2 = moy + (rapport * om(i_eff, f, e, j + 1))
                        myGraphics.DrawLine(myPen, x1, y1, x2, l1)
                        j = j + 1
                    Loop While j < nCouche(f) * Precision
                Next
            ' Same pattern as case 4, with max_Depl and dyp, including the exact-zero test on the
            ' maximum.
            Case 5
                If CBoxSoutenus.Checked = True Then maxi_Depl = max_Depl(1, f, e)
                If CBoxInstantane.Checked = True Then
                    If maxi_Depl < max_Depl(2, f, e) Then maxi_Depl = max_Depl(2, f, e)
                End If
                If CBoxTotal.Checked = True Then
                    If maxi_Depl < max_Depl(3, f, e) Then maxi_Depl = max_Depl(3, f, e)
                End If
                If maxi_Depl = 0 Then
                    rapport = 1
                Else
                    rapport = (Image.Width * 0.45) / (maxi_Depl)
                End If
                For i_eff = 1 To 3
                    j = 0
                    Do
                        If i_eff = 1 Then
                            If CBoxSoutenus.Checked = True Then
                                myPen = New Pen(Drawing.Color.Red, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 2 Then
                            If CBoxInstantane.Checked = True Then
                                myPen = New Pen(Drawing.Color.DarkGreen, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        If i_eff = 3 Then
                            If CBoxTotal.Checked = True Then
                                myPen = New Pen(Drawing.Color.Black, 1)
                            Else
                                Exit Do
                            End If
                        End If
                        y1 = y + (ti * z(f, j))
                        x1 = moy + (rapport * dyp(i_eff, f, e, j))
                        l1 = y + (ti * z(f, j + 1))
                        x2 = moy + (rapport * dyp(i_eff, f, e, j + 1))
                        myGraphics.DrawLine(myPen, x1, y1, x2, l1)
                        j = j + 1
                    Loop While j < nCouche(f) * Precision
                Next
        End Select

    End Sub

    ''' <summary>
    ''' The row list takes the rows of the chosen type, from row 1. Refresh repaints at once, so
    ''' Paint redraws with the new selection.
    ''' </summary>
    Private Sub CBoxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxType.SelectedIndexChanged
        ' The row list is rebuilt from nf of the newly chosen type, using the same index+1 mapping
        ' as Affichage_Moment.
        CBoxFile.Items.Clear()
        For i As Integer = 1 To nf(CBoxType.SelectedIndex + 1)
            CBoxFile.Items.Add("File n° : " & i)
        Next
        ' After Clear the row box has no selection, so this repaint shows row 1 of the new type
        ' through the -1 case.
        Image.Refresh()
    End Sub

    ''' <summary>
    ''' This handler and the three check-box handlers below only repaint; Affichage_Moment reads the
    ''' boxes' current state itself during Paint.
    ''' </summary>
    Private Sub CBoxFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxFile.SelectedIndexChanged
        Image.Refresh()
    End Sub

    Private Sub CBoxSoutenus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxSoutenus.CheckedChanged
        Image.Refresh()
    End Sub
    Private Sub CBoxInstantane_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxInstantane.CheckedChanged
        Image.Refresh()
    End Sub

    Private Sub CBoxTotal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxTotal.CheckedChanged
        Image.Refresh()
    End Sub
End Class
