' Sizes and places the labels of a graph's two cursors, and keeps the main window's menus, toolbar
' buttons, context-menu items, status labels and caption in step with the active child window and
' its graph. SizeCursorLabel sets a cursor's label box to fit the lines it shows.
' CursorLabelOverlapCorrection then reads those box sizes to pick one of four corner positions for
' each of the two cursor labels, keeping them inside the plot and clear of each other. The Update
' routines rebuild their state from the current active window, plot and cursors rather than from
' earlier calls, so they can run after any change. UpdateActiveWindowMenus ends by refreshing the
' caption, and UpdateActiveGraphMenus ends by refreshing the bitmap-size and window size/position
' labels.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.DateAndTime



Partial Public Class Main
    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Works by elimination over sixteen flags, one for each pair of label locations: flag n = 4 ×
    ''' Cursor1 location + Cursor2 location + 1, so flag 7 means Cursor1 at 1 and Cursor2 at 2. The
    ''' edge tests show location 0 is above-left of the cursor point, 1 above-right, 2 below-right
    ''' and 3 below-left. Checks only ever clear flags, and the first pair still set wins at the
    ''' end. Box sizes come from picboxL, so both cursors should have been through SizeCursorLabel
    ''' first.
    ''' </summary>
    Private Sub CursorLabelOverlapCorrection(ByVal Cursor1 As CursorXY, ByVal Cursor2 As CursorXY)

        'Move cursor labels so that they don't overlap.

        Dim blnCanLabln1 As Boolean = True ' cursor 1 label location 0
        Dim blnCanLabln2 As Boolean = True
        Dim blnCanLabln3 As Boolean = True
        Dim blnCanLabln4 As Boolean = True

        Dim blnCanLabln5 As Boolean = True ' cursor 1 label location 1
        Dim blnCanLabln6 As Boolean = True
        Dim blnCanLabln7 As Boolean = True
        Dim blnCanLabln8 As Boolean = True


        Dim blnCanLabln9 As Boolean = True ' cursor 1 label location 2
        Dim blnCanLabln10 As Boolean = True
        Dim blnCanLabln11 As Boolean = True
        Dim blnCanLabln12 As Boolean = True


        Dim blnCanLabln13 As Boolean = True ' cursor 1 label location 3
        Dim blnCanLabln14 As Boolean = True
        Dim blnCanLabln15 As Boolean = True
        Dim blnCanLabln16 As Boolean = True


        'first, look at window

        If Cursor1.visible And Cursor1.showlabel Then

            ' A label left of the point would cross the left edge. With a 60-pixel-wide box and
            ' xpix 50, 50 < 64 rules out Cursor1 locations 0 and 3, whatever Cursor2 does; the 4
            ' pixels are a margin.
            If Cursor1.xpix < Cursor1.picboxL.Width + 4 Then
                blnCanLabln1 = False
                blnCanLabln2 = False
                blnCanLabln3 = False
                blnCanLabln4 = False

                blnCanLabln13 = False
                blnCanLabln14 = False
                blnCanLabln15 = False
                blnCanLabln16 = False


            End If

            ' Tests the right edge against the plot picturebox of the cursor's own tab and removes
            ' Cursor1's right-hand locations 1 and 2.
            If Cursor1.xpix + Cursor1.picboxL.Width + 4 > XYplotPictureboxOfTab(Cursor1.XYtab).Width Then
                blnCanLabln5 = False
                blnCanLabln6 = False
                blnCanLabln7 = False
                blnCanLabln8 = False

                blnCanLabln9 = False
                blnCanLabln10 = False
                blnCanLabln11 = False
                blnCanLabln12 = False
            End If


            ' Too near the top for a label above, so upper locations 0 and 1 go.
            If Cursor1.ypix < Cursor1.picboxL.Height + 4 Then

                blnCanLabln1 = False
                blnCanLabln2 = False
                blnCanLabln3 = False
                blnCanLabln4 = False

                blnCanLabln5 = False
                blnCanLabln6 = False
                blnCanLabln7 = False
                blnCanLabln8 = False
            End If


            ' Too near the bottom for a label below, so lower locations 2 and 3 go.
            If Cursor1.ypix + Cursor1.picboxL.Height + 4 > XYplotPictureboxOfTab(Cursor1.XYtab).Height Then
                blnCanLabln9 = False
                blnCanLabln10 = False
                blnCanLabln11 = False
                blnCanLabln12 = False

                blnCanLabln13 = False
                blnCanLabln14 = False
                blnCanLabln15 = False
                blnCanLabln16 = False
            End If
        End If

        ' Same four edge tests for Cursor2. They clear columns rather than groups, because
        ' Cursor2's location is the flag's place within each group of four: flags 1, 5, 9 and 13
        ' all mean Cursor2 at location 0.
        If Cursor2.visible And Cursor2.showlabel Then

            ' compare with edges of window

            If Cursor2.xpix < Cursor2.picboxL.Width + 4 Then
                blnCanLabln1 = False
                blnCanLabln5 = False
                blnCanLabln9 = False
                blnCanLabln13 = False

                blnCanLabln4 = False
                blnCanLabln8 = False
                blnCanLabln12 = False
                blnCanLabln16 = False



            End If

            If Cursor2.xpix + Cursor2.picboxL.Width + 4 > XYplotPictureboxOfTab(Cursor2.XYtab).Width Then
                blnCanLabln2 = False
                blnCanLabln6 = False
                blnCanLabln10 = False
                blnCanLabln14 = False

                blnCanLabln3 = False
                blnCanLabln7 = False
                blnCanLabln11 = False
                blnCanLabln15 = False
            End If


            If Cursor2.ypix < Cursor2.picboxL.Height + 4 Then
                blnCanLabln1 = False
                blnCanLabln5 = False
                blnCanLabln9 = False
                blnCanLabln13 = False

                blnCanLabln2 = False
                blnCanLabln6 = False
                blnCanLabln10 = False
                blnCanLabln14 = False
            End If


            If Cursor2.ypix + Cursor2.picboxL.Height + 4 > XYplotPictureboxOfTab(Cursor2.XYtab).Height Then
                blnCanLabln3 = False
                blnCanLabln7 = False
                blnCanLabln11 = False
                blnCanLabln15 = False

                blnCanLabln4 = False
                blnCanLabln8 = False
                blnCanLabln12 = False
                blnCanLabln16 = False
            End If
        End If


        '2. check for overlap with other cursor

        If Cursor1.visible And Cursor1.showlabel And Cursor2.visible Then

            'cursor 2 to the left of cursor 1, within reach of label 1
            If Cursor2.xpix < Cursor1.xpix And Cursor1.xpix - Cursor2.xpix < Cursor1.picboxL.Width + 2 AndAlso Math.Abs(Cursor2.ypix - Cursor1.ypix) < Cursor1.picboxL.Height + 2 Then

                ' The 2-pixel band makes both tests pass when the two points are at nearly the
                ' same height, so both left-hand locations of Cursor1 are dropped. Otherwise only
                ' the corner on Cursor2's side is dropped: the upper one if Cursor2 is higher on
                ' screen, the lower one if it is below.
                If Cursor2.ypix < Cursor1.ypix + 2 Then
                    blnCanLabln1 = False
                    blnCanLabln2 = False
                    blnCanLabln3 = False
                    blnCanLabln4 = False
                End If

                If Cursor2.ypix > Cursor1.ypix - 2 Then
                    blnCanLabln13 = False
                    blnCanLabln14 = False
                    blnCanLabln15 = False
                    blnCanLabln16 = False
                End If
            End If

            'cursor 2 to the right of cursor 1, within reach of label 1
            If Cursor2.xpix > Cursor1.xpix And Cursor2.xpix - Cursor1.xpix < Cursor1.picboxL.Width + 2 AndAlso Math.Abs(Cursor2.ypix - Cursor1.ypix) < Cursor1.picboxL.Height + 2 Then

                ' Same test for a point to the right, removing Cursor1's right-hand locations 1
                ' and 2.
                If Cursor2.ypix < Cursor1.ypix + 2 Then
                    blnCanLabln5 = False
                    blnCanLabln6 = False
                    blnCanLabln7 = False
                    blnCanLabln8 = False
                End If

                If Cursor2.ypix > Cursor1.ypix - 2 Then
                    blnCanLabln9 = False
                    blnCanLabln10 = False
                    blnCanLabln11 = False
                    blnCanLabln12 = False
                End If
            End If

        End If

        ' Mirror of the previous block from Cursor2's side, so it clears columns. A nearby Cursor1
        ' on the left removes Cursor2 location 0 or 3; one on the right removes location 1 or 2.
        If Cursor2.visible And Cursor2.showlabel And Cursor1.visible Then

            'cursor 1 to the left of cursor 2, within reach of label 2
            If Cursor1.xpix < Cursor2.xpix And Cursor2.xpix - Cursor1.xpix < Cursor2.picboxL.Width + 2 AndAlso Math.Abs(Cursor1.ypix - Cursor2.ypix) < Cursor2.picboxL.Height + 2 Then

                If Cursor1.ypix < Cursor2.ypix + 2 Then
                    blnCanLabln1 = False
                    blnCanLabln5 = False
                    blnCanLabln9 = False
                    blnCanLabln13 = False
                End If

                If Cursor1.ypix > Cursor2.ypix - 2 Then
                    blnCanLabln4 = False
                    blnCanLabln8 = False
                    blnCanLabln12 = False
                    blnCanLabln16 = False
                End If
            End If

            'cursor 1 to the right of cursor 2, within reach of label 2
            If Cursor1.xpix > Cursor2.xpix And Cursor1.xpix - Cursor2.xpix < Cursor2.picboxL.Width + 2 AndAlso Math.Abs(Cursor1.ypix - Cursor2.ypix) < Cursor2.picboxL.Height + 2 Then

                If Cursor1.ypix < Cursor2.ypix + 2 Then
                    blnCanLabln2 = False
                    blnCanLabln6 = False
                    blnCanLabln10 = False
                    blnCanLabln14 = False
                End If

                If Cursor1.ypix > Cursor2.ypix - 2 Then
                    blnCanLabln3 = False
                    blnCanLabln7 = False
                    blnCanLabln11 = False
                    blnCanLabln15 = False
                End If
            End If

        End If


        'both labels shown: keep the two labels apart

        If Cursor1.visible And Cursor1.showlabel And Cursor2.visible And Cursor2.showlabel Then

            ' From here on, single flags are cleared, each a pair whose two boxes would cross.
            ' This branch covers Cursor1 at or left of Cursor2, with Cursor1's right-hand label
            ' span reaching into Cursor2's left-hand one.
            If Cursor1.xpix <= Cursor2.xpix And (Cursor1.xpix + Cursor1.picboxL.Width + 4 > Cursor2.xpix - Cursor2.picboxL.Width - 4) Then

                ' Flag 9 is Cursor1 below-right with Cursor2 above-left. It goes when Cursor1 is
                ' higher and the two boxes meet vertically.
                If Cursor1.ypix < Cursor2.ypix And (Cursor1.ypix + Cursor1.picboxL.Height + 2 > (Cursor2.ypix - Cursor1.picboxL.Height - 2)) Then
                    blnCanLabln9 = False
                End If

                ' Flag 8 is the opposite diagonal, Cursor1 above-right with Cursor2 below-left,
                ' checked when Cursor1 is level with or below Cursor2.
                If Cursor1.ypix >= Cursor2.ypix And (Cursor1.ypix - Cursor1.picboxL.Height - 2 < Cursor2.ypix + Cursor2.picboxL.Height + 2) Then
                    blnCanLabln8 = False
                End If

                'PREVENT CURSOR NAMES FROM CROSSING OTHER BOX
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix + Cursor1.picboxL.Height > Cursor2.ypix) Or _
                    (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix + Cursor2.picboxL.Height > Cursor1.ypix) Then
                    ' Flag 12 (both labels below) is dropped when the points are within one label
                    ' height vertically, since the facing boxes would share a row. With heights of
                    ' 40 and ypix of 100 and 120, 100 + 40 > 120 clears it.
                    blnCanLabln12 = False
                End If


                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix > (Cursor2.ypix - Cursor2.picboxL.Height)) Or _
                    (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix > (Cursor1.ypix - Cursor1.picboxL.Height)) Then
                    ' Flag 5 (both labels above) is dropped by the matching test on the upper
                    ' side.
                    blnCanLabln5 = False
                End If

            End If


            ' Mirror for Cursor1 at or right of Cursor2, clearing 14 (Cursor1 below-left, Cursor2
            ' above-right), 3 (Cursor1 above-left, Cursor2 below-right), 15 (both below) and 2
            ' (both above). With equal xpix, both this branch and the previous one can apply.
            If Cursor1.xpix >= Cursor2.xpix And (Cursor1.xpix - Cursor1.picboxL.Width - 4 < Cursor2.xpix + Cursor2.picboxL.Width + 4) Then

                If Cursor1.ypix < Cursor2.ypix And (Cursor1.ypix + Cursor1.picboxL.Height + 2 > (Cursor2.ypix - Cursor1.picboxL.Height - 2)) Then
                    blnCanLabln14 = False
                End If

                If Cursor1.ypix >= Cursor2.ypix And (Cursor1.ypix - Cursor1.picboxL.Height - 2 < Cursor2.ypix + Cursor2.picboxL.Height + 2) Then
                    blnCanLabln3 = False
                End If


                'PREVENT CURSOR NAMES FROM CROSSING OTHER BOX
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix + Cursor1.picboxL.Height > Cursor2.ypix) Or _
                   (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix + Cursor2.picboxL.Height > Cursor1.ypix) Then
                    blnCanLabln15 = False
                End If
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix > (Cursor2.ypix - Cursor2.picboxL.Height)) Or _
                (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix > (Cursor1.ypix - Cursor1.picboxL.Height)) Then
                    blnCanLabln2 = False
                End If

            End If

            'this section is tricky.

            If (Cursor1.xpix <= Cursor2.xpix And (Cursor1.xpix - 2 > Cursor2.xpix - Cursor2.picboxL.Width - 4)) Or _
            (Cursor2.xpix <= Cursor1.xpix And (Cursor2.xpix - 2 > Cursor1.xpix - Cursor1.picboxL.Width - 4)) Then

                ' The enclosing test holds when one point lies within reach of the other's
                ' left-hand label span, i.e. the points are close horizontally and labels on the
                ' same side would stack. This clears right-hand pairs: 10 (Cursor1 below-right,
                ' Cursor2 above-right) when Cursor1 is higher, 7 (the reverse) when it is lower or
                ' level, and 11 and 6 (both below-right, both above-right) when the points are
                ' within a label height vertically.
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix + Cursor1.picboxL.Height + 2 > Cursor2.ypix - Cursor1.picboxL.Height - 2) Then
                    blnCanLabln10 = False
                End If

                If (Cursor1.ypix >= Cursor2.ypix And Cursor1.ypix - Cursor1.picboxL.Height - 2 < Cursor2.ypix + Cursor2.picboxL.Height + 2) Then
                    blnCanLabln7 = False
                End If

                'PREVENT CURSOR NAMES FROM CROSSING OTHER BOX
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix + Cursor1.picboxL.Height > Cursor2.ypix) Or _
                    (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix + Cursor2.picboxL.Height > Cursor1.ypix) Then
                    blnCanLabln11 = False
                End If
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix > (Cursor2.ypix - Cursor2.picboxL.Height)) Or _
                (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix > (Cursor1.ypix - Cursor1.picboxL.Height)) Then
                    blnCanLabln6 = False
                End If
            End If

            ' Same horizontal test with its halves swapped, clearing the left-hand counterparts
            ' 13, 4, 16 and 1. Tests 13 and 4 use strict comparisons, so with equal ypix only 16
            ' and 1 can be removed here.
            If (Cursor2.xpix <= Cursor1.xpix And (Cursor2.xpix - 2 > Cursor1.xpix - Cursor1.picboxL.Width - 4)) Or _
            (Cursor1.xpix <= Cursor2.xpix And (Cursor1.xpix - 2 > Cursor2.xpix - Cursor2.picboxL.Width - 4)) Then

                If Cursor1.ypix < Cursor2.ypix And (Cursor1.ypix + Cursor1.picboxL.Height + 2 > (Cursor2.ypix - Cursor1.picboxL.Height - 2)) Then
                    blnCanLabln13 = False
                End If


                If Cursor1.ypix > Cursor2.ypix And (Cursor1.ypix - Cursor1.picboxL.Height - 2 < Cursor2.ypix + Cursor2.picboxL.Height + 2) Then
                    blnCanLabln4 = False
                End If

                'PREVENT CURSOR NAMES FROM CROSSING OTHER BOX
                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix + Cursor1.picboxL.Height > Cursor2.ypix) Or _
                    (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix + Cursor2.picboxL.Height > Cursor1.ypix) Then
                    blnCanLabln16 = False
                End If


                If (Cursor1.ypix <= Cursor2.ypix And Cursor1.ypix > (Cursor2.ypix - Cursor2.picboxL.Height)) Or _
                (Cursor2.ypix <= Cursor1.ypix And Cursor2.ypix > (Cursor1.ypix - Cursor1.picboxL.Height)) Then
                    blnCanLabln1 = False
                End If
            End If
        End If


        ' The lowest Cursor1 location with any surviving partner wins, then the lowest Cursor2
        ' location in that group. Each inner Else can assign 3 untested because the outer test
        ' guarantees one of the four flags is set. If neither cursor shows a label, nothing is
        ' cleared and both get location 0.
        If blnCanLabln1 Or blnCanLabln2 Or blnCanLabln3 Or blnCanLabln4 Then
            Cursor1.labelLocation = 0

            If blnCanLabln1 Then
                Cursor2.labelLocation = 0
            ElseIf blnCanLabln2 Then
                Cursor2.labelLocation = 1
            ElseIf blnCanLabln3 Then
                Cursor2.labelLocation = 2
            Else
                Cursor2.labelLocation = 3
            End If
        ElseIf blnCanLabln5 Or blnCanLabln6 Or blnCanLabln7 Or blnCanLabln8 Then
            Cursor1.labelLocation = 1

            If blnCanLabln5 Then
                Cursor2.labelLocation = 0
            ElseIf blnCanLabln6 Then
                Cursor2.labelLocation = 1
            ElseIf blnCanLabln7 Then
                Cursor2.labelLocation = 2
            Else
                Cursor2.labelLocation = 3
            End If
        ElseIf blnCanLabln9 Or blnCanLabln10 Or blnCanLabln11 Or blnCanLabln12 Then
            Cursor1.labelLocation = 2

            If blnCanLabln9 Then
                Cursor2.labelLocation = 0
            ElseIf blnCanLabln10 Then
                Cursor2.labelLocation = 1
            ElseIf blnCanLabln11 Then
                Cursor2.labelLocation = 2
            Else
                Cursor2.labelLocation = 3
            End If
        ElseIf blnCanLabln13 Or blnCanLabln14 Or blnCanLabln15 Or blnCanLabln16 Then
            Cursor1.labelLocation = 3

            If blnCanLabln13 Then
                Cursor2.labelLocation = 0
            ElseIf blnCanLabln14 Then
                Cursor2.labelLocation = 1
            ElseIf blnCanLabln15 Then
                Cursor2.labelLocation = 2
            Else
                Cursor2.labelLocation = 3
            End If
        Else
            'no free label location found; place the labels by the position of cursor 1 in the graph

            Dim gr As XYplot = Cursor1.XYgraph

            Dim fracX As Double
            Dim fracY As Double

            fracX = (gr.x2pix(Cursor1.x) - gr.x2pix(gr.Xrange.min)) / (gr.x2pix(gr.Xrange.max) - gr.x2pix(gr.Xrange.min))
            ' fracY is Cursor1's position along the Y range measured in pixels. With Yrange.min at
            ' pixel 400, max at pixel 0 and the cursor at pixel 100, (100 − 400) / (0 − 400) =
            ' 0.75; the ratio is the same whichever way the pixel axis runs. If min and max map to
            ' the same pixel, the Double division gives NaN or infinity, and NaN fails the test
            ' below.
            fracY = (gr.y2pix(Cursor1.y) - gr.y2pix(gr.Yrange.min)) / (gr.y2pix(gr.Yrange.max) - gr.y2pix(gr.Yrange.min))

            ' In the upper half of the range, both labels go below the point (Cursor1 below-left,
            ' Cursor2 below-right); otherwise both go above (0 and 1), still on opposite sides.
            If fracY > 0.5 Then
                Cursor1.labelLocation = 3
                Cursor2.labelLocation = 2
            Else
                Cursor1.labelLocation = 0
                Cursor2.labelLocation = 1
            End If

            gr = Nothing
        End If


    End Sub


    ''' <summary>
    ''' Sets picboxL so the label fits its enabled lines: width is the widest line plus 8 pixels,
    ''' height is 2 plus one line step per enabled field. Exits without resizing when the cursor has
    ''' no graph or curveIDX is outside CurveList, because the curve title is looked up by that
    ''' index.
    ''' </summary>
    Private Sub SizeCursorLabel(ByVal cur As CursorXY)

        'set size of labels depending on fontsize chosen and the number of fields included
        If cur.XYgraph Is Nothing Then Exit Sub
        If cur.curveIDX > cur.XYgraph.CurveList.Count - 1 Then Exit Sub
        If cur.curveIDX < 0 Then Exit Sub



        Dim bmp As Bitmap
        Dim g As Graphics
        ' Text is measured in Arial at labelFontSize on the Graphics of a 1×1 bitmap;
        ' MeasureString needs a Graphics, but nothing is drawn.
        Dim f As Font = New Font("Arial", cur.labelFontSize)
        bmp = New Bitmap(1, 1)
        g = Graphics.FromImage(bmp)
        Dim tx As Integer
        tx = 0
        If cur.showXinLabel Then
            ' Each enabled field widens tx only if its text is wider than the widest so far; CInt
            ' rounds the Single width. With no field enabled, tx stays 0 and the box ends up 8 by
            ' 2.
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextX, f).Width))
        End If

        If cur.showYinLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextY, f).Width))
        End If

        If cur.showNumberInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.name, f).Width))
        End If


        If cur.showCurveInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.XYgraph.CurveList(cur.curveIDX).title, f).Width))
        End If

        If cur.showSweepInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextSweep, f).Width))
        End If
        If cur.showSampleInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextSample, f).Width))
        End If
        If cur.showSlopeInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextSlope, f).Width))
        End If
        If cur.showDistanceInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextDistance, f).Width))
        End If
        If cur.showDXinLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextDX, f).Width))
        End If
        If cur.showDYinLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextDY, f).Width))
        End If
        If cur.showDYDXinLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextDYDX, f).Width))
        End If
        If cur.showFrequencyInLabel Then
            tx = Math.Max(tx, CInt(g.MeasureString(cur.labelTextFrequency, f).Width))
        End If

        cur.picboxL.Width = tx + 8
        cur.picboxL.Height = 2

        ' The conversion to Integer uses banker's rounding: size 8 gives 12, size 9 gives 13.5
        ' rounded to 14, size 7 gives 10.5 rounded to 10. Three lines at size 8 give a height of 2
        ' + 3 × 12 = 38.
        Dim spcGap As Integer = 1.5 * cur.labelFontSize

        If cur.showXinLabel Then
            ' The fields counted here must match the ones measured above, so a new label field has
            ' to be added to both lists to keep width and height consistent.
            cur.picboxL.Height += spcGap
        End If

        If cur.showYinLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showNumberInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showCurveInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showSweepInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showSampleInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showSlopeInLabel Then
            cur.picboxL.Height += spcGap
        End If
        If cur.showFrequencyInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showDistanceInLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showDXinLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showDYinLabel Then
            cur.picboxL.Height += spcGap
        End If

        If cur.showDYDXinLabel Then
            cur.picboxL.Height += spcGap
        End If

        ' Only the measuring objects are released; the computed size stays on picboxL.
        bmp.Dispose()
        g.Dispose()
        f.Dispose()

    End Sub


    ''' <summary>
    ''' Builds the caption from the fixed prefix and m_SessionFilename, then adds " - [child title]"
    ''' when a child window is active and not maximized. For session "run1.ses" and child "Window
    ''' 1", the result ends "run1.ses - [Window 1]".
    ''' </summary>
    Private Sub UpdateMainWindowTitle()

        Me.Text = ""
        Dim blnWindowOpen As Boolean
        ' blnWindowOpen reads Text immediately after it was cleared. When Text is still non-empty,
        ' only a trailing space is added instead of the bracketed child title.
        If (Me.Text.Length > 0) Then
            blnWindowOpen = True
        Else
            blnWindowOpen = False
        End If


        Me.Text = "VaryPlot - " & m_SessionFilename 'portion of code that sets main window only.


        If Not (ActiveWindow() Is Nothing) Then
            If Not (ActiveWindow.WindowState = FormWindowState.Maximized) Then
                If Not (blnWindowOpen) Then
                    Me.Text = Me.Text & " - " & "[" & ActiveWindow().Text & "]"
                Else
                    Me.Text = Me.Text & " "
                End If
            End If
        End If


    End Sub


    ''' <summary>
    ''' Window-level commands are enabled only while a child window exists; graph-level ones are set
    ''' by UpdateActiveGraphMenus. Paste Graph also needs CopyGraphValid. The caption is refreshed
    ''' last, from the same active window.
    ''' </summary>
    Public Sub UpdateActiveWindowMenus()
        'when child window loses and gains the focus, this is called

        Dim bln As Boolean = True

        If ActiveWindow() Is Nothing Then bln = False

        menuFileExportWindow.Enabled = bln
        menuFileSaveSession.Enabled = bln
        menuFileSaveSessionAs.Enabled = bln
        menuFileSaveSessionAs.Enabled = bln
        butSave.Enabled = bln

        menuFileCloseWindow.Enabled = bln
        menuEditRenameWindow.Enabled = bln
        menuEditAddGraph.Enabled = bln
        menuEditPasteGraph.Enabled = bln And CopyGraphValid


        menuFilePrintGraph.Enabled = bln
        menuWindowArrangeIcons.Enabled = bln
        menuWindowCascade.Enabled = bln
        menuWindowTileHorizontal.Enabled = bln
        menuWindowTileVertical.Enabled = bln

        butSave.Enabled = bln
        butCloseWindow.Enabled = bln
        butAddGraph.Enabled = bln

        lblWindowPos.Visible = bln
        lblWindowSize.Visible = bln

        ' blnActive is an Integer: 1 only when a child window exists and is not minimized,
        ' otherwise 0.
        Dim blnActive As Integer

        If Not ActiveWindow() Is Nothing Then
            If ActiveWindow.WindowState = FormWindowState.Minimized Then
                blnActive = 0
            Else
                blnActive = 1
            End If
        Else
            blnActive = 0
        End If

        ' Mixes Integer and Boolean: Not(Checked) converts to -1 when unchecked and 0 when
        ' checked, so 1 And -1 = 1 enables the item and 1 And 0 = 0 disables it. A blnActive of 0
        ' always gives 0, so the size/position command is offered only for a shown, unfrozen
        ' window.
        If blnActive And Not (menuWindowFreeze.Checked) Then
            menuWindowSizePos.Enabled = True
        Else
            menuWindowSizePos.Enabled = False
        End If

        menuWindowFitSize.Enabled = bln And Not (menuWindowFreeze.Checked)

        menuWindowArrangeWindowsInColumns.Enabled = bln
        menuWindowArrangeWindowsInRows.Enabled = bln
        menuWindowMinimize.Enabled = bln

        If bln Then
            ' Freeze can't be toggled on a maximized window; ActiveWindow is read only when bln is
            ' True, since it is Nothing otherwise.
            menuWindowFreeze.Enabled = Not (ActiveWindow.WindowState = FormWindowState.Maximized)
        Else
            menuWindowFreeze.Enabled = False
        End If

        UpdateMainWindowTitle()
    End Sub


    ''' <summary>
    ''' Enables the previous/next history commands from the counts the active plot reports; with no
    ''' plot, all of them are disabled. Clear stays available while either direction has entries.
    ''' </summary>
    Public Sub UpdatePrevNextMarkerButtons()
        'after add point, remove point, does the clear
        Dim blnEnablePrev As Boolean = False
        Dim blnEnableNext As Boolean = False

        If Not (activeXYplot() Is Nothing) Then
            blnEnablePrev = activeXYplot.AvailablePrevious() > 0
            blnEnableNext = activeXYplot.AvailableNext() > 0
        End If

        butPrevious.Enabled = blnEnablePrev
        ctmPrevious.Enabled = blnEnablePrev
        menuViewPrevious.Enabled = blnEnablePrev

        butNext.Enabled = blnEnableNext
        menuViewNext.Enabled = blnEnableNext
        ctmNext.Enabled = blnEnableNext

        menuViewClearAreaMem.Enabled = blnEnableNext Or blnEnablePrev
    End Sub


    ''' <summary>
    ''' blnBase means an active plot exists, blnCurves that it has curves, blnNotes that it has
    ''' notes. Lists are read only when blnBase is True, and curve-dependent items need both flags.
    ''' </summary>
    Public Sub UpdateActiveGraphMenus()
        'this updates everytime a diffent window is selected

        Dim blnBase As Boolean = True
        Dim blnCurves As Boolean = False
        Dim blnNotes As Boolean = False

        If activeXYplot() Is Nothing Then
            blnBase = False
        End If

        If blnBase Then
            If activeXYplot.CurveList.Count > 0 Then blnCurves = True
            If activeXYplot.NoteList.Count > 0 Then blnNotes = True
        End If

        menuFileExportGraph.Enabled = blnBase
        menuEditDeleteGraph.Enabled = blnBase
        menuEditCopyGraph.Enabled = blnBase
        menuEditDuplicateGraph.Enabled = blnBase
        menuEditCutGraph.Enabled = blnBase

        menuGraphLoadCurve.Enabled = blnBase
        menuGraphLoadMultiple.Enabled = blnBase
        menuGraphLoadAdvanced.Enabled = blnBase
        MenuGraphLoadAllColumns.Enabled = blnBase

        menuViewAutoscale.Enabled = blnBase And blnCurves
        menuViewAutoscaleX.Enabled = blnBase And blnCurves
        menuViewZoomOut.Enabled = blnBase
        menuViewZoomIn.Enabled = blnBase
        menuViewRedrawGraph.Enabled = blnBase
        ctmRedraw.Enabled = blnBase

        menuFilePrintGraph.Enabled = blnBase
        menuFileSaveGraphBitmapAs.Enabled = blnBase
        menuGraphProperties.Enabled = blnBase
        menuGraphCursorProperties.Enabled = blnBase
        menuEditBitmapSize.Enabled = blnBase And Not (menuWindowFreeze.Checked)
        menuGraphArrangeCurveColors.Enabled = blnBase
        menuGraphArrangeCurveMarkerTypes.Enabled = blnBase

        'reload all curves of this type
        menuGraphReloadAll.Enabled = blnBase

        menuEditCopyBMPToClipboard.Enabled = blnBase

        butDeleteGraph.Enabled = blnBase
        butLoadCurve.Enabled = blnBase
        butRedraw.Enabled = blnBase
        butAutoscale.Enabled = blnBase And blnCurves
        butPrintGraph.Enabled = blnBase
        butSaveGraphBitmap.Enabled = blnBase
        ctmSaveBitmap.Enabled = blnBase
        butCopyToClipboard.Enabled = blnBase
        ctmCopyToClipboard.Enabled = blnBase

        butLineWidth.Enabled = blnBase And blnCurves
        butMarkSize.Enabled = blnBase And blnCurves
        butMarkType.Enabled = blnBase And blnCurves

        ctmShowCurves.Enabled = blnBase And blnCurves
        butShowCurves.Enabled = blnBase And blnCurves

        ctmAutoscale.Enabled = blnBase And blnCurves
        ' Scaling X to a curve is blocked while the session X lock is checked; scaling Y is
        ' blocked by either the Y lock or the Y autoscale lock.
        ctmXscaleToCurve.Enabled = blnBase And blnCurves And Not (menuSessionLockX.Checked)
        ctmYscaleToCurve.Enabled = blnBase And blnCurves And Not (menuSessionLockY.Checked) And Not (menuSessionLockYautoscale.Checked)
        ctmHighlightCurve.Enabled = blnBase And blnCurves
        ctmShowCursors.Enabled = blnBase And blnCurves

        ctmShowNotes.Enabled = blnBase And blnNotes
        butShowNotes.Enabled = blnBase And blnNotes

        ctmStatisticsCurve.Enabled = blnBase And blnCurves
        ctmCopyCurve.Enabled = blnBase And blnCurves
        ctmCutCurve.Enabled = blnBase And blnCurves
        ' Paste Curve depends only on CopyCurves holding curves, not on whether a graph is active.
        ctmPasteCurve.Enabled = (CopyCurves.Count > 0)

        butLegendPos.Enabled = blnBase
        butLegendCol.Enabled = blnBase
        If Not (activeXYplot() Is Nothing) Then
            ' Legend positions above 9 disable the legend column button even when a graph exists.
            If activeXYplot.LegendPosition > 9 Then butLegendCol.Enabled = False
        End If
        butFontSize.Enabled = blnBase
        butGraphAppearance.Enabled = blnBase
        butZoomIn.Enabled = blnBase
        butZoomOut.Enabled = blnBase

        lblBitmapsize.Visible = blnBase

        Try
            ' Reads the Options checkbox inside a Try. If that access throws, the exception is
            ' swallowed and these three labels keep their previous visibility.
            lblX.Visible = blnBase And Options.ckbShowMouseCoordinates.Checked
            lblY.Visible = blnBase And Options.ckbShowMouseCoordinates.Checked
            lblCoordSep.Visible = blnBase And Options.ckbShowMouseCoordinates.Checked
        Catch ex As Exception
        End Try


        UpdateBitmapSizeLabel()


        UpdateWindowSizePosLabel()
        ''''''''''' MAKE LEFT/RIGHT SWAP DISABLED IF APPROPRIATE
        Dim blnGraphTabIdxLEnabled As Boolean = False
        Dim blnGraphTabIdxLRnabled As Boolean = False

        If Not (ActiveWindow() Is Nothing) Then
            ' The move-left and move-right buttons follow the active tab's index: no left on the
            ' first tab, no right on the last, and neither when there is a single tab.
            If ActiveTabIndex() > 0 Then blnGraphTabIdxLEnabled = True
            If ActiveTabIndex() < ActiveTabControl().TabCount - 1 Then blnGraphTabIdxLRnabled = True
        End If

        butGraphLeft.Enabled = blnGraphTabIdxLEnabled
        butGraphRight.Enabled = blnGraphTabIdxLRnabled


        Try
            ' Saving the bitmap without a dialog needs a stored GraphicsFile whose directory
            ' exists and which has both a name and an extension, such as an existing folder plus
            ' "plot.png". An empty or invalid path makes FileInfo throw, as does a missing active
            ' plot; the Catch disables both items in either case.
            Dim fs As New FileInfo(activeXYplot.GraphicsFile)
            If fs.Directory.Exists And fs.Name <> "" And fs.Extension <> "" Then
                menuFileSaveGraphBitmap.Enabled = True
                menuFileSaveWindowGraphBitmaps.Enabled = True
            Else
                menuFileSaveGraphBitmap.Enabled = False
                menuFileSaveWindowGraphBitmaps.Enabled = False
            End If
        Catch ex As Exception
            menuFileSaveGraphBitmap.Enabled = False
            menuFileSaveWindowGraphBitmaps.Enabled = False

        End Try

        If blnBase Then
            If activeXYplot.CurveList.Count > 0 Then
                menuGraphShowCursors.Enabled = True
                butToggleCursors.Enabled = True
            Else
                menuGraphShowCursors.Enabled = False
                butToggleCursors.Enabled = False
            End If
        Else
            menuGraphShowCursors.Enabled = False
            butToggleCursors.Enabled = False
        End If


        If blnBase Then
            ' ActiveTab cursors are read only when a graph exists. Cursor commands follow the
            ' active cursor's visibility, while zooming to cursors needs both cursors visible.
            menuViewHighlightCurve.Enabled = ActiveTab.ActiveCursor.visible
            menuViewHighlightSweep.Enabled = ActiveTab.ActiveCursor.visible
            menuViewCenterCursorX.Enabled = ActiveTab.ActiveCursor.visible
            ctmCenterCursorX.Enabled = ActiveTab.ActiveCursor.visible
            menuViewCenterCursorY.Enabled = ActiveTab.ActiveCursor.visible
            ctmCenterCursorY.Enabled = ActiveTab.ActiveCursor.visible
            ctmZCursors.Enabled = ActiveTab.ActiveCursor.visible
            menuViewZoomToCursor.Enabled = ActiveTab.Cursor1.visible And ActiveTab.Cursor2.visible
            ctmZoomBothCursors.Enabled = ActiveTab.Cursor1.visible And ActiveTab.Cursor2.visible

            menuEditCreateNoteFromCursor.Enabled = ActiveTab.ActiveCursor.visible

        Else
            menuViewHighlightCurve.Enabled = False
            menuViewHighlightSweep.Enabled = False
            menuViewCenterCursorX.Enabled = False
            ctmCenterCursorX.Enabled = False
            menuViewCenterCursorY.Enabled = False
            ctmCenterCursorY.Enabled = False
            ctmZCursors.Enabled = False
            menuViewZoomToCursor.Enabled = False
            ctmZoomBothCursors.Enabled = False
            menuEditCreateNoteFromCursor.Enabled = False
        End If


        Dim isAnalog As Boolean = False
        If Not (activeXYplot() Is Nothing) Then
            ' isAnalog holds when the plot's gType is graphtype.analog. Connect style and Y
            ' autoscale apply only to such plots; butAutoscaleY uses isAnalog alone, which is
            ' already False when there is no plot.
            isAnalog = (activeXYplot().gType = graphtype.analog)
        Else
            isAnalog = False
        End If

        butConnectStyle.Enabled = blnBase And blnCurves And isAnalog

        butAutoscaleY.Enabled = isAnalog
        menuViewAutoscaleY.Enabled = blnBase And blnCurves And isAnalog


    End Sub


    Public Sub UpdateBitmapSizeLabel()

        If Not (ActiveXYplotPicturebox() Is Nothing) Then
            ' Shows the picturebox size, e.g. "BMP: 800:600"; the label is left unchanged when
            ' there is no picturebox.
            lblBitmapsize.Text = "BMP: " & ActiveXYplotPicturebox.Size.Width & ":" & ActiveXYplotPicturebox.Size.Height
        End If

    End Sub


    ''' <summary>
    ''' With no active window, neither label is touched here; UpdateActiveWindowMenus hides them in
    ''' that case.
    ''' </summary>
    Public Sub UpdateWindowSizePosLabel()


        If Not ActiveWindow() Is Nothing Then
            ' Location is shown and visible only for a Normal-state window, as in "Loc: 10:20 ".
            If ActiveWindow.WindowState = FormWindowState.Normal Then
                lblWindowPos.Text = "Loc: " & ActiveWindow.Location.X.ToString & ":" & ActiveWindow.Location.Y.ToString & " "
                lblWindowPos.Visible = True
            Else
                lblWindowPos.Text = ""
                lblWindowPos.Visible = False
            End If

            ' Size, such as " Size: 640:480", is shown in every state except Minimized.
            If ActiveWindow.WindowState <> FormWindowState.Minimized Then
                lblWindowSize.Text = " Size: " & ActiveWindow.Width.ToString & ":" & ActiveWindow.Height.ToString
            Else
                lblWindowSize.Text = ""
            End If
        End If

    End Sub


End Class
