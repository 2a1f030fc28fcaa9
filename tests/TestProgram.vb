Imports System.IO
Imports System.Reflection
Imports main

' The program as every test class drives it: Main started once, modal forms answered from a timer,
' data files written, and the options and dialogs that tests change put back before each test.
Public Module TestProgram

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "vp_tests")

    Public ReadOnly Property M As Global.main.Main
        Get
            Return Global.main.My.MyProject.Forms.Main
        End Get
    End Property

    Public ReadOnly Property Opt As Global.main.Options
        Get
            Return Global.main.My.MyProject.Forms.Options
        End Get
    End Property

    Public ReadOnly Property Plot As XYplot
        Get
            Return M.activeXYplot()
        End Get
    End Property

    ' Option values as the start-up (VaryPlotini.vps) left them, by control.
    Private startOptions As Dictionary(Of Control, Object)

    ' Exceptions thrown inside the message loop since the last Reset.
    Private ReadOnly uiErrors As New List(Of Exception)

    ' Shows Main once. Its start-up takes the test runner's arguments for data files and
    ' reports each as unreadable: those messages are answered.
    Public Sub StartMain()
        If startOptions Is Nothing Then
            ' Without a handler Mono ends the application (Main included) on an exception in the
            ' message loop. Mono also hands a closed dialog the mouse and paint messages still queued
            ' for its window: those are dropped, the rest fail the next Reset.
            AddHandler Application.ThreadException, Sub(s, e) If Not TypeOf e.Exception Is ObjectDisposedException Then uiErrors.Add(e.Exception)
        End If
        If Not M.Visible Then
            Answer(Sub()
                       M.Show()
                       Application.DoEvents()
                   End Sub)
        End If
        If startOptions Is Nothing Then
            startOptions = New Dictionary(Of Control, Object)
            ForEachOption(Opt, Sub(c) startOptions(c) = OptionValue(c))
        End If
    End Sub

    ' Main as after start-up, no windows, no other dialog open, and no questions asked on closing.
    Public Sub Reset()
        StartMain()
        If uiErrors.Count > 0 Then
            Dim ex As Exception = uiErrors(0)
            uiErrors.Clear()
            Throw New Exception("Exception in the message loop of the test before", ex)
        End If
        ' Painted first: Mono keeps a paint left pending for a closed form, and that paint fails
        ' again on every message loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f Is M OrElse f.IsMdiChild Then Continue For
            f.Refresh()
            If f Is Opt Then f.Hide() Else f.Close()
        Next
        For Each kv As KeyValuePair(Of Control, Object) In startOptions
            If Not Equals(OptionValue(kv.Key), kv.Value) Then SetOption(kv.Key, kv.Value)
        Next
        Opt.ckbAskBeforeCloseWindow.Checked = False
        Opt.ckbAskBeforeDeleteCurve.Checked = False
        Opt.ckbAskBeforeReloadCurve.Checked = False
        M.initColors()
        M.LastGraphPropTabOpen = 0
        M.menuSessionSynchNoneRange.PerformClick()
        M.menuSessionLockNone.PerformClick()
        While M.MdiChildren.Length > 0
            M.MdiChildren(0).Close()
        End While
        Application.DoEvents()
    End Sub

    ' Reset, then one new window with one graph.
    Public Function NewWindow() As Child
        Reset()
        M.menuFileNewWindow.PerformClick()
        Application.DoEvents()
        Return M.ActiveWindow()
    End Function

    Private Sub ForEachOption(ByVal parent As Control, ByVal act As Action(Of Control))
        For Each c As Control In parent.Controls
            If TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton OrElse TypeOf c Is ComboBox OrElse TypeOf c Is NumericUpDown _
               OrElse (TypeOf c Is TextBox AndAlso Not CType(c, TextBox).ReadOnly AndAlso c.Name <> "txtColorName") Then act(c)
            ForEachOption(c, act)
        Next
    End Sub

    Private Function OptionValue(ByVal c As Control) As Object
        If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked
        If TypeOf c Is RadioButton Then Return CType(c, RadioButton).Checked
        If TypeOf c Is NumericUpDown Then Return CType(c, NumericUpDown).Value
        If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then Return CType(c, ComboBox).SelectedIndex
        Return c.Text
    End Function

    Private Sub SetOption(ByVal c As Control, ByVal v As Object)
        If TypeOf c Is CheckBox Then
            CType(c, CheckBox).Checked = CBool(v)
        ElseIf TypeOf c Is RadioButton Then
            CType(c, RadioButton).Checked = CBool(v)
        ElseIf TypeOf c Is NumericUpDown Then
            CType(c, NumericUpDown).Value = CDec(v)
        ElseIf TypeOf v Is Integer Then
            CType(c, ComboBox).SelectedIndex = CInt(v)
        Else
            c.Text = CStr(v)
        End If
    End Sub

    ' Runs act while a timer works on the forms it opens. On each tick every modal form gets the
    ' DialogResult reply gives it (None: left alone); if none did, the next of the steps is tried
    ' (each until it returns True; a step that opens a modal form posts its click with Later).
    ' Returns caption and text of each form answered.
    Public Function Answer(ByVal act As Action, ByVal reply As Func(Of Form, DialogResult), ByVal ParamArray steps As Func(Of Boolean)()) As List(Of String)
        Dim shown As New List(Of String)
        Dim i As Integer = 0
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim answered As Boolean = False
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Modal OrElse Not f.Visible Then Continue For
                                   Dim r As DialogResult = reply(f)
                                   If r = DialogResult.None Then Continue For
                                   shown.Add(f.Text & ": " & MessageText(f))
                                   f.DialogResult = r
                                   answered = True
                               Next
                               If Not answered AndAlso i < steps.Length AndAlso steps(i)() Then i += 1
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Assert.Equal(steps.Length, i)
        Return shown
    End Function

    ' Answers every modal form act opens with result.
    Public Function Answer(ByVal act As Action, Optional ByVal result As DialogResult = DialogResult.OK) As List(Of String)
        Return Answer(act, Function(f) result)
    End Function

    ' Answers the message boxes and file dialogs with result and leaves the program's own dialogs
    ' to the steps.
    Public Function Drive(ByVal act As Action, ByVal result As DialogResult, ByVal ParamArray steps As Func(Of Boolean)()) As List(Of String)
        Return Answer(act, Function(f) If(f.GetType().Assembly Is GetType(Global.main.Main).Assembly, DialogResult.None, result), steps)
    End Function

    ' Clicks b once the current modal loop runs again (a click that opens a modal form must not
    ' block the timer tick).
    Public Function Later(ByVal f As Form, ByVal b As Button) As Boolean
        f.BeginInvoke(New Action(AddressOf b.PerformClick))
        Return True
    End Function

    ' Runs the message loop for ms milliseconds: lets the window system finish activations and
    ' closings that arrive late under Mono.
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ' Brings c to view the way a user does, by selecting the tab pages that hold it (controls on
    ' hidden pages get no handle: no click, no change events under Mono).
    Public Sub ShowTabOf(ByVal c As Control)
        Dim p As Control = c.Parent
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Application.DoEvents()
    End Sub

    ' The visible open form of type T, if any.
    Public Function Find(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso f.Visible Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ' The message of a message box (Mono paints it; it is no control), else the texts of the controls.
    Private Function MessageText(ByVal f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi IsNot Nothing Then Return CStr(fi.GetValue(f))
        Return String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text))
    End Function

    ' Writes a file: x = i, then columns gain*c*i for c = 1..cols-1 (i = 0..20); header first if given.
    Public Function Data(ByVal name As String, ByVal cols As Integer, Optional ByVal gain As Double = 1, Optional ByVal header As String = Nothing) As String
        Dim lines As New List(Of String)
        If header IsNot Nothing Then lines.Add(header)
        For i As Integer = 0 To 20
            Dim l As String = i.ToString
            For c As Integer = 1 To cols - 1
                l &= " " & (gain * c * i).ToString(Globalization.CultureInfo.InvariantCulture)
            Next
            lines.Add(l)
        Next
        Return WriteLines(name, lines)
    End Function

    ' Writes a file of x y pairs.
    Public Function DataXY(ByVal name As String, ByVal xs As Double(), ByVal ys As Double()) As String
        Return WriteLines(name, Enumerable.Range(0, xs.Length).Select(Function(i) xs(i).ToString(Globalization.CultureInfo.InvariantCulture) & " " & ys(i).ToString(Globalization.CultureInfo.InvariantCulture)))
    End Function

    Public Function WriteLines(ByVal name As String, ByVal lines As IEnumerable(Of String)) As String
        Directory.CreateDirectory(Dir)
        Dim f As String = Path.Combine(Dir, name)
        File.WriteAllLines(f, lines)
        Return f
    End Function

    ' Calls a (private) method of target, chosen by the types of args.
    Public Function Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim mi As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, Array.ConvertAll(args, Function(a) a.GetType()), Nothing)
        Return mi.Invoke(target, args)
    End Function

    ' Raises a private event handler of a form, e.g. "txtXmin_LostFocus".
    Public Sub Raise(ByVal target As Form, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Run(target, handler, target, If(e, EventArgs.Empty))
    End Sub

End Module
