' Settings dialog in which the user edits program options and the colour palette that the graphs
' draw with. The palette itself lives in Main.ColorList. lbxColors is rebuilt from it by
' refreshColorList, and showColor fills the detail boxes and context-menu states from the
' selection. Every palette edit ends in colorListChanged, which rebuilds the list, redraws all
' graphs and refreshes an open graph-properties form. The combo-box TextChanged handlers correct
' bad entries the moment they are typed, and the option checkboxes push their effect to Main or to
' the other forms at once. Options are loaded by running a script file and saved through
' saveOptionsToDisk.
Imports System.Windows.Forms


Partial Public Class Options
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbButShowCurves As System.Windows.Forms.CheckBox

    Friend WithEvents ckbButShowNotes As System.Windows.Forms.CheckBox

    Friend WithEvents txtWindowY As System.Windows.Forms.TextBox

    Friend WithEvents lblY As System.Windows.Forms.Label

    Friend WithEvents lblX As System.Windows.Forms.Label

    Friend WithEvents txtWindowX As System.Windows.Forms.TextBox

    Friend WithEvents txtWindowWidth As System.Windows.Forms.TextBox

    Friend WithEvents txtWindowHeight As System.Windows.Forms.TextBox

    Friend WithEvents Label25 As System.Windows.Forms.Label

    Friend WithEvents Label29 As System.Windows.Forms.Label

    ''' <summary>
    ''' Its ValueChanged is one of the events handled by redrawOption_Changed, so changing it
    ''' redraws the open graphs.
    ''' </summary>
    Friend WithEvents nudDigiWordXSteep As System.Windows.Forms.NumericUpDown

    Friend WithEvents Label56 As System.Windows.Forms.Label

    Friend WithEvents Label57 As System.Windows.Forms.Label

    Friend WithEvents Appearance As System.Windows.Forms.TabPage

    Friend WithEvents ckbAutoAxisScalingAbsolute As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Any number below 101 is raised to 101, for example "50" becomes "101", and non-numeric text
    ''' becomes "200". Writing Text raises this event again, and that second call finds a valid
    ''' value and stops. CInt rounds, so "100.6" counts as 101 and is kept as typed.
    ''' </summary>
    Private Sub cmbZoomFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZoomFactor.TextChanged
        If IsNumeric(cmbZoomFactor.Text) Then
            If CInt(cmbZoomFactor.Text) < 101 Then
                cmbZoomFactor.Text = "101"
            End If
        Else
            cmbZoomFactor.Text = "200"
        End If
    End Sub

    ''' <summary>
    ''' Numbers are clamped to 1..100, so "0" becomes "1" and "250" becomes "100". Unlike the zoom
    ''' box, non-numeric text is left as it is.
    ''' </summary>
    Private Sub cmbPanFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPanFactor.TextChanged
        If IsNumeric(cmbPanFactor.Text) Then
            If CInt(cmbPanFactor.Text) < 1 Then
                cmbPanFactor.Text = "1"
            End If
            If CInt(cmbPanFactor.Text) > 100 Then
                cmbPanFactor.Text = "100"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only non-numeric text is replaced, and there is no range check, so "0" or "-3" stays.
    ''' IsNumeric("") is False, so clearing the box writes "8" straight back.
    ''' </summary>
    Private Sub cmbGridFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGridFontSize.TextChanged
        If Not IsNumeric(cmbGridFontSize.Text) Then
            cmbGridFontSize.Text = "8"
        End If
    End Sub

    Private Sub cmbLegendFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLegendFontSize.TextChanged
        If Not IsNumeric(cmbLegendFontSize.Text) Then
            cmbLegendFontSize.Text = "8"
        End If
    End Sub

    Private Sub cmbLabelFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLabelFontSize.TextChanged
        If Not IsNumeric(cmbLabelFontSize.Text) Then
            cmbLabelFontSize.Text = "8"
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the font sizes, with 1 as the fallback width.
    ''' </summary>
    Private Sub cmbLineWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLineWidth.TextChanged
        If Not IsNumeric(cmbLineWidth.Text) Then
            cmbLineWidth.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' The fallback here is 0, not 1.
    ''' </summary>
    Private Sub cmbMarkSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMarkSize.TextChanged
        If Not IsNumeric(cmbMarkSize.Text) Then
            cmbMarkSize.Text = "0"
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both btnClose and the title-bar close come through here, so Main always gets a chance to
    ''' update the toolbar visibility the options control.
    ''' </summary>
    Private Sub Options_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Main.UpdateToolbarVisibility()
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCurrentDir.Text = CurDir()
        refreshColorList()
    End Sub

    ''' <summary>
    ''' Rebuilds lbxColors from Main.ColorList while keeping the previously focused index where
    ''' possible; list index i always matches ColorList index i.
    ''' </summary>
    Private Sub refreshColorList()
        Dim i As Integer
        Dim i0 As Integer = lbxColors.SelectedIndex
        lbxColors.BeginUpdate()
        lbxColors.Items.Clear()
        For i = 0 To Main.ColorList.Count - 1
            lbxColors.Items.Add(Main.ColorList(i).name)
        Next
        lbxColors.EndUpdate()
        ' Select All and Invert are only offered when there is something to select.
        If lbxColors.Items.Count > 0 Then
            lbxColors.SelectedIndex = 0
            ctmColorSelectAll.Enabled = True
            ctmColorInvertSelection.Enabled = True
        Else
            ctmColorSelectAll.Enabled = False
            ctmColorInvertSelection.Enabled = False
        End If
        ' The selection is cleared first, so a multi-selection is reduced to the single restored
        ' index.
        lbxColors.SelectedIndex = -1
        ' If the old index no longer exists, for example index 4 after deletes left 3 colours, the
        ' assignment throws. The exception is swallowed and nothing stays selected.
        Try
            lbxColors.SelectedIndex = i0
        Catch ex As Exception
        End Try
        ' Runs even when no SelectedIndexChanged fired, so the detail boxes and menu states always
        ' match the rebuilt list.
        showColor()
    End Sub

    Private Sub btnChangeCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCD.Click
        Main.BrowseDirectory()
        ' Read back from CurDir after the browse, so the box shows whatever directory is current
        ' afterwards, even if the browse was cancelled.
        txtCurrentDir.Text = CurDir()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' Reset drops the settings left from the last use of the dialog before they are set anew.
        ofdOptions.Reset()
        ofdOptions.Title = "Open Options File"
        ofdOptions.InitialDirectory = Main.ApplicationDataDirectory
        ofdOptions.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        If ofdOptions.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fn As String = ofdOptions.FileName
            ' Loading a script makes it the session file; the options file must not become the
            ' target of a later Save Session.
            Dim sessionfile As String = Main.SessionFilename
            If Not Script.LoadScriptFromFile(fn, True, False, False) Then
                MessageBox.Show("Unable to open file """ + fn + """!")
            End If
            ' The session name is restored whether the load succeeded or not.
            Main.SessionFilename = sessionfile
            ' The script may have redefined the palette, so the list is rebuilt from
            ' Main.ColorList.
            refreshColorList()
            ' The option handlers do not redraw while the script sets them, so redraw once here.
            Main.RedrawAllGraphs()
        End If
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        ' The directory that is current before the dialog is remembered, because the dialog can
        ' change it while the user browses.
        Dim cd As String = CurDir()
        sfdOptions.Title = "Save Options As ..."
        sfdOptions.InitialDirectory = Main.ApplicationDataDirectory
        sfdOptions.FileName = "varyplotini.vps"
        sfdOptions.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        If sfdOptions.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Puts the working directory back, so saving options somewhere else does not move the
            ' current directory shown on this form.
            ChDir(cd)
            Try
                saveOptionsToDisk(sfdOptions.FileName)
            Catch ex As Exception
                MsgBox("Options file " + sfdOptions.FileName + " is not accessible!")
            End Try
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' This is the options script the program runs at start-up.
        Dim file As String = Main.ApplicationDataDirectory & "\VaryPlotini.vps"
        Try
            saveOptionsToDisk(file)
        Catch ex As Exception
            MsgBox("Options file " + file + " is not accessible!")
        End Try
    End Sub

    ' True while showColor writes txtColorName, so TextChanged does not take it for a rename.
    Private fillingColor As Boolean
    ' True when the user has typed in txtColorName and the name is not yet stored.
    Private colorNameEdited As Boolean

    ''' <summary>
    ''' Fills number, name and swatch from the single SelectedIndex, and sets the context-menu items
    ''' from SelectedIndices, which can hold several entries.
    ''' </summary>
    Private Sub showColor()
        Dim i As Integer = lbxColors.SelectedIndex
        fillingColor = True
        If i < 0 Or Main.ColorList Is Nothing Then
            txtColorNumber.Text = ""
            txtColorName.Text = ""
            pbxColor.BackColor = Color.Empty
            txtColorName.Enabled = False
            btnSelectColor.Enabled = False
        Else
            ' Palette numbers are 1-based, as in the colordef lines and the graph properties.
            txtColorNumber.Text = (i + 1).ToString
            txtColorName.Text = Main.ColorList(i).name
            pbxColor.BackColor = Main.ColorList(i).color
            txtColorName.Enabled = True
            btnSelectColor.Enabled = True
        End If
        fillingColor = False
        ' Reset after the boxes are filled, so unstored typing is dropped; Escape relies on this
        ' to go back to the stored name.
        colorNameEdited = False
        ctmColorCopy.Enabled = lbxColors.SelectedIndices.Count > 0
        ' At least one colour must stay, ColorFromNo wraps the colour number by the count.
        ctmColorCut.Enabled = lbxColors.SelectedIndices.Count > 0 And lbxColors.SelectedIndices.Count < lbxColors.Items.Count
        ctmColorDelete.Enabled = ctmColorCut.Enabled
        ' Paste is offered whenever something was copied, even with no selection; pasteColors then
        ' uses the start or end of the list.
        ctmColorPasteBefore.Enabled = CopyColors.Count > 0
        ctmColorPasteAfter.Enabled = CopyColors.Count > 0
    End Sub

    ''' <summary>
    ''' After every change of the palette: the list shows it, and the curves, which keep colour
    ''' numbers, are redrawn with it.
    ''' </summary>
    Private Sub colorListChanged()
        refreshColorList()
        Main.RedrawAllGraphs()
        ' OpenForms is tested first, so the check does not create the default GraphProp instance
        ' when none is open.
        If Application.OpenForms("GraphProp") IsNot Nothing AndAlso GraphProp.Visible Then GraphProp.get_all_graphdata(False, True)
    End Sub

    Private Sub lbxColors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxColors.SelectedIndexChanged
        showColor()
    End Sub

    Private Sub btnSelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectColor.Click
        Dim i As Integer = lbxColors.SelectedIndex
        If i < 0 Then Exit Sub
        ' The dialog opens on the colour now shown. Cancel leaves the palette untouched and
        ' nothing is redrawn.
        ColorDialog1.Color = pbxColor.BackColor
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Main.ColorList(i).color = ColorDialog1.Color
            colorListChanged()
        End If
    End Sub

    Private Sub txtColorName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColorName.TextChanged
        ' The name is stored on Enter or when the box loses the focus; storing it here would
        ' rebuild the list, which writes this box again.
        If Not fillingColor Then colorNameEdited = True
    End Sub

    ''' <summary>
    ''' Stores the typed name into the selected palette entry. It does nothing unless the user
    ''' actually typed something and a colour is selected.
    ''' </summary>
    Private Sub commitColorName()
        Dim i As Integer = lbxColors.SelectedIndex
        If Not colorNameEdited Or i < 0 Then Exit Sub
        ' Cleared before storing, so the LostFocus that can follow an Enter finds nothing pending
        ' and does not redraw a second time. An empty name is stored as it is.
        colorNameEdited = False
        Main.ColorList(i).name = txtColorName.Text
        colorListChanged()
    End Sub

    Private Sub txtColorName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtColorName.PreviewKeyDown
        ' Otherwise the form's accept and cancel buttons take Enter and Esc before KeyDown.
        If e.KeyCode = Keys.Enter Or (e.KeyCode = Keys.Escape And colorNameEdited) Then e.IsInputKey = True
    End Sub

    Private Sub txtColorName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtColorName.KeyDown
        If e.KeyCode = Keys.Enter Then
            commitColorName()
            ' Suppressing the key press stops the TextBox from handling Enter as typed input.
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Back to the stored name.
            showColor()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtColorName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColorName.LostFocus
        commitColorName()
    End Sub

    Private Sub ctmColorSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorSelectAll.Click
        lbxColors.BeginUpdate()
        For i As Integer = 0 To lbxColors.Items.Count - 1
            ' With a multi-select list each SetSelected can raise SelectedIndexChanged;
            ' BeginUpdate only holds back the repainting.
            lbxColors.SetSelected(i, True)
        Next
        lbxColors.EndUpdate()
    End Sub

    Private Sub ctmColorInvertSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorInvertSelection.Click
        lbxColors.BeginUpdate()
        For i As Integer = 0 To lbxColors.Items.Count - 1
            lbxColors.SetSelected(i, Not lbxColors.GetSelected(i))
        Next
        lbxColors.EndUpdate()
    End Sub

    ''' <summary>
    ''' The clipboard gets fresh CurveColor objects, so later edits to the palette do not change
    ''' what will be pasted. Entries keep the ascending order of SelectedIndices.
    ''' </summary>
    Private Sub ctmColorCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorCopy.Click
        CopyColors.Clear()
        For Each i As Integer In lbxColors.SelectedIndices
            Dim c As New CurveColor
            c.name = Main.ColorList(i).name
            c.color = Main.ColorList(i).color
            CopyColors.Add(c)
        Next
        ' Called to enable the paste items now that CopyColors holds entries.
        showColor()
    End Sub

    ''' <summary>
    ''' Copies first, then deletes. The copy still stands if the delete refuses, but showColor
    ''' disables Cut in exactly that case.
    ''' </summary>
    Private Sub ctmColorCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorCut.Click
        ctmColorCopy_Click(sender, e)
        ctmColorDelete_Click(sender, e)
    End Sub

    Private Sub ctmColorDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorDelete.Click
        ' At least one colour must stay.
        If lbxColors.SelectedIndices.Count = 0 Or lbxColors.SelectedIndices.Count >= Main.ColorList.Count Then Exit Sub
        ' Removing from the end keeps earlier indices valid. With items 1 and 3 selected, 3 goes
        ' first; going forward, removing 1 would shift the old item 3 to index 2.
        For i As Integer = lbxColors.Items.Count - 1 To 0 Step -1
            If lbxColors.GetSelected(i) Then Main.ColorList.RemoveAt(i)
        Next
        colorListChanged()
    End Sub

    ''' <summary>
    ''' Inserts copies of CopyColors as one block. With nothing selected the block goes at the start
    ''' or the end. Otherwise it goes before the first selected item or after the last one.
    ''' </summary>
    Private Sub pasteColors(ByVal before As Boolean)
        Dim sel As ListBox.SelectedIndexCollection = lbxColors.SelectedIndices
        Dim pos As Integer
        If sel.Count = 0 Then
            pos = IIf(before, 0, Main.ColorList.Count)
        ElseIf before Then
            pos = sel(0)
        Else
            ' Example: 2 copied colours with items 2..4 selected land at 5 and 6 when pasting
            ' after, and at 2 and 3 when pasting before.
            pos = sel(sel.Count - 1) + 1
        End If
        ' Copies, so that pasting twice gives colours that can be edited apart.
        For Each c As CurveColor In CopyColors
            Dim n As New CurveColor
            n.name = c.name
            n.color = c.color
            ' Inserting shifts every later colour up by one, so curves that use those colour
            ' numbers draw with different colours after the redraw.
            Main.ColorList.Insert(pos, n)
            pos += 1
        Next
        colorListChanged()
    End Sub

    Private Sub ctmColorPasteBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorPasteBefore.Click
        pasteColors(True)
    End Sub

    Private Sub ctmColorPasteAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorPasteAfter.Click
        pasteColors(False)
    End Sub

    Private Sub ctmColorNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmColorNew.Click
        ' Appended, so the colour numbers of the existing curves stay the same.
        Main.AddColorToList(Color.Black, "New Color")
        colorListChanged()
        ' Clears a multi-selection so that only the new, last entry is selected.
        lbxColors.ClearSelected()
        lbxColors.SelectedIndex = lbxColors.Items.Count - 1
        txtColorName.Focus()
        ' The whole default name is selected, so typing replaces it, and Enter or leaving the box
        ' stores it.
        txtColorName.SelectAll()
    End Sub

    Private Sub btnResetColorList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetColorList.Click, ctmColorReset.Click
        ' Serves both the button and the context-menu item. The whole palette is replaced, so
        ' curve colour numbers then refer to the reset list.
        Main.initColors()
        colorListChanged()
    End Sub

    ''' <summary>
    ''' Options the drawing reads: the open graphs are redrawn when the user changes one. While a
    ''' script sets them line by line nothing is redrawn.
    ''' </summary>
    Private Sub redrawOption_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbClearType.CheckedChanged, ckbSmoothCurves.CheckedChanged, _
            ckbDigiHoldLastSample.CheckedChanged, ckbDigiBoldLow.CheckedChanged, ckbDigiShowLeadingZeros.CheckedChanged, ckbDigiShowBase.CheckedChanged, _
            ckbDigiAutoDecreaseWordFont.CheckedChanged, nudDigiWordXSteep.ValueChanged, ckbMaxGraphAreaNoLabels.CheckedChanged, ckbSynchXmargins.CheckedChanged, _
            cmbUnitWrapper.SelectedIndexChanged, cmbAutoDecimalPlaces.SelectedIndexChanged
        ' Main.ScriptExecution is tested so that a script setting many options does not redraw
        ' each time; btnLoad redraws once afterwards.
        If Main.ScriptExecution Then Exit Sub
        Main.RedrawAllGraphs()
        ' The cursor values are shown in the digital number format too.
        If Application.OpenForms("CursorProp") IsNot Nothing AndAlso CursorProp.Visible Then CursorProp.getValuesFromGraph()
    End Sub

    Private Sub ckbShowMouseCoordinates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbShowMouseCoordinates.CheckedChanged
        ' The menus are rebuilt from the new setting through Main.
        Main.UpdateActiveGraphMenus()
    End Sub

    Private Sub ckbShowScriptProgress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbShowScriptProgress.CheckedChanged
        ' The progress bar follows the checkbox at once, including when a script sets it.
        Main.pgbScript.Visible = ckbShowScriptProgress.Checked
    End Sub

    ' Both property forms read their option when they load; an open one is changed here. Testing
    ' OpenForms keeps start-up scripts from creating the forms.
    Private Sub ckbGraphPropOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbGraphPropOnTop.CheckedChanged
        If Application.OpenForms("GraphProp") IsNot Nothing Then GraphProp.TopMost = ckbGraphPropOnTop.Checked
    End Sub

    Private Sub ckbCursorPropOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbCursorPropOnTop.CheckedChanged
        If Application.OpenForms("CursorProp") IsNot Nothing Then CursorProp.TopMost = ckbCursorPropOnTop.Checked
    End Sub

    Private Sub ckbHideSingleTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbHideSingleTab.CheckedChanged
        ' force also restores the tab headers when the option was switched off.
        For Each w As Form In Main.MdiChildren
            ' Every MDI child is cast to Child, and each one re-evaluates its tabs with the new
            ' setting.
            DirectCast(w, Child).AdjustTabControl(True)
        Next
    End Sub

    Private Sub ckbRelPathCurves_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbRelPathCurves.CheckedChanged
        ' The graph properties show the file names relative or absolute.
        If Application.OpenForms("GraphProp") IsNot Nothing AndAlso GraphProp.Visible Then GraphProp.get_all_graphdata(False, False)
    End Sub

    ' "Closed" is ignored while "Changed" is on (GraphProperties closing), and redrawing while
    ' resizing includes redrawing after the size changed (Child), hence the Enabled couplings.
    ' Only Enabled is changed; the program saves and restores the Checked values.
    Private Sub ckbRedrawPropertiesChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbRedrawPropertiesChanged.CheckedChanged
        ckbRedrawPropertiesClosed.Enabled = Not ckbRedrawPropertiesChanged.Checked
    End Sub

    Private Sub ckbRedrawWhileResize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbRedrawWhileResize.CheckedChanged
        ckbRedrawSizeChange.Enabled = Not ckbRedrawWhileResize.Checked
    End Sub

    Private Sub ckbAutoScaleReloadSingleCurve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAutoScaleReloadSingleCurve.CheckedChanged
        ' The reload in the graph properties autoscales with this option whatever the other says.
        ckbAutoScaleReloadAllCurves.Enabled = Not ckbAutoScaleReloadSingleCurve.Checked
    End Sub

End Class
