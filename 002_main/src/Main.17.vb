' Rebuilds the X-scale-to-curve submenu each time it opens, with one item per visible curve of the
' active XY plot, each showing a swatch in the curve's line colour. Clicking an item copies that
' curve's X range onto the plot and redraws. The item's Tag carries the curve's CurveList index
' from opening to click, so the click handler depends on the list keeping its order in between.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports extendedcontainers

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub ctmXscaleToCurve_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmXscaleToCurve.DropDownOpening
        ' The items are copied to an array before the collection is cleared, so the menu items and
        ' the swatch bitmaps from the previous opening can still be disposed afterwards.
        Dim oldItems(ctmXscaleToCurve.DropDownItems.Count - 1) As ToolStripItem
        ctmXscaleToCurve.DropDownItems.CopyTo(oldItems, 0)
        ctmXscaleToCurve.DropDownItems.Clear()
        For Each oldItem As ToolStripItem In oldItems
            If oldItem.Image IsNot Nothing Then oldItem.Image.Dispose()
            oldItem.Dispose()
        Next
        ' This check comes after the clearing, so without an active plot the submenu opens empty.
        If activeXYplot() Is Nothing Then Exit Sub

        Dim i As Integer
        Dim name As String
        Dim vis As Boolean
        Dim g As Graphics
        Dim b As SolidBrush = New SolidBrush(Color.White)
        Dim maxindex As Integer = activeXYplot.CurveList.Count - 1

        If maxindex < 0 Then
            b.Dispose()
            Exit Sub
        End If

        Dim cmitem As ToolStripMenuItem
        Dim pos As Integer = 0

        ' Hidden curves are skipped, and pos counts only the items actually added: if curve 0 is
        ' hidden and curve 1 is visible, curve 1 becomes item 0 with Tag 1.
        For i = 0 To maxindex
            name = activeXYplot.CurveList(i).title
            vis = activeXYplot.CurveList(i).visible
            If vis Then
                ctmXscaleToCurve.DropDownItems.Add(name)
                cmitem = ctmXscaleToCurve.DropDownItems(pos)
                cmitem.Tag = i
                Dim bm As New Bitmap(16, 16)
                g = Graphics.FromImage(bm)
                Dim sb As SolidBrush = New SolidBrush(ColorFromNo(activeXYplot.CurveList(i).linecolorno).color)
                g.FillRectangle(sb, 2, 2, 12, 12)
                If Not vis Then
                    g.FillRectangle(b, 5, 5, 6, 6)
                End If
                sb.Dispose()
                g.Dispose()
                cmitem.Image = bm
                AddHandler cmitem.Click, AddressOf ctmXscaleToCurve_Click
                pos += 1
            End If
        Next
        b.Dispose()
    End Sub

    Private Sub ctmXscaleToCurve_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If activeXYplot() Is Nothing Then Exit Sub

        Dim cmitm As ToolStripMenuItem = sender
        ' Tag is the CurveList index, not the item's position in the menu.
        Dim index As Integer = cmitm.Tag

        Try
            Dim r As range
            ' With a logarithmic X axis, posxrange is used in place of xrange.
            If activeXYplot.LogX Then
                r = activeXYplot.CurveList(index).posxrange
            Else
                r = activeXYplot.CurveList(index).xrange
            End If
            activeXYplot.Xrange = r
            RedrawSynchActiveXY(False, True, False, False)
        Catch ex As Exception

        End Try
    End Sub

End Class
