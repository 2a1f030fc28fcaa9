' Applies the parameter statements written on one script line to a Note or a curve, one column
' word at a time. Both functions read words from column col + 2 onward, split each word into a
' name and a value, match the lowercased name against its long form or two-letter alias, and
' validate the value before storing it on the object passed in. Each function returns an empty
' string once it reaches an empty column, and returns an error message at the first bad statement.
' Statements before that one have already been applied to the object, so it can be left partly
' changed.
Partial Module Script

#Region "Specific commands"

    ''' <summary>
    ''' Let a Note execute all commands given in a line.
    ''' </summary>
    ''' <param name="s">
    ''' The script line holding the parameter/value statements.
    ''' </param>
    ''' <param name="col">
    ''' Offset of the first parameter column (the first statement is read from column col + 2).
    ''' </param>
    ''' <param name="n">
    ''' The Note to be set.
    ''' </param>
    Private Function buildNote(ByVal s As String, ByVal col As Integer, ByVal n As Note) As String

        Dim parameter As String
        Dim value As String
        Dim param As String = ""
        Do
            ' An empty word marks the end of the statements. The loop stops here, and a line with
            ' no statements at all returns an empty string and leaves n untouched.
            parameter = getWordInColumn(s, col + 2)
            If parameter = "" Then Exit Do
            value = getParameterName(parameter).ToLower
            ' An empty result from getParameterName is reported as a missing value for the statement
            ' as written.
            If value = "" Then
                Return "Missing value after parameter """ & parameter & """"
            Else
                param = getParameterValue(parameter)
            End If
            ' Because the name was lowercased, matching ignores case, so "XCO" and "xc" select the
            ' same field. A name not listed here matches no case and is passed over without an
            ' error.
            Select Case value
                ' IsNumeric gates the parse, and Double.Parse then reads the text with the shared
                ' parseformat.
                Case "xco", "xc" : If IsNumeric(param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                             Else n.xco = Double.Parse(param, parseformat)
                Case "yco", "yc" : If IsNumeric(param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                             Else n.yco = Double.Parse(param, parseformat)
                Case "xloc", "xl" : If IsNumeric(param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                             Else n.xloc = Double.Parse(param, parseformat)
                Case "yloc", "yl" : If IsNumeric(param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                             Else n.yloc = Double.Parse(param, parseformat)
                ' parseBool writes straight into the Note field it is given and reports whether
                ' the text was accepted. On False, the statement name and value go into the
                ' message.
                Case "useco", "uc"
                    If parseBool(n.usecoordinates, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "arrow", "ar"
                    If parseBool(n.showarrow, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "italic", "it"
                    If parseBool(n.italic, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "transparent", "tr"
                    If parseBool(n.transparent, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "visible", "vi"
                    If parseBool(n.visible, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "orientation", "or"
                    ' Orientation is accepted only from 1 through 9. For example, "or=0" or
                    ' "or=10" is rejected, while "or=5" is stored as 5.
                    If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 1 OrElse Integer.Parse(param) > 9 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                 Else n.orientation = Integer.Parse(param)
                Case "fontsize", "fs"
                    ' Font sizes run from 2 through 100 inclusive. Text that is not a whole number
                    ' is rejected by TryParse before any Integer.Parse runs.
                    If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 2 OrElse Integer.Parse(param) > 100 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                Else n.fontsize = Integer.Parse(param)
            End Select
            ' This moves to the next column word, so each pass of the loop handles exactly one
            ' statement.
            col += 1
        Loop
        Return ""
    End Function

    ''' <summary>
    ''' Works the same way as buildNote but fills a curve. Here an unknown statement name is an
    ''' error rather than being skipped.
    ''' </summary>
    Private Function buildCurve(ByVal s As String, ByVal col As Integer, ByVal n As curve) As String

        Dim parameter As String
        Dim value As String
        Dim param As String = ""
        Dim res As Integer
        Dim rvalue As Double
        Do
            parameter = getWordInColumn(s, col + 2)
            If parameter = "" Then Exit Do
            value = getParameterName(parameter).ToLower
            If value = "" Then
                Return "Missing value after parameter """ & parameter & """"
            Else
                param = getParameterValue(parameter)
            End If
            Select Case value
                Case "title", "ti"
                    ' The title takes the value text as it is, with no check, so even text that
                    ' looks numeric is kept as a string.
                    n.title = param
                Case "color", "cl" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 1 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                             Else res = Integer.Parse(param) - 1
                    ' The modulo wraps large numbers around the color list. With 8 colors, for
                    ' example, "cl=10" gives 9, and 9 Mod 8 stores color 1.
                    res = res Mod My.Forms.Main.ColorList.Count : n.linecolorno = res

                Case "linewidth", "lw" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 1 OrElse Integer.Parse(param) > 100 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                               Else n.linewidth = Integer.Parse(param)
                ' A mark size of 0 is allowed, unlike the line width, which must be at least 1.
                Case "marksize", "ms" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 0 OrElse Integer.Parse(param) > 100 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                              Else n.marksize = Integer.Parse(param)
                ' The highest valid index is the number of entries in the GraphProp mark-type list
                ' minus one. The allowed range therefore follows that list rather than a fixed
                ' number.
                Case "marktype", "mt" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 0 OrElse Integer.Parse(param) > GraphProp.cmbMarkType.Items.Count - 1 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                         Else n.marktype = Integer.Parse(param)
                ' Mark frequency is bounded in the same way, by the number of entries in the
                ' GraphProp mark-frequency list.
                Case "markfreq", "mf" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 0 OrElse Integer.Parse(param) > GraphProp.cmbMarkFreq.Items.Count - 1 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                         Else n.markfreq = Integer.Parse(param)
                Case "marktrans", "mr" : If parseBool(n.transpmarker, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "visible", "vi" : If parseBool(n.visible, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "inlegend", "il" : If parseBool(n.inLegend, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "backtrace", "bt" : If parseBool(n.backtrace, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "forwardtrace", "ft" : If parseBool(n.forwardtrace, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                Case "verticaltrace", "vt" : If parseBool(n.verticaltrace, param) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """"
                ' The connect mode is limited to an index within the GraphProp connect list.
                Case "connect", "cn" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 0 OrElse Integer.Parse(param) > GraphProp.cmbConnect.Items.Count - 1 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                         Else n.connect = Integer.Parse(param)
                ' Clip takes only 0, 1 or 2, and the number is stored as given.
                Case "clip", "cp" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 0 OrElse Integer.Parse(param) > 2 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                         Else n.clip = Integer.Parse(param)
                ' Display types are written from 1 through 5 and stored from 0 through 4, so
                ' "dd=1" stores 0.
                Case "digidisplay", "dd" : If Integer.TryParse(param, Nothing) = False OrElse Integer.Parse(param) < 1 OrElse Integer.Parse(param) > 5 Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                                         Else n.digiDisplayType = Integer.Parse(param) - 1
                ' parseEng parses the text into rvalue, and only an accepted value is copied to
                ' the threshold.
                Case "digithresh", "dt" : If parseEng(param, rvalue) = False Then Return "Wrong value """ & param & """ for parameter """ & value & """" _
                                                                                            Else n.digiThreshold = rvalue
                ' An unrecognized name stops processing, so any statements after it on the line
                ' are not applied.
                Case Else : Return "Unknown parameter """ & value & """"

            End Select
            col += 1
        Loop
        Return ""
    End Function

#End Region

End Module
