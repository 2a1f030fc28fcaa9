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

    Friend WithEvents nudDigiWordXSteep As System.Windows.Forms.NumericUpDown

    Friend WithEvents Label56 As System.Windows.Forms.Label

    Friend WithEvents Label57 As System.Windows.Forms.Label

    Friend WithEvents Appearance As System.Windows.Forms.TabPage

    Friend WithEvents ckbAutoAxisScalingAbsolute As System.Windows.Forms.CheckBox

    Private Sub cmbZoomFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZoomFactor.TextChanged
        ' Assigning Text here raises TextChanged again. The new value passes the checks, so the
        ' handler runs only once more. For example, "50" becomes "101", and non-numeric text
        ' becomes "200".
        If IsNumeric(cmbZoomFactor.Text) Then
            If CInt(cmbZoomFactor.Text) < 101 Then
                cmbZoomFactor.Text = "101"
            End If
        Else
            cmbZoomFactor.Text = "200"
        End If
    End Sub

    Private Sub cmbPanFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPanFactor.TextChanged
        ' The value is clamped to 1..100, so "0" becomes "1" and "250" becomes "100". Non-numeric
        ' text is left as typed.
        If IsNumeric(cmbPanFactor.Text) Then
            If CInt(cmbPanFactor.Text) < 1 Then
                cmbPanFactor.Text = "1"
            End If
            If CInt(cmbPanFactor.Text) > 100 Then
                cmbPanFactor.Text = "100"
            End If
        End If
    End Sub

    Private Sub cmbGridFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGridFontSize.TextChanged
        ' Only non-numeric text is replaced; there is no range check on font size.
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

    Private Sub cmbLineWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLineWidth.TextChanged
        If Not IsNumeric(cmbLineWidth.Text) Then
            cmbLineWidth.Text = "1"
        End If
    End Sub

    Private Sub cmbMarkSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMarkSize.TextChanged
        If Not IsNumeric(cmbMarkSize.Text) Then
            ' A non-numeric marker size falls back to 0, not 1 like line width.
            cmbMarkSize.Text = "0"
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Options_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every way the form closes, including the title-bar close, not only
        ' btnClose.
        Main.UpdateToolbarVisibility()
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCurrentDir.Text = CurDir()
        refreshColorList()
    End Sub

    Private Sub refreshColorList()
        Dim i As Integer
        ' The previous selection is kept before the items are cleared, so it can be restored once
        ' the list is rebuilt.
        Dim i0 As Integer = lbxColors.SelectedIndex
        lbxColors.BeginUpdate()
        lbxColors.Items.Clear()
        For i = 0 To Main.ColorList.Count - 1
            lbxColors.Items.Add(Main.ColorList(i).name)
        Next
        lbxColors.EndUpdate()
        ' The select-all and invert menu items are enabled only while there is at least one colour
        ' to act on.
        If lbxColors.Items.Count > 0 Then
            lbxColors.SelectedIndex = 0
            ctmColorSelectAll.Enabled = True
            ctmColorInvertSelection.Enabled = True
        Else
            ctmColorSelectAll.Enabled = False
            ctmColorInvertSelection.Enabled = False
        End If
        ' Clearing the selection first means restoring i0 below always starts from no selection,
        ' even when i0 is 0.
        lbxColors.SelectedIndex = -1
        ' If the list got shorter and i0 is now past its end, setting it throws; the exception is
        ' swallowed and the list is left with no selection.
        Try
            lbxColors.SelectedIndex = i0
        Catch ex As Exception
        End Try
        showColor()
    End Sub

    Private Sub btnChangeCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCD.Click
        Main.BrowseDirectory()
        ' The directory is read again rather than kept, so the box shows whatever is current after
        ' browsing.
        txtCurrentDir.Text = CurDir()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim c As New curve
        ofdOptions.Reset()
        ofdOptions.Title = "Open Options File"
        ofdOptions.InitialDirectory = Main.ApplicationDataDirectory
        ofdOptions.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        If ofdOptions.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fn As String = ofdOptions.FileName
            If Not Script.LoadScriptFromFile(fn, True, False, False) Then
                MessageBox.Show("Unable to open file """ + fn + """!")
            End If
            ' The colour list is rebuilt even when loading failed.
            refreshColorList()
        End If
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        Dim cd As String = CurDir()
        sfdOptions.Title = "Save Options As ..."
        sfdOptions.InitialDirectory = Main.ApplicationDataDirectory
        sfdOptions.FileName = "varyplotini.vps"
        sfdOptions.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        If sfdOptions.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The save dialog can change the process working directory, so the directory captured
            ' before it opened is restored here, before saving.
            ChDir(cd)
            Try
                saveOptionsToDisk(sfdOptions.FileName)
            Catch ex As Exception
                MsgBox("Options file " + sfdOptions.FileName + " is not accessible!")
            End Try
        End If
    End Sub

End Class
