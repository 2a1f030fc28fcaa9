' Shows the main window's active XY plot in a properties dialog and lets its graph, curve and note
' fields be edited. On load the form places itself, then get_all_graphdata takes a snapshot of the
' plot into globalBackup, fills the window name, the navigation buttons and the colour list, and
' loads the graph, curve and note fields while suppressEvents is raised. DisableAll switches every
' editor off when no plot is active. The compare helpers work in pairs: a Main*InCompare call
' seeds a compare record from one item with every Common flag True, then the matching
' initialize*Compare call clears each flag on which another item differs. On closing, the dialog
' stores its position in Main and may trigger a redraw.
Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbMajorHgrid As System.Windows.Forms.CheckBox
    Friend WithEvents ckbGridDashed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbFrameGraph As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbYaxisScale As System.Windows.Forms.ComboBox
    Friend WithEvents cmbXaxisScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ckbUnitsAtAxis As System.Windows.Forms.CheckBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMinorGridWidth As System.Windows.Forms.ComboBox
    Protected Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cmbMajorGridWidth As System.Windows.Forms.ComboBox
    Protected Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents HighlightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Filled by copyMe only when get_all_graphdata runs with ResetDiscard True and a plot is
    ''' active; otherwise it keeps the last snapshot taken.
    ''' </summary>
    Private globalBackup As New XYplot      'Discard snapshot of the active plot
    ''' <summary>
    ''' True only while globalBackup holds a snapshot of the plot that was active at the last reset;
    ''' False when no plot was active then.
    ''' </summary>
    Private globalDiscard As Boolean
    ''' <summary>
    ''' Cleared on every call to get_all_graphdata, so a refresh for another window never reuses an
    ''' earlier answer.
    ''' </summary>
    Private GotoAlreadyAsked As Boolean
    Private suspressSchiftUpDownSelectAll As Boolean

    ''' <summary>
    ''' Saves the dialog position and marks it valid, so the next GraphProp_Load can reopen the
    ''' dialog where the user left it.
    ''' </summary>
    Private Sub GraphProp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.Main.LastGraphPropX = Me.Location.X
        My.Forms.Main.LastGraphPropY = Me.Location.Y
        My.Forms.Main.LastGraphPropLocValid = True
        My.Forms.Main.UpdateActiveGraphMenus()
        ' The plot is redrawn on close only when the redraw-on-close option is on and the
        ' redraw-on-change option is off. The And operator evaluates both checkbox reads.
        If My.Forms.Options.ckbRedrawPropertiesClosed.Checked = True And My.Forms.Options.ckbRedrawPropertiesChanged.Checked = False Then My.Forms.Main.RedrawSynchActiveXY(False, True, False, False)
    End Sub

    Private Sub GraphProp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = My.Forms.Options.ckbGraphPropOnTop.Checked
        Dim mypoint As New Point
        ' The dialog opens under the mouse when positions are not remembered or none has been
        ' stored yet. The Or operator evaluates both operands.
        If Not My.Forms.Options.ckbRememberDialogPosition.Checked Or My.Forms.Main.LastGraphPropLocValid = False Then
            mypoint.X = MousePosition.X
            mypoint.Y = MousePosition.Y
            ' The dialog is centred horizontally on the cursor and its top sits 8 pixels above it.
            ' For example, with a 400-wide form and the mouse at (100, 50), the point becomes
            ' (-100, 42) before clamping.
            mypoint.X -= CInt(Me.Width / 2)
            mypoint.Y -= 8
            Dim PrimaryScreenWidth, PrimaryScreenHeight As Integer
            PrimaryScreenWidth = Screen.PrimaryScreen.Bounds.Width
            PrimaryScreenHeight = Screen.PrimaryScreen.Bounds.Height
            ' Clamping to 0 first and then to the screen size minus the form size keeps the dialog
            ' on the primary screen. In the example, X goes from -100 to 0. If the form is larger
            ' than the screen, the second clamp can make the value negative again.
            mypoint.X = Math.Max(0, mypoint.X)
            mypoint.Y = Math.Max(0, mypoint.Y)
            ' The bounds come only from the primary screen, so a mouse on another monitor still
            ' places the dialog inside the primary screen's area.
            mypoint.X = Math.Min(PrimaryScreenWidth - Me.Width, mypoint.X)
            mypoint.Y = Math.Min(PrimaryScreenHeight - Me.Height, mypoint.Y)
        Else
            mypoint.X = My.Forms.Main.LastGraphPropX
            mypoint.Y = My.Forms.Main.LastGraphPropY
        End If
        Me.Location = mypoint
        ' Reopens the tab that was last shown; Main owns that index.
        Me.tabControlGraphProp.SelectedIndex = My.Forms.Main.LastGraphPropTabOpen
        ' The first load always takes a fresh discard snapshot and rebuilds both lists.
        get_all_graphdata(True, True)
    End Sub

    ''' <summary>
    ''' ResetDiscard replaces the discard snapshot; updateLists forces the curve and note lists to
    ''' be rebuilt even when their counts still match the plot.
    ''' </summary>
    Public Sub get_all_graphdata(Optional ByVal ResetDiscard As Boolean = False, Optional ByVal updateLists As Boolean = False)
        If ResetDiscard = True Then
            If My.Forms.Main.activeXYplot() Is Nothing Then
                globalDiscard = False
            Else
                ' The snapshot is taken before any field is loaded, so it reflects the plot as it
                ' was when the dialog was reset.
                My.Forms.Main.activeXYplot().copyMe(globalBackup)
                globalDiscard = True
            End If
            ' Disabled whenever a new snapshot is taken, whether or not a plot is active.
            btnDiscard.Enabled = False
        End If
        ' Every exit path below must set this back to False; the early Exit Sub does so before
        ' leaving.
        suppressEvents = True         'Set to True to disable firing of all form element events
        If My.Forms.Main.ActiveWindow() Is Nothing Then
            txtWindowName.Text = ""
        Else
            txtWindowName.Text = My.Forms.Main.ActiveWindow().Text
        End If
        GotoAlreadyAsked = False    'Whenever thr user selects a new window, the previos reply does not longer holds.
        ' The previous and next buttons are enabled only when Main reports a neighbouring window.
        If My.Forms.Main.PrevWindow() Is Nothing Then
            btnPrevWindow.Enabled = False
        Else
            btnPrevWindow.Enabled = True
        End If
        If My.Forms.Main.NextWindow() Is Nothing Then
            btnNextWindow.Enabled = False
        Else
            btnNextWindow.Enabled = True
        End If
        'assign colors to combobox
        cmbColor.Items.Clear()
        Dim mcolor As New CurveColor()
        For Each mcolor In My.Forms.Main.ColorList
            ' Each entry is numbered from 1 in list order because Count is read before the Add.
            ' For example, colours red and blue become "1 red" and "2 blue".
            cmbColor.Items.Add((cmbColor.Items.Count + 1).ToString + " " + mcolor.name)
        Next
        'begin of fill list of parameters
        If My.Forms.Main.activeXYplot() Is Nothing Then
            ' With no plot active the editors are turned off and the graph, curve and note fields
            ' are not loaded.
            DisableAll(False)
            suppressEvents = False
            Exit Sub
        Else
            DisableAll(True)
            getGraphParameters()
            'general parameters
            ' Lists left from another plot (e.g. a new window while the dialog is open) are rebuilt too.
            If updateLists = True Or lbxCurves.Items.Count <> My.Forms.Main.activeXYplot().CurveList.Count Or lbxNotes.Items.Count <> My.Forms.Main.activeXYplot().NoteList.Count Then
                'warning: the following instructions fires the selected change event!!!!
                updateCurveList()
                ' The note list is rebuilt after the curve list. Each rebuild selects its first
                ' entry when it has one and then loads that entry's fields.
                updateNoteList()
            Else
                getCurveParameters()        'normally, the function is called by the eventhandler when updating the curve list; if the list is not updated, then we must call it here.
                getNoteParameters()         'idem, for Note parameters.
            End If
        End If
        suppressEvents = False
    End Sub

    ''' <summary>
    ''' e is the enable flag: True enables all the listed controls, False disables them. Whatever e
    ''' is, the curve title and the note title and text are cleared, so the callers must refill them
    ''' afterwards.
    ''' </summary>
    Private Sub DisableAll(ByVal e As Boolean)
        txtWindowName.Enabled = e
        txtGraphTitle.Enabled = e
        cmbGraphType.Enabled = e
        txtHeadline.Enabled = e
        txtXlabel.Enabled = e
        txtYlabel.Enabled = e
        txtXunit.Enabled = e
        txtYunit.Enabled = e
        ckbVerticalYlabel.Enabled = e
        ckbLabelsAtAxisEnds.Enabled = e
        ckbMajorHgrid.Enabled = e
        ckbMajorVgrid.Enabled = e
        ckbMinorHgrid.Enabled = e
        ckbMinorVgrid.Enabled = e
        cmbMajorGridWidth.Enabled = e
        cmbMinorGridWidth.Enabled = e
        ckbInvertBackground.Enabled = e
        ckbFrameGraph.Enabled = e
        ckbGridDashed.Enabled = e
        btnSelectBitmapGraphicsFile.Enabled = e
        ckbShowLegend.Enabled = e
        ckbShowPrefixes.Enabled = e
        ckbUnitsAtAxis.Enabled = e
        cmbLabelFontSize.Enabled = e
        cmbHeadFontSize.Enabled = e
        cmbGridFontSize.Enabled = e
        cmbLegendFontSize.Enabled = e
        txtXmax.Enabled = e
        txtXmin.Enabled = e
        txtXcenter.Enabled = e
        txtXspan.Enabled = e
        txtYmax.Enabled = e
        txtYmin.Enabled = e
        ckbLogX.Enabled = e
        ckbLogY.Enabled = e
        cmbAreaExtension.Enabled = e
        cmbLegendPosition.Enabled = e
        cmbXaxisScale.Enabled = e
        cmbYaxisScale.Enabled = e
        nudLegendColumns.Enabled = e
        txtGraphicsFile.Enabled = e
        btnAutoscale.Enabled = e
        btnRefresh.Enabled = e

        'curves
        ctmCurvesNew.Enabled = e
        ctmCurvesLoad2Col.Enabled = e
        ctmCurvesLoadSelectCol.Enabled = e
        lbxCurves.Enabled = e
        ' This is cleared even when enabling; getCurveParameters refills it later in
        ' get_all_graphdata.
        txtCurveTitle.Text = ""
        txtCurveTitle.Enabled = e
        cmbConnect.Enabled = e
        ckbCurveVisible.Enabled = e
        ckbBacktrace.Enabled = e
        ckbVerticalTrace.Enabled = e
        ckbForwardTrace.Enabled = e
        ckbShowCurveInLegend.Enabled = e
        ckbTransparentMarkers.Enabled = e
        cmbMarkSize.Enabled = e
        cmbMarkType.Enabled = e
        cmbMarkFreq.Enabled = e
        cmbClip.Enabled = e
        cmbLineWidth.Enabled = e
        cmbColor.Enabled = e
        cmbDigitalDisplayType.Enabled = e
        txtDigitalThreshold.Enabled = e
        ' The colour preview box is hidden rather than disabled.
        pbxColor.Visible = e

        ctmCurvesDelete.Enabled = e
        ctmCurvesEdit.Enabled = e
        ctmCurvesStatistics.Enabled = e
        ctmCurvesSaveAs.Enabled = e

        txtCurveFile.Enabled = e
        btnBrowseCurveDataFile.Enabled = e
        nudXcolumn.Enabled = e
        nudYcolumn.Enabled = e

        ctmCurvesSelAll.Enabled = e
        ctmCurvesInvertSelection.Enabled = e

        ctmCurvesCopy.Enabled = e
        ctmCurvesCut.Enabled = e
        ctmCurvesPasteAfter.Enabled = e
        ctmCurvesPasteBefore.Enabled = e

        'notes
        ckbNoteVisible.Enabled = e
        ckbNoteUseCoordinates.Enabled = e
        ckbNoteShowArrow.Enabled = e
        ckbNoteTransparent.Enabled = e
        ckbNoteItalic.Enabled = e
        txtNoteTitle.Enabled = e
        cmbNoteFontSize.Enabled = e
        cmbNoteOrientation.Enabled = e
        txtNoteText.Enabled = e
        nudNoteXloc.Enabled = e
        nudNoteYloc.Enabled = e
        txtNoteXco.Enabled = e
        txtNoteYco.Enabled = e

        lbxNotes.Enabled = e
        ' The note select-all and invert commands are not handled here; updateNoteList sets them
        ' according to the note count.
        txtNoteText.Clear()
        txtNoteTitle.Clear()
        btnAddNote.Enabled = e

        btnLoadCurve.Enabled = e
        btnDownCurve.Enabled = e
        btnUpCurve.Enabled = e
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the curve titles in CurveList order, so a list index matches a
    ''' CurveList index.
    ''' </summary>
    Private Sub updateCurveList()   'adds the curves of the actual window in the list in the upper left side of the graph properties
        ' BeginUpdate and EndUpdate stop the list box from repainting as each item is added.
        Me.lbxCurves.BeginUpdate()
        Me.lbxCurves.Items.Clear()
        For ctr As Integer = 0 To My.Forms.Main.activeXYplot().CurveList.Count - 1
            Me.lbxCurves.Items.Add(My.Forms.Main.activeXYplot().CurveList.Item(ctr).title)
        Next
        Me.lbxCurves.EndUpdate()
        If lbxCurves.Items.Count > 0 Then
            ' Setting the index fires SelectedIndexChanged, which loads the first curve's fields
            ' while suppressEvents is still True.
            lbxCurves.SelectedIndex = 0
            ctmCurvesSelAll.Enabled = True  'some commands must be enabled only if the there are curves; otherwise an exception will be thrown.
            ctmCurvesInvertSelection.Enabled = True
        Else
            ctmCurvesSelAll.Enabled = False  'some commands must be enabled only if the there are curves; otherwise an exception will be thrown.
            ctmCurvesInvertSelection.Enabled = False
        End If
        getCurveParameters()    'This call is unnecessary when items is greater than zero, because selectedIndexChanged event will fire.
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the note titles in NoteList order, so a list index matches a NoteList
    ''' index.
    ''' </summary>
    Private Sub updateNoteList()   'adds the notes of the actual window in the list in the left of the Notes Tab of graph properties
        Me.lbxNotes.BeginUpdate()
        Me.lbxNotes.Items.Clear()
        For ctr As Integer = 0 To My.Forms.Main.activeXYplot().NoteList.Count - 1
            Me.lbxNotes.Items.Add(My.Forms.Main.activeXYplot().NoteList.Item(ctr).title)
        Next
        Me.lbxNotes.EndUpdate()
        If lbxNotes.Items.Count > 0 Then
            ' Like the curve list, setting the index fires SelectedIndexChanged, which loads the
            ' first note's fields.
            lbxNotes.SelectedIndex = 0
            ctmNotesSelAll.Enabled = True   'some commands must be enabled only if the there are curves; otherwise an exception will be thrown.
            ctmNotesInvertSelection.Enabled = True  'same as above but for Invert selection command.
        Else
            ctmNotesSelAll.Enabled = False   'some commands must be enabled only if the there are curves; otherwise an exception will be thrown.
            ctmNotesInvertSelection.Enabled = False  'same as above but for Invert selection command.
        End If
        getNoteParameters()     'This call is unnecessary when items is greater than zero, because selectedIndexChanged event will fire.
    End Sub

    ''' <summary>
    ''' WinForms reports Checked as True for an Indeterminate box, so an indeterminate box ends up
    ''' Checked, while checked and unchecked boxes keep their state.
    ''' </summary>
    Private Sub uncheckbox(ByVal chk As CheckBox)
        If chk.Checked = True Then
            chk.CheckState = CheckState.Checked
        Else
            chk.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' A flag only ever changes from True to False here, so after this runs for every selected
    ''' curve, a Common flag stays True only if all the curves match the seed values. For example,
    ''' line widths 1, 1 and 2 give the seed 1, the second curve keeps the flag, and the third
    ''' clears it.
    ''' </summary>
    Private Sub initializeCurveCompare(ByVal c As curve, ByRef m As CurveCompare)
        ' Each field is compared with the seed values held in m, not with the previous curve, so
        ' the order of the curves does not matter.
        If Not c.title = m.title Then m.Commontitle = False
        If Not c.datafile = m.datafile Then m.Commondatafile = False
        If Not c.xcolumn = m.xcolumn Then m.Commonxcolumn = False
        If Not c.ycolumn = m.ycolumn Then m.Commonycolumn = False
        If Not c.linewidth = m.linewidth Then m.Commondrawpenwidth = False
        If Not c.linecolorno = m.linecolorno Then m.Commonlinecolorno = False
        If Not c.markercolorno = m.markercolorno Then m.Commonmarkercolorno = False
        If Not c.marksize = m.marksize Then m.Commonmarksize = False
        If Not c.marktype = m.marktype Then m.Commonmarktype = False
        If Not c.markfreq = m.markfreq Then m.Commonmarkfreq = False
        If Not c.transpmarker = m.transpmarker Then m.Commontranspmarker = False
        If Not c.connect = m.connect Then m.Commonconnect = False
        If Not c.linestyle = m.linestyle Then m.Commonlinestyle = False
        If Not c.clip = m.clip Then m.Commonclip = False
        If Not c.smoothing = m.smoothing Then m.Commonsmoothing = False
        If Not c.backtrace = m.backtrace Then m.Commonbacktrace = False
        If Not c.forwardtrace = m.forwardtrace Then m.Commonforwardtrace = False
        If Not c.verticaltrace = m.verticaltrace Then m.Commonverticaltrace = False
        If Not c.visible = m.visible Then m.Commonvisible = False
        If Not c.inLegend = m.inLegend Then m.Commoninlegend = False
        If Not c.digiThreshold = m.digiThreshold Then m.Commondigithreshold = False     'digithreshold obsolete, kept for compatibility
        If Not c.digiDisplayType = m.digiDisplayType Then m.commondigidisplaytype = False   'digitaldisplayType obsolete, kept for compatibility
    End Sub

    ''' <summary>
    ''' This works the same way as initializeCurveCompare but for notes. MainNoteInCompare must run
    ''' first, so that the values and flags in thisCompare start from one note.
    ''' </summary>
    Private Sub initializeNoteCompare(ByVal thisNote As Note, ByRef thisCompare As NoteCompare)
        If Not thisNote.title = thisCompare.title Then thisCompare.Commontitle = False
        If Not thisNote.text = thisCompare.text Then thisCompare.Commontext = False
        If Not thisNote.fontsize = thisCompare.fontsize Then thisCompare.commonfontsize = False
        If Not thisNote.xloc = thisCompare.xloc Then thisCompare.commonxloc = False
        If Not thisNote.yloc = thisCompare.yloc Then thisCompare.commonyloc = False
        If Not thisNote.xco = thisCompare.xco Then thisCompare.commonxco = False
        If Not thisNote.yco = thisCompare.yco Then thisCompare.commonyco = False
        If Not thisNote.visible = thisCompare.visible Then thisCompare.commonvisible = False
        If Not thisNote.orientation = thisCompare.orientation Then thisCompare.commonorientation = False
        If Not thisNote.usecoordinates = thisCompare.usecoordinates Then thisCompare.commonusecoordinates = False
        If Not thisNote.transparent = thisCompare.transparent Then thisCompare.commontransparent = False
        If Not thisNote.italic = thisCompare.italic Then thisCompare.commonitalic = False
        If Not thisNote.showarrow = thisCompare.showarrow Then thisCompare.commonshowarrow = False
    End Sub

    ''' <summary>
    ''' This must be the first call for a selection. It copies the curve's values into m and sets
    ''' every Common flag True, and initializeCurveCompare then clears the flags that differ.
    ''' </summary>
    Private Sub MainCurveInCompare(ByVal c As curve, ByRef m As CurveCompare)
        ' The seed values come from copyMyProperties; the flags below are then set so that a
        ' single selected curve counts as common on every field.
        c.copyMyProperties(m)
        With m
            .Commontitle = True
            .Commondatafile = True
            .Commonxcolumn = True
            .Commonycolumn = True
            .Commondrawpenwidth = True
            .Commonlinecolorno = True
            .Commonmarkercolorno = True
            .Commonmarksize = True
            .Commonmarktype = True
            .Commonmarkfreq = True
            .Commontranspmarker = True
            .Commonconnect = True
            .Commonlinestyle = True
            .Commonclip = True
            .Commonsmoothing = True
            .Commonbacktrace = True
            .Commonforwardtrace = True
            .Commonverticaltrace = True
            .Commonvisible = True
            .Commoninlegend = True
            .Commondigithreshold = True     'digithreshold obsolete, kept for compatibility
            .commondigidisplaytype = True   'digitaldisplayType obsolete, kept for compatibility
        End With
    End Sub

    ''' <summary>
    ''' This seeds a NoteCompare from one note and marks every field as common;
    ''' initializeNoteCompare then clears the flags for each other selected note that differs.
    ''' </summary>
    Private Sub MainNoteInCompare(ByVal thisNote As Note, ByRef m As NoteCompare)
        thisNote.copyProperties(m)
        With m
            .commonfontsize = True
            .commonorientation = True
            .Commontext = True
            .Commontitle = True
            .commonvisible = True
            .commonxloc = True
            .commonyloc = True
            .commonxco = True
            .commonyco = True
            .commonusecoordinates = True
            .commontransparent = True
            .commonshowarrow = True
            .commonitalic = True
        End With
    End Sub

End Class
