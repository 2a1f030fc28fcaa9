' Two helpers for the Script module: one walks up a path to find a parent directory that exists,
' the other applies window-layout arguments to the Options form controls, returning an error
' message or an empty string.
Option Strict On
Option Explicit On


Partial Module Script
    Private Function getExistingDirectory(ByVal path As String) As String
        Dim dir As New System.IO.DirectoryInfo(path)
        Try
            ' Each pass records the current full path and then steps to its parent, so the result
            ' is the last path whose parent exists or is the root; with only C:\a existing,
            ' C:\a\b\c yields C:\a\b.
            Do
                getExistingDirectory = dir.FullName
                dir = dir.Parent
            Loop Until dir.Exists Or dir.ToString = dir.Root.ToString
        Catch ex As Exception
            ' Reached when the walk goes past the root, where Parent is Nothing and the loop test
            ' throws; the first three characters, such as "C:\" from "C:\x\y", serve as the
            ' result.
            getExistingDirectory = Left(path, 3)
        End Try
    End Function

    Private Function setWindowOptions(ByVal arguments As String) As String
        Dim wWord As String
        Dim wValue As String
        Dim wParameter As String
        Dim wWidth As String = ""
        Dim wHeight As String = ""
        Dim q As Integer = 1
        ' Words are read from column 2 onward, since q starts at 1; the first empty word ends the
        ' loop, and words applied before a failing word stay applied.
        Do
            wWord = getWordInColumn(arguments, q + 1)
            If wWord = "" Then Exit Do
            wParameter = getParameterName(wWord).ToLower
            If wParameter = "" Then Return "Missing value after parameter """ & wWord & """"
            wValue = getParameterValue(wWord)
            Select Case wParameter
                Case "size", "si"
                    ' Splits a value such as "800:600" into 800 and 600; size must be at least 1
                    ' on each axis, while location below allows 0.
                    SplitString(wValue, ":", wWidth, wHeight)
                    If Not IsNumeric(wWidth) Or Not IsNumeric(wHeight) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    If CInt(wWidth) < 1 Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    If CInt(wHeight) < 1 Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    ' CInt normalizes numeric text before it is stored, so "800.4" is written as
                    ' "800".
                    Options.txtWindowWidth.Text = CInt(wWidth).ToString
                    Options.txtWindowHeight.Text = CInt(wHeight).ToString
                Case "location", "loc"
                    ' The width and height variables are reused here to hold X and Y.
                    SplitString(wValue, ":", wWidth, wHeight)
                    If Not IsNumeric(wWidth) Or Not IsNumeric(wHeight) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    If CInt(wWidth) < 0 Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    If CInt(wHeight) < 0 Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                    Options.txtWindowX.Text = CInt(wWidth).ToString
                    Options.txtWindowY.Text = CInt(wHeight).ToString
                Case "maximize"
                    ' A value that setCheckBoxOption rejects ends parsing with this error; names
                    ' that match no case are skipped silently.
                    If Not setCheckBoxOption(Options.ckbMaximize, wValue) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                Case "hidesingletab"
                    If Not setCheckBoxOption(Options.ckbHideSingleTab, wValue) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                Case "framelessfrozen"
                    If Not setCheckBoxOption(Options.ckbFrozenWindowsFrameless, wValue) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                Case "freezeafterarrange"
                    If Not setCheckBoxOption(Options.ckbFreezeWindowsAfterArrange, wValue) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
                Case "initial"
                    If Not setCheckBoxOption(Options.ckbInitialWindow, wValue) Then Return "Wrong value """ & wValue & """ for parameter """ & wParameter & """"
            End Select
            q += 1
        Loop
        Return ""
    End Function

End Module
