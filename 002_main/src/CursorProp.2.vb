' Manages a cursor-properties dialog: it holds the designer-declared controls and handles the
' form's load, key and closing events. Its placement and last tab are shared with the Main form
' through the LastCursorProp* members: closing writes them, and Load reads them back. Load runs
' once per instance, since a user close only hides the form, so placement and tab restoring happen
' on first show. Escape goes through Close, so it follows the same save-and-hide path as any other
' user close.
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class CursorProp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind directly to these controls' events.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudMinRank As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCenterX As System.Windows.Forms.Button
    Friend WithEvents btnCenterY As System.Windows.Forms.Button
    Friend WithEvents btnZoom As System.Windows.Forms.Button
    Friend WithEvents lblCursorNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudSweep As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSlope As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ckbShowSample As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowSweep As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowY As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowCursorNumber As System.Windows.Forms.CheckBox
    Friend WithEvents grpLabelContent As System.Windows.Forms.GroupBox
    Friend WithEvents ckbShowDYDX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowSlope As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowDY As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowDX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowFrequency As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents ckbLockToSweep As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbLabelDigits As System.Windows.Forms.ComboBox
    Friend WithEvents nudNoiseSuppression As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCursorCross As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbSkipEqualY As System.Windows.Forms.CheckBox
    Friend WithEvents ckbYhex As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWindowName As System.Windows.Forms.TextBox
    Friend WithEvents txtGraphTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnNextProject As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRightTab As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnLeftTab As System.Windows.Forms.Button
    Friend WithEvents btnPrevProject As System.Windows.Forms.Button
    Friend WithEvents btnPixelLeft As MyControls.RepeatButton
    Friend WithEvents btnPixelRight As MyControls.RepeatButton
    Friend WithEvents btnSampleRight As MyControls.RepeatButton
    Friend WithEvents btnSampleLeft As MyControls.RepeatButton
    Friend WithEvents btnGridRight As MyControls.RepeatButton
    Friend WithEvents btnGridLeft As MyControls.RepeatButton
    Friend WithEvents ckbShowDist As System.Windows.Forms.CheckBox
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

#End Region

    ''' <summary>
    ''' State is saved on every close, whatever the reason, and LastCursorPropLocValid is set only
    ''' here, so a later Load can trust the stored position.
    ''' </summary>
    Private Sub CursorProp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.Main.LastCursorPropTabIndex = TabControlCursorAction.SelectedIndex
        My.Forms.Main.LastCursorPropX = Location.X
        My.Forms.Main.LastCursorPropY = Location.Y
        My.Forms.Main.LastCursorPropLocValid = True
        ' Closing by the user only hides the form and keeps this instance (callers refresh it with
        ' getValuesFromGraph before Show).
        If e.CloseReason = CloseReason.UserClosing Then
            ' Other close reasons, such as application shutdown, are not cancelled, so the form
            ' really closes then.
            e.Cancel = True
            Hide()
        End If
    End Sub

    Private Sub CursorProp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Close raises FormClosing with reason UserClosing, so Escape saves the position and tab
        ' and then only hides the form.
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub CursorProp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TopMost = My.Forms.Options.ckbCursorPropOnTop.Checked
        Dim o As Point
        o = New Point
        ' Mouse placement is used when remembering is turned off or no position has been stored
        ' yet, which is always the case before the first close.
        If Not My.Forms.Options.ckbRememberDialogPosition.Checked Or Not My.Forms.Main.LastCursorPropLocValid Then
            o.X = MousePosition.X
            o.Y = MousePosition.Y
            ' The window is centred horizontally on the pointer with its top 8 pixels above it;
            ' for example, a mouse at (1000, 500) and a width of 400 give (800, 492).
            o.X = o.X - CInt(Me.Width / 2)
            o.Y = o.Y - 8
            Dim screenHeight As Integer
            Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            screenHeight = Screen.PrimaryScreen.Bounds.Height
            ' Clamping to 0 happens before clamping to the right and bottom edges, so the Min
            ' calls win; on a 1920-wide screen, a 400-wide window at x 1700 moves to 1520, and a
            ' window wider than the screen gets a negative X.
            o.X = Math.Max(0, o.X)
            o.Y = Math.Max(0, o.Y)
            o.X = Math.Min(screenWidth - Me.Width, o.X)
            o.Y = Math.Min(screenHeight - Me.Height, o.Y)
        Else
            ' The remembered position is used as stored, without clamping to the screen.
            o.X = My.Forms.Main.LastCursorPropX
            o.Y = My.Forms.Main.LastCursorPropY
        End If
        Location = o
        ' Runs on every Load, so any earlier digits choice in this combo is replaced by its third
        ' entry.
        cmbDigits.SelectedIndex = 2
        If Not My.Forms.Options.ckbSmartSelectCursorPropertiesTab.Checked Then
            ' When smart tab selection is enabled, the tab control is left unchanged here.
            TabControlCursorAction.SelectedIndex = My.Forms.Main.LastCursorPropTabIndex
        End If
    End Sub

End Class
