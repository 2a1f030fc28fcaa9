' Applies a list of name/value parameters to the main form and its menu items, and turns on/off
' words into booleans. setapplicationprop walks the words of its input from the second column on
' and splits each into a lowercased name and a value. It then dispatches on the name to change the
' window state, position and size, toolbar and status bar visibility, child-window arrangement,
' and the check marks of session menu items on Main. It returns an empty string when it reaches an
' empty word, or an error text at the first bad name or value; every earlier parameter stays
' applied. parseBool is the shared parser for yes/on/no/off values and writes through its ByRef
' argument, so the menu properties passed to it are updated in place.
Partial Module Script

    ' ======================================================================================================================
    ' ELABORA IL COMANDO SETAPPLICATION
    '
    ' Parametri:
    ' cp1	:la linea contenente il parametro da elaborare
    '
    ' Valori di ritorno:
    ' ""	avvenuta esecuzione del comando
    ' altro	mensaggio di errore
    ' ======================================================================================================================
    Private Function setapplicationprop(ByVal cp1 As String) As String

        ' cp2 holds the current word and pv its lowercased name; pv1 and pv2 receive the parts
        ' SplitString returns around the colon for location and size.
        Dim cp2 As String
        Dim n As Integer
        Dim pv As String
        Dim pv1 As String
        Dim pv2 As String

        pv1 = ""
        pv2 = ""
        ' n counts the words already consumed, so the first word read is column 2 and column 1 is
        ' never treated as a parameter.
        n = 1
        Do

            ' Legge il nome di parametro
            cp2 = getWordInColumn(cp1, n + 1)
            ' An empty word ends the list, so a command with no parameters succeeds and changes
            ' nothing.
            If cp2 = "" Then Exit Do

            ' Legge il valore attribuito al parametro
            pv = getParameterName(cp2).ToLower
            ' pv is lowercased, so parameter names match in any case. vp2 is compared exactly as
            ' getParameterValue returns it, against lowercase literals.
            If pv = "" Then Return "Missing value after parameter """ & cp2 & """"

            '
            ' Valuta i parametri
            '
            Dim vp2 As String = getParameterValue(cp2)
            ' Each case checks its value before changing anything for that parameter, but a
            ' failure returns at once without undoing parameters already applied; "max:yes xx:1"
            ' maximizes the window and then reports unknown parameter "xx".
            Select Case pv

                ' Imposta lo stato della finestra principale
                Case "maximize", "max"
                    ' Values are compared case-sensitively, so "Yes" or "ON" fall through to the
                    ' error branch.
                    If vp2 = "yes" Or vp2 = "on" Then
                        Main.WindowState = FormWindowState.Maximized
                    ElseIf vp2 = "no" Or vp2 = "off" Then
                        Main.WindowState = FormWindowState.Normal
                    Else
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If

                    ' Imposta la posizione della finestra principale
                Case "location"
                    SplitString(vp2, ":", pv1, pv2)
                    ' Or and OrElse are evaluated left to right, so the CInt conversions are
                    ' reached only when both parts are numeric; "-200:50" is accepted and
                    ' "-1001:0" is rejected.
                    If Not IsNumeric(pv1) Or Not IsNumeric(pv2) _
                        OrElse (CInt(pv1) < -1000 OrElse CInt(pv2) < -1000) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    ' CInt rounds fractional text, so "10.7:20" places the form at (11, 20).
                    Main.Location = New Point(CInt(pv1), CInt(pv2))

                    ' Imposta le dimensioni della finestra principale
                Case "size", "si"
                    SplitString(vp2, ":", pv1, pv2)
                    ' Both dimensions must be at least 1, so "800:0" is rejected.
                    If Not IsNumeric(pv1) Or Not IsNumeric(pv2) _
                        OrElse (CInt(pv1) < 1 OrElse CInt(pv2) < 1) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    Main.Width = CInt(pv1)
                    Main.Height = CInt(pv2)
                    ' Setting Normal last means a size cancels a maximize given earlier on the
                    ' same line, while "size:800:600 max:yes" ends maximized.
                    Main.WindowState = FormWindowState.Normal

                    ' Imposta la visibilità della tool bar
                Case "showtoolbar", "sht"
                    ' Checked is a property passed ByRef, so Visual Basic copies the value parseBool
                    ' sets back into it after the call. The line below then reads the updated
                    ' state.
                    If Not parseBool(Main.menuSessionShowToolbar.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    ' Visibility follows the check mark, so toolbar and menu item stay in step; a
                    ' rejected value returns before this line and leaves both as they were.
                    Main.ToolStrip1.Visible = Main.menuSessionShowToolbar.Checked

                    ' Imposta la visibilità dellst statusbar
                Case "showprogressbar", "shp"

                Case "showstatusbar", "shs"
                    If Not parseBool(Main.menuSessionShowStatusbar.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    ' Same pattern as the toolbar: the status bar follows the menu check mark set
                    ' by parseBool.
                    Main.StatusStrip1.Visible = Main.menuSessionShowStatusbar.Checked

                    ' Dispone le finestre in x colonne
                Case "arrangewincol", "arrangewindows", "arc"
                    Dim c As Integer
                    Try
                        ' CInt throws on non-numeric text such as "two", and the catch turns that
                        ' into the usual error message.
                        c = CInt(vp2)
                    Catch ex As Exception
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End Try
                    ' Zero up to the number of open MDI children is accepted; with three children
                    ' "arc:4" is rejected and "arc:0" is passed on as is.
                    If c < 0 Or c > Main.MdiChildren.Length Then
                        Return "Wrong number of columns """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    Main.ArrangeWindowsInColumns(c)
                    ' Graphs are redrawn after the arrangement has been applied.
                    Main.RedrawAllGraphs()

                    ' Dispone le finestre in x righe
                Case "arrangewinrows"
                    Dim r As Integer
                    Try
                        r = CInt(vp2)
                    Catch ex As Exception
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End Try
                    ' Same bounds as the column case, checked against the MDI child count.
                    If r < 0 Or r > Main.MdiChildren.Length Then
                        Return "Wrong number of columns """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    Main.ArrangeWindowsInRows(r)
                    Main.RedrawAllGraphs()

                    ' Congela la finestra attiva nel poll
                Case "freeze", "frz"
                    ' With no active window, or a maximized one, the parameter is skipped without
                    ' checking its value; n is advanced here because Continue Do bypasses the
                    ' increment at the end of the loop.
                    If Main.ActiveWindow Is Nothing Then
                        n = n + 1
                        Continue Do
                    End If
                    If Main.ActiveWindow.WindowState = FormWindowState.Maximized Then
                        n = n + 1
                        Continue Do
                    End If
                    ' Only the check mark of the freeze menu item is set here.
                    If Not parseBool(Main.menuWindowFreeze.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If

                    ' Imposta il tipo di lock dell'asse y rispetto all'asse x per i grafici
                Case "lockrange", "lkr"
                    ' Exactly one of the four lock menu items ends up checked, like a radio group;
                    ' any other value, including an empty one, is rejected with nothing changed.
                    If vp2 = "x" Then
                        Main.menuSessionLockX.Checked = True
                        Main.menuSessionLockY.Checked = False
                        Main.menuSessionLockNone.Checked = False
                        Main.menuSessionLockYautoscale.Checked = False
                    ElseIf vp2 = "y" Then
                        Main.menuSessionLockX.Checked = False
                        Main.menuSessionLockY.Checked = True
                        Main.menuSessionLockNone.Checked = False
                        Main.menuSessionLockYautoscale.Checked = False
                    ElseIf vp2 = "autoy" Then
                        Main.menuSessionLockX.Checked = False
                        Main.menuSessionLockY.Checked = False
                        Main.menuSessionLockNone.Checked = False
                        Main.menuSessionLockYautoscale.Checked = True
                    ElseIf vp2 = "none" Then
                        Main.menuSessionLockX.Checked = False
                        Main.menuSessionLockY.Checked = False
                        Main.menuSessionLockNone.Checked = True
                        Main.menuSessionLockYautoscale.Checked = False
                    Else
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    Main.StatusStrip1.Visible = Main.menuSessionShowStatusbar.Checked

                    ' Sincronizza il cambio di tab
                Case "synchtab", "syt"
                    If Not parseBool(Main.menuSessionSynchronizeTabs.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If
                    ' SynchTabs is copied from the check mark after parseBool has updated it.
                    Main.SynchTabs = Main.menuSessionSynchronizeTabs.Checked

                    ' Sincronizza il range delle finestre
                Case "synchrange", "syr"
                    ' Same single-choice pattern as lockrange, over x, y, xy and none.
                    If vp2 = "x" Then
                        Main.menuSessionSynchXRange.Checked = True
                        Main.menuSessionSynchYRange.Checked = False
                        Main.menuSessionSynchXYRange.Checked = False
                        Main.menuSessionSynchNoneRange.Checked = False
                    ElseIf vp2 = "y" Then
                        Main.menuSessionSynchXRange.Checked = False
                        Main.menuSessionSynchYRange.Checked = True
                        Main.menuSessionSynchXYRange.Checked = False
                        Main.menuSessionSynchNoneRange.Checked = False
                    ElseIf vp2 = "xy" Then
                        Main.menuSessionSynchXRange.Checked = False
                        Main.menuSessionSynchYRange.Checked = False
                        Main.menuSessionSynchXYRange.Checked = True
                        Main.menuSessionSynchNoneRange.Checked = False
                    ElseIf vp2 = "none" Then
                        Main.menuSessionSynchXRange.Checked = False
                        Main.menuSessionSynchYRange.Checked = False
                        Main.menuSessionSynchXYRange.Checked = False
                        Main.menuSessionSynchNoneRange.Checked = True
                    Else
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If

                    ' Sincronizza la visualizzazione dei cursori nelle finestre
                Case "synchcursors", "syc"
                    ' Only the menu check mark changes here, and only when the value parses.
                    If Not parseBool(Main.menuSessionSynchronizeCursors.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If

                ' As with synchcursors, only the menu check mark is changed.
                Case "autoreloaddata", "aur"
                    ' Imposta la ricarica automatica di tutti i dati quando cambiano
                    If Not parseBool(Main.menuSessionAutoReloadChangedData.Checked, vp2) Then
                        Return "Wrong value """ & vp2 & """ for parameter """ & pv & """"
                    End If

                ' An unknown name aborts the remaining words, while the earlier ones stay applied.
                Case Else
                    Return "Unknown parameter """ & pv & """"
            End Select

            ' Prossima parola
            n = n + 1
        Loop

        ' Termina correttamente l'elaborazione
        Return ""
    End Function

    ' ======================================================================================================================
    ' ESTRAE IL VLORE DI UNA CHECKBOX
    ' ======================================================================================================================
    Private Function setCheckBoxOption(ByRef ch As CheckBox, ByVal vp2 As String) As Boolean
        ' Passes the check box's Checked property ByRef to parseBool, so a recognised value is
        ' written back into the box and the return value tells whether it was recognised.
        Return parseBool(ch.Checked, vp2)
    End Function

    ' ======================================================================================================================
    ' ESTRAE IL VLORE DI UNA CHECKBOX
    ' ======================================================================================================================
    Private Function parseBool(ByRef b As Boolean, ByVal vp2 As String) As Boolean
        ' Only the four exact lowercase words are recognised; anything else, including "" or
        ' "true", returns False and leaves b at its old value.
        If vp2 = "on" Or vp2 = "yes" Then
            b = True
            Return True
        ElseIf vp2 = "off" Or vp2 = "no" Then
            b = False
            Return True
        Else
            ' Callers use False to build their "Wrong value" message.
            Return False
        End If
    End Function

End Module
