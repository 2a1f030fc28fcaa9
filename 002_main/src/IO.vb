Option Explicit On
Option Strict On

Imports System.IO
Imports System.IO.File
Imports System.Globalization
Imports System.Windows.Forms

Module IO
    ''' <summary>
    ''' A NumberFormatInfo made with New is culture-independent, so data files always use "." as the
    ''' decimal point, whatever the Windows locale.
    ''' </summary>
    Public parseformat As New NumberFormatInfo

#Region " File handling "

   Function LoadCurveFromFile(ByVal filename As String, ByRef curve1 As curve, ByRef errorcode As Integer) As Boolean
      ' Defaults to x in column 1 and y in column 2.
      Return LoadCurveFromFile(filename, curve1, errorcode, 1, 2)
   End Function

   Function GetColumnNumber(ByVal filename As String) As Integer
      Dim f1 As StreamReader
      Dim col As Integer
      Dim aStr As String
      Dim d As Double

      col = 0

      'open file for reading  
      Try
         f1 = OpenText(filename)
      Catch ex As Exception  'file not found
         ' Also 0 when the file holds no data line; the count comes from the first data line only.
         Return 0
      End Try

      Do
         aStr = f1.ReadLine()
         If IsNothing(aStr) Then f1.Close() : Return 0
         If isDataLine(aStr) Then Exit Do
      Loop
      f1.Close()

      ' Commas separate columns as they do when the curve is loaded.
      SingleSpaceSepData(aStr, True)

      While getNumberInColumn(aStr, col + 1, d)
         col += 1
      End While

      Return col
   End Function

   ''' <summary>
   ''' Trys to read the title and subtitle information in a data file.
   ''' Fills the text fields and the list of signal names with the info from the scriptfile
   ''' A maximum of 100 lines is searched for a subtitle information in the scriptfile.
   ''' </summary>
   ''' <param name="filename">Name of the file containing the script/header information.</param>
   ''' <param name="namelist">Receives the signal names read from the file</param>
   Function GetCurveHeader(ByVal filename As String, ByRef namelist As List(Of String), ByRef titletext As String, ByRef subtitletext As String) As Integer
      Dim f1 As StreamReader
      Dim col As Integer = 0
      Dim cmdl As Integer = 0
      Dim aStr, word As String
      Dim title As String = ""
      Dim ylabel As String = ""
      titletext = ""

      ' Header text is read as Windows-1252 so non-ASCII characters in titles and names decode in
      ' that code page.
      Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

      'open file for reading  
      Try
         f1 = New StreamReader(filename, encoding)
      Catch ex As Exception
         'file not found
         Return 0
      End Try

      Do
         cmdl += 1
         ' Only the first 100 lines are searched for header keywords.
         If cmdl > 100 Then Exit Do

         aStr = f1.ReadLine()
         If IsNothing(aStr) Then Exit Do
         SingleSpaceSepCommand(aStr, False) 'trim, one space
         word = Script.getWordInColumn(aStr, 1)
         word = word.ToLower
         ' Keywords are matched case-insensitively; a later occurrence overwrites an earlier one.
         Select Case word
            Case "title:", "headline:"
               ' Drops the keyword and the one space after it; the trailing space added by
               ' SingleSpaceSepCommand stays in the text.
               title = Right(aStr, aStr.Length - word.Length - 1)
               title = title.Replace(Chr(34), "") 'remove quotes
            Case "subtitle:", "ylabel:"
               ylabel = Right(aStr, aStr.Length - word.Length - 1)
               ylabel = ylabel.Replace(Chr(34), "") 'remove quotes
            Case "names:"
               col = 0
               ' namelist must not be Nothing. Each "names:" line replaces the list, and the
               ' return value is the count from the last such line, 0 if there is none.
               namelist.Clear()
               Do
                  word = Script.getWordInColumn(aStr, col + 2)
                  If word = "" Then Exit Do
                  namelist.Add(word)
                  col += 1
               Loop
         End Select
      Loop

      titletext = title
      subtitletext = ylabel

      f1.Close()

      Return col
   End Function

   ''' <summary>
   ''' Create curve object holding the x-y data of the specified file.
   ''' Columns that hold the samples are specified by xcol and ycol.
   ''' </summary>
   ''' <param name="filename">Name of file holding the data.</param>
   ''' <param name="errorcode">On failure this variable holds the line where the error occured. On success it holds 0</param>
   Function LoadCurveFromFile(ByVal filename As String, ByRef curve1 As curve, ByRef errorcode As Integer, ByVal xcol As Integer, ByVal ycol As Integer) As Boolean
      Dim f1 As StreamReader
      Dim samples As Integer
      Dim aStr As String
      Dim x, y As Double
      Dim linecount As Integer

      'open file for reading  
      Try
         f1 = OpenText(filename)
      Catch ex As Exception  'file not found
         errorcode = -1
         Return False
      End Try

      samples = 0
      Do
         aStr = f1.ReadLine()
         If IsNothing(aStr) Then Exit Do
         samples += 1
      Loop

      ' The array is sized by all lines, headers included, so it can be longer than the number of
      ' samples; curve1.samples holds the count that is filled.
      Array.Resize(curve1.data, samples)

      f1.Close()

      Try
         f1 = OpenText(filename)
      Catch ex As Exception  'file not found
         errorcode = -1
         Return False
      End Try

      linecount = 0
      For i As Integer = 0 To samples - 1
         aStr = f1.ReadLine()
         If Not isDataLine(aStr) Then Continue For

         If getColInSub(aStr, xcol, x, ycol, y) = False Then
            If My.Forms.Options.ckbIgnoreCorruptDataLines.Checked = False Then
               'signal parsing error
               errorcode = i + 1
               f1.Close()
               Return False
            End If
         Else
            If xcol = 0 Then
               'autoinc line number (0,1,2,...)
               If My.Forms.Options.ckbRowStart0.Checked = True Then
                  ' i counts every file line, so headers and skipped lines also advance the
                  ' automatic x value.
                  x = i
               Else
                  x = i + 1
               End If
            End If
            If ycol = 0 Then
               'autoinc line number (1,2,3,...)
               y = i + 1
            End If
            curve1.data(linecount).x = x
            curve1.data(linecount).y = y
            linecount += 1
         End If
      Next

      ' linecount only counts lines that parsed, so skipped and ignored corrupt lines leave no
      ' gaps in data.
      curve1.samples = linecount

      curve1.CalcDataProperties()

      Try
         curve1.datafile = System.IO.Path.GetFullPath(filename)
         Dim fInfo As FileInfo
         fInfo = New FileInfo(filename)
         curve1.LastWriteTime = fInfo.LastWriteTime
      Catch ex As Exception
         ' A failure here only shows a message; the curve stays loaded and True is still returned.
         MsgBox("File " & filename & " does not exist!")
      End Try

      f1.Close()

      Return True
   End Function

    ''' <summary>
    ''' tells whether the line can contain a data pair
    ''' </summary>
    ''' <param name="str">One line of a curve datafile</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isDataLine(ByVal str As String) As Boolean
        str = str.Replace(Chr(9), " ") 'remove tabs
        str = Trim(str)
        If str.Length = 0 Then Return False 'no data contained in str

        Dim key As Char
        key = str(0)

        ' Lines beginning with anything else, including "+" or ".", are treated as headers and
        ' skipped.
        If Char.IsDigit(key) Or key = "-" Then
            Return True 'value
        End If

        Return False
    End Function

    ''' <summary>
    ''' reads the x and y values from the given columns of a data line
    ''' </summary>
    ''' <param name="str">One line of a curve datafile</param>
    ''' <returns>false if a value could not be read</returns>
    ''' <remarks></remarks>
    Private Function getColInSub(ByVal str As String, ByVal xcol As Integer, ByRef x As Double, _
                                 ByVal ycol As Integer, ByRef y As Double) As Boolean

        SingleSpaceSepData(str, True)

        If getNumberInColumn(str, xcol, x) = False Then
            Return False
        End If

        If getNumberInColumn(str, ycol, y) = False Then
            Return False
        End If

        Return True
    End Function

   Sub SingleSpaceSepData(ByRef str As String, ByVal removeCommas As Boolean)
      Dim lastlen As Integer

      str = str.Replace(Chr(9), " ")
      ' With commas removed, comma-separated files split into columns, and a comma cannot act as a
      ' decimal separator.
      If removeCommas Then str = str.Replace(Chr(44), " ") 'remove commas ","
      str = Trim(str)

      lastlen = str.Length
      Do
         lastlen = str.Length
         str = str.Replace("  ", " ")
      Loop While lastlen <> str.Length

      ' The trailing space terminates the last column for getNumberInColumn.
      str = str & " " 'ensure number extraction by getNumberInColumn
   End Sub

   Sub SingleSpaceSepCommand(ByRef str As String, ByVal removeCommas As Boolean)
      Dim lastlen, tmplen As Integer

      str = str.Replace(Chr(9), " ")
      If removeCommas Then str = str.Replace(Chr(44), " ") 'remove commas ","
      str = Trim(str)

      lastlen = str.Length

      'split arguments embraced by ""
      Dim subbuff() As String = str.Split(Chr(34))

      'do not touch args embraced by ""
      For j As Integer = 0 To subbuff.Length - 1 Step 2
         lastlen = subbuff(j).Length
         Do
            subbuff(j) = subbuff(j).Replace("  ", " ")
            tmplen = subbuff(j).Length
            If tmplen = lastlen Then Exit Do
            lastlen = tmplen
         Loop
      Next

      'join again with "
      str = Join(subbuff, Chr(34))

      str = str & " " 'ensure string parsing
   End Sub
#End Region

    ''' <summary>
    ''' Return the number in the specifiec columnt from an input string str
    ''' column starting at 1!!!!!!
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="column"></param>
    ''' <param name="number"></param>
    ''' <returns>false if an error occured</returns>
    ''' <remarks></remarks>
    Friend Function getNumberInColumn(ByVal str As String, ByVal column As Integer, ByRef number As Double) As Boolean
        Dim position As Integer
        Dim nextpos As Integer
        Dim substr As String

        ' A column below 1 yields 0 and True; LoadCurveFromFile uses column 0 to number the lines
        ' itself.
        If column < 1 Then
            number = 0
            Return True
        End If

        position = 1
        For i As Integer = 1 To column - 1
            ' The string must come from SingleSpaceSepData or SingleSpaceSepCommand: one space
            ' between columns and a trailing space, so every column, the last included, ends at a
            ' space. For column k > 1 the token keeps its leading space, which Double.Parse
            ' accepts. Example: "1.5 2k ", column 2 gives position 4, nextpos 7, token " 2k",
            ' value 2000.
            position = InStr(position + 1, str, " ")
        Next

        If position = 0 Then Return False

        nextpos = InStr(position + 1, str, " ")

        ' Also reached when the line has fewer columns than asked, because InStr then returns 0;
        ' GetColumnNumber counts columns until this fails.
        If nextpos <= position Then
            'Error columns not separated by space
            Return False
        End If

        substr = Mid(str, position, nextpos - position)

        If parseEng(substr, number) = False Then
            Return False
        End If

        Return True
    End Function

    Friend Function parseEng(ByVal str As String, ByRef value As Double) As Boolean
        Dim relfactor As Double
        Dim i As Integer
        Dim keychar As Char
        Dim substr As String

        i = str.Length
        Try
            Do
                ' Walks back to the last digit; whatever follows it is the unit suffix. Example:
                ' "4.7meg" stops at "7", suffix "meg", value 4.7e6. A string with no digit reaches
                ' Mid with start 0, which throws, so the result is False with value 0.
                keychar = CChar(Mid(str, i, 1))
                If Char.IsDigit(keychar) Then Exit Do
                i = i - 1
            Loop

            If i < str.Length Then
                relfactor = suffix2factor(Right(str, str.Length - i))
                substr = Mid(str, 1, i)
                value = Double.Parse(substr, parseformat)
                value = value * relfactor
            Else
                ' A string ending in a digit, such as "2.5e3", is parsed whole, so exponent
                ' notation still works.
                value = Double.Parse(str, parseformat)
            End If
        Catch ex As Exception
            'Error parsing value
            value = 0
            Return False
        End Try

        Return True
    End Function

    Friend Function suffix2factor(ByVal sufstr As String) As Double
        'compare first 3 characters to meg, for cadence compatibility
        Select Case Mid(sufstr, 1, 3)
            Case "meg"
                Return 1000000.0
        End Select

        Dim keychar As Char = CChar(Mid(sufstr, 1, 1))

        ' Only the first character counts and case matters: "m" is milli but "M" is mega, "p" is
        ' pico but "P" is peta. Trailing unit letters are ignored, so "10mV" gives 10 * 0.001 =
        ' 0.01.
        Select Case keychar.ToString
            Case "y"
                'yocto
                Return 1.0E-24
            Case "z"
                'zepto
                Return 1.0E-21
            Case "a", "A"
                'atto
                Return 1.0E-18
            Case "f", "F"
                'femto
                Return 1.0E-15
            Case "p"
                'pico
                Return 0.000000000001
            Case "n", "N"
                'nano
                Return 0.000000001
            Case "u"
                'micro
                Return 0.000001
            Case "m"
                'milli
                Return 0.001
            Case "%"
                'percent if numeric value is 'point' formatted
                Return 0.01
            Case "k", "K"
                'kilo
                Return 1000
            Case "M"
                'mega (Mega Ohm -> 1 Ohm)
                Return 1000000
            Case "g", "G"
                'giga
                Return 1.0E+09
            Case "t", "T"
                'tera
                Return 1.0E+12
            Case "P"
                'peta
                Return 1.0E+15
            Case "E"
                'exa
                Return 1.0E+18
            Case "Z"
                'zetta
                Return 1.0E+21
            Case "Y"
                'yotta
                Return 1.0E+24
            Case Else
                ' An unknown suffix, such as the "V" in "5V", leaves the value unscaled.
                Return 1.0
        End Select
    End Function

   ''' <summary>
   ''' Saves the active tab to bitmap file
   ''' </summary>
   ''' <param name="filename"></param>
   ''' <returns>an error message
   ''' success - return ""</returns>
   Friend Function SaveActiveGraphToBitmap(ByVal filename As String) As String
      Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
      Return SaveGraphToBitmap(tab, filename)
   End Function

   ''' <summary>
   ''' Saves a specified tab to bitmap file
   ''' </summary>
   ''' <param name="filename"></param>
   ''' <returns>an error message
   ''' success - return ""</returns>
   Friend Function SaveGraphToBitmap(ByRef tab1 As xyPlotTab, ByVal filename As String) As String
      Dim my_bmp As System.Drawing.Bitmap
      Dim fileinf As FileInfo
      Dim extension As String

      ' An empty result string means success; any other string is the message to show.
      If tab1 Is Nothing Then
         Return "Tab not existing"
      End If

      'Create Bitmap environment
      my_bmp = New Bitmap(My.Forms.Main.XYplotPicturebox(tab1).Width, My.Forms.Main.XYplotPicturebox(tab1).Height)

      BitmapFromTab(tab1, my_bmp)

      Try
         fileinf = New FileInfo(filename)

         If fileinf.Directory.Exists Then
            extension = System.IO.Path.GetExtension(filename)
            extension = extension.ToLower
            ' The extension compares lower-case; only .jpg, .png and .bmp are written.
            Select Case extension
               Case ".jpg"
                  my_bmp.Save(filename, System.Drawing.Imaging.ImageFormat.Jpeg)
               Case ".png"
                  my_bmp.Save(filename, System.Drawing.Imaging.ImageFormat.Png)
               Case ".bmp"
                  my_bmp.Save(filename, System.Drawing.Imaging.ImageFormat.Bmp)
               Case Else
                  Return "Filetype """ & extension & """ not supported"
            End Select
         Else
            Return "Directory """ & fileinf.DirectoryName & """ does not exist"
         End If
      Catch ex As Exception
         Return "Save Operation Failed"
      End Try

      Return ""
   End Function

   ''' <summary>
   ''' Creates a Bitmap from the XYplot Picturebox of the given tab
   ''' </summary>
   ''' <param name="my_bmp"></param>
   Friend Sub BitmapFromTab(ByRef tab1 As xyPlotTab, ByRef my_bmp As Bitmap)
      Dim tB As xyPlotTab = tab1

      ' my_bmp becomes the picture box's own image, so the cursors are painted into the displayed
      ' image and the bitmap created by the caller is replaced. The image must be a Bitmap for the
      ' cast.
      my_bmp = CType(My.Forms.Main.XYplotPicturebox(tab1).Image, Bitmap)
      Dim e As Graphics = Graphics.FromImage(my_bmp)
      Dim myBrush As System.Drawing.Brush

      'draw cursors
      If tab1.Cursor1.visible Then
         ' Both cursor lines are filled with the horizontal line's back colour.
         myBrush = New System.Drawing.SolidBrush(tB.Cursor1.picboxH.BackColor)
         e.FillRectangle(myBrush, tB.Cursor1.picboxH.Location.X, tB.Cursor1.picboxH.Location.Y, _
                         tB.Cursor1.picboxH.Width, tB.Cursor1.picboxH.Height)
         e.FillRectangle(myBrush, tB.Cursor1.picboxV.Location.X, tB.Cursor1.picboxV.Location.Y, _
                         tB.Cursor1.picboxV.Width, tB.Cursor1.picboxV.Height)
      End If

      If tab1.Cursor2.visible Then
         myBrush = New System.Drawing.SolidBrush(tB.Cursor2.picboxH.BackColor)
         e.FillRectangle(myBrush, tB.Cursor2.picboxH.Location.X, tB.Cursor2.picboxH.Location.Y, _
                         tB.Cursor2.picboxH.Width, tB.Cursor2.picboxH.Height)
         e.FillRectangle(myBrush, tB.Cursor2.picboxV.Location.X, tB.Cursor2.picboxV.Location.Y, _
                         tB.Cursor2.picboxV.Width, tB.Cursor2.picboxV.Height)

      End If

      ' Labels are drawn after all cursor lines so they lie on top of them.
      If tab1.Cursor1.visible And tab1.Cursor1.showlabel Then
         If Not tab1.Cursor1.picboxL.Image Is Nothing Then
            e.DrawImage(tab1.Cursor1.picboxL.Image, tab1.Cursor1.picboxL.Location)
         End If
      End If

      If tab1.Cursor2.visible And tab1.Cursor2.showlabel Then
         If Not tab1.Cursor2.picboxL.Image Is Nothing Then
            e.DrawImage(tab1.Cursor2.picboxL.Image, tab1.Cursor2.picboxL.Location)
         End If
      End If
   End Sub

    ''' <summary>
    ''' Creates a Bitmap from the active XYplot Picturebox
    ''' </summary>
    ''' <param name="my_bmp"></param>
    Friend Sub BitmapFromActiveXYplot(ByRef my_bmp As Bitmap)

        Dim tB As xyPlotTab = My.Forms.Main.ActiveTab()
        my_bmp = CType(My.Forms.Main.ActiveXYplotPicturebox().Image, Bitmap)
        Dim e As Graphics = Graphics.FromImage(my_bmp)
        Dim myBrush As System.Drawing.Brush

        'draw cursors
        If My.Forms.Main.ActiveTab().Cursor1.visible Then
            myBrush = New System.Drawing.SolidBrush(tB.Cursor1.picboxH.BackColor)
            e.FillRectangle(myBrush, tB.Cursor1.picboxH.Location.X, tB.Cursor1.picboxH.Location.Y, _
                            tB.Cursor1.picboxH.Width, tB.Cursor1.picboxH.Height)
            e.FillRectangle(myBrush, tB.Cursor1.picboxV.Location.X, tB.Cursor1.picboxV.Location.Y, _
                            tB.Cursor1.picboxV.Width, tB.Cursor1.picboxV.Height)
        End If

        If My.Forms.Main.ActiveTab().Cursor2.visible Then
            myBrush = New System.Drawing.SolidBrush(tB.Cursor2.picboxH.BackColor)
            e.FillRectangle(myBrush, tB.Cursor2.picboxH.Location.X, tB.Cursor2.picboxH.Location.Y, _
                            tB.Cursor2.picboxH.Width, tB.Cursor2.picboxH.Height)
            e.FillRectangle(myBrush, tB.Cursor2.picboxV.Location.X, tB.Cursor2.picboxV.Location.Y, _
                            tB.Cursor2.picboxV.Width, tB.Cursor2.picboxV.Height)
        End If

        If My.Forms.Main.ActiveTab().Cursor1.visible And My.Forms.Main.ActiveTab().Cursor1.showlabel Then
            If My.Forms.Main.ActiveTab().Cursor1.picboxL.Image Is Nothing Then
                MsgBox("A")
            Else
                e.DrawImage(My.Forms.Main.ActiveTab().Cursor1.picboxL.Image, My.Forms.Main.ActiveTab().Cursor1.picboxL.Location)
            End If
        End If

        If My.Forms.Main.ActiveTab().Cursor2.visible And My.Forms.Main.ActiveTab().Cursor2.showlabel Then
            If My.Forms.Main.ActiveTab().Cursor2.picboxL.Image Is Nothing Then
                MsgBox("A")
            Else
                e.DrawImage(My.Forms.Main.ActiveTab().Cursor2.picboxL.Image, My.Forms.Main.ActiveTab().Cursor2.picboxL.Location)
            End If
        End If
    End Sub

   Function RelativePath(ByVal filename As String, ByVal directory As String) As String
      Dim ds As Char = System.IO.Path.DirectorySeparatorChar
      Dim dir As String
      Dim file As String
      Dim loc1, loc2 As Integer
      Dim str1, str2 As String
      Dim retval As String

      dir = directory : file = filename

      Try
         If System.IO.Path.GetPathRoot(filename) <> System.IO.Path.GetPathRoot(directory) Then
            'cannot find a relative path without a common root
            Return (filename)
         End If
      Catch ex As Exception
         ' Paths that GetPathRoot rejects give an empty string.
         Return ("")
      End Try

      ' The trailing separator lets the loops below treat the last directory name like the others.
      If Right(dir, 1) <> ds Then
         dir = dir & ds
      End If

      Do
         loc1 = file.IndexOf(ds) 'loc = -1 if no dirseparator present -> myVolume:"
         loc2 = dir.IndexOf(ds)
         ' Unequal separator positions mean the two components differ in length, so the common
         ' prefix ends here.
         If (loc1 <> loc2) Or (loc1 < 0) Then Exit Do

         str1 = Left(file, loc1)
         str2 = Left(dir, loc2)
         ' Components compare case-insensitively, as Windows paths do.
         If str1.ToLower <> str2.ToLower Then Exit Do

         file = Right(file, file.Length - loc1 - 1)
         dir = Right(dir, dir.Length - loc2 - 1)
      Loop

      ' One "..\" is prepended per directory left after the common prefix. Example: file
      ' C:\data\a\x.txt, directory C:\data\b gives ..\a\x.txt.
      retval = ".." & ds
      Do
         loc2 = dir.IndexOf(ds)
         If loc2 < 0 Then Exit Do
         str2 = Left(dir, loc2)
         dir = Right(dir, dir.Length - loc2 - 1)
         file = retval & file
      Loop

      Return (file)
   End Function
End Module
