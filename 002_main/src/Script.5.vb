' Applies a script command's parameters to the controls of the Options form, checking each value
' first. scriptGraphOptions reads the command line one word at a time and splits each word into a
' name and a value with getParameterName and getParameterValue. It then dispatches on the
' lowercased name, where most settings accept a long and a short alias. It returns an empty string
' when every parameter is accepted, or an error message at the first bad one; settings applied
' before that point stay on the form.
Option Strict On
Option Explicit On
Imports System.Math

Partial Module Script

    Private Function scriptGraphOptions(ByVal commandLine As String) As String
        Dim p As Integer
        Dim a, b, c, d As String

        ' Because p starts at 1, the first word read is column 2, so column 1 is never looked at
        ' here.
        p = 1
        ' a and d receive the two halves of an xrange or yrange value and are reused on every
        ' pass.
        a = "" : d = ""
        Do
            c = getWordInColumn(commandLine, p + 1)
            ' An empty word ends the parameter list, so a command with no parameters succeeds and
            ' changes nothing.
            If c = "" Then Exit Do
            ' Only the name is lowercased, so names ignore case; values are compared as given, so
            ' "Analog" is rejected for type.
            b = getParameterName(c).ToLower
            ' The message quotes the whole raw word c, because there is no usable name to report.
            If b = "" Then Return "Missing value after parameter """ & c & """"
            Dim s As String = getParameterValue(c)
            With My.Forms.Options
                Select Case b
                    Case "type", "ty"
                        Select Case s
                            ' Index 0 selects the analog graph type and index 1 the digital one.
                            Case "analog" : .cmbGraphType.SelectedIndex = 0
                            Case "digital" : .cmbGraphType.SelectedIndex = 1
                            Case Else : Return "Wrong value """ & s & """ for parameter """ & b & """"
                        End Select
                    Case "title", "ti" : .txtTitle.Text = s
                    Case "headline", "hl" : .txtHeadline.Text = s
                    Case "xlabel", "xl" : .txtXlabel.Text = s
                    Case "ylabel", "yl" : .txtYlabel.Text = s
                    Case "xunit", "xu" : .txtXunit.Text = s
                    Case "yunit", "yu" : .txtYunit.Text = s
                    Case "verticalylabel", "vy" : If Not setCheckBoxOption(.ckbVerticalYlabel, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "labelaxisends", "lae" : If Not setCheckBoxOption(.ckbLabelsAtAxisEnds, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    ' Sets both grid directions. If the horizontal box rejects the value, the
                    ' vertical box is never set.
                    Case "majorgrid", "ma"
                        If Not setCheckBoxOption(.ckbMajorHgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                        If Not setCheckBoxOption(.ckbMajorVgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "majorhgrid", "mah" : If Not setCheckBoxOption(.ckbMajorHgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "majorvgrid", "mav" : If Not setCheckBoxOption(.ckbMajorVgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "minorgrid", "mi"
                        If Not setCheckBoxOption(.ckbMinorHgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                        If Not setCheckBoxOption(.ckbMinorVgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "minorhgrid", "mih" : If Not setCheckBoxOption(.ckbMinorHgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "minorvgrid", "miv" : If Not setCheckBoxOption(.ckbMinorVgrid, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    ' Only values that CInt turns into 1, 3, 5 or 7 pass. The raw string, not the
                    ' converted number, goes into the combo box.
                    Case "majorgridlinewidth", "mjgw" : If Not IsNumeric(s) OrElse (Not CInt(s) = 1 And Not CInt(s) = 3 And Not CInt(s) = 5 And Not CInt(s) = 7) Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbMajorGridWidth.Text = s
                    Case "minorgridlinewidth", "mngw" : If Not IsNumeric(s) OrElse (Not CInt(s) = 1 And Not CInt(s) = 3 And Not CInt(s) = 5 And Not CInt(s) = 7) Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbMinorGridWidth.Text = s
                    Case "legend", "le" : If Not setCheckBoxOption(.ckbShowLegend, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    ' Six aliases, including prefix and suffix, all drive the same engineering
                    ' checkbox.
                    Case "engineering", "eng", "prefix", "pf", "suffix", "su" : If Not setCheckBoxOption(.ckbEngineering, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "unitsataxis", "ua" : If Not setCheckBoxOption(.ckbUnitsAtAxis, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "invback", "ib" : If Not setCheckBoxOption(.ckbInvertBackground, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "dashgrid", "dg" : If Not setCheckBoxOption(.ckbGridStyleDashed, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "framegraph", "fg" : If Not setCheckBoxOption(.ckbFrameGraph, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    ' The position is 1-based and maps to a 0-based index, so "2" selects index 1.
                    ' The upper limit is the combo box's current item count.
                    Case "legendpos", "lp" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 1 OrElse Integer.Parse(s) > .cmbLegendPosition.Items.Count Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbLegendPosition.SelectedIndex = Integer.Parse(s) - 1
                    ' The legend column count must be a whole number from 1 to 100.
                    Case "legendcol", "lc" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 1 OrElse Integer.Parse(s) > 100 Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .nudLegendColumns.Value = Integer.Parse(s)
                    ' Unlike legendpos, this value is already a 0-based index, so "0" is valid and
                    ' the item count itself is not.
                    Case "areaext", "ae" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 0 OrElse Integer.Parse(s) >= .cmbAreaExtension.Items.Count Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbAreaExtension.SelectedIndex = Integer.Parse(s)
                    Case "logx", "lx" : If Not setCheckBoxOption(.ckbLogX, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    Case "logy", "ly" : If Not setCheckBoxOption(.ckbLogY, s) Then Return "Wrong value """ & s & """ for parameter """ & b & """"
                    ' Expects "min:max", so "0:10" sets min 0 and max 10. Both halves must be
                    ' numeric, and nothing checks that min is below max.
                    Case "xrange", "xr" : SplitString(s, ":", a, d) : If Not (IsNumeric(a)) Or Not (IsNumeric(d)) Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .txtXmin.Text = a : .txtXmax.Text = d
                    Case "yrange", "yr" : SplitString(s, ":", a, d) : If Not (IsNumeric(a)) Or Not (IsNumeric(d)) Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .txtYmin.Text = a : .txtYmax.Text = d
                    ' Font sizes must be 2 to 100. The value is parsed and turned back into text,
                    ' so "+12" is stored as "12".
                    Case "headsize", "hds" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 2 OrElse Integer.Parse(s) > 100 Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbHeadFontSize.Text = Integer.Parse(s).ToString()
                    Case "legendsize", "les" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 2 OrElse Integer.Parse(s) > 100 Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbLegendFontSize.Text = Integer.Parse(s).ToString()
                    Case "labelsize", "las" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 2 OrElse Integer.Parse(s) > 100 Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbLabelFontSize.Text = Integer.Parse(s).ToString()
                    Case "axissize", "axs" : If Not Integer.TryParse(s, Nothing) OrElse Integer.Parse(s) < 2 OrElse Integer.Parse(s) > 100 Then Return "Wrong value """ & s & """ for parameter """ & b & """" Else .cmbGridFontSize.Text = Integer.Parse(s).ToString()
                    ' The error quotes the lowercased name, not the text as typed.
                    Case Else : Return "Unknown parameter """ & b & """"
                End Select
            End With
            ' Moves to the next word only after the current parameter has been applied.
            p += 1
        Loop
        ' An empty result tells the caller that every parameter was accepted.
        Return ""
    End Function

End Module
