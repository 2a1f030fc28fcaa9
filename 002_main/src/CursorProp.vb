' A Windows Forms form whose designer-generated half holds the control fields, the Dispose
' override and the constructor, while a few private fields hold state for the rest of the class.
' Construction runs the base Form constructor, then InitializeComponent, then reads a checkbox on
' the My.Forms.Options default instance to decide whether this form appears in the taskbar.
' Disposal releases the designer's component container before passing control to the base form.
' The state fields start as an empty list, False flags and zero counters, and nothing here changes
' them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CursorProp
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A disposing value of True means the call came from an explicit Dispose rather than a
        ' finalizer, so only then is it sound to touch other managed objects. The Nothing check
        ' covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            ' Releases every component the designer registered in the container, such as
            ' non-visual components, which are not children of the form and so are not released by
            ' the base call.
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always gets to release its window handle and child
        ' controls even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared Private without WithEvents, so no Handles clause can bind to them
    ''' and code outside this class cannot reach them. Their events must be hooked with AddHandler.
    ''' </summary>
    Private CheckBox1 As System.Windows.Forms.CheckBox
    Private TextBox1 As System.Windows.Forms.TextBox
    Private TextBox2 As System.Windows.Forms.TextBox
    Private ComboBox1 As System.Windows.Forms.ComboBox
    Private CheckBox2 As System.Windows.Forms.CheckBox
    Private ComboBox2 As System.Windows.Forms.ComboBox
    Private CheckBox3 As System.Windows.Forms.CheckBox
    Private ComboBox3 As System.Windows.Forms.ComboBox
    Private CheckBox4 As System.Windows.Forms.CheckBox
    Private CheckBox5 As System.Windows.Forms.CheckBox
    Private ComboBox4 As System.Windows.Forms.ComboBox
    Private CheckBox6 As System.Windows.Forms.CheckBox
    Private Button1 As System.Windows.Forms.Button
    Private Button2 As System.Windows.Forms.Button
    Private Button3 As System.Windows.Forms.Button
    Private Button4 As System.Windows.Forms.Button
    Private TextBox3 As System.Windows.Forms.TextBox
    Private Button5 As System.Windows.Forms.Button
    Private Button6 As System.Windows.Forms.Button
    Private Button7 As System.Windows.Forms.Button
    Private Button8 As System.Windows.Forms.Button
    Private TextBox4 As System.Windows.Forms.TextBox
    Private Label11 As System.Windows.Forms.Label
    Private TextBox5 As System.Windows.Forms.TextBox
    Private CheckBox7 As System.Windows.Forms.CheckBox
    Private Label12 As System.Windows.Forms.Label
    Private TextBox6 As System.Windows.Forms.TextBox
    Private TextBox7 As System.Windows.Forms.TextBox
    Private Label13 As System.Windows.Forms.Label
    Private Label14 As System.Windows.Forms.Label
    Private ComboBox5 As System.Windows.Forms.ComboBox
    Private Label15 As System.Windows.Forms.Label
    Private CheckBox8 As System.Windows.Forms.CheckBox
    Private TextBox8 As System.Windows.Forms.TextBox
    Private Label16 As System.Windows.Forms.Label
    Private CheckBox9 As System.Windows.Forms.CheckBox
    Private ComboBox6 As System.Windows.Forms.ComboBox
    Private Label17 As System.Windows.Forms.Label
    Private ComboBox7 As System.Windows.Forms.ComboBox
    Private Label18 As System.Windows.Forms.Label
    Private CheckBox10 As System.Windows.Forms.CheckBox
    Private TextBox9 As System.Windows.Forms.TextBox
    Private Label19 As System.Windows.Forms.Label
    Private Button9 As System.Windows.Forms.Button
    Private TextBox10 As System.Windows.Forms.TextBox
    Private Label20 As System.Windows.Forms.Label
    Private NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Private Button10 As System.Windows.Forms.Button
    Private Button11 As System.Windows.Forms.Button
    Private TabControl1 As System.Windows.Forms.TabControl
    Private TabPage2 As System.Windows.Forms.TabPage
    Private TabPage3 As System.Windows.Forms.TabPage
    Private TabPage4 As System.Windows.Forms.TabPage
    Private NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Private Label21 As System.Windows.Forms.Label
    Private Button12 As System.Windows.Forms.Button
    Private Button13 As System.Windows.Forms.Button
    Private Button14 As System.Windows.Forms.Button
    Private Label22 As System.Windows.Forms.Label
    Private NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Private Label23 As System.Windows.Forms.Label
    Private TextBox11 As System.Windows.Forms.TextBox
    Private Label24 As System.Windows.Forms.Label
    Private TabPage5 As System.Windows.Forms.TabPage
    Private CheckBox11 As System.Windows.Forms.CheckBox
    Private CheckBox12 As System.Windows.Forms.CheckBox
    Private CheckBox13 As System.Windows.Forms.CheckBox
    Private CheckBox14 As System.Windows.Forms.CheckBox
    Private CheckBox15 As System.Windows.Forms.CheckBox
    Private CheckBox16 As System.Windows.Forms.CheckBox
    Private CheckBox17 As System.Windows.Forms.CheckBox
    Private CheckBox18 As System.Windows.Forms.CheckBox
    Private CheckBox19 As System.Windows.Forms.CheckBox
    Private CheckBox20 As System.Windows.Forms.CheckBox
    Private Label25 As System.Windows.Forms.Label
    Private TextBox12 As System.Windows.Forms.TextBox
    Private CheckBox21 As System.Windows.Forms.CheckBox
    Private Label26 As System.Windows.Forms.Label
    Private ComboBox8 As System.Windows.Forms.ComboBox
    Private NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Private Label27 As System.Windows.Forms.Label
    Private Label29 As System.Windows.Forms.Label
    Private CheckBox22 As System.Windows.Forms.CheckBox
    Private CheckBox23 As System.Windows.Forms.CheckBox
    Private GroupBox7 As System.Windows.Forms.GroupBox
    Private TextBox13 As System.Windows.Forms.TextBox
    Private TextBox14 As System.Windows.Forms.TextBox
    Private Button15 As System.Windows.Forms.Button
    Private Label30 As System.Windows.Forms.Label
    Private Button16 As System.Windows.Forms.Button
    Private Label31 As System.Windows.Forms.Label
    Private Button17 As System.Windows.Forms.Button
    Private Button18 As System.Windows.Forms.Button
    Private RepeatButton1 As MyControls.RepeatButton
    Private RepeatButton2 As MyControls.RepeatButton
    Private RepeatButton3 As MyControls.RepeatButton
    Private RepeatButton4 As MyControls.RepeatButton
    Private RepeatButton5 As MyControls.RepeatButton
    Private RepeatButton6 As MyControls.RepeatButton
    Private CheckBox24 As System.Windows.Forms.CheckBox
    Private TextBox15 As System.Windows.Forms.TextBox
    Private Label32 As System.Windows.Forms.Label

    '내부 변수
    Private CurvemapToCursorSelection As New List(Of Integer)
    ''' <summary>
    ''' These four flags all start False, so a new instance begins with none of these modes active.
    ''' </summary>
    Private syncStep As Boolean = False
    Private updatingControls As Boolean = False
    Private adjustingMaxNud As Boolean = False
    Private adjustingMinNud As Boolean = False
    ''' <summary>
    ''' Starts at 0 for a new instance.
    ''' </summary>
    Private lastSweepNumber As Integer = 0
    ''' <summary>
    ''' Starts False, so a freshly built form begins with no pending changes recorded.
    ''' </summary>
    Private isDirty As Boolean = False
    ''' <summary>
    ''' Starts at 0 for a new instance.
    ''' </summary>
    Private selectedIndex As Integer = 0

    ''' <summary>
    ''' The order matters. InitializeComponent must run before any control field is read.
    ''' ShowInTaskbar is assigned inside the constructor because changing it after the window handle
    ''' exists makes Windows Forms recreate the handle. My.Forms.Options returns the Options default
    ''' instance and creates it on first access if none exists yet.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor must finish before InitializeComponent adds controls to this
        ' form.
        MyBase.New()

        InitializeComponent()
        ' Set before the window exists (see GraphProp.New).
        ShowInTaskbar = My.Forms.Options.ckbCursorPropTaskBar.Checked

    End Sub

End Class
