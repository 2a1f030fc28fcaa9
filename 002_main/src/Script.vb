Imports System.IO

Partial Module Script

    Private graphIndent As String = "  "
    Private graphItemIndent As String = "    "

    ''' <summary>
    ''' Lines are processed one at a time. With onlyOptions, commands that add or change windows,
    ''' graphs, curves and notes are skipped and only default and option commands run. preserveCD
    ''' restores VPcurdir on return.
    ''' </summary>
    Public Function LoadScriptFromFile(ByVal filename As String, ByVal onlyOptions As Boolean, ByVal preserveCD As Boolean, ByVal ignoreSetapp As Boolean) As Boolean
        ' if the endscript command is encountered, the program continues with setting back the user interface
        ' but if the Esc Key is pressed the looop is aborted
        ' preserverCD specifies whether the current path at the end of the script is set back to the currently used directory, so that
        'curves can be loaded without using the whole path of the file

        Dim curvecount As Integer
        Dim graphcount As Integer
        Dim column As Integer
        Dim linecount As Integer
        Dim currentline As Integer = 0
        Dim filevar As StreamReader
        Dim oldcurdir As String
        Dim finfo As FileInfo
        Dim line As String = ""
        Dim firstargument As String
        Dim secondargument As String = ""
        Dim dummystr As String = ""
        Dim repeatline As Boolean = False
        Dim curwindowpresent As Boolean = False 'marks that the added window is closed again if an error happens
        Dim removegraph As Boolean = False 'marks that the added graph is removed again if an error happens
        Dim addcurve As Boolean = False 'marks that the added curve is removed again if an error happens
        Dim savefile As Boolean = False
        Dim returnerror As String = ""
        Dim filecontent As String = ""
        Dim addgraph As Boolean = False ' specifies whether a new graph is added in the Script
        Dim command As String
        Dim selectedcurve As curve
        Dim selectednote As Note
        Dim redrawsynch As Boolean = False

        'Load the script
        Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
        ' Code page 1252 is used to read the script. A file that cannot be opened returns False,
        ' and this is the only False result. Abort and errors still return True.
        Try
            filevar = New StreamReader(filename, fileEncoding)
        Catch ex As Exception
            Return False
        End Try

        'define the new main filename
        Main.SessionFilename = filename

        'count the lines
        linecount = 0
        ' The file is read once just to count lines for the progress bar. It has to be opened
        ' again at 65, because this reader is already at the end.
        While True
            line = filevar.ReadLine
            If IsNothing(line) Then Exit While
            linecount += 1
        End While
        filevar.Close()

        Try
            filevar = New StreamReader(filename, fileEncoding)
        Catch ex As Exception
            Return False
        End Try

        'Change the directory to the scriptfile's path, so that external files
        'can be located without writing the full path
        oldcurdir = Main.VPcurdir
        finfo = New FileInfo(filename)
        ' Every exit after this point restores VPcurdir only if preserveCD is True.
        Main.VPcurdir = finfo.DirectoryName

        ScriptErrorDialog.Text = "Script error in file """ & Path.GetFileName(filename) & """!"

        ' disable user interface
        Main.ToolStrip1.Enabled = False
        Main.MenuStrip1.Enabled = False

        Main.EscapeKeyPressed = False
        Main.ScriptExecution = True
        currentline = 0

        Main.pgbScript.Enabled = True
        Main.pgbScript.Value = 0

        'eztend looping while Escape is pressed, and repeatline is used (right at the next round the same line is reinserted into the stream
        While True

            ' DoEvents lets the Escape key handler run and the progress bar repaint while the loop
            ' is busy.
            Application.DoEvents()

            ' Escape is only checked between lines, so a running command always finishes first.
            ' Answering No clears the flag.
            If Main.EscapeKeyPressed = True Then
                If MessageBox.Show("Abort Script Ececution?", "ESC Key Pressed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Exit While
                Else
                    Main.EscapeKeyPressed = False
                End If
            End If

            ' The rollback flags are cleared for every pass, including a repeat, so a rollback
            ' only undoes objects added by the line that just failed.
            curwindowpresent = False
            removegraph = False
            addcurve = False
            returnerror = ""

            ' A retried line is not read again and currentline is not advanced, so the error
            ' dialog keeps the same line number.
            If repeatline Then
                repeatline = False
            Else
                'read the actual line
                line = filevar.ReadLine
                'if the end of the file is reached, then exit the procedure
                If IsNothing(line) Then Exit While
                currentline += 1

                Main.pgbScript.Value = Math.Min(CInt(currentline / linecount * 100), Main.pgbScript.Maximum)

                IO.SingleSpaceSepCommand(line, False)
            End If

            'proccess the next command line
            command = getWordInColumn(line, 1)
            command = command.ToLower

            ' Lines starting with # skip the Select but still reach 901, so they are kept in the
            ' saved script.
            If Left(command, 1) = Chr(35) Then GoTo 901 ' do not process commented out lines

            Select Case command

                Case ""
                    'nothing on the line, that should be interpreted

                Case "addcurve", "addc"

                    ' Continue While also skips the append of the line to filecontent, so commands
                    ' skipped here are left out of any script saved at the end.
                    If onlyOptions Then Continue While
                    'add new curve and if nessecary a new window
                    If Main.activeXYplot Is Nothing Then
                        returnerror = "Curve is added without open graph"
                    Else

                        selectedcurve = New curve

                        firstargument = getWordInColumn(line, 2)
                        secondargument = getWordInColumn(line, 3)
                        dummystr = getWordInColumn(line, 4)

                        ' This overwrites the values read at 143 and 144. "2:5" gives column 2 and
                        ' graphcount 5, and the title becomes e.g. "data_2:5". Without a colon
                        ' both parts become "", so column falls back to 1 and graphcount to 2.
                        SplitString(getWordInColumn(line, 3), ":", secondargument, dummystr)

                        ' extended options can also be given for column specifications
                        'the type marker and the linestyle can also be specified below
                        Dim numericargument As Boolean = False
                        If IsNumeric(secondargument) Then
                            column = CInt(secondargument)
                            numericargument = True
                        Else
                            column = 1
                        End If

                        If IsNumeric(dummystr) Then
                            graphcount = CInt(dummystr)
                            numericargument = True
                        Else
                            graphcount = 2
                        End If

                        Dim sarr() As String

                        If Not IO.LoadCurveFromFile(firstargument, selectedcurve, curvecount, column, graphcount) Then

                            ' A curvecount of -1 is treated as "file not opened". Any other value
                            ' is the corrupt line number.
                            If curvecount = -1 Then
                                returnerror = "Unable to open file""" & Path.GetFileName(firstargument) & """!"
                            Else
                                'extending information about corresponding line in case of conversion error
                                sarr = {"Line ", curvecount.ToString, " corrupt in file """, firstargument, """!"}
                                returnerror = String.Concat(sarr)
                            End If
                            ' Nothing was added to the graph yet, so there is no rollback flag to
                            ' set.
                            GoTo 901

                        End If

                        'select title. The graph's title is compiled from the filename and the specified column numbers
                        selectedcurve.title = Path.GetFileNameWithoutExtension(firstargument)
                        If numericargument Then
                            With selectedcurve
                                sarr = _
                                        {.title, "_", column.ToString, ":", _
                                        graphcount.ToString}
                                .title = String.Concat(sarr)
                            End With
                        End If

                        selectedcurve.xcolumn = column
                        selectedcurve.ycolumn = graphcount

                        'set default values for linestyle and colors
                        selectedcurve.linecolorno = Main.ActiveTab.NewColorCount
                        Main.ActiveTab.NewColorCount = Main.NewColorIndex
                        Main.setCurveDefaults(selectedcurve)

                        'If the preference is selected the markertype is aut. incremented (default 2.0)
                        If Options.ckbCountUpMarkers.Checked Then
                            selectedcurve.marktype = Main.ActiveTab.NewColorCount
                        End If


                        ' The curve is added before its options (from word 4 on) are parsed by buildCurve. If that fails,
                        ' addcurve marks it, and the retry path deletes the last curve in
                        ' CurveList, which is this one.
                        Main.activeXYplot.AddCurve(selectedcurve)
                        redrawsynch = True 'synchronize redraw of all graphs after the script
                        returnerror = buildCurve(line, 2, selectedcurve)

                        If returnerror <> "" Then addcurve = True 'remove the curve in the error handling procedure if error

                    End If

                Case "addnote", "addn"
                    If onlyOptions Then Continue While

                    'add a note 
                    If Main.activeXYplot Is Nothing Then
                        returnerror = "Note is added without open graph"
                        GoTo 901
                    End If

                    selectednote = New Note
                    selectednote.title = getWordInColumn(line, 2)
                    selectednote.text = getWordInColumn(line, 3).Replace("\n", vbCrLf)
                    Main.activeXYplot.NoteList.Add(selectednote)

                Case "addgraph", "addg"
                    If onlyOptions Then Continue While

                    'add a new graph to the last window
                    If Main.ActiveWindow Is Nothing Then
                        returnerror = """Addgraph"" is used without open window"
                        GoTo 901
                    End If

                    ' A pending redraw is flushed before the active graph or window changes, so
                    ' the curves already added are drawn in their own graph.
                    If redrawsynch = True Then
                        Main.RedrawSynchActiveXY(addgraph, True, True, False)
                        redrawsynch = False
                    End If

                    Main.addGraph()
                    ' Once set, addgraph stays True for the rest of this run and is passed to prop
                    ' and RedrawSynchActiveXY.
                    addgraph = True
                    returnerror = prop(line, addgraph)
                    If returnerror <> "" Then removegraph = True 'remove the graph in the error handling procedure if error

                Case "addproject", "addp", "addwindow", "addw"
                    If onlyOptions Then Continue While

                    If redrawsynch = True Then
                        Main.RedrawSynchActiveXY(addgraph, True, True, False)
                        redrawsynch = False
                    End If

                    ' The window is created before setwindowprop parses its options. If they fail,
                    ' curwindowpresent closes it again on retry.
                    Main.AddWindow(False) 'add a new window for subsequent curves
                    returnerror = setwindowprop(line)
                    If returnerror <> "" Then
                        curwindowpresent = True  'mark to close the added window if an error happens
                        GoTo 901
                    End If


                Case "curvedefault", "cdef"

                    returnerror = scriptCurveOptions(line)

                Case "notedefault", "ndef"

                    returnerror = scriptNoteOptions(line)

                Case "endscript", "ends"
                    Exit While


                Case "graphdefault", "gdef"
                    returnerror = scriptGraphOptions(line)

                Case "cursordefault", "csdef"
                    returnerror = scriptCursorOptions(line)


                Case "colorclearall", "cocla"

                    Main.ColorList.Clear()
                    Main.AddColorToList(Color.Black, "Black")


                Case "colordef", "codef"
                    returnerror = scriptColorDef(line)


                Case "load", "lo"

                    If onlyOptions Then Continue While

                    firstargument = getWordInColumn(line, 2)
                    ' The nested run restores VPcurdir, because preserveCD is True. It sets
                    ' SessionFilename, the error dialog title and the progress bar for its own
                    ' file, and these are not restored when it returns.
                    If Not LoadScriptFromFile(firstargument, False, True, False) Then returnerror = "Cannot load script file """ & Path.GetFileName(firstargument)


                Case "pause", "pau"

                    MessageBox.Show(getWordInColumn(line, 2), "Pausing Script")


                Case "projectdefault", "pdef", "windowdefault", "wdef"
                    returnerror = setWindowOptions(line)
                    GoTo 901

                Case "savegfx", "sgfx"

                    If onlyOptions Then Continue While
                    'save the activeXY plot to a bitmap, using the GraphicsFile property of the selected graph
                    If Main.activeXYplot Is Nothing Then
                        returnerror = """Savegfx"" is used without open graph"
                        GoTo 901
                    End If

                    ' The curves and settings given so far are drawn before the picture is saved.
                    If redrawsynch = True Then
                        Main.RedrawSynchActiveXY(addgraph, True, True, False)
                        redrawsynch = False
                    End If
                    returnerror = IO.SaveActiveGraphToBitmap(Main.activeXYplot.GraphicsFile)
                    If returnerror <> "" Then returnerror &= " (graphics filename is """ & Main.activeXYplot.GraphicsFile & """)"

                Case "setapplication", "sapp"

                    ' With ignoreSetapp the command is neither run nor written to the saved
                    ' script.
                    If ignoreSetapp Then Continue While

                    returnerror = setapplicationprop(line)
                    GoTo 901

                Case "setcurve", "setc"

                    If onlyOptions Then Continue While
                    'set the settings of the last selected curve or all selected curves

                    If Main.activeXYplot Is Nothing Then
                        returnerror = """Setcurve"" is used without open graph"
                        GoTo 901
                    End If

                    If Main.activeXYplot.CurveList.Count < 1 Then
                        returnerror = """Setcurve"" is used before adding curve"
                        GoTo 901
                    End If

                    ' setcurve always acts on the last curve in the list, and setnote on the last
                    ' note.
                    selectedcurve = Main.activeXYplot.CurveList(Main.activeXYplot.CurveList.Count - 1)
                    returnerror = buildCurve(line, 0, selectedcurve)
                    redrawsynch = True
                    GoTo 901

                Case "setnote", "setn"
                    If onlyOptions Then Continue While

                    If Main.activeXYplot Is Nothing Then
                        returnerror = """Setnote"" is used without open graph"
                        GoTo 901
                    End If

                    If Main.activeXYplot.NoteList.Count < 1 Then
                        returnerror = """Setnote"" is used before adding note"
                        GoTo 901
                    End If

                    selectednote = Main.activeXYplot.NoteList(Main.activeXYplot.NoteList.Count - 1)
                    returnerror = buildNote(line, 0, selectednote)
                    redrawsynch = True
                    GoTo 901

                Case "setgraph", "setg"

                    If onlyOptions Then Continue While
                    'set the setting for the last selected graph

                    If Main.activeXYplot Is Nothing Then
                        returnerror = """Setgraph"" is used without open graph"
                        GoTo 901
                    End If

                    returnerror = prop(line, addgraph)
                    redrawsynch = True
                    GoTo 901

                Case "setcursor1", "setc1"

                    If onlyOptions Then Continue While

                    If Main.ActiveTab Is Nothing Then
                        returnerror = """Setcursor1"" is used without open graph"
                        GoTo 901
                    End If

                    returnerror = setcursorprop(line, 1)
                    Main.UpdateCursors(Main.ActiveTab)


                Case "setcursor2", "setc2"

                    If onlyOptions Then Continue While

                    If Main.ActiveTab Is Nothing Then
                        returnerror = """Setcursor2"" is used without open graph"
                        GoTo 901
                    End If

                    returnerror = setcursorprop(line, 2)
                    Main.UpdateCursors(Main.ActiveTab)

                Case "setoption", "sopt"
                    returnerror = SetAppOptions(line)

                Case "setproject", "setp", "setwindow", "setw"
                    If onlyOptions Then Continue While

                    If Main.ActiveWindow Is Nothing Then
                        returnerror = """Setwindow"" is used without open window"
                        GoTo 901
                    End If

                    returnerror = setwindowprop(line)
                    GoTo 901

                Case Else
                    returnerror = "Unknown keyword """ & command

            End Select

901:        If returnerror <> "" Then

                ScriptErrorDialog.lblErrorType.Text = returnerror & " in line " & currentline & ":"
                ' Drops the trailing space that the last word needs for getWordInColumn, so the
                ' user edits the line without it.
                ScriptErrorDialog.txtErrorLine.Text = Left(line, line.Length - 1)

                Select Case ScriptErrorDialog.ShowDialog()

                    Case Windows.Forms.DialogResult.Retry
                        ' CR/LF from the edit box are dropped so an edited line stays one line,
                        ' and a trailing space is added back because getWordInColumn only returns
                        ' a word that is followed by a space.
                        line = ScriptErrorDialog.txtErrorLine.Text.Replace(Chr(13) & Chr(10), "") & " "
                        savefile = True
                        repeatline = True

                        'close opened windows or graphs as well as the added curve
                        If curwindowpresent And Not (Main.ActiveWindow Is Nothing) Then Main.ActiveWindow.Close()
                        If removegraph = True Then Main.delGraph()
                        If addcurve = True And Not (Main.activeXYplot Is Nothing) Then Main.activeXYplot.DelCurve(Main.activeXYplot.CurveList.Count - 1)

                    ' Abort discards all earlier corrections. A pending redraw is still flushed at
                    ' 902.
                    Case Windows.Forms.DialogResult.Abort
                        savefile = False
                        GoTo 902
                    ' Any other dialog result keeps the failing line as it was and goes on with
                    ' the next line. The line is still written to filecontent.
                    Case Else

                End Select

            End If


            'write the processed line into a file
            If repeatline = False Then filecontent &= line & vbCrLf

        End While

902:    If redrawsynch = True Then
            Main.RedrawSynchActiveXY(addgraph, True, True, False)
            redrawsynch = False
        End If

        'enable user interface
        Main.ToolStrip1.Enabled = True
        Main.MenuStrip1.Enabled = True
        Main.ScriptExecution = False

        filevar.Close()

        'open save file dialog, and save the resulting file
        If savefile = False Then

            Main.pgbScript.Value = 0
            If preserveCD Then Main.VPcurdir = oldcurdir
            Return True

        End If

        ' This is only reached after at least one Retry.
        If MessageBox.Show("You corrected some errors, do you want to save the changes?", "Save changes to script?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Main.sfdScript.Title = "Save Data File As ..."
            Main.sfdScript.FileName = filename
            If Main.sfdScript.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Main.pgbScript.Value = 0
                If preserveCD Then Main.VPcurdir = oldcurdir
                Return True
            End If

            ' Written in code page 1252, the encoding the script is read with.
            Dim filewriter As StreamWriter = New StreamWriter(Main.sfdScript.FileName, False, fileEncoding)
            filewriter.Write(filecontent)
            filewriter.Close()

        End If

        Main.pgbScript.Value = 0
        If preserveCD Then Main.VPcurdir = oldcurdir
        Return True

    End Function

    ''' <summary>
    ''' Words are split on single spaces outside double quotes, and column is 1-based. A word counts
    ''' only when a space follows it, and two spaces in a row make an empty word. Example: for 'addc
    ''' "my file.txt" 2:5 ', column 2 is 'my file.txt'.
    ''' </summary>
    Friend Function getWordInColumn(ByVal str As String, ByVal column As Integer) As String

        ' return the word specified in the numeral column in cline str
        ' the cell delimiter is " ", if there's " " in a cell, then "-s should be placed
        ' at the start and the end of the cell, those will be truncated at the end of processing
        ' (multiple spaces shouldn't be put next to each other !!!)

        Dim lastDel As Integer
        Dim cDel As Integer = 0
        Dim ctr As Integer = 0
        Dim locked As Boolean = False
        Dim returnstr As String

        For i As Integer = 1 To str.Length

            If Mid(str, i, 1) = Chr(34) Then locked = Not locked

            If Not locked Then
                If Mid(str, i, 1) = Chr(32) Then
                    ctr += 1
                    lastDel = cDel
                    cDel = i
                End If
            End If

            If ctr = column Then Exit For

        Next

        'return an empty string if did not work
        If ctr < column Then Return ""

        'return after deleting the first and last column delimter
        returnstr = Mid(str, lastDel + 1, cDel - lastDel - 1)
        returnstr = returnstr.Replace(Chr(34), "")
        Return returnstr

    End Function
    ''' <summary>
    ''' Only the first "=" splits, so "a=b=c" gives "a" here and "b=c" on the right. Without "="
    ''' both return "".
    ''' </summary>
    Private Function getParameterName(ByVal str As String) As String
        Dim position As Integer = InStr(1, str, "=", CompareMethod.Binary)
        If position <= 0 Then Return ""
        Return Left(str, position - 1)
    End Function
    Private Function getParameterValue(ByVal str As String) As String
        Dim position As Integer = InStr(1, str, "=", CompareMethod.Binary)
        If position <= 0 Then Return ""
        Return Right(str, str.Length - position)
    End Function
    ''' <summary>
    ''' Without the delimiter both parts are set to "", and callers rely on that to pick their
    ''' defaults.
    ''' </summary>
    Private Sub SplitString(ByVal str As String, ByVal delimiter As String, ByRef leftpart As String, ByRef rightpart As String)
        Dim position As Integer = InStr(1, str, delimiter, CompareMethod.Binary)
        If position <= 0 Then leftpart = "" : rightpart = "" : Exit Sub
        leftpart = Left(str, position - 1)
        rightpart = Right(str, str.Length - position)
    End Sub

End Module
