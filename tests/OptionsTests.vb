Imports System.IO
Imports System.Reflection
Imports main

' Program Options dialog: settings take effect, the colour palette is edited, Save then
' Load gives the same options back.
Public Class OptionsTests

    ' Main and the dialog shown (not modal, so the test can drive it), palette reset.
    Private Shared Sub ShowOptions()
        ' Reset closes every other dialog and restores the start-up options; DoEvents then lets
        ' the pending show messages run so the dialog is ready before its palette reset item is
        ' clicked.
        Reset()
        Opt.Show()
        Application.DoEvents()
        Opt.ctmColorReset.PerformClick()
    End Sub

    ''' <summary>
    ''' ClearSelected comes first so that only the given indices end up selected; indices are
    ''' 0-based list positions, so SelectColors(2) picks the third colour.
    ''' </summary>
    Private Shared Sub SelectColors(ByVal ParamArray indices As Integer())
        Opt.lbxColors.ClearSelected()
        For Each i As Integer In indices
            Opt.lbxColors.SetSelected(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Gives the palette's names in list order, so the tests can compare ranges with Skip and Take.
    ''' </summary>
    Private Shared Function Names() As String()
        Return M.ColorList.ConvertAll(Function(c) c.name).ToArray
    End Function

    <Fact>
    Public Sub SettingsTakeEffect()
        ShowOptions()
        ' Only the checkbox is changed here, without Save or OK, so the progress bar has to follow
        ' the Checked change at once.
        Opt.ckbShowScriptProgress.Checked = False
        Assert.False(M.pgbScript.Visible)
        Opt.ckbShowScriptProgress.Checked = True
        Assert.True(M.pgbScript.Visible)
        ' Hide Single Tab acts on the open windows at once.
        While M.MdiChildren.Length > 0
            ' Closing the first child each time empties the list, so the window added next is the
            ' only one and has a single tab.
            M.MdiChildren(0).Close()
        End While
        Dim w As Child = M.AddWindow(True)
        ' Setting False before True makes sure True is a real change, since Reset may already have
        ' left the box checked.
        Opt.ckbHideSingleTab.Checked = False
        Opt.ckbHideSingleTab.Checked = True
        ' An item height of 1 is how the single tab strip is hidden; 18 is the height when it is
        ' shown again.
        Assert.Equal(1, w.TabControl1.ItemSize.Height)
        Opt.ckbHideSingleTab.Checked = False
        Assert.Equal(18, w.TabControl1.ItemSize.Height)
        ' "While resizing" implies "after size change"; only Enabled follows.
        Opt.ckbRedrawWhileResize.Checked = True
        Assert.False(Opt.ckbRedrawSizeChange.Enabled)
        Opt.ckbRedrawWhileResize.Checked = False
        Assert.True(Opt.ckbRedrawSizeChange.Enabled)
        Opt.Hide()
    End Sub

    <Fact>
    Public Sub ColorListEdit()
        ShowOptions()
        ' The palette size after the reset; every later count is taken relative to n.
        Dim n As Integer = M.ColorList.Count
        ' Selecting shows number (1-based), name and colour.
        SelectColors(2)
        Assert.Equal("3", Opt.txtColorNumber.Text)
        Assert.Equal("Blue", Opt.txtColorName.Text)
        Assert.Equal(Color.Blue.ToArgb, Opt.pbxColor.BackColor.ToArgb)
        ' Rename is stored when the box loses the focus.
        Opt.txtColorName.Text = "Sky"
        ' OnLostFocus is protected and setting Text does not move the focus, so it is invoked by
        ' reflection to raise LostFocus, where the rename is stored.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Opt.txtColorName, {EventArgs.Empty})
        Assert.Equal("Sky", M.ColorList(2).name)
        Assert.Equal("Sky", Opt.lbxColors.Items(2))
        ' Copy two, paste them after the last one: new, independent entries.
        SelectColors(0, 1)
        ' Paste stays disabled until something has been copied.
        Assert.False(Opt.ctmColorPasteAfter.Enabled)
        Opt.ctmColorCopy.PerformClick()
        Assert.True(Opt.ctmColorPasteAfter.Enabled)
        ' Pasting after the last entry (index n-1) puts the copies at n and n+1.
        SelectColors(n - 1)
        Opt.ctmColorPasteAfter.PerformClick()
        Assert.Equal({"Red", "Green"}, Names().Skip(n).ToArray)
        ' The pasted entry is a separate object, so later edits to one leave the other alone.
        Assert.NotSame(M.ColorList(0), M.ColorList(n))
        ' Paste before the first, cut removes what it copies.
        SelectColors(0)
        ' Pasting before index 0 makes n+4 entries; cutting two then leaves n+2.
        Opt.ctmColorPasteBefore.PerformClick()
        Assert.Equal({"Red", "Green", "Red", "Green", "Sky"}, Names().Take(5).ToArray)
        SelectColors(0, 1)
        Opt.ctmColorCut.PerformClick()
        Assert.Equal(n + 2, M.ColorList.Count)
        ' New appends; delete keeps at least one colour.
        Opt.ctmColorNew.PerformClick()
        Assert.Equal(n + 3, M.ColorList.Count)
        ' The new entry goes to the end (index n+2 of n+3) and is selected.
        Assert.Equal(n + 2, Opt.lbxColors.SelectedIndex)
        Opt.ctmColorSelectAll.PerformClick()
        ' With every entry selected, Delete is disabled, so the palette cannot become empty.
        Assert.False(Opt.ctmColorDelete.Enabled)
        Opt.ctmColorInvertSelection.PerformClick()
        Assert.Equal(0, Opt.lbxColors.SelectedIndices.Count)
        SelectColors(0, 1, 2)
        ' Deleting three of n+3 entries gives n again, so the reset check below shows the names
        ' come back, not the count.
        Opt.ctmColorDelete.PerformClick()
        Assert.Equal(n, M.ColorList.Count)
        Opt.ctmColorReset.PerformClick()
        Assert.Equal(n, M.ColorList.Count)
        ' Reset also undoes the rename: index 2 is Blue again.
        Assert.Equal("Blue", M.ColorList(2).name)
        Opt.Hide()
    End Sub

    <Fact>
    Public Sub SaveThenLoadGivesTheSameOptions()
        ShowOptions()
        ' The data directory is redirected to the temp folder, so Save writes its file there; it
        ' is restored in Finally.
        Directory.CreateDirectory(Dir)
        Dim appdata As String = M.ApplicationDataDirectory
        M.ApplicationDataDirectory = Dir
        Dim f As String = Path.Combine(Dir, "VaryPlotini.vps")
        ' The old file is deleted, so File.Exists below can only pass if this Save wrote the file.
        If File.Exists(f) Then File.Delete(f)
        Try
            Opt.ckbNoteVisible.Checked = False
            Opt.ckbNoteItalic.Checked = True
            Opt.cmbGridFontSize.Text = "12"
            Opt.cmbLabelFontSize.Text = "9"
            Opt.cmbConnect.SelectedIndex = Opt.cmbConnect.Items.Count - 1
            Opt.cmbUnitWrapper.SelectedIndex = 1
            Opt.ckbDigiShowBase.Checked = True
            ' The non-ASCII characters in the title and the colour name check that Save and Load
            ' give back the same characters.
            Opt.txtTitle.Text = "Größe 1"
            M.ColorList(1).name = "Grün"
            Opt.btnSave.PerformClick()
            Assert.True(File.Exists(f))

            ' Change everything, then run the saved file as Load does.
            Opt.ckbNoteVisible.Checked = True
            Opt.ckbNoteItalic.Checked = False
            Opt.cmbGridFontSize.Text = "8"
            Opt.cmbLabelFontSize.Text = "8"
            Opt.cmbConnect.SelectedIndex = 0
            Opt.cmbUnitWrapper.SelectedIndex = 0
            Opt.ckbDigiShowBase.Checked = False
            Opt.txtTitle.Text = ""
            ' initColors puts back the default palette, so "Grün" can only come back from the
            ' saved file.
            M.initColors()
            ' The second argument True runs the file as an options-only script, the same flag
            ' RunScript passes as onlyOptions.
            Assert.True(Global.main.Script.LoadScriptFromFile(f, True, True, True))

            Assert.False(Opt.ckbNoteVisible.Checked)
            Assert.True(Opt.ckbNoteItalic.Checked)
            Assert.Equal("12", Opt.cmbGridFontSize.Text)
            Assert.Equal("9", Opt.cmbLabelFontSize.Text)
            Assert.Equal(Opt.cmbConnect.Items.Count - 1, Opt.cmbConnect.SelectedIndex)
            Assert.Equal(1, Opt.cmbUnitWrapper.SelectedIndex)
            Assert.True(Opt.ckbDigiShowBase.Checked)
            Assert.Equal("Größe 1", Opt.txtTitle.Text)
            Assert.Equal("Grün", M.ColorList(1).name)
        Finally
            ' This runs even when an assertion fails, so later tests see the real data directory
            ' and the default palette.
            M.ApplicationDataDirectory = appdata
            M.initColors()
            Opt.Hide()
        End Try
    End Sub

End Class
