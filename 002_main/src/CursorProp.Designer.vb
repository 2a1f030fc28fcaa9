Partial Class CursorProp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CursorProp))
        Me.ckbVisible = New System.Windows.Forms.CheckBox
        Me.txtXvalue = New System.Windows.Forms.TextBox
        Me.lblY = New System.Windows.Forms.Label
        Me.txtYvalue = New System.Windows.Forms.TextBox
        Me.lblCurve = New System.Windows.Forms.Label
        Me.cmbCurve = New System.Windows.Forms.ComboBox
        Me.ckbRelativeInStatusBar = New System.Windows.Forms.CheckBox
        Me.cmbSize = New System.Windows.Forms.ComboBox
        Me.lblSize = New System.Windows.Forms.Label
        Me.ckbShowLabel = New System.Windows.Forms.CheckBox
        Me.cmbLabelLocation = New System.Windows.Forms.ComboBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.ckbAutoLabelLoc = New System.Windows.Forms.CheckBox
        Me.ckbLockToCurve = New System.Windows.Forms.CheckBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.cmbLabelFontSize = New System.Windows.Forms.ComboBox
        Me.ckbShowCurve = New System.Windows.Forms.CheckBox
        Me.txtSampleNumber = New System.Windows.Forms.TextBox
        Me.ckbSnapToSamples = New System.Windows.Forms.CheckBox
        Me.lblColor = New System.Windows.Forms.Label
        Me.cmbColor = New System.Windows.Forms.ComboBox
        Me.lblWidth = New System.Windows.Forms.Label
        Me.cmbWidth = New System.Windows.Forms.ComboBox
        Me.ckbTrackCursorsX = New System.Windows.Forms.CheckBox
        Me.txtDyDx = New System.Windows.Forms.TextBox
        Me.lblSampleNo = New System.Windows.Forms.Label
        Me.lblSlope = New System.Windows.Forms.Label
        Me.ckbEngineering = New System.Windows.Forms.CheckBox
        Me.cmbDigits = New System.Windows.Forms.ComboBox
        Me.txtdXvalue = New System.Windows.Forms.TextBox
        Me.txtdYvalue = New System.Windows.Forms.TextBox
        Me.lblX = New System.Windows.Forms.Label
        Me.lbldX = New System.Windows.Forms.Label
        Me.lbldY = New System.Windows.Forms.Label
        Me.lblDigits = New System.Windows.Forms.Label
        Me.btnSelectCursor = New System.Windows.Forms.Button
        Me.btnSetX = New System.Windows.Forms.Button
        Me.txtYtarget = New System.Windows.Forms.TextBox
        Me.btnPeakLeft = New System.Windows.Forms.Button
        Me.btnPeakRight = New System.Windows.Forms.Button
        Me.btnTroughLeft = New System.Windows.Forms.Button
        Me.btnTroughRight = New System.Windows.Forms.Button
        Me.ckbPTlimit = New System.Windows.Forms.CheckBox
        Me.txtPTlimit = New System.Windows.Forms.TextBox
        Me.txtXtarget = New System.Windows.Forms.TextBox
        Me.btnYRight = New System.Windows.Forms.Button
        Me.btnYLeft = New System.Windows.Forms.Button
        Me.lblThreshold = New System.Windows.Forms.Label
        Me.lblTrough = New System.Windows.Forms.Label
        Me.lblpeak = New System.Windows.Forms.Label
        Me.lblGrid = New System.Windows.Forms.Label
        Me.lblSample = New System.Windows.Forms.Label
        Me.lblPixel = New System.Windows.Forms.Label
        Me.btnGotoSample = New System.Windows.Forms.Button
        Me.txtTargetSample = New System.Windows.Forms.TextBox
        Me.btnGotoMin = New System.Windows.Forms.Button
        Me.btnGotoMaximum = New System.Windows.Forms.Button
        Me.nudMaxRank = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControlCursorAction = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckbLockToSweep = New System.Windows.Forms.CheckBox
        Me.tabLabel = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbLabelDigits = New System.Windows.Forms.ComboBox
        Me.grpLabelContent = New System.Windows.Forms.GroupBox
        Me.ckbShowDist = New System.Windows.Forms.CheckBox
        Me.ckbShowDYDX = New System.Windows.Forms.CheckBox
        Me.ckbShowSlope = New System.Windows.Forms.CheckBox
        Me.ckbShowFrequency = New System.Windows.Forms.CheckBox
        Me.ckbShowDY = New System.Windows.Forms.CheckBox
        Me.ckbShowDX = New System.Windows.Forms.CheckBox
        Me.ckbShowCursorNumber = New System.Windows.Forms.CheckBox
        Me.ckbShowSweep = New System.Windows.Forms.CheckBox
        Me.ckbShowY = New System.Windows.Forms.CheckBox
        Me.ckbShowSample = New System.Windows.Forms.CheckBox
        Me.ckbShowX = New System.Windows.Forms.CheckBox
        Me.tabMove = New System.Windows.Forms.TabPage
        Me.ckbSkipEqualY = New System.Windows.Forms.CheckBox
        Me.btnPixelRight = New MyControls.RepeatButton
        Me.btnPixelLeft = New MyControls.RepeatButton
        Me.btnSampleLeft = New MyControls.RepeatButton
        Me.btnSampleRight = New MyControls.RepeatButton
        Me.btnGridLeft = New MyControls.RepeatButton
        Me.btnGridRight = New MyControls.RepeatButton
        Me.tabSearch = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.nudMinRank = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckbYhex = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.nudNoiseSuppression = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnCenterX = New System.Windows.Forms.Button
        Me.btnCenterY = New System.Windows.Forms.Button
        Me.btnZoom = New System.Windows.Forms.Button
        Me.lblCursorNo = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nudSweep = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtDistance = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFrequency = New System.Windows.Forms.TextBox
        Me.txtSlope = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCursorCross = New System.Windows.Forms.Label
        Me.txtWindowName = New System.Windows.Forms.TextBox
        Me.txtGraphTitle = New System.Windows.Forms.TextBox
        Me.btnNextProject = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnRightTab = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.btnLeftTab = New System.Windows.Forms.Button
        Me.btnPrevProject = New System.Windows.Forms.Button
        CType(Me.nudMaxRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlCursorAction.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabLabel.SuspendLayout()
        Me.grpLabelContent.SuspendLayout()
        Me.tabMove.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudMinRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudNoiseSuppression, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudSweep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ckbVisible
        '
        Me.ckbVisible.AutoSize = True
        Me.ckbVisible.Location = New System.Drawing.Point(149, 75)
        Me.ckbVisible.Name = "ckbVisible"
        Me.ckbVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckbVisible.TabIndex = 7
        Me.ckbVisible.Text = "Visible"
        Me.ckbVisible.UseVisualStyleBackColor = True
        '
        'txtXvalue
        '
        Me.txtXvalue.BackColor = System.Drawing.SystemColors.Window
        Me.txtXvalue.Location = New System.Drawing.Point(54, 68)
        Me.txtXvalue.Name = "txtXvalue"
        Me.txtXvalue.ReadOnly = True
        Me.txtXvalue.Size = New System.Drawing.Size(146, 20)
        Me.txtXvalue.TabIndex = 5
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(34, 44)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(14, 13)
        Me.lblY.TabIndex = 12
        Me.lblY.Text = "Y"
        '
        'txtYvalue
        '
        Me.txtYvalue.BackColor = System.Drawing.SystemColors.Window
        Me.txtYvalue.Location = New System.Drawing.Point(54, 41)
        Me.txtYvalue.Name = "txtYvalue"
        Me.txtYvalue.ReadOnly = True
        Me.txtYvalue.Size = New System.Drawing.Size(146, 20)
        Me.txtYvalue.TabIndex = 3
        '
        'lblCurve
        '
        Me.lblCurve.AutoSize = True
        Me.lblCurve.Location = New System.Drawing.Point(14, 22)
        Me.lblCurve.Name = "lblCurve"
        Me.lblCurve.Size = New System.Drawing.Size(35, 13)
        Me.lblCurve.TabIndex = 3
        Me.lblCurve.Text = "Name"
        '
        'cmbCurve
        '
        Me.cmbCurve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurve.FormattingEnabled = True
        Me.cmbCurve.Location = New System.Drawing.Point(54, 19)
        Me.cmbCurve.Name = "cmbCurve"
        Me.cmbCurve.Size = New System.Drawing.Size(146, 21)
        Me.cmbCurve.TabIndex = 0
        '
        'ckbRelativeInStatusBar
        '
        Me.ckbRelativeInStatusBar.AutoSize = True
        Me.ckbRelativeInStatusBar.Location = New System.Drawing.Point(224, 15)
        Me.ckbRelativeInStatusBar.Name = "ckbRelativeInStatusBar"
        Me.ckbRelativeInStatusBar.Size = New System.Drawing.Size(187, 17)
        Me.ckbRelativeInStatusBar.TabIndex = 2
        Me.ckbRelativeInStatusBar.Text = "Relative Coordinates in Status Bar"
        Me.ckbRelativeInStatusBar.UseVisualStyleBackColor = True
        '
        'cmbSize
        '
        Me.cmbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSize.FormattingEnabled = True
        Me.cmbSize.Items.AddRange(New Object() {"Small", "Medium", "Large", "XXL", "Infinite"})
        Me.cmbSize.Location = New System.Drawing.Point(58, 18)
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(146, 21)
        Me.cmbSize.TabIndex = 0
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(13, 21)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(40, 13)
        Me.lblSize.TabIndex = 1
        Me.lblSize.Text = "Length"
        '
        'ckbShowLabel
        '
        Me.ckbShowLabel.AutoSize = True
        Me.ckbShowLabel.Location = New System.Drawing.Point(16, 6)
        Me.ckbShowLabel.Name = "ckbShowLabel"
        Me.ckbShowLabel.Size = New System.Drawing.Size(82, 17)
        Me.ckbShowLabel.TabIndex = 0
        Me.ckbShowLabel.Text = "Show Label"
        Me.ckbShowLabel.UseVisualStyleBackColor = True
        '
        'cmbLabelLocation
        '
        Me.cmbLabelLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLabelLocation.FormattingEnabled = True
        Me.cmbLabelLocation.Items.AddRange(New Object() {"Left Top", "Right Top", "Right Bottom", "Left Bottom"})
        Me.cmbLabelLocation.Location = New System.Drawing.Point(67, 50)
        Me.cmbLabelLocation.Name = "cmbLabelLocation"
        Me.cmbLabelLocation.Size = New System.Drawing.Size(108, 21)
        Me.cmbLabelLocation.TabIndex = 3
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(13, 53)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblLocation.TabIndex = 2
        Me.lblLocation.Text = "Location"
        '
        'ckbAutoLabelLoc
        '
        Me.ckbAutoLabelLoc.AutoSize = True
        Me.ckbAutoLabelLoc.Location = New System.Drawing.Point(16, 29)
        Me.ckbAutoLabelLoc.Name = "ckbAutoLabelLoc"
        Me.ckbAutoLabelLoc.Size = New System.Drawing.Size(117, 17)
        Me.ckbAutoLabelLoc.TabIndex = 1
        Me.ckbAutoLabelLoc.Text = "Automatic Location"
        Me.ckbAutoLabelLoc.UseVisualStyleBackColor = True
        '
        'ckbLockToCurve
        '
        Me.ckbLockToCurve.AutoSize = True
        Me.ckbLockToCurve.Location = New System.Drawing.Point(14, 42)
        Me.ckbLockToCurve.Name = "ckbLockToCurve"
        Me.ckbLockToCurve.Size = New System.Drawing.Size(93, 17)
        Me.ckbLockToCurve.TabIndex = 1
        Me.ckbLockToCurve.Text = "Lock to Curve"
        Me.ckbLockToCurve.UseVisualStyleBackColor = True
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(10, 80)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(51, 13)
        Me.lblFontSize.TabIndex = 4
        Me.lblFontSize.Text = "Font Size"
        '
        'cmbLabelFontSize
        '
        Me.cmbLabelFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLabelFontSize.FormattingEnabled = True
        Me.cmbLabelFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbLabelFontSize.Location = New System.Drawing.Point(67, 77)
        Me.cmbLabelFontSize.Name = "cmbLabelFontSize"
        Me.cmbLabelFontSize.Size = New System.Drawing.Size(108, 21)
        Me.cmbLabelFontSize.TabIndex = 5
        '
        'ckbShowCurve
        '
        Me.ckbShowCurve.AutoSize = True
        Me.ckbShowCurve.Location = New System.Drawing.Point(6, 42)
        Me.ckbShowCurve.Name = "ckbShowCurve"
        Me.ckbShowCurve.Size = New System.Drawing.Size(77, 17)
        Me.ckbShowCurve.TabIndex = 1
        Me.ckbShowCurve.Text = "Curve Title"
        Me.ckbShowCurve.UseVisualStyleBackColor = True
        '
        'txtSampleNumber
        '
        Me.txtSampleNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleNumber.Location = New System.Drawing.Point(54, 46)
        Me.txtSampleNumber.Name = "txtSampleNumber"
        Me.txtSampleNumber.ReadOnly = True
        Me.txtSampleNumber.Size = New System.Drawing.Size(345, 20)
        Me.txtSampleNumber.TabIndex = 2
        '
        'ckbSnapToSamples
        '
        Me.ckbSnapToSamples.AutoSize = True
        Me.ckbSnapToSamples.Location = New System.Drawing.Point(14, 19)
        Me.ckbSnapToSamples.Name = "ckbSnapToSamples"
        Me.ckbSnapToSamples.Size = New System.Drawing.Size(106, 17)
        Me.ckbSnapToSamples.TabIndex = 0
        Me.ckbSnapToSamples.Text = "Snap to Samples"
        Me.ckbSnapToSamples.UseVisualStyleBackColor = True
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(22, 75)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(31, 13)
        Me.lblColor.TabIndex = 23
        Me.lblColor.Text = "Color"
        '
        'cmbColor
        '
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Items.AddRange(New Object() {"Blue", "Magenta", "Green", "Red", "Black", "Curve", "Complement"})
        Me.cmbColor.Location = New System.Drawing.Point(58, 72)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(146, 21)
        Me.cmbColor.TabIndex = 2
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(18, 48)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblWidth.TabIndex = 3
        Me.lblWidth.Text = "Width"
        '
        'cmbWidth
        '
        Me.cmbWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWidth.FormattingEnabled = True
        Me.cmbWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbWidth.Location = New System.Drawing.Point(58, 45)
        Me.cmbWidth.Name = "cmbWidth"
        Me.cmbWidth.Size = New System.Drawing.Size(146, 21)
        Me.cmbWidth.TabIndex = 1
        '
        'ckbTrackCursorsX
        '
        Me.ckbTrackCursorsX.AutoSize = True
        Me.ckbTrackCursorsX.Location = New System.Drawing.Point(20, 13)
        Me.ckbTrackCursorsX.Name = "ckbTrackCursorsX"
        Me.ckbTrackCursorsX.Size = New System.Drawing.Size(144, 17)
        Me.ckbTrackCursorsX.TabIndex = 0
        Me.ckbTrackCursorsX.Text = "Track Cursor's X Position"
        Me.ckbTrackCursorsX.UseVisualStyleBackColor = True
        '
        'txtDyDx
        '
        Me.txtDyDx.BackColor = System.Drawing.SystemColors.Window
        Me.txtDyDx.Location = New System.Drawing.Point(54, 119)
        Me.txtDyDx.Name = "txtDyDx"
        Me.txtDyDx.ReadOnly = True
        Me.txtDyDx.Size = New System.Drawing.Size(146, 20)
        Me.txtDyDx.TabIndex = 9
        '
        'lblSampleNo
        '
        Me.lblSampleNo.AutoSize = True
        Me.lblSampleNo.Location = New System.Drawing.Point(7, 49)
        Me.lblSampleNo.Name = "lblSampleNo"
        Me.lblSampleNo.Size = New System.Drawing.Size(45, 13)
        Me.lblSampleNo.TabIndex = 18
        Me.lblSampleNo.Text = "Sample:"
        '
        'lblSlope
        '
        Me.lblSlope.AutoSize = True
        Me.lblSlope.Location = New System.Drawing.Point(7, 122)
        Me.lblSlope.Name = "lblSlope"
        Me.lblSlope.Size = New System.Drawing.Size(42, 13)
        Me.lblSlope.TabIndex = 18
        Me.lblSlope.Text = "DY/DX"
        '
        'ckbEngineering
        '
        Me.ckbEngineering.AutoSize = True
        Me.ckbEngineering.Checked = True
        Me.ckbEngineering.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEngineering.Location = New System.Drawing.Point(30, 18)
        Me.ckbEngineering.Name = "ckbEngineering"
        Me.ckbEngineering.Size = New System.Drawing.Size(45, 17)
        Me.ckbEngineering.TabIndex = 0
        Me.ckbEngineering.Text = "Eng"
        Me.ckbEngineering.UseVisualStyleBackColor = True
        '
        'cmbDigits
        '
        Me.cmbDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigits.FormattingEnabled = True
        Me.cmbDigits.Items.AddRange(New Object() {"1", "3", "6", "9", "12"})
        Me.cmbDigits.Location = New System.Drawing.Point(125, 14)
        Me.cmbDigits.Name = "cmbDigits"
        Me.cmbDigits.Size = New System.Drawing.Size(75, 21)
        Me.cmbDigits.TabIndex = 1
        '
        'txtdXvalue
        '
        Me.txtdXvalue.BackColor = System.Drawing.SystemColors.Window
        Me.txtdXvalue.Location = New System.Drawing.Point(262, 67)
        Me.txtdXvalue.Name = "txtdXvalue"
        Me.txtdXvalue.ReadOnly = True
        Me.txtdXvalue.Size = New System.Drawing.Size(146, 20)
        Me.txtdXvalue.TabIndex = 6
        '
        'txtdYvalue
        '
        Me.txtdYvalue.BackColor = System.Drawing.SystemColors.Window
        Me.txtdYvalue.Location = New System.Drawing.Point(262, 41)
        Me.txtdYvalue.Name = "txtdYvalue"
        Me.txtdYvalue.ReadOnly = True
        Me.txtdYvalue.Size = New System.Drawing.Size(146, 20)
        Me.txtdYvalue.TabIndex = 4
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(34, 70)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(14, 13)
        Me.lblX.TabIndex = 10
        Me.lblX.Text = "X"
        '
        'lbldX
        '
        Me.lbldX.AutoSize = True
        Me.lbldX.Location = New System.Drawing.Point(235, 70)
        Me.lbldX.Name = "lbldX"
        Me.lbldX.Size = New System.Drawing.Size(22, 13)
        Me.lbldX.TabIndex = 14
        Me.lbldX.Text = "DX"
        '
        'lbldY
        '
        Me.lbldY.AutoSize = True
        Me.lbldY.Location = New System.Drawing.Point(235, 44)
        Me.lbldY.Name = "lbldY"
        Me.lbldY.Size = New System.Drawing.Size(22, 13)
        Me.lbldY.TabIndex = 16
        Me.lbldY.Text = "DY"
        '
        'lblDigits
        '
        Me.lblDigits.AutoSize = True
        Me.lblDigits.Location = New System.Drawing.Point(87, 19)
        Me.lblDigits.Name = "lblDigits"
        Me.lblDigits.Size = New System.Drawing.Size(36, 13)
        Me.lblDigits.TabIndex = 1
        Me.lblDigits.Text = "Digits:"
        '
        'btnSelectCursor
        '
        Me.btnSelectCursor.Location = New System.Drawing.Point(62, 72)
        Me.btnSelectCursor.Name = "btnSelectCursor"
        Me.btnSelectCursor.Size = New System.Drawing.Size(69, 23)
        Me.btnSelectCursor.TabIndex = 6
        Me.btnSelectCursor.Text = "Select"
        Me.btnSelectCursor.UseVisualStyleBackColor = True
        '
        'btnSetX
        '
        Me.btnSetX.Location = New System.Drawing.Point(172, 6)
        Me.btnSetX.Name = "btnSetX"
        Me.btnSetX.Size = New System.Drawing.Size(96, 23)
        Me.btnSetX.TabIndex = 6
        Me.btnSetX.Text = "Go to X-Value:"
        Me.btnSetX.UseVisualStyleBackColor = True
        '
        'txtYtarget
        '
        Me.txtYtarget.Location = New System.Drawing.Point(72, 19)
        Me.txtYtarget.Name = "txtYtarget"
        Me.txtYtarget.Size = New System.Drawing.Size(97, 20)
        Me.txtYtarget.TabIndex = 2
        Me.txtYtarget.Text = "0"
        '
        'btnPeakLeft
        '
        Me.btnPeakLeft.Image = CType(resources.GetObject("btnPeakLeft.Image"), System.Drawing.Image)
        Me.btnPeakLeft.Location = New System.Drawing.Point(13, 15)
        Me.btnPeakLeft.Name = "btnPeakLeft"
        Me.btnPeakLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnPeakLeft.TabIndex = 0
        Me.btnPeakLeft.UseVisualStyleBackColor = True
        '
        'btnPeakRight
        '
        Me.btnPeakRight.Image = CType(resources.GetObject("btnPeakRight.Image"), System.Drawing.Image)
        Me.btnPeakRight.Location = New System.Drawing.Point(43, 15)
        Me.btnPeakRight.Name = "btnPeakRight"
        Me.btnPeakRight.Size = New System.Drawing.Size(24, 23)
        Me.btnPeakRight.TabIndex = 1
        Me.btnPeakRight.UseVisualStyleBackColor = True
        '
        'btnTroughLeft
        '
        Me.btnTroughLeft.Image = CType(resources.GetObject("btnTroughLeft.Image"), System.Drawing.Image)
        Me.btnTroughLeft.Location = New System.Drawing.Point(13, 44)
        Me.btnTroughLeft.Name = "btnTroughLeft"
        Me.btnTroughLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnTroughLeft.TabIndex = 2
        Me.btnTroughLeft.UseVisualStyleBackColor = True
        '
        'btnTroughRight
        '
        Me.btnTroughRight.Image = CType(resources.GetObject("btnTroughRight.Image"), System.Drawing.Image)
        Me.btnTroughRight.Location = New System.Drawing.Point(43, 44)
        Me.btnTroughRight.Name = "btnTroughRight"
        Me.btnTroughRight.Size = New System.Drawing.Size(24, 23)
        Me.btnTroughRight.TabIndex = 3
        Me.btnTroughRight.UseVisualStyleBackColor = True
        '
        'ckbPTlimit
        '
        Me.ckbPTlimit.AutoSize = True
        Me.ckbPTlimit.Location = New System.Drawing.Point(128, 19)
        Me.ckbPTlimit.Name = "ckbPTlimit"
        Me.ckbPTlimit.Size = New System.Drawing.Size(165, 17)
        Me.ckbPTlimit.TabIndex = 4
        Me.ckbPTlimit.Text = "Peak/Trough: Use Threshold"
        Me.ckbPTlimit.UseVisualStyleBackColor = True
        '
        'txtPTlimit
        '
        Me.txtPTlimit.Location = New System.Drawing.Point(225, 42)
        Me.txtPTlimit.Name = "txtPTlimit"
        Me.txtPTlimit.Size = New System.Drawing.Size(68, 20)
        Me.txtPTlimit.TabIndex = 5
        Me.txtPTlimit.Text = "0"
        '
        'txtXtarget
        '
        Me.txtXtarget.Location = New System.Drawing.Point(280, 7)
        Me.txtXtarget.Name = "txtXtarget"
        Me.txtXtarget.Size = New System.Drawing.Size(115, 20)
        Me.txtXtarget.TabIndex = 7
        Me.txtXtarget.Text = "0"
        '
        'btnYRight
        '
        Me.btnYRight.Image = CType(resources.GetObject("btnYRight.Image"), System.Drawing.Image)
        Me.btnYRight.Location = New System.Drawing.Point(38, 17)
        Me.btnYRight.Name = "btnYRight"
        Me.btnYRight.Size = New System.Drawing.Size(24, 23)
        Me.btnYRight.TabIndex = 1
        Me.btnYRight.UseVisualStyleBackColor = True
        '
        'btnYLeft
        '
        Me.btnYLeft.Image = CType(resources.GetObject("btnYLeft.Image"), System.Drawing.Image)
        Me.btnYLeft.Location = New System.Drawing.Point(9, 17)
        Me.btnYLeft.Name = "btnYLeft"
        Me.btnYLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnYLeft.TabIndex = 0
        Me.btnYLeft.UseVisualStyleBackColor = True
        '
        'lblThreshold
        '
        Me.lblThreshold.AutoSize = True
        Me.lblThreshold.Location = New System.Drawing.Point(165, 45)
        Me.lblThreshold.Name = "lblThreshold"
        Me.lblThreshold.Size = New System.Drawing.Size(54, 13)
        Me.lblThreshold.TabIndex = 16
        Me.lblThreshold.Text = "Threshold"
        '
        'lblTrough
        '
        Me.lblTrough.AutoSize = True
        Me.lblTrough.Location = New System.Drawing.Point(73, 49)
        Me.lblTrough.Name = "lblTrough"
        Me.lblTrough.Size = New System.Drawing.Size(41, 13)
        Me.lblTrough.TabIndex = 13
        Me.lblTrough.Text = "Trough"
        '
        'lblpeak
        '
        Me.lblpeak.AutoSize = True
        Me.lblpeak.Location = New System.Drawing.Point(73, 20)
        Me.lblpeak.Name = "lblpeak"
        Me.lblpeak.Size = New System.Drawing.Size(32, 13)
        Me.lblpeak.TabIndex = 9
        Me.lblpeak.Text = "Peak"
        '
        'lblGrid
        '
        Me.lblGrid.AutoSize = True
        Me.lblGrid.Location = New System.Drawing.Point(9, 40)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(55, 13)
        Me.lblGrid.TabIndex = 3
        Me.lblGrid.Text = "Minor Grid"
        '
        'lblSample
        '
        Me.lblSample.AutoSize = True
        Me.lblSample.Location = New System.Drawing.Point(22, 69)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.Size = New System.Drawing.Size(42, 13)
        Me.lblSample.TabIndex = 6
        Me.lblSample.Text = "Sample"
        '
        'lblPixel
        '
        Me.lblPixel.AutoSize = True
        Me.lblPixel.Location = New System.Drawing.Point(35, 10)
        Me.lblPixel.Name = "lblPixel"
        Me.lblPixel.Size = New System.Drawing.Size(29, 13)
        Me.lblPixel.TabIndex = 0
        Me.lblPixel.Text = "Pixel"
        '
        'btnGotoSample
        '
        Me.btnGotoSample.Location = New System.Drawing.Point(172, 35)
        Me.btnGotoSample.Name = "btnGotoSample"
        Me.btnGotoSample.Size = New System.Drawing.Size(96, 23)
        Me.btnGotoSample.TabIndex = 8
        Me.btnGotoSample.Text = "Go to Sample"
        Me.btnGotoSample.UseVisualStyleBackColor = True
        '
        'txtTargetSample
        '
        Me.txtTargetSample.Location = New System.Drawing.Point(280, 37)
        Me.txtTargetSample.Name = "txtTargetSample"
        Me.txtTargetSample.Size = New System.Drawing.Size(115, 20)
        Me.txtTargetSample.TabIndex = 9
        Me.txtTargetSample.Text = "1"
        '
        'btnGotoMin
        '
        Me.btnGotoMin.Location = New System.Drawing.Point(8, 46)
        Me.btnGotoMin.Name = "btnGotoMin"
        Me.btnGotoMin.Size = New System.Drawing.Size(54, 23)
        Me.btnGotoMin.TabIndex = 2
        Me.btnGotoMin.Text = "Min"
        Me.btnGotoMin.UseVisualStyleBackColor = True
        '
        'btnGotoMaximum
        '
        Me.btnGotoMaximum.Location = New System.Drawing.Point(8, 19)
        Me.btnGotoMaximum.Name = "btnGotoMaximum"
        Me.btnGotoMaximum.Size = New System.Drawing.Size(54, 23)
        Me.btnGotoMaximum.TabIndex = 0
        Me.btnGotoMaximum.Text = "Max"
        Me.btnGotoMaximum.UseVisualStyleBackColor = True
        '
        'nudMaxRank
        '
        Me.nudMaxRank.Location = New System.Drawing.Point(119, 20)
        Me.nudMaxRank.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudMaxRank.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxRank.Name = "nudMaxRank"
        Me.nudMaxRank.Size = New System.Drawing.Size(68, 20)
        Me.nudMaxRank.TabIndex = 1
        Me.nudMaxRank.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Rank"
        '
        'TabControlCursorAction
        '
        Me.TabControlCursorAction.Controls.Add(Me.tabGeneral)
        Me.TabControlCursorAction.Controls.Add(Me.tabLabel)
        Me.TabControlCursorAction.Controls.Add(Me.tabMove)
        Me.TabControlCursorAction.Controls.Add(Me.tabSearch)
        Me.TabControlCursorAction.Controls.Add(Me.TabPage1)
        Me.TabControlCursorAction.Location = New System.Drawing.Point(5, 345)
        Me.TabControlCursorAction.Name = "TabControlCursorAction"
        Me.TabControlCursorAction.SelectedIndex = 0
        Me.TabControlCursorAction.Size = New System.Drawing.Size(426, 159)
        Me.TabControlCursorAction.TabIndex = 13
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.GroupBox6)
        Me.tabGeneral.Controls.Add(Me.GroupBox3)
        Me.tabGeneral.Controls.Add(Me.ckbTrackCursorsX)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(418, 133)
        Me.tabGeneral.TabIndex = 1
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbSize)
        Me.GroupBox6.Controls.Add(Me.cmbWidth)
        Me.GroupBox6.Controls.Add(Me.lblWidth)
        Me.GroupBox6.Controls.Add(Me.lblColor)
        Me.GroupBox6.Controls.Add(Me.cmbColor)
        Me.GroupBox6.Controls.Add(Me.lblSize)
        Me.GroupBox6.Location = New System.Drawing.Point(176, 25)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(218, 102)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Appearance"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckbSnapToSamples)
        Me.GroupBox3.Controls.Add(Me.ckbLockToSweep)
        Me.GroupBox3.Controls.Add(Me.ckbLockToCurve)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(164, 91)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Mouse Movement"
        '
        'ckbLockToSweep
        '
        Me.ckbLockToSweep.AutoSize = True
        Me.ckbLockToSweep.Location = New System.Drawing.Point(14, 65)
        Me.ckbLockToSweep.Name = "ckbLockToSweep"
        Me.ckbLockToSweep.Size = New System.Drawing.Size(98, 17)
        Me.ckbLockToSweep.TabIndex = 2
        Me.ckbLockToSweep.Text = "Lock to Sweep"
        Me.ckbLockToSweep.UseVisualStyleBackColor = True
        '
        'tabLabel
        '
        Me.tabLabel.Controls.Add(Me.Label6)
        Me.tabLabel.Controls.Add(Me.cmbLabelDigits)
        Me.tabLabel.Controls.Add(Me.grpLabelContent)
        Me.tabLabel.Controls.Add(Me.cmbLabelLocation)
        Me.tabLabel.Controls.Add(Me.ckbAutoLabelLoc)
        Me.tabLabel.Controls.Add(Me.lblLocation)
        Me.tabLabel.Controls.Add(Me.ckbShowLabel)
        Me.tabLabel.Controls.Add(Me.cmbLabelFontSize)
        Me.tabLabel.Controls.Add(Me.lblFontSize)
        Me.tabLabel.Location = New System.Drawing.Point(4, 22)
        Me.tabLabel.Name = "tabLabel"
        Me.tabLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLabel.Size = New System.Drawing.Size(418, 133)
        Me.tabLabel.TabIndex = 0
        Me.tabLabel.Text = "Label"
        Me.tabLabel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Digits"
        '
        'cmbLabelDigits
        '
        Me.cmbLabelDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLabelDigits.FormattingEnabled = True
        Me.cmbLabelDigits.Items.AddRange(New Object() {"1", "3", "6", "9", "12"})
        Me.cmbLabelDigits.Location = New System.Drawing.Point(67, 104)
        Me.cmbLabelDigits.Name = "cmbLabelDigits"
        Me.cmbLabelDigits.Size = New System.Drawing.Size(108, 21)
        Me.cmbLabelDigits.TabIndex = 7
        '
        'grpLabelContent
        '
        Me.grpLabelContent.Controls.Add(Me.ckbShowDist)
        Me.grpLabelContent.Controls.Add(Me.ckbShowDYDX)
        Me.grpLabelContent.Controls.Add(Me.ckbShowSlope)
        Me.grpLabelContent.Controls.Add(Me.ckbShowFrequency)
        Me.grpLabelContent.Controls.Add(Me.ckbShowDY)
        Me.grpLabelContent.Controls.Add(Me.ckbShowDX)
        Me.grpLabelContent.Controls.Add(Me.ckbShowCursorNumber)
        Me.grpLabelContent.Controls.Add(Me.ckbShowCurve)
        Me.grpLabelContent.Controls.Add(Me.ckbShowSweep)
        Me.grpLabelContent.Controls.Add(Me.ckbShowY)
        Me.grpLabelContent.Controls.Add(Me.ckbShowSample)
        Me.grpLabelContent.Controls.Add(Me.ckbShowX)
        Me.grpLabelContent.Location = New System.Drawing.Point(193, 6)
        Me.grpLabelContent.Name = "grpLabelContent"
        Me.grpLabelContent.Size = New System.Drawing.Size(222, 119)
        Me.grpLabelContent.TabIndex = 8
        Me.grpLabelContent.TabStop = False
        Me.grpLabelContent.Text = "Content"
        '
        'ckbShowDist
        '
        Me.ckbShowDist.AutoSize = True
        Me.ckbShowDist.Location = New System.Drawing.Point(157, 88)
        Me.ckbShowDist.Name = "ckbShowDist"
        Me.ckbShowDist.Size = New System.Drawing.Size(44, 17)
        Me.ckbShowDist.TabIndex = 11
        Me.ckbShowDist.Text = "Dist"
        Me.ckbShowDist.UseVisualStyleBackColor = True
        '
        'ckbShowDYDX
        '
        Me.ckbShowDYDX.AutoSize = True
        Me.ckbShowDYDX.Location = New System.Drawing.Point(90, 88)
        Me.ckbShowDYDX.Name = "ckbShowDYDX"
        Me.ckbShowDYDX.Size = New System.Drawing.Size(61, 17)
        Me.ckbShowDYDX.TabIndex = 7
        Me.ckbShowDYDX.Text = "DY/DX"
        Me.ckbShowDYDX.UseVisualStyleBackColor = True
        '
        'ckbShowSlope
        '
        Me.ckbShowSlope.AutoSize = True
        Me.ckbShowSlope.Location = New System.Drawing.Point(90, 64)
        Me.ckbShowSlope.Name = "ckbShowSlope"
        Me.ckbShowSlope.Size = New System.Drawing.Size(53, 17)
        Me.ckbShowSlope.TabIndex = 6
        Me.ckbShowSlope.Text = "Slope"
        Me.ckbShowSlope.UseVisualStyleBackColor = True
        '
        'ckbShowFrequency
        '
        Me.ckbShowFrequency.AutoSize = True
        Me.ckbShowFrequency.Location = New System.Drawing.Point(157, 65)
        Me.ckbShowFrequency.Name = "ckbShowFrequency"
        Me.ckbShowFrequency.Size = New System.Drawing.Size(62, 17)
        Me.ckbShowFrequency.TabIndex = 10
        Me.ckbShowFrequency.Text = "| 1/DX |"
        Me.ckbShowFrequency.UseVisualStyleBackColor = True
        '
        'ckbShowDY
        '
        Me.ckbShowDY.AutoSize = True
        Me.ckbShowDY.Location = New System.Drawing.Point(157, 19)
        Me.ckbShowDY.Name = "ckbShowDY"
        Me.ckbShowDY.Size = New System.Drawing.Size(41, 17)
        Me.ckbShowDY.TabIndex = 8
        Me.ckbShowDY.Text = "DY"
        Me.ckbShowDY.UseVisualStyleBackColor = True
        '
        'ckbShowDX
        '
        Me.ckbShowDX.AutoSize = True
        Me.ckbShowDX.Location = New System.Drawing.Point(157, 43)
        Me.ckbShowDX.Name = "ckbShowDX"
        Me.ckbShowDX.Size = New System.Drawing.Size(41, 17)
        Me.ckbShowDX.TabIndex = 9
        Me.ckbShowDX.Text = "DX"
        Me.ckbShowDX.UseVisualStyleBackColor = True
        '
        'ckbShowCursorNumber
        '
        Me.ckbShowCursorNumber.AutoSize = True
        Me.ckbShowCursorNumber.Location = New System.Drawing.Point(6, 19)
        Me.ckbShowCursorNumber.Name = "ckbShowCursorNumber"
        Me.ckbShowCursorNumber.Size = New System.Drawing.Size(76, 17)
        Me.ckbShowCursorNumber.TabIndex = 0
        Me.ckbShowCursorNumber.Text = "Cursor No."
        Me.ckbShowCursorNumber.UseVisualStyleBackColor = True
        '
        'ckbShowSweep
        '
        Me.ckbShowSweep.AutoSize = True
        Me.ckbShowSweep.Location = New System.Drawing.Point(6, 65)
        Me.ckbShowSweep.Name = "ckbShowSweep"
        Me.ckbShowSweep.Size = New System.Drawing.Size(59, 17)
        Me.ckbShowSweep.TabIndex = 2
        Me.ckbShowSweep.Text = "Sweep"
        Me.ckbShowSweep.UseVisualStyleBackColor = True
        '
        'ckbShowY
        '
        Me.ckbShowY.AutoSize = True
        Me.ckbShowY.Location = New System.Drawing.Point(90, 18)
        Me.ckbShowY.Name = "ckbShowY"
        Me.ckbShowY.Size = New System.Drawing.Size(33, 17)
        Me.ckbShowY.TabIndex = 4
        Me.ckbShowY.Text = "Y"
        Me.ckbShowY.UseVisualStyleBackColor = True
        '
        'ckbShowSample
        '
        Me.ckbShowSample.AutoSize = True
        Me.ckbShowSample.Location = New System.Drawing.Point(6, 88)
        Me.ckbShowSample.Name = "ckbShowSample"
        Me.ckbShowSample.Size = New System.Drawing.Size(61, 17)
        Me.ckbShowSample.TabIndex = 3
        Me.ckbShowSample.Text = "Sample"
        Me.ckbShowSample.UseVisualStyleBackColor = True
        '
        'ckbShowX
        '
        Me.ckbShowX.AutoSize = True
        Me.ckbShowX.Location = New System.Drawing.Point(90, 40)
        Me.ckbShowX.Name = "ckbShowX"
        Me.ckbShowX.Size = New System.Drawing.Size(33, 17)
        Me.ckbShowX.TabIndex = 5
        Me.ckbShowX.Text = "X"
        Me.ckbShowX.UseVisualStyleBackColor = True
        '
        'tabMove
        '
        Me.tabMove.Controls.Add(Me.ckbSkipEqualY)
        Me.tabMove.Controls.Add(Me.lblPixel)
        Me.tabMove.Controls.Add(Me.lblSample)
        Me.tabMove.Controls.Add(Me.lblGrid)
        Me.tabMove.Controls.Add(Me.txtTargetSample)
        Me.tabMove.Controls.Add(Me.txtXtarget)
        Me.tabMove.Controls.Add(Me.btnGotoSample)
        Me.tabMove.Controls.Add(Me.btnSetX)
        Me.tabMove.Controls.Add(Me.btnPixelRight)
        Me.tabMove.Controls.Add(Me.btnPixelLeft)
        Me.tabMove.Controls.Add(Me.btnSampleLeft)
        Me.tabMove.Controls.Add(Me.btnSampleRight)
        Me.tabMove.Controls.Add(Me.btnGridLeft)
        Me.tabMove.Controls.Add(Me.btnGridRight)
        Me.tabMove.Location = New System.Drawing.Point(4, 22)
        Me.tabMove.Name = "tabMove"
        Me.tabMove.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMove.Size = New System.Drawing.Size(418, 133)
        Me.tabMove.TabIndex = 2
        Me.tabMove.Text = "Move X"
        Me.tabMove.UseVisualStyleBackColor = True
        '
        'ckbSkipEqualY
        '
        Me.ckbSkipEqualY.AutoSize = True
        Me.ckbSkipEqualY.Location = New System.Drawing.Point(172, 68)
        Me.ckbSkipEqualY.Name = "ckbSkipEqualY"
        Me.ckbSkipEqualY.Size = New System.Drawing.Size(122, 17)
        Me.ckbSkipEqualY.TabIndex = 10
        Me.ckbSkipEqualY.Text = "Skip Equal Y Values"
        Me.ckbSkipEqualY.UseVisualStyleBackColor = True
        '
        'btnPixelRight
        '
        Me.btnPixelRight.Image = CType(resources.GetObject("btnPixelRight.Image"), System.Drawing.Image)
        Me.btnPixelRight.Interval = 300
        Me.btnPixelRight.Location = New System.Drawing.Point(100, 6)
        Me.btnPixelRight.Name = "btnPixelRight"
        Me.btnPixelRight.Size = New System.Drawing.Size(24, 23)
        Me.btnPixelRight.TabIndex = 1
        Me.btnPixelRight.UseVisualStyleBackColor = True
        '
        'btnPixelLeft
        '
        Me.btnPixelLeft.Image = CType(resources.GetObject("btnPixelLeft.Image"), System.Drawing.Image)
        Me.btnPixelLeft.Interval = 300
        Me.btnPixelLeft.Location = New System.Drawing.Point(70, 6)
        Me.btnPixelLeft.Name = "btnPixelLeft"
        Me.btnPixelLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnPixelLeft.TabIndex = 0
        Me.btnPixelLeft.UseVisualStyleBackColor = True
        '
        'btnSampleLeft
        '
        Me.btnSampleLeft.Image = CType(resources.GetObject("btnSampleLeft.Image"), System.Drawing.Image)
        Me.btnSampleLeft.Interval = 300
        Me.btnSampleLeft.Location = New System.Drawing.Point(70, 64)
        Me.btnSampleLeft.Name = "btnSampleLeft"
        Me.btnSampleLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnSampleLeft.TabIndex = 4
        Me.btnSampleLeft.UseVisualStyleBackColor = True
        '
        'btnSampleRight
        '
        Me.btnSampleRight.Image = CType(resources.GetObject("btnSampleRight.Image"), System.Drawing.Image)
        Me.btnSampleRight.Interval = 300
        Me.btnSampleRight.Location = New System.Drawing.Point(100, 64)
        Me.btnSampleRight.Name = "btnSampleRight"
        Me.btnSampleRight.Size = New System.Drawing.Size(24, 23)
        Me.btnSampleRight.TabIndex = 5
        Me.btnSampleRight.UseVisualStyleBackColor = True
        '
        'btnGridLeft
        '
        Me.btnGridLeft.Image = CType(resources.GetObject("btnGridLeft.Image"), System.Drawing.Image)
        Me.btnGridLeft.Interval = 300
        Me.btnGridLeft.Location = New System.Drawing.Point(70, 35)
        Me.btnGridLeft.Name = "btnGridLeft"
        Me.btnGridLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnGridLeft.TabIndex = 2
        Me.btnGridLeft.UseVisualStyleBackColor = True
        '
        'btnGridRight
        '
        Me.btnGridRight.Image = CType(resources.GetObject("btnGridRight.Image"), System.Drawing.Image)
        Me.btnGridRight.Interval = 300
        Me.btnGridRight.Location = New System.Drawing.Point(100, 35)
        Me.btnGridRight.Name = "btnGridRight"
        Me.btnGridRight.Size = New System.Drawing.Size(24, 23)
        Me.btnGridRight.TabIndex = 3
        Me.btnGridRight.UseVisualStyleBackColor = True
        '
        'tabSearch
        '
        Me.tabSearch.Controls.Add(Me.GroupBox2)
        Me.tabSearch.Controls.Add(Me.GroupBox1)
        Me.tabSearch.Location = New System.Drawing.Point(4, 22)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSearch.Size = New System.Drawing.Size(418, 133)
        Me.tabSearch.TabIndex = 3
        Me.tabSearch.Text = "Move Y"
        Me.tabSearch.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudMinRank)
        Me.GroupBox2.Controls.Add(Me.btnGotoMaximum)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.nudMaxRank)
        Me.GroupBox2.Controls.Add(Me.btnGotoMin)
        Me.GroupBox2.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(193, 77)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Min and Max"
        '
        'nudMinRank
        '
        Me.nudMinRank.Location = New System.Drawing.Point(119, 46)
        Me.nudMinRank.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudMinRank.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMinRank.Name = "nudMinRank"
        Me.nudMinRank.Size = New System.Drawing.Size(68, 20)
        Me.nudMinRank.TabIndex = 3
        Me.nudMinRank.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Rank"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckbYhex)
        Me.GroupBox1.Controls.Add(Me.btnYRight)
        Me.GroupBox1.Controls.Add(Me.btnYLeft)
        Me.GroupBox1.Controls.Add(Me.txtYtarget)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 77)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search Y-Value"
        '
        'ckbYhex
        '
        Me.ckbYhex.AutoSize = True
        Me.ckbYhex.Location = New System.Drawing.Point(72, 44)
        Me.ckbYhex.Name = "ckbYhex"
        Me.ckbYhex.Size = New System.Drawing.Size(45, 17)
        Me.ckbYhex.TabIndex = 3
        Me.ckbYhex.Text = "Hex"
        Me.ckbYhex.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudNoiseSuppression)
        Me.TabPage1.Controls.Add(Me.btnTroughLeft)
        Me.TabPage1.Controls.Add(Me.btnPeakRight)
        Me.TabPage1.Controls.Add(Me.btnTroughRight)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.lblThreshold)
        Me.TabPage1.Controls.Add(Me.btnPeakLeft)
        Me.TabPage1.Controls.Add(Me.lblTrough)
        Me.TabPage1.Controls.Add(Me.ckbPTlimit)
        Me.TabPage1.Controls.Add(Me.txtPTlimit)
        Me.TabPage1.Controls.Add(Me.lblpeak)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(418, 133)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Peak"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudNoiseSuppression
        '
        Me.nudNoiseSuppression.Location = New System.Drawing.Point(225, 68)
        Me.nudNoiseSuppression.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudNoiseSuppression.Name = "nudNoiseSuppression"
        Me.nudNoiseSuppression.Size = New System.Drawing.Size(68, 20)
        Me.nudNoiseSuppression.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(124, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Noise Suppression"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(299, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Samples"
        '
        'btnCenterX
        '
        Me.btnCenterX.Location = New System.Drawing.Point(248, 71)
        Me.btnCenterX.Name = "btnCenterX"
        Me.btnCenterX.Size = New System.Drawing.Size(56, 23)
        Me.btnCenterX.TabIndex = 8
        Me.btnCenterX.Text = "Center X"
        Me.btnCenterX.UseVisualStyleBackColor = True
        '
        'btnCenterY
        '
        Me.btnCenterY.Location = New System.Drawing.Point(310, 71)
        Me.btnCenterY.Name = "btnCenterY"
        Me.btnCenterY.Size = New System.Drawing.Size(56, 23)
        Me.btnCenterY.TabIndex = 9
        Me.btnCenterY.Text = "Center Y"
        Me.btnCenterY.UseVisualStyleBackColor = True
        '
        'btnZoom
        '
        Me.btnZoom.Location = New System.Drawing.Point(371, 71)
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.Size = New System.Drawing.Size(56, 23)
        Me.btnZoom.TabIndex = 10
        Me.btnZoom.Text = "Zoom"
        Me.btnZoom.UseVisualStyleBackColor = True
        '
        'lblCursorNo
        '
        Me.lblCursorNo.AutoSize = True
        Me.lblCursorNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCursorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursorNo.Location = New System.Drawing.Point(32, 69)
        Me.lblCursorNo.Name = "lblCursorNo"
        Me.lblCursorNo.Size = New System.Drawing.Size(25, 26)
        Me.lblCursorNo.TabIndex = 22
        Me.lblCursorNo.Text = "1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudSweep)
        Me.GroupBox4.Controls.Add(Me.cmbCurve)
        Me.GroupBox4.Controls.Add(Me.lblCurve)
        Me.GroupBox4.Controls.Add(Me.txtSampleNumber)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lblSampleNo)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(422, 79)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Curve"
        '
        'nudSweep
        '
        Me.nudSweep.Location = New System.Drawing.Point(258, 20)
        Me.nudSweep.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudSweep.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.nudSweep.Name = "nudSweep"
        Me.nudSweep.Size = New System.Drawing.Size(141, 20)
        Me.nudSweep.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(212, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Sweep"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDistance)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtFrequency)
        Me.GroupBox5.Controls.Add(Me.txtSlope)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.cmbDigits)
        Me.GroupBox5.Controls.Add(Me.txtXvalue)
        Me.GroupBox5.Controls.Add(Me.lbldX)
        Me.GroupBox5.Controls.Add(Me.ckbRelativeInStatusBar)
        Me.GroupBox5.Controls.Add(Me.lblX)
        Me.GroupBox5.Controls.Add(Me.txtYvalue)
        Me.GroupBox5.Controls.Add(Me.txtdYvalue)
        Me.GroupBox5.Controls.Add(Me.txtDyDx)
        Me.GroupBox5.Controls.Add(Me.lbldY)
        Me.GroupBox5.Controls.Add(Me.txtdXvalue)
        Me.GroupBox5.Controls.Add(Me.lblSlope)
        Me.GroupBox5.Controls.Add(Me.lblDigits)
        Me.GroupBox5.Controls.Add(Me.lblY)
        Me.GroupBox5.Controls.Add(Me.ckbEngineering)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 102)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(422, 152)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Coordinates"
        '
        'txtDistance
        '
        Me.txtDistance.BackColor = System.Drawing.SystemColors.Window
        Me.txtDistance.Location = New System.Drawing.Point(262, 119)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.ReadOnly = True
        Me.txtDistance.Size = New System.Drawing.Size(146, 20)
        Me.txtDistance.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(214, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "| 1/DX |"
        '
        'txtFrequency
        '
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.Location = New System.Drawing.Point(262, 93)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.ReadOnly = True
        Me.txtFrequency.Size = New System.Drawing.Size(146, 20)
        Me.txtFrequency.TabIndex = 8
        '
        'txtSlope
        '
        Me.txtSlope.BackColor = System.Drawing.SystemColors.Window
        Me.txtSlope.Location = New System.Drawing.Point(54, 93)
        Me.txtSlope.Name = "txtSlope"
        Me.txtSlope.ReadOnly = True
        Me.txtSlope.Size = New System.Drawing.Size(146, 20)
        Me.txtSlope.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(231, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Dist"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Slope"
        '
        'lblCursorCross
        '
        Me.lblCursorCross.AutoSize = True
        Me.lblCursorCross.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursorCross.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursorCross.Location = New System.Drawing.Point(3, 68)
        Me.lblCursorCross.Name = "lblCursorCross"
        Me.lblCursorCross.Size = New System.Drawing.Size(28, 29)
        Me.lblCursorCross.TabIndex = 25
        Me.lblCursorCross.Text = "+"
        '
        'txtWindowName
        '
        Me.txtWindowName.BackColor = System.Drawing.SystemColors.Window
        Me.txtWindowName.Location = New System.Drawing.Point(71, 12)
        Me.txtWindowName.Name = "txtWindowName"
        Me.txtWindowName.ReadOnly = True
        Me.txtWindowName.Size = New System.Drawing.Size(295, 20)
        Me.txtWindowName.TabIndex = 0
        '
        'txtGraphTitle
        '
        Me.txtGraphTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtGraphTitle.Location = New System.Drawing.Point(71, 39)
        Me.txtGraphTitle.Name = "txtGraphTitle"
        Me.txtGraphTitle.ReadOnly = True
        Me.txtGraphTitle.Size = New System.Drawing.Size(295, 20)
        Me.txtGraphTitle.TabIndex = 3
        '
        'btnNextProject
        '
        Me.btnNextProject.Image = CType(resources.GetObject("btnNextProject.Image"), System.Drawing.Image)
        Me.btnNextProject.Location = New System.Drawing.Point(401, 10)
        Me.btnNextProject.Name = "btnNextProject"
        Me.btnNextProject.Size = New System.Drawing.Size(23, 23)
        Me.btnNextProject.TabIndex = 2
        Me.btnNextProject.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Graph Tab"
        '
        'btnRightTab
        '
        Me.btnRightTab.Image = CType(resources.GetObject("btnRightTab.Image"), System.Drawing.Image)
        Me.btnRightTab.Location = New System.Drawing.Point(401, 36)
        Me.btnRightTab.Name = "btnRightTab"
        Me.btnRightTab.Size = New System.Drawing.Size(23, 23)
        Me.btnRightTab.TabIndex = 5
        Me.btnRightTab.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Window"
        '
        'btnLeftTab
        '
        Me.btnLeftTab.Image = CType(resources.GetObject("btnLeftTab.Image"), System.Drawing.Image)
        Me.btnLeftTab.Location = New System.Drawing.Point(372, 36)
        Me.btnLeftTab.Name = "btnLeftTab"
        Me.btnLeftTab.Size = New System.Drawing.Size(23, 23)
        Me.btnLeftTab.TabIndex = 4
        Me.btnLeftTab.UseVisualStyleBackColor = True
        '
        'btnPrevProject
        '
        Me.btnPrevProject.Image = CType(resources.GetObject("btnPrevProject.Image"), System.Drawing.Image)
        Me.btnPrevProject.Location = New System.Drawing.Point(372, 10)
        Me.btnPrevProject.Name = "btnPrevProject"
        Me.btnPrevProject.Size = New System.Drawing.Size(23, 23)
        Me.btnPrevProject.TabIndex = 1
        Me.btnPrevProject.UseVisualStyleBackColor = True
        '
        'CursorProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 507)
        Me.Controls.Add(Me.txtWindowName)
        Me.Controls.Add(Me.txtGraphTitle)
        Me.Controls.Add(Me.btnNextProject)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnRightTab)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.btnLeftTab)
        Me.Controls.Add(Me.btnPrevProject)
        Me.Controls.Add(Me.lblCursorCross)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblCursorNo)
        Me.Controls.Add(Me.btnZoom)
        Me.Controls.Add(Me.btnCenterY)
        Me.Controls.Add(Me.btnCenterX)
        Me.Controls.Add(Me.TabControlCursorAction)
        Me.Controls.Add(Me.btnSelectCursor)
        Me.Controls.Add(Me.ckbVisible)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "CursorProp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cursor Properties"
        CType(Me.nudMaxRank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlCursorAction.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabLabel.ResumeLayout(False)
        Me.tabLabel.PerformLayout()
        Me.grpLabelContent.ResumeLayout(False)
        Me.grpLabelContent.PerformLayout()
        Me.tabMove.ResumeLayout(False)
        Me.tabMove.PerformLayout()
        Me.tabSearch.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudMinRank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudNoiseSuppression, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudSweep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
