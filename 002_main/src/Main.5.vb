Option Strict Off

Imports System.Drawing.Printing


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private d As PrintDocument      ' dokument für den Druckmanager

    Private designMinimumSize As Size 'näher: MinimumSize, die das Anwendungsfenster aufgrund der quadratischen Graphik hat

    Private kk, kl As Integer

    Friend WithEvents menuWindowFreeze As System.Windows.Forms.ToolStripMenuItem

    Friend Sub initColors()

        ' Clearing first lets repeated calls rebuild the palette without duplicates. The order of
        ' the calls below fixes which number maps to which colour.
        ColorList.Clear()

        AddColorToList(Color.Red, "Red")
        AddColorToList(Color.Green, "Green")
        AddColorToList(Color.Blue, "Blue")
        AddColorToList(Color.Brown, "Brown")
        AddColorToList(Color.Magenta, "Magenta")
        AddColorToList(Color.Black, "Black")
        AddColorToList(Color.CadetBlue, "Cadet Blue")

        AddColorToList(Color.Orange, "Orange")
        AddColorToList(Color.Pink, "Pink")
        AddColorToList(Color.Indigo, "Indigo")
        AddColorToList(Color.IndianRed, "Indian Red")
        AddColorToList(Color.Bisque, "Bisque")
        AddColorToList(Color.Purple, "Purple")
        AddColorToList(Color.DarkBlue, "Dark Blue")
        AddColorToList(Color.BlueViolet, "Blue Violet")
        AddColorToList(Color.BurlyWood, "Burly Wood")
        AddColorToList(Color.Chartreuse, "Chartreuse")
        AddColorToList(Color.Chocolate, "Chocolate")
        AddColorToList(Color.Coral, "Coral")
        AddColorToList(Color.CornflowerBlue, "Cornflower Blue")
        AddColorToList(Color.Crimson, "Crimson")
        AddColorToList(Color.Cyan, "Cyan")
        AddColorToList(Color.DarkGray, "Dark Gray")
        AddColorToList(Color.DarkGreen, "Dark Green")
        AddColorToList(Color.DarkKhaki, "Dark Khaki")
        AddColorToList(Color.DarkMagenta, "Dark Magenta")
        AddColorToList(Color.DarkOliveGreen, "Dark Olive Green")
        AddColorToList(Color.DarkOrange, "Dark Orange")
        AddColorToList(Color.DarkOrchid, "Dark Orchid")
        AddColorToList(Color.DarkRed, "Dark Red")
        AddColorToList(Color.DarkSalmon, "Dark Salmon")
        AddColorToList(Color.DarkSeaGreen, "Dark Sea Green")
        AddColorToList(Color.DarkSlateBlue, "Dark Slate Blue")
        AddColorToList(Color.DarkSlateGray, "Dark Slate Gray")
        AddColorToList(Color.DarkTurquoise, "Dark Turquoise")
        AddColorToList(Color.DarkViolet, "Dark Violet")
    End Sub

    Private Sub setXYplotDefaultsFromOptions(ByVal p As XYplot)
        Dim ax, ay As range
        With p
            .BackColor = Color.White

            ' Both ranges start at -1 to 1. They keep that value when the typed limits do not
            ' parse and no synchronisation is active.
            .Xrange = New range(-1, 1)
            .Yrange = New range(-1, 1)


            .AutogridExtension = Options.cmbAreaExtension.SelectedIndex

            .Automargin = True

            .EnableLegend = Options.ckbShowLegend.Checked
            .EnablePrefix = Options.ckbEngineering.Checked
            .UnitsAtAxis = Options.ckbUnitsAtAxis.Checked
            .VerticalYLabel = Options.ckbVerticalYlabel.Checked
            .LabelsAtAxisEnds = Options.ckbLabelsAtAxisEnds.Checked


            .ShowMajorHGrid = Options.ckbMajorHgrid.Checked
            .ShowMinorHGrid = Options.ckbMinorHgrid.Checked
            .ShowMajorVGrid = Options.ckbMajorVgrid.Checked
            .ShowMinorVGrid = Options.ckbMinorVgrid.Checked
            .InvertBackground = Options.ckbInvertBackground.Checked

            .FrameGraph = Options.ckbFrameGraph.Checked
            .GridDashed = Options.ckbGridStyleDashed.Checked


            ' The combo index is 0-based and LegendPosition is stored one higher.
            .LegendPosition = Options.cmbLegendPosition.SelectedIndex + 1

            ' The first entry that fails to convert stops the rest of this block. For example, a
            ' non-numeric major grid width leaves all later fields, including gType, unset.
            Try
                .MajorGridLineWidth = CInt(Options.cmbMajorGridWidth.Text)
                .MinorGridLineWidth = CInt(Options.cmbMinorGridWidth.Text)
                .LegendColumns = Options.nudLegendColumns.Value
                .LegendFontSize = CInt(Options.cmbLegendFontSize.Text)
                .GridFontSize = CInt(Options.cmbGridFontSize.Text)
                .LabelFontSize = CInt(Options.cmbLabelFontSize.Text)
                .LabelFontSize = CInt(Options.cmbLabelFontSize.Text)
                .HeadFontSize = CInt(Options.cmbHeadFontSize.Text)
                .gType = Options.cmbGraphType.SelectedIndex
            Catch ex As Exception
            End Try

            .Headline = Options.txtHeadline.Text
            .YLabel = Options.txtYlabel.Text
            .Yunit = Options.txtYunit.Text
            .XLabel = Options.txtXlabel.Text
            .Xunit = Options.txtXunit.Text

            ' A synchronised range overrides the typed limits.
            If menuSessionSynchXRange.Checked Or menuSessionSynchXYRange.Checked Then
                .Xrange = NewGraphXrange
            ElseIf parseEng(Options.txtXmin.Text, ax.min) And parseEng(Options.txtXmax.Text, ax.max) Then
                .Xrange = ax
            End If
            If menuSessionSynchYRange.Checked Or menuSessionSynchXYRange.Checked Then
                .Yrange = NewGraphYrange
            ElseIf parseEng(Options.txtYmin.Text, ay.min) And parseEng(Options.txtYmax.Text, ay.max) Then
                .Yrange = ay
            End If


            .LogX = Options.ckbLogX.Checked
            .LogY = Options.ckbLogY.Checked

        End With

    End Sub

    Public Sub setCurveDefaults(ByVal curve1 As curve)

        ' Without an active plot the curve keeps its current settings.
        If activeXYplot() Is Nothing Then
            Exit Sub
        End If

        ' As above, a failed conversion skips every later assignment. For example, a non-numeric
        ' line width leaves everything after connect unchanged.
        Try

            With curve1
                .connect = Options.cmbConnect.SelectedIndex
                .linewidth = CInt(Options.cmbLineWidth.Text)
                .visible = Options.ckbCurveVisible.Checked
                .inLegend = Options.ckbShowCurveInLegend.Checked
                .backtrace = Options.ckbCurveBacktrace.Checked
                .forwardtrace = Options.ckbCurveForwardtrace.Checked
                .verticaltrace = Options.ckbCurveVerticaltrace.Checked
                .marksize = CInt(Options.cmbMarkSize.Text)
                .markfreq = Options.cmbMarkFreq.SelectedIndex
                .marktype = Options.cmbMarkType.SelectedIndex
                .transpmarker = Options.ckbTransparentMarkers.Checked
                .clip = Options.cmbClip.SelectedIndex
                .smoothing = True
                .digiDisplayType = Options.cmbDigitalDisplayType.SelectedIndex
                parseEng(Options.txtDigitalThreshold.Text, .digiThreshold)

            End With

        Catch ex As Exception
        End Try

    End Sub

    Friend Function ColorFromNo(ByVal colnum As Integer) As CurveColor
        ' Numbers wrap around the palette, so with 36 colours number 37 gives Green. colnum must
        ' be non-negative and ColorList must not be empty, or the lookup throws.
        colnum = colnum Mod ColorList.Count
        Return ColorList.Item(colnum)
    End Function

    Friend Function mdiAreaWidth() As Integer
        Return Width - kk
    End Function

    Friend Function mdiAreaHeight() As Integer
        Dim h As Integer = Height - kl
        If menuSessionShowToolbar.Checked Then
            h -= ToolStrip1.Size.Height
        End If

        If menuSessionShowStatusbar.Checked Then
            h -= StatusStrip1.Size.Height
        End If

        Return h
    End Function

    Friend Function appWidth(ByVal mdiAreaWidth1 As Integer) As Integer
        Return mdiAreaWidth1 + kk
    End Function

    ''' <summary>
    ''' This is the inverse of mdiAreaHeight while toolbar and status bar visibility stay unchanged.
    ''' </summary>
    Friend Function appHeight(ByVal mdiAreaHeight1 As Integer) As Integer
        Dim h As Integer = mdiAreaHeight1 + kl
        If menuSessionShowToolbar.Checked Then
            h += ToolStrip1.Size.Height
        End If

        If menuSessionShowStatusbar.Checked Then
            h += StatusStrip1.Size.Height
        End If

        Return h
    End Function

    Friend Sub SetChildrenFreezeValues()
        ' Nothing is recalculated while the active child is maximized, because the children's
        ' sizes are not their tiled sizes then.
        If (ActiveWindow() Is Nothing) Then Exit Sub
        If (ActiveWindow().WindowState = FormWindowState.Maximized) Then Exit Sub

        Dim wi As Child
        Dim newHeight, newWidth As Integer
        Dim rrsc, rsc As Boolean


        ' Both redraw options are switched off for the whole resize pass and restored only at the
        ' end. Any early exit added below must restore them too.
        rrsc = Options.ckbRedrawWhileResize.Checked
        rsc = Options.ckbRedrawSizeChange.Checked
        'als ResizeEnd-Event aktiv ist, wird DoRedrawAll nicht explizt in DaughterResize() aufgerufen, sondern indirekt via setChildrenFreezeValues --> also parallel zum aufgerufenen DoRedrawAll aus parent aus ResizeEnd-Event heraus! Option rsc = true, wenn drawsizechange ein-jedes Redraw-Befehl wird sofort abgearbeitet und greift die  DrawInfo der noch nicht auf neue Größe angepassten Children an --  ==> Lösung ist Kinder grad um diese zwei Optionen zu kürzen
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False


        If menuWindowFreeze.Checked Then
            'die Achsendarstellung sollte vorab synchronisiert werden, sonst stimmt Zahl der Gitterlinien nicht mit vorher gesetzten freeze-Aspekten überein - Fehler in der Kalkulation außerhalb eines Redraw-Befehls! weil dort freezeWundH nur temporär überschrieben werden, um mit BufferedBitmap grobe Vorschau zu zeichnen
            AdjustExactWindowPositions()

            FitMainWindowSize()

        End If


        For index As Integer = 0 To MdiChildren.Length - 1
            wi = MdiChildren(index)

            ' A minimized child is restored first so that its Width and Height are real sizes
            ' before they are measured and written back.
            If wi.WindowState = FormWindowState.Minimized Then wi.WindowState = FormWindowState.Normal

            newWidth = wi.Width
            newHeight = wi.Height

            'must be called with hidden tabControl1, because SizeHasChanged()->graphSizeHasChanged()->evry Graph.Refresh() crashed the application, but don't know what went wrong with Refresh() while TabControl is visible
            wi.TabControl1.Visible = False
            'wi.freezeX wi.freezeY werden bereits relativ 0-1 zu den initialen Werten eingetragen
            If menuWindowFreeze.Checked Then
                wi.CalculateFreezeValues()

                If Options.ckbFrozenWindowsFrameless.Checked Then
                    wi.FormBorderStyle = FormBorderStyle.None
                End If
            Else
                wi.FormBorderStyle = FormBorderStyle.SizableToolWindow
            End If


            'durch Zuweisung des selben wertes (bei Aktivierung von Freeze!) wird der sizeChange-Event ausgelöst, in dem FreezeEnforce vordefinierte Maße durchsetzt.(max 10% Abweichung der Aktuellen Breite&Höhe)
            wi.Size = New Size(newWidth, newHeight)

            ' The tab control is shown again only after the size assignment above, so the resize
            ' runs while it is hidden.
            wi.TabControl1.Visible = True

            ' Without range synchronisation each window is redrawn on its own. With
            ' synchronisation one synchronised redraw follows after the loop instead.
            If (rsc And menuSessionSynchNoneRange.Checked) Then
                RedrawXYandCursorsOfWindow(wi, False, False, False, False, False, True)
            End If

        Next index

        If (rsc And Not menuSessionSynchNoneRange.Checked) Then
            RedrawSynchActiveXY(False, False, False, False)
        End If


        If menuWindowFreeze.Checked Then
            ' When frozen, the minimum size comes from the children's frozen layout. Otherwise it
            ' falls back to designMinimumSize.
            SetMinimumSizeFromChildren()
            'Parent-Window kann nun auch autoskaliert werden, wenn GratisRäume zwischen dessen child-windows gezogen werden
        Else
            MinimumSize = designMinimumSize
        End If

        UpdateActiveWindowMenus()
        UpdateActiveGraphMenus()

        Options.ckbRedrawWhileResize.Checked = rrsc
        Options.ckbRedrawSizeChange.Checked = rsc
    End Sub

    Private Sub SetMinimumSizeFromChildren()
        Dim i, j As Integer
        Dim maxX As Double = 0
        Dim maxY As Double = 0
        Dim px, py As Boolean
        Dim frbreit, frhoch As Double
        Dim w, h As Integer

        'durch Überlappung kleiner Kinder in größere können auch größere Kinder zusammengedrückt werden, wodurch ein größeres Stück Mainfenster frei wird
        For i = 0 To MdiChildren.Length - 1
            Dim Wi1 As Child = MdiChildren(i)
            'freezeX+Y==0! d.h. Breite ist auf 100% freigegeben
            frbreit = CType(Wi1.MinimumSize.Width / (1 - Wi1.freezeX), Double)
            frhoch = Wi1.MinimumSize.Height / (1 - Wi1.freezeY)
            maxX = System.Math.Max(maxX, frbreit)
            maxY = System.Math.Max(maxY, frhoch)

            For j = 0 To MdiChildren.Length - 1
                If j <> i Then
                    Dim Wi2 As Child = MdiChildren(j)
                    'x-achsen überlappung? (0.1<=freezeX<=0.1+0.4) or (0.1<=0.1+0.4<=0.1+0.4)...
                    px = (Wi2.freezeX >= Wi1.freezeX) And (Wi2.freezeX <= Wi1.freezeX + Wi1.freezeW) 'überlappung des Inneren Linken Rands von Wi2 in Windowbreite of Wi1 ?
                    px = px Or ((Wi2.freezeX + Wi2.freezeW >= Wi1.freezeX) And (Wi2.freezeX + Wi2.freezeW <= Wi1.freezeX + Wi1.freezeW))
                    px = px Or ((Wi1.freezeX >= Wi2.freezeX) And (Wi1.freezeX <= Wi2.freezeX + Wi2.freezeW))
                    py = (Wi2.freezeY >= Wi1.freezeY) And (Wi2.freezeY <= Wi1.freezeY + Wi1.freezeH)
                    py = py Or ((Wi2.freezeY + Wi2.freezeH >= Wi1.freezeY) And (Wi2.freezeY + Wi2.freezeH <= Wi1.freezeY + Wi1.freezeH))
                    py = py Or ((Wi1.freezeY >= Wi2.freezeY) And (Wi1.freezeY <= Wi2.freezeY + Wi2.freezeH))
                    ' Wi1 lies in the same band of rows as Wi2 but does not overlap it
                    ' horizontally, and Wi2 starts to its right. Wi1 must then fit into the gap
                    ' between the two left edges. For example, a minimum of 200 with freezeX 0.1
                    ' and 0.5 needs 200 / 0.4 = 500 pixels.
                    If (Wi2.freezeX > Wi1.freezeX) And py And (Not px) Then
                        frbreit = CType(Wi1.MinimumSize.Width / (Wi2.freezeX - Wi1.freezeX), Double)
                        maxX = System.Math.Max(maxX, frbreit)
                    End If
                    ' This is the vertical mirror of the gap rule above. It applies when the
                    ' windows share a column band and Wi2 starts lower.
                    If (Wi2.freezeY > Wi1.freezeY) And px And (Not py) Then
                        frhoch = Wi1.MinimumSize.Height / (Wi2.freezeY - Wi1.freezeY)
                        maxY = System.Math.Max(maxY, frhoch)
                    End If
                End If
            Next
        Next


        'Flächenvorgaben in Pixel umrechnen
        w = appWidth(CInt(System.Math.Ceiling(maxX)))
        h = appHeight(CInt(System.Math.Ceiling(maxY)))

        ' The result never goes below designMinimumSize, however small the frozen children are.
        w = System.Math.Max(w, designMinimumSize.Width)
        h = System.Math.Max(h, designMinimumSize.Height)

        MinimumSize = New Size(w, h)

    End Sub

    Friend Sub ApplyFreezeSettingsToChilds()
        Dim i As Integer
        For i = 0 To MdiChildren.Length - 1
            Dim wi As Child = MdiChildren(i)
            wi.ApplyFreezeValues()
        Next i
    End Sub

    Public Function AddWindow(ByVal AddGraph1 As Boolean) As Child
        Dim wi1 As Child
        wi1 = New Child()
        AddHandler wi1.TabControl1.GotFocus, AddressOf enterWindow
        wi1.MdiParent = Me
        wi1.Text = "Window_" & CStr(WindowCounter)
        ' The counter only grows, so window titles stay distinct even after windows are closed.
        WindowCounter = WindowCounter + 1

        ' addGraph() targets ActiveWindow(), so it must run after Show.
        wi1.Show() 'toggles winState to "Normal"

        If (AddGraph1) Then
            addGraph()
        End If

        UpdateActiveWindowMenus()
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab())

        Try
            If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
        Catch ex As Exception
        End Try

        ' Adding a window always leaves freeze unchecked.
        menuWindowFreeze.Checked = False
        Return wi1
    End Function

    ''' <summary>
    ''' A new window with its first graph, as File > New Window makes it.
    ''' </summary>
    Public Function addInitWindow() As Child
        Return AddWindow(True)
    End Function

    Friend Sub ArrangeWindowsInColumns(ByVal columns As Integer)
        If MdiChildren.Length < 1 Then Exit Sub
        If (ActiveWindow() Is Nothing) Then Exit Sub
        If (ActiveWindow().WindowState = FormWindowState.Maximized) Then Exit Sub

        Dim rrsc, rsc As Boolean
        rrsc = Options.ckbRedrawWhileResize.Checked
        rsc = Options.ckbRedrawSizeChange.Checked
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False


        'für Kalkulation von Spaltenzahl und x, y, width, height der jeweiligen Windows benötige ich die tatsächliche UnderlapArea des ersten und des letzten Windows. Der Überlapp bezieht sich auf die Darstellungsart Ungefroren, in der alle Insides nebeneinander angezeigt werden sollen. Diese Berechnung ist also notwendig ungeachtet des aktuell eingestellten Status von CheckFreeze!
        Dim wi As Child
        'benötigt um die linke obere Ece und die rechte Untere Ecke abzustecken
        Dim xL, xR As Integer
        xL = 100000
        xR = -100000
        Dim i As Integer
        Dim ActualY(), TotalHeight As Integer
        Dim ActualX, ActualWidth As Integer


        'evtl. vorherige Mainsize wiederherstellen
        Me.ActiveWindow().WindowState = FormWindowState.Normal

        For i = 0 To MdiChildren.Length - 1
            wi = MdiChildren(i)
            'Platzzuweisung mit Einbezug der relativen/virtuellen Position des letzten Window
            wi.Xcenter = MdiChildren(i).Location.X + CInt(MdiChildren(i).Width / 2)
            wi.Ycenter = MdiChildren(i).Location.Y + CInt(MdiChildren(i).Height / 2)
            xL = System.Math.Min(CType(MdiChildren(i), Child).Xcenter, xL)
            xR = System.Math.Max(CType(MdiChildren(i), Child).Xcenter, xR)
        Next i

        'Abfangen einer Division durch Null
        If xL = xR Then columns = 1


        'Spalte 1 ist URGRund nicht links, also mit X=0 beginnend! Es geht nur um Anzahl der Spalten und um Angabe der Spalte, in welcher jedes child vorkommt!
        Dim sp, sr As Integer
        If columns < 2 Then
            For i = 0 To MdiChildren.Length - 1
                CType(MdiChildren(i), Child).column = 1
            Next i
        Else


            ' With Option Strict Off the quotient is rounded to Integer. For example, centres
            ' spanning 100 to 700 in 3 columns give sp = 200. A centre at 700 yields column 4,
            ' which the next line clamps to 3.
            sp = System.Math.Max(1, (xR - xL) / columns) ' centres closer than the count of columns would give 0

            For i = 0 To MdiChildren.Length - 1
                CType(MdiChildren(i), Child).column = CInt(System.Math.Floor(((CType(MdiChildren(i), Child).Xcenter) - xL) / sp)) + 1
                CType(MdiChildren(i), Child).column = System.Math.Min(CType(MdiChildren(i), Child).column, columns)
            Next i
        End If

        'row=0 bedeutet: Fenster row noch nicht zugewiesen -> ungeprüft
        For i = 0 To MdiChildren.Length - 1
            CType(MdiChildren(i), Child).row = 0
        Next i


        'in jeder Spalte alle child mit row=0 nach oben absteigend auf eindeutige Platzzuweisung überprüfen
        ReDim ActualY(columns)
        Dim ii As Integer
        Dim isBelegt As Boolean
        For sp = 1 To columns
            'sp beginnt mit 1 und ii auch ...
            ii = 1
            ActualY(sp) = 0
            'für jede def. Spalte 'sp' werden die Fenster mit row=0 und kleinstem yMittelpunkt gesucht, d.h. sie werden oben eingereiht
            'sp++ wird erst Inkrementiert, wenn eine Spalte leer ist, d.h. in einem Durchlauf alle windows erledigt sind und kein einziges mehr einen row=0 -> Spalte besetzt.
            Do
                ' The sentinel 1000000 stands for "none found". Each pass picks the unassigned
                ' window with the smallest Ycenter in this column. On equal centres the later
                ' index wins because of <=.
                ActualX = 1000000
                isBelegt = False
                For i = 0 To MdiChildren.Length - 1
                    If (CType(MdiChildren(i), Child).column = sp) And (CType(MdiChildren(i), Child).row = 0) Then
                        If CType(MdiChildren(i), Child).Ycenter <= ActualX Then
                            ActualX = CType(MdiChildren(i), Child).Ycenter
                            sr = i
                            isBelegt = True
                        End If
                    End If
                Next
                If ActualX = 1000000 Then Exit Do
                CType(MdiChildren(sr), Child).row = ii
                ActualY(sp) = ii
                ii += 1
            Loop While isBelegt
        Next

        'windows in Spalten von Oben nach Unten anordnen
        ActualWidth = CInt(System.Math.Floor(mdiAreaWidth() / columns))
        For i = 0 To MdiChildren.Length - 1
            wi = MdiChildren(i)
            wi.WindowState = FormWindowState.Normal
            ' Each column splits the full height among its own windows. Columns with fewer windows
            ' therefore get taller windows.
            TotalHeight = CInt(System.Math.Floor(mdiAreaHeight() / ActualY(wi.column)))
            wi.Location = New Point(ActualWidth * (wi.column - 1), TotalHeight * (wi.row - 1))
            wi.Width = ActualWidth
            wi.Height = TotalHeight
        Next

        ' Freeze values are recomputed from the new sizes while both redraw options are still off.
        If menuWindowFreeze.Checked Then SetChildrenFreezeValues()


        Options.ckbRedrawWhileResize.Checked = rrsc
        Options.ckbRedrawSizeChange.Checked = rsc


        'defaultmässig sollte freeze an sein
        If Options.ckbFreezeWindowsAfterArrange.Checked And Not menuWindowFreeze.Checked Then
            menuWindowFreeze.Checked = True
        Else
            If Options.ckbRedrawSizeChange.Checked Then RedrawAllGraphs()
        End If

    End Sub

    Friend Sub ArrangeWindowsInRows(ByVal rows As Integer)
        If MdiChildren.Length < 1 Then Exit Sub

        Dim wi As Child
        Dim i, r, c() As Integer
        Dim ActualY, TotalHeight, ActualWidth As Integer
        Dim rrsc, rsc As Boolean
        rrsc = Options.ckbRedrawWhileResize.Checked
        rsc = Options.ckbRedrawSizeChange.Checked
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False


        'für Kalkulation von r- und c- und x, y, width, height der jeweiligen Windows benötige ich die tatsächliche UnderlapArea des ersten und des letzten Windows. Der Überlapp bezieht sich auf die Darstellungsart Ungefroren, in der alle Insides nebeneinander angezeigt werden sollen. Diese Berechnung ist also notwendig ungeachtet des aktuell eingestellten Status von CheckFreeze!
        'benötigt um die linke obere Ece und die rechte Untere Ecke abzustecken
        Dim xL, xR As Integer
        xL = 100000
        xR = -100000


        'evtl. vorherige Mainsize wiederherstellen
        Me.ActiveWindow().WindowState = FormWindowState.Normal

        'Alle children einem korrekten Row-Index zuweisen
        For i = 0 To MdiChildren.Length - 1
            wi = MdiChildren(i)
            wi.Xcenter = MdiChildren(i).Location.X + CInt(MdiChildren(i).Width / 2)
            wi.Ycenter = MdiChildren(i).Location.Y + CInt(MdiChildren(i).Height / 2)
            ' In this method xL and xR hold the smallest and largest Ycenter, because rows are
            ' split by vertical position.
            xL = System.Math.Min(CType(MdiChildren(i), Child).Ycenter, xL)
            xR = System.Math.Max(CType(MdiChildren(i), Child).Ycenter, xR)
        Next i

        'Abfangen einer Division durch Null
        If xL = xR Then rows = 1


        Dim sp As Integer
        If rows < 2 Then
            For i = 0 To MdiChildren.Length - 1
                CType(MdiChildren(i), Child).row = 1
            Next i
        Else
            sp = System.Math.Max(1, (xR - xL) / rows) ' centres closer than the count of rows would give 0

            For i = 0 To MdiChildren.Length - 1
                CType(MdiChildren(i), Child).row = CInt(System.Math.Floor(((CType(MdiChildren(i), Child).Ycenter) - xL) / sp)) + 1
                CType(MdiChildren(i), Child).row = System.Math.Min(CType(MdiChildren(i), Child).row, rows)
            Next i

        End If

        'Spalten 0<=i<=columns zählen die Anzahl an Childs in der jeweiligen Spalte
        For i = 0 To MdiChildren.Length - 1
            CType(MdiChildren(i), Child).column = 0
        Next i

        'in jeder Zeile alle child mit column=0 (also noch nicht eingeordneten) nach links absteigend auf eindeutige Platzzuweisung überprüfen
        ReDim c(rows)
        Dim isbelegt As Boolean
        For r = 1 To rows
            sp = 1
            c(r) = 0
            Do
                ActualY = 1000000
                Dim ic As Integer
                isbelegt = False
                For i = 0 To MdiChildren.Length - 1
                    If (CType(MdiChildren(i), Child).row = r) And (CType(MdiChildren(i), Child).column = 0) Then
                        If CType(MdiChildren(i), Child).Xcenter <= ActualY Then
                            ActualY = CType(MdiChildren(i), Child).Xcenter
                            ic = i
                            isbelegt = True
                        End If
                    End If
                Next
                If ActualY = 1000000 Then Exit Do
                CType(MdiChildren(ic), Child).column = sp
                c(r) = sp
                sp += 1
            Loop While isbelegt
        Next

        'windows in Spalten von Oben nach Unten anordnen
        TotalHeight = CInt(System.Math.Floor(mdiAreaHeight() / rows))

        For i = 0 To MdiChildren.Length - 1
            Dim child1 As Child = MdiChildren(i)
            child1.WindowState = FormWindowState.Normal
            ' Each row splits the full width among its own windows. For example, 2 windows in a
            ' 1000-pixel area get 500 each.
            ActualWidth = CInt(System.Math.Floor(mdiAreaWidth() / c(child1.row)))
            child1.Location = New Point(ActualWidth * (child1.column - 1), TotalHeight * (child1.row - 1))
            child1.Height = TotalHeight
            child1.Width = ActualWidth
        Next

        If menuWindowFreeze.Checked Then SetChildrenFreezeValues()

        Options.ckbRedrawWhileResize.Checked = rrsc
        Options.ckbRedrawSizeChange.Checked = rsc


        'defaultmässig sollte freeze an sein
        If Options.ckbFreezeWindowsAfterArrange.Checked And Not menuWindowFreeze.Checked Then
            menuWindowFreeze.Checked = True
        Else
            If Options.ckbRedrawSizeChange.Checked Then RedrawAllGraphs()
        End If

    End Sub

    Public Sub addGraph()
        addGraph(ActiveWindow())
    End Sub
    Public Sub addGraph(ByVal index As Integer)
        addGraph(ActiveWindow(), index)
    End Sub
    Public Sub addGraph(ByVal window1 As Child)
        ' Without an index, the graph is appended after the last tab page.
        addGraph(window1, window1.TabControl1.TabPages.Count)
    End Sub
End Class 'Main
