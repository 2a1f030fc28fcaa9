Imports System.Drawing.Drawing2D

Partial Public Class XYplot

    ''' <summary>
    ''' Draws each visible note. A note whose text box, or whose arrow when shown, reaches outside
    ''' the plot area is skipped entirely rather than clipped.
    ''' </summary>
    Private Sub plotNotes()
        'draws every visible note (text with an optional arrow pointer) that lies completely inside the plot area
        If mbottom + mtop >= YpixCount Then Exit Sub
        If mlow + mright >= XpixCount Then Exit Sub
        Dim arrowShort As Integer
        Dim arrowLong As Integer = 20
        arrowShort = 14
        Dim arrowPen As New Pen(fcol)
        arrowPen.EndCap = LineCap.Custom
        arrowPen.CustomEndCap = New AdjustableArrowCap(4.0F, 4.0F, False)
        Dim backBrush As New SolidBrush(lcol)
        Dim textBrush As New SolidBrush(fcol)
        Dim note1 As Note
        Dim noteFont As Font
        Dim noteFormat As StringFormat
        Dim textHeight As Integer, textWidth As Integer
        Dim arrowStartX As Single, tipX As Single
        Dim plotRight As Integer, plotLeft As Integer
        Dim boxX As Single, textX As Single, arrowStartY As Single, tipY As Single
        Dim plotBottom As Integer, plotTop As Integer
        Dim boxY As Single, textY As Single
        For Each note1 In Ntes
            ' Arrow lengths and pen width scale with each note's font size. Fontsize 10 gives
            ' arrowShort 12, arrowLong CInt(16.8) = 17 and a pen width of CInt(1.25) = 1. The
            ' diagonal orientations use the short length and the straight ones the long length.
            arrowShort = CInt(1.2 * note1.fontsize)
            arrowLong = CInt(1.4 * arrowShort)
            arrowPen.Width = CInt(note1.fontsize / 8)
            If note1.visible Then
                noteFont = New Font("Arial", CSng(note1.fontsize))
                If note1.italic Then
                    noteFont = New Font("Arial", CSng(note1.fontsize), FontStyle.Italic)
                End If
                noteFormat = New StringFormat()
                textWidth = CInt(Graphics.MeasureString(note1.text, noteFont).Width)
                textHeight = CInt(Graphics.MeasureString(note1.text, noteFont).Height)
                CalcNotePixel(note1)
                tipX = CSng(note1.xpix)
                tipY = CSng(note1.ypix)
                textX = tipX
                textY = tipY
                ' orientation places the text relative to the anchor (tipX, tipY), with pixel y
                ' growing downward: 1 below right, 2 below, 3 below left, 4 left, 5 above left, 6
                ' above, 7 above right, 8 right, 9 centred. The text only moves away from the
                ' anchor by the arrow length when the arrow is shown. boxX/boxY is the top left
                ' corner of the measured text, used for the fill and the bounds test.
                Select Case note1.orientation
                    Case 1
                        noteFormat.Alignment = StringAlignment.Near
                        noteFormat.LineAlignment = StringAlignment.Near
                        If note1.showarrow Then
                            textX += arrowShort
                            textY += arrowShort
                            arrowStartX = textX
                            arrowStartY = textY
                        End If
                        boxX = textX
                        boxY = textY
                    Case 2
                        noteFormat.Alignment = StringAlignment.Center
                        noteFormat.LineAlignment = StringAlignment.Near
                        If note1.showarrow Then
                            textY += arrowLong
                            arrowStartX = tipX
                            arrowStartY = textY
                        End If
                        boxX = textX - CInt(textWidth / 2)
                        boxY = textY
                    Case 3
                        noteFormat.Alignment = StringAlignment.Far
                        noteFormat.LineAlignment = StringAlignment.Near
                        If note1.showarrow Then
                            textX -= arrowShort
                            textY += arrowShort
                            arrowStartX = tipX - arrowShort
                            arrowStartY = textY
                        End If
                        boxX = textX - textWidth
                        boxY = textY
                    Case 4
                        noteFormat.Alignment = StringAlignment.Far
                        noteFormat.LineAlignment = StringAlignment.Center
                        If note1.showarrow Then
                            textX -= arrowLong
                            arrowStartX = tipX - arrowLong
                            arrowStartY = tipY
                        End If
                        boxX = textX - textWidth
                        boxY = textY - CInt(textHeight / 2)
                    Case 5
                        noteFormat.Alignment = StringAlignment.Far
                        noteFormat.LineAlignment = StringAlignment.Far
                        If note1.showarrow Then
                            textX -= arrowShort
                            textY -= arrowShort
                            arrowStartX = tipX - arrowShort
                            arrowStartY = tipY - arrowShort
                        End If
                        boxX = textX - textWidth
                        boxY = textY - textHeight
                    Case 6
                        noteFormat.Alignment = StringAlignment.Center
                        noteFormat.LineAlignment = StringAlignment.Far
                        If note1.showarrow Then
                            textY -= arrowLong
                            arrowStartX = tipX
                            arrowStartY = tipY - arrowLong
                        End If
                        boxX = textX - CInt(textWidth / 2)
                        boxY = textY - textHeight
                    Case 7
                        noteFormat.Alignment = StringAlignment.Near
                        noteFormat.LineAlignment = StringAlignment.Far
                        If note1.showarrow Then
                            textX += arrowShort
                            textY -= arrowShort
                            arrowStartX = tipX + arrowShort
                            arrowStartY = tipY - arrowShort
                        End If
                        boxX = textX
                        boxY = textY - textHeight
                    Case 8
                        noteFormat.Alignment = StringAlignment.Near
                        noteFormat.LineAlignment = StringAlignment.Center
                        If note1.showarrow Then
                            textX += arrowLong
                            arrowStartX = tipX + arrowLong
                            arrowStartY = tipY
                        End If
                        boxX = textX
                        boxY = textY - CInt(textHeight / 2)
                    ' Orientation 9 has no arrow offset, and its arrow is never drawn even when
                    ' showarrow is set.
                    Case 9
                        noteFormat.Alignment = StringAlignment.Center
                        noteFormat.LineAlignment = StringAlignment.Center
                        boxX = textX - CInt(textWidth / 2)
                        boxY = textY - CInt(textHeight / 2)
                End Select

                ' plotTop comes from Yrange.max because the top has the smaller pixel value. The
                ' tests below rely on plotTop < plotBottom.
                plotLeft = x2pix(Xrange.min)
                plotRight = x2pix(Xrange.max)
                plotTop = y2pix(Yrange.max)
                plotBottom = y2pix(Yrange.min)
                'only notes that are completely inside the plot area are drawn
                If boxX < plotLeft Then Continue For
                If boxX + textWidth > plotRight Then Continue For
                If boxY < plotTop Then Continue For
                If boxY + textHeight > plotBottom Then Continue For
                If note1.showarrow Then
                    If arrowStartX < plotLeft Then Continue For
                    If arrowStartX > plotRight Then Continue For
                    If tipX < plotLeft Then Continue For
                    If tipX > plotRight Then Continue For
                    If arrowStartY < plotTop Then Continue For
                    If arrowStartY > plotBottom Then Continue For
                    If tipY < plotTop Then Continue For
                    If tipY > plotBottom Then Continue For
                End If
                If Not note1.transparent AndAlso (Math.Abs(boxX) < 100000.0 And Math.Abs(boxY) < 100000.0) Then
                    g.FillRectangle(backBrush, boxX, boxY, textWidth, textHeight)
                End If
                g.DrawString(note1.text, noteFont, textBrush, textX, textY, noteFormat)
                If note1.showarrow And note1.orientation <> 9 AndAlso (Math.Abs(arrowStartX) < 100000.0 And Math.Abs(arrowStartY) < 100000.0 And Math.Abs(tipX) < 100000.0 And Math.Abs(tipY) < 100000.0) Then
                    g.DrawLine(arrowPen, arrowStartX, arrowStartY, tipX, tipY)
                End If
            End If
        Next
        g.SmoothingMode = SmoothingMode.Default
    End Sub

    Public Sub CalcNotePixel(ByVal note1 As Note)
        'based on the x and y coordinates (both in data coorinates and percentage of plot width/height), they calculate
        'the horizontal and vertical pixel location of a note. Only one of the two coordinates matter, they are picked as follows:
        'x coordinate: If the note's property usepercent is set True, then the x percentage of the note is used
        'to calculate the pixel location (the note could still be off scale, it only depends on the current view range
        'whether the note is visible on the plot). If usepercent is false, the data coordinate property of the note is used, basically
        'calculating the percentage location of the note, so that everything can be done on a relative basis.
        'Similar for the y-coordinate. Note that these properties will be modified by this sub.
        Dim LLx As Double
        Dim LLy As Double
        Dim URx As Double
        Dim URy As Double
        With note1
            ' In coordinate mode the percentage is measured against the current range, so the
            ' note sits on its data point. With x_min 0, x_max 10 and xco 2.5 on a linear axis,
            ' xloc becomes 25. Going through pixels keeps the percentage consistent with whatever
            ' mapping x2pixFloat applies. If the range maps to a single pixel, the division yields
            ' Infinity or NaN rather than an exception.
            If .usecoordinates = True Then
                Dim NotexPix As Double
                Dim NotexPer As Double
                Dim NoteyPix As Double
                Dim NoteyPer As Double
                NotexPix = x2pixFloat(.xco)
                NoteyPix = y2pixFloat(.yco)
                LLx = x2pixFloat(x_min)
                URx = x2pixFloat(x_max)
                LLy = y2pixFloat(ymin)
                URy = y2pixFloat(ymax)
                NotexPer = (NotexPix - LLx) / (URx - LLx) * 100.0R
                NoteyPer = (NoteyPix - LLy) / (URy - LLy) * 100.0R
                .xloc = NotexPer
                .yloc = NoteyPer
            Else
                ' Percentage mode clamps both values to 0..100. Coordinate mode does not, so such
                ' a note can land outside the plot and is then skipped by plotNotes.
                .xloc = Math.Max(0.0R, .xloc)
                .xloc = Math.Min(100.0R, .xloc)

                .yloc = Math.Max(0.0R, .yloc)
                .yloc = Math.Min(100.0R, .yloc)
            End If

            LLx = x2pixFloat(Xrange.min)
            URx = x2pixFloat(Xrange.max)
            ' Maps the percentage onto the current view: LLx 50, URx 450 and xloc 25 give xpix
            ' 150. When Xrange equals the base range this equals x2pixFloat(.xco).
            .xpix = LLx + (URx - x2pixFloat(Xrange.min)) * .xloc / 100.0R

            LLy = y2pixFloat(Yrange.min)
            URy = y2pixFloat(Yrange.max)
            ' yloc 0 is the bottom (Yrange.min) and 100 is the top. With LLy 400 and URy 40, yloc
            ' 25 gives ypix 310.
            .ypix = LLy + (URy - y2pixFloat(Yrange.min)) * .yloc / 100.0R

            ' Keeps the data coordinates in step with the clamped percentage position.
            If .usecoordinates = False Then
                note1.xco = Pix2xFloat(.xpix)
                note1.yco = Pix2yFloat(.ypix)
            End If

        End With

    End Sub

End Class
