Partial Class Options
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CurveDefaults = New System.Windows.Forms.TabPage
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.txtDigitalThreshold = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbDigitalDisplayType = New System.Windows.Forms.ComboBox
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.ckbCurveVisible = New System.Windows.Forms.CheckBox
        Me.cmbLineWidth = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ckbShowCurveInLegend = New System.Windows.Forms.CheckBox
        Me.grpCurveConnect = New System.Windows.Forms.GroupBox
        Me.cmbConnect = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbClip = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.ckbCurveVerticaltrace = New System.Windows.Forms.CheckBox
        Me.ckbCurveForwardtrace = New System.Windows.Forms.CheckBox
        Me.ckbCurveBacktrace = New System.Windows.Forms.CheckBox
        Me.grpCurveMarker = New System.Windows.Forms.GroupBox
        Me.ckbTransparentMarkers = New System.Windows.Forms.CheckBox
        Me.cmbMarkSize = New System.Windows.Forms.ComboBox
        Me.cmbMarkType = New System.Windows.Forms.ComboBox
        Me.cmbMarkFreq = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ckbMaximize = New System.Windows.Forms.CheckBox
        Me.ckbInitialWindow = New System.Windows.Forms.CheckBox
        Me.FileIO = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.ckbSaveFreezeState = New System.Windows.Forms.CheckBox
        Me.ckbRelPathCurves = New System.Windows.Forms.CheckBox
        Me.ckbSaveWindowSize = New System.Windows.Forms.CheckBox
        Me.ckbSaveSessionOptions = New System.Windows.Forms.CheckBox
        Me.ckbSaveWindowLoc = New System.Windows.Forms.CheckBox
        Me.ckbSaveCursors = New System.Windows.Forms.CheckBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.ckbRowStart0 = New System.Windows.Forms.CheckBox
        Me.ckbIgnoreCorruptDataLines = New System.Windows.Forms.CheckBox
        Me.ckbUseCurveHeaders = New System.Windows.Forms.CheckBox
        Me.ckbDandDallColumns = New System.Windows.Forms.CheckBox
        Me.txtDefaultDataExt = New System.Windows.Forms.TextBox
        Me.ckbCountUpMarkers = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnChangeCD = New System.Windows.Forms.Button
        Me.txtCurrentDir = New System.Windows.Forms.TextBox
        Me.General = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.ckbFreezeWindowsAfterArrange = New System.Windows.Forms.CheckBox
        Me.ckbFrozenWindowsFrameless = New System.Windows.Forms.CheckBox
        Me.ckbHideSingleTab = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.cmbXYgraphContextMenu = New System.Windows.Forms.ComboBox
        Me.ckbMouseWheelCenters = New System.Windows.Forms.CheckBox
        Me.ckbRememberDialogPosition = New System.Windows.Forms.CheckBox
        Me.ckbSmartSelectCursorPropertiesTab = New System.Windows.Forms.CheckBox
        Me.ckbShowScriptProgress = New System.Windows.Forms.CheckBox
        Me.ckbShowMouseCoordinates = New System.Windows.Forms.CheckBox
        Me.ckbCursorPropOnTop = New System.Windows.Forms.CheckBox
        Me.ckbGraphPropOnTop = New System.Windows.Forms.CheckBox
        Me.ckbCursorPropTaskBar = New System.Windows.Forms.CheckBox
        Me.ckbGraphPropTaskbar = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.ckbApplyLineWidthToCursorWidth = New System.Windows.Forms.CheckBox
        Me.ckbApplyFontSizeToNotes = New System.Windows.Forms.CheckBox
        Me.ckbApplyFontSizeToCursorLength = New System.Windows.Forms.CheckBox
        Me.ckbApplyFontSizeToCursorLabels = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckbAskBeforeLoadNew = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeReloadCurve = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeExitProgram = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeCloseWindow = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeDeleteGraph = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeDeleteCurve = New System.Windows.Forms.CheckBox
        Me.ckbAskBeforeDeleteSample = New System.Windows.Forms.CheckBox
        Me.ckbMaxGraphAreaNoLabels = New System.Windows.Forms.CheckBox
        Me.View = New System.Windows.Forms.TabPage
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.ckbNoSizeChangeExtension = New System.Windows.Forms.CheckBox
        Me.ckbNoPanExtension = New System.Windows.Forms.CheckBox
        Me.ckbNoZoomExtension = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.nudMinGridDistY = New System.Windows.Forms.NumericUpDown
        Me.nudMinGridDistX = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.cmbPanFactor = New System.Windows.Forms.ComboBox
        Me.cmbZoomFactor = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.nudDigiWordXSteep = New System.Windows.Forms.NumericUpDown
        Me.ckbDigiAutoDecreaseWordFont = New System.Windows.Forms.CheckBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.ckbDigiShowBase = New System.Windows.Forms.CheckBox
        Me.ckbDigiShowLeadingZeros = New System.Windows.Forms.CheckBox
        Me.ckbDigiBoldLow = New System.Windows.Forms.CheckBox
        Me.ckbDigiHoldLastSample = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbAutoDecimalPlaces = New System.Windows.Forms.ComboBox
        Me.cmbUnitWrapper = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.ckbSynchXmargins = New System.Windows.Forms.CheckBox
        Me.ckbFastCurveDraw = New System.Windows.Forms.CheckBox
        Me.ckbSmoothCurves = New System.Windows.Forms.CheckBox
        Me.ckbClearType = New System.Windows.Forms.CheckBox
        Me.Redraw = New System.Windows.Forms.GroupBox
        Me.ckbRedrawPropertiesChanged = New System.Windows.Forms.CheckBox
        Me.ckbRedrawWhileResize = New System.Windows.Forms.CheckBox
        Me.ckbRedrawPropertiesClosed = New System.Windows.Forms.CheckBox
        Me.ckbRedrawSizeChange = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ckbAutoScaleAutoReloadCurves = New System.Windows.Forms.CheckBox
        Me.ckbAutoScaleReloadSingleCurve = New System.Windows.Forms.CheckBox
        Me.ckbAutoScaleReloadAllCurves = New System.Windows.Forms.CheckBox
        Me.ckbAutoCurveEditing = New System.Windows.Forms.CheckBox
        Me.ckbAutoSubsequentCurves = New System.Windows.Forms.CheckBox
        Me.ckbAutoFirstCurve = New System.Windows.Forms.CheckBox
        Me.tabControl = New System.Windows.Forms.TabControl
        Me.ToolBarButtons = New System.Windows.Forms.TabPage
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.ckbButLineWidth = New System.Windows.Forms.CheckBox
        Me.ckbButMarkSize = New System.Windows.Forms.CheckBox
        Me.ckbButMarkType = New System.Windows.Forms.CheckBox
        Me.ckbButConnectStyle = New System.Windows.Forms.CheckBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.ckbButLegendPos = New System.Windows.Forms.CheckBox
        Me.ckbButGrid = New System.Windows.Forms.CheckBox
        Me.ckbButLegendCol = New System.Windows.Forms.CheckBox
        Me.ckbButFontSize = New System.Windows.Forms.CheckBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.ckbButCopy = New System.Windows.Forms.CheckBox
        Me.ckbButPrint = New System.Windows.Forms.CheckBox
        Me.ckbButSaveBitmap = New System.Windows.Forms.CheckBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.ckbButAutoscale = New System.Windows.Forms.CheckBox
        Me.ckbButZoomOut = New System.Windows.Forms.CheckBox
        Me.ckbButZoomIn = New System.Windows.Forms.CheckBox
        Me.ckbButPrevious = New System.Windows.Forms.CheckBox
        Me.ckbButNext = New System.Windows.Forms.CheckBox
        Me.ckbButRedraw = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.ckbButShowNotes = New System.Windows.Forms.CheckBox
        Me.ckbButShowCurves = New System.Windows.Forms.CheckBox
        Me.ckbButAddGraph = New System.Windows.Forms.CheckBox
        Me.ckbButDeleteGraph = New System.Windows.Forms.CheckBox
        Me.ckbButGraphLeft = New System.Windows.Forms.CheckBox
        Me.ckbButGraphRight = New System.Windows.Forms.CheckBox
        Me.ckbButLoadCurve = New System.Windows.Forms.CheckBox
        Me.ckbButCurveCursors = New System.Windows.Forms.CheckBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.ckbButNewWindow = New System.Windows.Forms.CheckBox
        Me.ckbButCloseWindow = New System.Windows.Forms.CheckBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.ckbButLoadScript = New System.Windows.Forms.CheckBox
        Me.ckbButSaveScript = New System.Windows.Forms.CheckBox
        Me.GraphDefaults = New System.Windows.Forms.TabPage
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmbMinorGridWidth = New System.Windows.Forms.ComboBox
        Me.ckbMinorVgrid = New System.Windows.Forms.CheckBox
        Me.ckbMinorHgrid = New System.Windows.Forms.CheckBox
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cmbMajorGridWidth = New System.Windows.Forms.ComboBox
        Me.ckbMajorHgrid = New System.Windows.Forms.CheckBox
        Me.ckbMajorVgrid = New System.Windows.Forms.CheckBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.ckbShowLegend = New System.Windows.Forms.CheckBox
        Me.ckbUnitsAtAxis = New System.Windows.Forms.CheckBox
        Me.cmbGraphType = New System.Windows.Forms.ComboBox
        Me.ckbInvertBackground = New System.Windows.Forms.CheckBox
        Me.ckbFrameGraph = New System.Windows.Forms.CheckBox
        Me.ckbVerticalYlabel = New System.Windows.Forms.CheckBox
        Me.ckbLabelsAtAxisEnds = New System.Windows.Forms.CheckBox
        Me.ckbEngineering = New System.Windows.Forms.CheckBox
        Me.ckbGridStyleDashed = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ckbLogX = New System.Windows.Forms.CheckBox
        Me.ckbLogY = New System.Windows.Forms.CheckBox
        Me.txtXmax = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtYmax = New System.Windows.Forms.TextBox
        Me.txtXmin = New System.Windows.Forms.TextBox
        Me.txtYmin = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.txtHeadline = New System.Windows.Forms.TextBox
        Me.txtXunit = New System.Windows.Forms.TextBox
        Me.txtYunit = New System.Windows.Forms.TextBox
        Me.txtXlabel = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtYlabel = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GraphAdvanced = New System.Windows.Forms.TabPage
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.cmbAreaExtension = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.nudLegendColumns = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmbLegendPosition = New System.Windows.Forms.ComboBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmbHeadFontSize = New System.Windows.Forms.ComboBox
        Me.cmbLegendFontSize = New System.Windows.Forms.ComboBox
        Me.cmbLabelFontSize = New System.Windows.Forms.ComboBox
        Me.cmbGridFontSize = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.CurveColors = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtColorNumber = New System.Windows.Forms.TextBox
        Me.btnSelectColor = New System.Windows.Forms.Button
        Me.pbxColor = New System.Windows.Forms.PictureBox
        Me.txtColorName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbxColors = New System.Windows.Forms.ListBox
        Me.ctmColorList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmColorSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorInvertSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmColorCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorPasteBefore = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorPasteAfter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmColorNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmColorReset = New System.Windows.Forms.ToolStripMenuItem
        Me.btnResetColorList = New System.Windows.Forms.Button
        Me.NoteDefaults = New System.Windows.Forms.TabPage
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.ckbNoteItalic = New System.Windows.Forms.CheckBox
        Me.cmbNoteFontSize = New System.Windows.Forms.ComboBox
        Me.ckbNoteTransparent = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ckbNoteShowArrow = New System.Windows.Forms.CheckBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.ckbNoteVisible = New System.Windows.Forms.CheckBox
        Me.ckbNoteUseCoordinates = New System.Windows.Forms.CheckBox
        Me.cmbNoteOrientation = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CursorDefaults = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.cmbCursorLabelDigits = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ckbShowCursorNumber = New System.Windows.Forms.CheckBox
        Me.ckbCursorShowSample = New System.Windows.Forms.CheckBox
        Me.ckbCursorShowSweep = New System.Windows.Forms.CheckBox
        Me.cmbCursorLabelFontSize = New System.Windows.Forms.ComboBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.cmbCursorLabelLocation = New System.Windows.Forms.ComboBox
        Me.ckbCursorAutoLabelLoc = New System.Windows.Forms.CheckBox
        Me.ckbCursorShowCurveTitle = New System.Windows.Forms.CheckBox
        Me.ckbCursorShowLabel = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.cmbCursor2Color = New System.Windows.Forms.ComboBox
        Me.ckbCursorSnapToSamples = New System.Windows.Forms.CheckBox
        Me.cmbCursorLength = New System.Windows.Forms.ComboBox
        Me.cmbCursor1Color = New System.Windows.Forms.ComboBox
        Me.lblSize = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbCursorWidth = New System.Windows.Forms.ComboBox
        Me.lblWidth = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnSaveAs = New System.Windows.Forms.Button
        Me.ofdOptions = New System.Windows.Forms.OpenFileDialog
        Me.sfdOptions = New System.Windows.Forms.SaveFileDialog
        Me.btnSave = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.btnDummy = New System.Windows.Forms.Button
        Me.txtWindowY = New System.Windows.Forms.TextBox
        Me.lblY = New System.Windows.Forms.Label
        Me.lblX = New System.Windows.Forms.Label
        Me.txtWindowX = New System.Windows.Forms.TextBox
        Me.txtWindowWidth = New System.Windows.Forms.TextBox
        Me.txtWindowHeight = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Appearance = New System.Windows.Forms.TabPage
        Me.ckbAutoAxisScalingAbsolute = New System.Windows.Forms.CheckBox
        Me.CurveDefaults.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.grpCurveConnect.SuspendLayout()
        Me.grpCurveMarker.SuspendLayout()
        Me.FileIO.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.General.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.View.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudMinGridDistY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinGridDistX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.nudDigiWordXSteep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Redraw.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.ToolBarButtons.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GraphDefaults.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GraphAdvanced.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudLegendColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.CurveColors.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmColorList.SuspendLayout()
        Me.NoteDefaults.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.CursorDefaults.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Appearance.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Y max"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "X max"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Y min"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "X min"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Axis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Legend"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Labels"
        '
        'CurveDefaults
        '
        Me.CurveDefaults.Controls.Add(Me.GroupBox36)
        Me.CurveDefaults.Controls.Add(Me.GroupBox28)
        Me.CurveDefaults.Controls.Add(Me.grpCurveConnect)
        Me.CurveDefaults.Controls.Add(Me.grpCurveMarker)
        Me.CurveDefaults.Location = New System.Drawing.Point(4, 40)
        Me.CurveDefaults.Name = "CurveDefaults"
        Me.CurveDefaults.Size = New System.Drawing.Size(517, 406)
        Me.CurveDefaults.TabIndex = 5
        Me.CurveDefaults.Text = "CurveDefaults"
        Me.CurveDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.txtDigitalThreshold)
        Me.GroupBox36.Controls.Add(Me.Label45)
        Me.GroupBox36.Controls.Add(Me.Label46)
        Me.GroupBox36.Controls.Add(Me.cmbDigitalDisplayType)
        Me.GroupBox36.Location = New System.Drawing.Point(8, 117)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(246, 121)
        Me.GroupBox36.TabIndex = 2
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Digital"
        '
        'txtDigitalThreshold
        '
        Me.txtDigitalThreshold.Location = New System.Drawing.Point(83, 49)
        Me.txtDigitalThreshold.Name = "txtDigitalThreshold"
        Me.txtDigitalThreshold.Size = New System.Drawing.Size(113, 20)
        Me.txtDigitalThreshold.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(46, 27)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(31, 13)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Type"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Bit Threshold"
        '
        'cmbDigitalDisplayType
        '
        Me.cmbDigitalDisplayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigitalDisplayType.FormattingEnabled = True
        Me.cmbDigitalDisplayType.Items.AddRange(New Object() {"Bit", "Word", "Word (bin)", "Word (dec)", "Word (hex)"})
        Me.cmbDigitalDisplayType.Location = New System.Drawing.Point(83, 22)
        Me.cmbDigitalDisplayType.Name = "cmbDigitalDisplayType"
        Me.cmbDigitalDisplayType.Size = New System.Drawing.Size(113, 21)
        Me.cmbDigitalDisplayType.TabIndex = 0
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.ckbCurveVisible)
        Me.GroupBox28.Controls.Add(Me.cmbLineWidth)
        Me.GroupBox28.Controls.Add(Me.Label26)
        Me.GroupBox28.Controls.Add(Me.ckbShowCurveInLegend)
        Me.GroupBox28.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(246, 108)
        Me.GroupBox28.TabIndex = 0
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "General"
        '
        'ckbCurveVisible
        '
        Me.ckbCurveVisible.AutoSize = True
        Me.ckbCurveVisible.Checked = True
        Me.ckbCurveVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCurveVisible.Location = New System.Drawing.Point(20, 19)
        Me.ckbCurveVisible.Name = "ckbCurveVisible"
        Me.ckbCurveVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckbCurveVisible.TabIndex = 0
        Me.ckbCurveVisible.Text = "Visible"
        Me.ckbCurveVisible.UseVisualStyleBackColor = True
        '
        'cmbLineWidth
        '
        Me.cmbLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineWidth.FormattingEnabled = True
        Me.cmbLineWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbLineWidth.Location = New System.Drawing.Point(83, 65)
        Me.cmbLineWidth.Name = "cmbLineWidth"
        Me.cmbLineWidth.Size = New System.Drawing.Size(113, 21)
        Me.cmbLineWidth.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 69
        Me.Label26.Text = "Line Width"
        '
        'ckbShowCurveInLegend
        '
        Me.ckbShowCurveInLegend.AutoSize = True
        Me.ckbShowCurveInLegend.Checked = True
        Me.ckbShowCurveInLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbShowCurveInLegend.Location = New System.Drawing.Point(20, 42)
        Me.ckbShowCurveInLegend.Name = "ckbShowCurveInLegend"
        Me.ckbShowCurveInLegend.Size = New System.Drawing.Size(103, 17)
        Me.ckbShowCurveInLegend.TabIndex = 1
        Me.ckbShowCurveInLegend.Text = "Show in Legend"
        Me.ckbShowCurveInLegend.UseVisualStyleBackColor = True
        '
        'grpCurveConnect
        '
        Me.grpCurveConnect.Controls.Add(Me.cmbConnect)
        Me.grpCurveConnect.Controls.Add(Me.Label28)
        Me.grpCurveConnect.Controls.Add(Me.cmbClip)
        Me.grpCurveConnect.Controls.Add(Me.Label23)
        Me.grpCurveConnect.Controls.Add(Me.ckbCurveVerticaltrace)
        Me.grpCurveConnect.Controls.Add(Me.ckbCurveForwardtrace)
        Me.grpCurveConnect.Controls.Add(Me.ckbCurveBacktrace)
        Me.grpCurveConnect.Location = New System.Drawing.Point(260, 117)
        Me.grpCurveConnect.Name = "grpCurveConnect"
        Me.grpCurveConnect.Size = New System.Drawing.Size(246, 121)
        Me.grpCurveConnect.TabIndex = 3
        Me.grpCurveConnect.TabStop = False
        Me.grpCurveConnect.Text = "Connect"
        '
        'cmbConnect
        '
        Me.cmbConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnect.FormattingEnabled = True
        Me.cmbConnect.Items.AddRange(New Object() {"0 None", "1 Linear", "2 Step (First)", "3 Step (Middle)", "4 Step (Second)", "5 Histogram (Line)", "6 Histogram (Half)", "7 Histogram (Full)"})
        Me.cmbConnect.Location = New System.Drawing.Point(81, 19)
        Me.cmbConnect.Name = "cmbConnect"
        Me.cmbConnect.Size = New System.Drawing.Size(113, 21)
        Me.cmbConnect.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(45, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 13)
        Me.Label28.TabIndex = 68
        Me.Label28.Text = "Style"
        '
        'cmbClip
        '
        Me.cmbClip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClip.FormattingEnabled = True
        Me.cmbClip.Items.AddRange(New Object() {"0 Never", "1 No Sample", "2 One sample"})
        Me.cmbClip.Location = New System.Drawing.Point(81, 46)
        Me.cmbClip.Name = "cmbClip"
        Me.cmbClip.Size = New System.Drawing.Size(113, 21)
        Me.cmbClip.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(51, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 13)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Clip"
        '
        'ckbCurveVerticaltrace
        '
        Me.ckbCurveVerticaltrace.AutoSize = True
        Me.ckbCurveVerticaltrace.Checked = True
        Me.ckbCurveVerticaltrace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCurveVerticaltrace.Location = New System.Drawing.Point(121, 96)
        Me.ckbCurveVerticaltrace.Name = "ckbCurveVerticaltrace"
        Me.ckbCurveVerticaltrace.Size = New System.Drawing.Size(61, 17)
        Me.ckbCurveVerticaltrace.TabIndex = 4
        Me.ckbCurveVerticaltrace.Text = "Vertical"
        Me.ckbCurveVerticaltrace.UseVisualStyleBackColor = True
        '
        'ckbCurveForwardtrace
        '
        Me.ckbCurveForwardtrace.AutoSize = True
        Me.ckbCurveForwardtrace.Checked = True
        Me.ckbCurveForwardtrace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCurveForwardtrace.Location = New System.Drawing.Point(121, 73)
        Me.ckbCurveForwardtrace.Name = "ckbCurveForwardtrace"
        Me.ckbCurveForwardtrace.Size = New System.Drawing.Size(64, 17)
        Me.ckbCurveForwardtrace.TabIndex = 3
        Me.ckbCurveForwardtrace.Text = "Forward"
        Me.ckbCurveForwardtrace.UseVisualStyleBackColor = True
        '
        'ckbCurveBacktrace
        '
        Me.ckbCurveBacktrace.AutoSize = True
        Me.ckbCurveBacktrace.Checked = True
        Me.ckbCurveBacktrace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCurveBacktrace.Location = New System.Drawing.Point(57, 73)
        Me.ckbCurveBacktrace.Name = "ckbCurveBacktrace"
        Me.ckbCurveBacktrace.Size = New System.Drawing.Size(51, 17)
        Me.ckbCurveBacktrace.TabIndex = 2
        Me.ckbCurveBacktrace.Text = "Back"
        Me.ckbCurveBacktrace.UseVisualStyleBackColor = True
        '
        'grpCurveMarker
        '
        Me.grpCurveMarker.Controls.Add(Me.ckbTransparentMarkers)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkSize)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkType)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkFreq)
        Me.grpCurveMarker.Controls.Add(Me.Label27)
        Me.grpCurveMarker.Controls.Add(Me.Label6)
        Me.grpCurveMarker.Controls.Add(Me.Label24)
        Me.grpCurveMarker.Location = New System.Drawing.Point(260, 3)
        Me.grpCurveMarker.Name = "grpCurveMarker"
        Me.grpCurveMarker.Size = New System.Drawing.Size(246, 108)
        Me.grpCurveMarker.TabIndex = 1
        Me.grpCurveMarker.TabStop = False
        Me.grpCurveMarker.Text = "Marker"
        '
        'ckbTransparentMarkers
        '
        Me.ckbTransparentMarkers.AutoSize = True
        Me.ckbTransparentMarkers.Location = New System.Drawing.Point(48, 19)
        Me.ckbTransparentMarkers.Name = "ckbTransparentMarkers"
        Me.ckbTransparentMarkers.Size = New System.Drawing.Size(83, 17)
        Me.ckbTransparentMarkers.TabIndex = 0
        Me.ckbTransparentMarkers.Text = "Transparent"
        Me.ckbTransparentMarkers.UseVisualStyleBackColor = True
        '
        'cmbMarkSize
        '
        Me.cmbMarkSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkSize.FormattingEnabled = True
        Me.cmbMarkSize.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbMarkSize.Location = New System.Drawing.Point(181, 17)
        Me.cmbMarkSize.Name = "cmbMarkSize"
        Me.cmbMarkSize.Size = New System.Drawing.Size(53, 21)
        Me.cmbMarkSize.TabIndex = 1
        '
        'cmbMarkType
        '
        Me.cmbMarkType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkType.FormattingEnabled = True
        Me.cmbMarkType.Items.AddRange(New Object() {"0 Dot", "1 X", "2 Cross", "3 Square", "4 Circle", "5 Diamond", "6 Star", "7 Triangle Up", "8 Triangle Down", "9 Filled Square", "10 Filled Circle", "11 Filled Diamond", "12 F. Triangle Up", "13 F. Triangle Dn."})
        Me.cmbMarkType.Location = New System.Drawing.Point(121, 46)
        Me.cmbMarkType.Name = "cmbMarkType"
        Me.cmbMarkType.Size = New System.Drawing.Size(113, 21)
        Me.cmbMarkType.TabIndex = 2
        '
        'cmbMarkFreq
        '
        Me.cmbMarkFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkFreq.FormattingEnabled = True
        Me.cmbMarkFreq.Items.AddRange(New Object() {"0 Sample", "1 Grid"})
        Me.cmbMarkFreq.Location = New System.Drawing.Point(121, 73)
        Me.cmbMarkFreq.Name = "cmbMarkFreq"
        Me.cmbMarkFreq.Size = New System.Drawing.Size(113, 21)
        Me.cmbMarkFreq.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(148, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "Size"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Frequency"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(84, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "Type"
        '
        'ckbMaximize
        '
        Me.ckbMaximize.AutoSize = True
        Me.ckbMaximize.Location = New System.Drawing.Point(6, 42)
        Me.ckbMaximize.Name = "ckbMaximize"
        Me.ckbMaximize.Size = New System.Drawing.Size(133, 17)
        Me.ckbMaximize.TabIndex = 1
        Me.ckbMaximize.Text = "Maximize First Window"
        Me.ckbMaximize.UseVisualStyleBackColor = True
        '
        'ckbInitialWindow
        '
        Me.ckbInitialWindow.AutoSize = True
        Me.ckbInitialWindow.Location = New System.Drawing.Point(6, 19)
        Me.ckbInitialWindow.Name = "ckbInitialWindow"
        Me.ckbInitialWindow.Size = New System.Drawing.Size(170, 17)
        Me.ckbInitialWindow.TabIndex = 0
        Me.ckbInitialWindow.Text = "Open Initial Window at Startup"
        Me.ckbInitialWindow.UseVisualStyleBackColor = True
        '
        'FileIO
        '
        Me.FileIO.Controls.Add(Me.GroupBox16)
        Me.FileIO.Controls.Add(Me.GroupBox15)
        Me.FileIO.Controls.Add(Me.GroupBox6)
        Me.FileIO.Location = New System.Drawing.Point(4, 40)
        Me.FileIO.Name = "FileIO"
        Me.FileIO.Size = New System.Drawing.Size(517, 406)
        Me.FileIO.TabIndex = 3
        Me.FileIO.Text = "File IO"
        Me.FileIO.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ckbSaveFreezeState)
        Me.GroupBox16.Controls.Add(Me.ckbRelPathCurves)
        Me.GroupBox16.Controls.Add(Me.ckbSaveWindowSize)
        Me.GroupBox16.Controls.Add(Me.ckbSaveSessionOptions)
        Me.GroupBox16.Controls.Add(Me.ckbSaveWindowLoc)
        Me.GroupBox16.Controls.Add(Me.ckbSaveCursors)
        Me.GroupBox16.Location = New System.Drawing.Point(3, 80)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(251, 159)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Script Files"
        '
        'ckbSaveFreezeState
        '
        Me.ckbSaveFreezeState.AutoSize = True
        Me.ckbSaveFreezeState.Location = New System.Drawing.Point(8, 111)
        Me.ckbSaveFreezeState.Name = "ckbSaveFreezeState"
        Me.ckbSaveFreezeState.Size = New System.Drawing.Size(176, 17)
        Me.ckbSaveFreezeState.TabIndex = 3
        Me.ckbSaveFreezeState.Text = "Save Freeze State with Session"
        Me.ckbSaveFreezeState.UseVisualStyleBackColor = True
        '
        'ckbRelPathCurves
        '
        Me.ckbRelPathCurves.AutoSize = True
        Me.ckbRelPathCurves.Checked = True
        Me.ckbRelPathCurves.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbRelPathCurves.Location = New System.Drawing.Point(8, 19)
        Me.ckbRelPathCurves.Name = "ckbRelPathCurves"
        Me.ckbRelPathCurves.Size = New System.Drawing.Size(207, 17)
        Me.ckbRelPathCurves.TabIndex = 0
        Me.ckbRelPathCurves.Text = "Save relative paths of Curve Data files"
        Me.ckbRelPathCurves.UseVisualStyleBackColor = True
        '
        'ckbSaveWindowSize
        '
        Me.ckbSaveWindowSize.AutoSize = True
        Me.ckbSaveWindowSize.Location = New System.Drawing.Point(8, 42)
        Me.ckbSaveWindowSize.Name = "ckbSaveWindowSize"
        Me.ckbSaveWindowSize.Size = New System.Drawing.Size(204, 17)
        Me.ckbSaveWindowSize.TabIndex = 1
        Me.ckbSaveWindowSize.Text = "Save Main Window Size with Session"
        Me.ckbSaveWindowSize.UseVisualStyleBackColor = True
        '
        'ckbSaveSessionOptions
        '
        Me.ckbSaveSessionOptions.AutoSize = True
        Me.ckbSaveSessionOptions.Location = New System.Drawing.Point(8, 88)
        Me.ckbSaveSessionOptions.Name = "ckbSaveSessionOptions"
        Me.ckbSaveSessionOptions.Size = New System.Drawing.Size(201, 17)
        Me.ckbSaveSessionOptions.TabIndex = 3
        Me.ckbSaveSessionOptions.Text = "Save Session Menu Options in Script"
        Me.ckbSaveSessionOptions.UseVisualStyleBackColor = True
        '
        'ckbSaveWindowLoc
        '
        Me.ckbSaveWindowLoc.AutoSize = True
        Me.ckbSaveWindowLoc.Location = New System.Drawing.Point(8, 65)
        Me.ckbSaveWindowLoc.Name = "ckbSaveWindowLoc"
        Me.ckbSaveWindowLoc.Size = New System.Drawing.Size(225, 17)
        Me.ckbSaveWindowLoc.TabIndex = 2
        Me.ckbSaveWindowLoc.Text = "Save Main Window Location with Session"
        Me.ckbSaveWindowLoc.UseVisualStyleBackColor = True
        '
        'ckbSaveCursors
        '
        Me.ckbSaveCursors.AutoSize = True
        Me.ckbSaveCursors.Location = New System.Drawing.Point(8, 134)
        Me.ckbSaveCursors.Name = "ckbSaveCursors"
        Me.ckbSaveCursors.Size = New System.Drawing.Size(148, 17)
        Me.ckbSaveCursors.TabIndex = 4
        Me.ckbSaveCursors.Text = "Save Cursors with Graphs"
        Me.ckbSaveCursors.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.ckbRowStart0)
        Me.GroupBox15.Controls.Add(Me.ckbIgnoreCorruptDataLines)
        Me.GroupBox15.Controls.Add(Me.ckbUseCurveHeaders)
        Me.GroupBox15.Controls.Add(Me.ckbDandDallColumns)
        Me.GroupBox15.Controls.Add(Me.txtDefaultDataExt)
        Me.GroupBox15.Controls.Add(Me.ckbCountUpMarkers)
        Me.GroupBox15.Controls.Add(Me.Label7)
        Me.GroupBox15.Location = New System.Drawing.Point(266, 3)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(238, 236)
        Me.GroupBox15.TabIndex = 2
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Data Files"
        '
        'ckbRowStart0
        '
        Me.ckbRowStart0.AutoSize = True
        Me.ckbRowStart0.Location = New System.Drawing.Point(8, 111)
        Me.ckbRowStart0.Name = "ckbRowStart0"
        Me.ckbRowStart0.Size = New System.Drawing.Size(148, 17)
        Me.ckbRowStart0.TabIndex = 4
        Me.ckbRowStart0.Text = "Start Row Numbering at 0"
        Me.ckbRowStart0.UseVisualStyleBackColor = True
        '
        'ckbIgnoreCorruptDataLines
        '
        Me.ckbIgnoreCorruptDataLines.AutoSize = True
        Me.ckbIgnoreCorruptDataLines.Location = New System.Drawing.Point(8, 19)
        Me.ckbIgnoreCorruptDataLines.Name = "ckbIgnoreCorruptDataLines"
        Me.ckbIgnoreCorruptDataLines.Size = New System.Drawing.Size(178, 17)
        Me.ckbIgnoreCorruptDataLines.TabIndex = 0
        Me.ckbIgnoreCorruptDataLines.Text = "Ignore corrupt rows in Data Files"
        Me.ckbIgnoreCorruptDataLines.UseVisualStyleBackColor = True
        '
        'ckbUseCurveHeaders
        '
        Me.ckbUseCurveHeaders.AutoSize = True
        Me.ckbUseCurveHeaders.Location = New System.Drawing.Point(8, 42)
        Me.ckbUseCurveHeaders.Name = "ckbUseCurveHeaders"
        Me.ckbUseCurveHeaders.Size = New System.Drawing.Size(140, 17)
        Me.ckbUseCurveHeaders.TabIndex = 1
        Me.ckbUseCurveHeaders.Text = "Read Data File Headers"
        Me.ckbUseCurveHeaders.UseVisualStyleBackColor = True
        '
        'ckbDandDallColumns
        '
        Me.ckbDandDallColumns.AutoSize = True
        Me.ckbDandDallColumns.Location = New System.Drawing.Point(8, 65)
        Me.ckbDandDallColumns.Name = "ckbDandDallColumns"
        Me.ckbDandDallColumns.Size = New System.Drawing.Size(201, 17)
        Me.ckbDandDallColumns.TabIndex = 2
        Me.ckbDandDallColumns.Text = "Load all Columns with Drag and Drop"
        Me.ckbDandDallColumns.UseVisualStyleBackColor = True
        '
        'txtDefaultDataExt
        '
        Me.txtDefaultDataExt.Location = New System.Drawing.Point(146, 140)
        Me.txtDefaultDataExt.Name = "txtDefaultDataExt"
        Me.txtDefaultDataExt.Size = New System.Drawing.Size(66, 20)
        Me.txtDefaultDataExt.TabIndex = 6
        '
        'ckbCountUpMarkers
        '
        Me.ckbCountUpMarkers.AutoSize = True
        Me.ckbCountUpMarkers.Location = New System.Drawing.Point(8, 88)
        Me.ckbCountUpMarkers.Name = "ckbCountUpMarkers"
        Me.ckbCountUpMarkers.Size = New System.Drawing.Size(206, 17)
        Me.ckbCountUpMarkers.TabIndex = 3
        Me.ckbCountUpMarkers.Text = "Count up Marker Type for new Curves"
        Me.ckbCountUpMarkers.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Default Data File Extension"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnChangeCD)
        Me.GroupBox6.Controls.Add(Me.txtCurrentDir)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(251, 71)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Current Directory"
        '
        'btnChangeCD
        '
        Me.btnChangeCD.Location = New System.Drawing.Point(166, 42)
        Me.btnChangeCD.Name = "btnChangeCD"
        Me.btnChangeCD.Size = New System.Drawing.Size(75, 23)
        Me.btnChangeCD.TabIndex = 1
        Me.btnChangeCD.Text = "Browse"
        Me.btnChangeCD.UseVisualStyleBackColor = True
        '
        'txtCurrentDir
        '
        Me.txtCurrentDir.Location = New System.Drawing.Point(6, 16)
        Me.txtCurrentDir.Name = "txtCurrentDir"
        Me.txtCurrentDir.ReadOnly = True
        Me.txtCurrentDir.Size = New System.Drawing.Size(235, 20)
        Me.txtCurrentDir.TabIndex = 0
        '
        'General
        '
        Me.General.Controls.Add(Me.GroupBox17)
        Me.General.Controls.Add(Me.GroupBox5)
        Me.General.Controls.Add(Me.GroupBox19)
        Me.General.Controls.Add(Me.GroupBox2)
        Me.General.Location = New System.Drawing.Point(4, 40)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(517, 406)
        Me.General.TabIndex = 4
        Me.General.Text = "General"
        Me.General.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ckbFreezeWindowsAfterArrange)
        Me.GroupBox17.Controls.Add(Me.ckbFrozenWindowsFrameless)
        Me.GroupBox17.Controls.Add(Me.ckbHideSingleTab)
        Me.GroupBox17.Controls.Add(Me.ckbInitialWindow)
        Me.GroupBox17.Controls.Add(Me.ckbMaximize)
        Me.GroupBox17.Location = New System.Drawing.Point(261, 189)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(246, 191)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Window Options"
        '
        'ckbFreezeWindowsAfterArrange
        '
        Me.ckbFreezeWindowsAfterArrange.AutoSize = True
        Me.ckbFreezeWindowsAfterArrange.Location = New System.Drawing.Point(6, 111)
        Me.ckbFreezeWindowsAfterArrange.Name = "ckbFreezeWindowsAfterArrange"
        Me.ckbFreezeWindowsAfterArrange.Size = New System.Drawing.Size(177, 17)
        Me.ckbFreezeWindowsAfterArrange.TabIndex = 4
        Me.ckbFreezeWindowsAfterArrange.Text = "Freeze Windows after Arranging"
        Me.ckbFreezeWindowsAfterArrange.UseVisualStyleBackColor = True
        '
        'ckbFrozenWindowsFrameless
        '
        Me.ckbFrozenWindowsFrameless.AutoSize = True
        Me.ckbFrozenWindowsFrameless.Location = New System.Drawing.Point(6, 88)
        Me.ckbFrozenWindowsFrameless.Name = "ckbFrozenWindowsFrameless"
        Me.ckbFrozenWindowsFrameless.Size = New System.Drawing.Size(173, 17)
        Me.ckbFrozenWindowsFrameless.TabIndex = 3
        Me.ckbFrozenWindowsFrameless.Text = "Frozen Windows are Frameless"
        Me.ckbFrozenWindowsFrameless.UseVisualStyleBackColor = True
        '
        'ckbHideSingleTab
        '
        Me.ckbHideSingleTab.AutoSize = True
        Me.ckbHideSingleTab.Location = New System.Drawing.Point(6, 65)
        Me.ckbHideSingleTab.Name = "ckbHideSingleTab"
        Me.ckbHideSingleTab.Size = New System.Drawing.Size(102, 17)
        Me.ckbHideSingleTab.TabIndex = 2
        Me.ckbHideSingleTab.Text = "Hide Single Tab"
        Me.ckbHideSingleTab.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label54)
        Me.GroupBox5.Controls.Add(Me.cmbXYgraphContextMenu)
        Me.GroupBox5.Controls.Add(Me.ckbMouseWheelCenters)
        Me.GroupBox5.Controls.Add(Me.ckbRememberDialogPosition)
        Me.GroupBox5.Controls.Add(Me.ckbSmartSelectCursorPropertiesTab)
        Me.GroupBox5.Controls.Add(Me.ckbShowScriptProgress)
        Me.GroupBox5.Controls.Add(Me.ckbShowMouseCoordinates)
        Me.GroupBox5.Controls.Add(Me.ckbCursorPropOnTop)
        Me.GroupBox5.Controls.Add(Me.ckbGraphPropOnTop)
        Me.GroupBox5.Controls.Add(Me.ckbCursorPropTaskBar)
        Me.GroupBox5.Controls.Add(Me.ckbGraphPropTaskbar)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(246, 259)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Application"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 229)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(122, 13)
        Me.Label54.TabIndex = 10
        Me.Label54.Text = "XY Graph Context Menu"
        '
        'cmbXYgraphContextMenu
        '
        Me.cmbXYgraphContextMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXYgraphContextMenu.FormattingEnabled = True
        Me.cmbXYgraphContextMenu.Items.AddRange(New Object() {"Never", "Outside Area", "Always"})
        Me.cmbXYgraphContextMenu.Location = New System.Drawing.Point(134, 226)
        Me.cmbXYgraphContextMenu.Name = "cmbXYgraphContextMenu"
        Me.cmbXYgraphContextMenu.Size = New System.Drawing.Size(106, 21)
        Me.cmbXYgraphContextMenu.TabIndex = 9
        '
        'ckbMouseWheelCenters
        '
        Me.ckbMouseWheelCenters.AutoSize = True
        Me.ckbMouseWheelCenters.Location = New System.Drawing.Point(6, 203)
        Me.ckbMouseWheelCenters.Name = "ckbMouseWheelCenters"
        Me.ckbMouseWheelCenters.Size = New System.Drawing.Size(131, 17)
        Me.ckbMouseWheelCenters.TabIndex = 8
        Me.ckbMouseWheelCenters.Text = "Mouse Wheel Centers"
        Me.ckbMouseWheelCenters.UseVisualStyleBackColor = True
        '
        'ckbRememberDialogPosition
        '
        Me.ckbRememberDialogPosition.AutoSize = True
        Me.ckbRememberDialogPosition.Location = New System.Drawing.Point(6, 157)
        Me.ckbRememberDialogPosition.Name = "ckbRememberDialogPosition"
        Me.ckbRememberDialogPosition.Size = New System.Drawing.Size(155, 17)
        Me.ckbRememberDialogPosition.TabIndex = 6
        Me.ckbRememberDialogPosition.Text = "Remember Dialog Positions"
        Me.ckbRememberDialogPosition.UseVisualStyleBackColor = True
        '
        'ckbSmartSelectCursorPropertiesTab
        '
        Me.ckbSmartSelectCursorPropertiesTab.AutoSize = True
        Me.ckbSmartSelectCursorPropertiesTab.Location = New System.Drawing.Point(6, 180)
        Me.ckbSmartSelectCursorPropertiesTab.Name = "ckbSmartSelectCursorPropertiesTab"
        Me.ckbSmartSelectCursorPropertiesTab.Size = New System.Drawing.Size(191, 17)
        Me.ckbSmartSelectCursorPropertiesTab.TabIndex = 7
        Me.ckbSmartSelectCursorPropertiesTab.Text = "Smart Select Cursor Properties Tab"
        Me.ckbSmartSelectCursorPropertiesTab.UseVisualStyleBackColor = True
        '
        'ckbShowScriptProgress
        '
        Me.ckbShowScriptProgress.AutoSize = True
        Me.ckbShowScriptProgress.Location = New System.Drawing.Point(6, 111)
        Me.ckbShowScriptProgress.Name = "ckbShowScriptProgress"
        Me.ckbShowScriptProgress.Size = New System.Drawing.Size(190, 17)
        Me.ckbShowScriptProgress.TabIndex = 4
        Me.ckbShowScriptProgress.Text = "Show Script Progress in Status Bar"
        Me.ckbShowScriptProgress.UseVisualStyleBackColor = True
        '
        'ckbShowMouseCoordinates
        '
        Me.ckbShowMouseCoordinates.AutoSize = True
        Me.ckbShowMouseCoordinates.Location = New System.Drawing.Point(6, 134)
        Me.ckbShowMouseCoordinates.Name = "ckbShowMouseCoordinates"
        Me.ckbShowMouseCoordinates.Size = New System.Drawing.Size(210, 17)
        Me.ckbShowMouseCoordinates.TabIndex = 5
        Me.ckbShowMouseCoordinates.Text = "Show Mouse Coordinates in Status Bar"
        Me.ckbShowMouseCoordinates.UseVisualStyleBackColor = True
        '
        'ckbCursorPropOnTop
        '
        Me.ckbCursorPropOnTop.AutoSize = True
        Me.ckbCursorPropOnTop.Location = New System.Drawing.Point(6, 88)
        Me.ckbCursorPropOnTop.Name = "ckbCursorPropOnTop"
        Me.ckbCursorPropOnTop.Size = New System.Drawing.Size(168, 17)
        Me.ckbCursorPropOnTop.TabIndex = 3
        Me.ckbCursorPropOnTop.Text = "Keep Cursor Properies on Top"
        Me.ckbCursorPropOnTop.UseVisualStyleBackColor = True
        '
        'ckbGraphPropOnTop
        '
        Me.ckbGraphPropOnTop.AutoSize = True
        Me.ckbGraphPropOnTop.Location = New System.Drawing.Point(6, 65)
        Me.ckbGraphPropOnTop.Name = "ckbGraphPropOnTop"
        Me.ckbGraphPropOnTop.Size = New System.Drawing.Size(170, 17)
        Me.ckbGraphPropOnTop.TabIndex = 2
        Me.ckbGraphPropOnTop.Text = "Keep Graph Properties on Top"
        Me.ckbGraphPropOnTop.UseVisualStyleBackColor = True
        '
        'ckbCursorPropTaskBar
        '
        Me.ckbCursorPropTaskBar.AutoSize = True
        Me.ckbCursorPropTaskBar.Location = New System.Drawing.Point(6, 42)
        Me.ckbCursorPropTaskBar.Name = "ckbCursorPropTaskBar"
        Me.ckbCursorPropTaskBar.Size = New System.Drawing.Size(189, 17)
        Me.ckbCursorPropTaskBar.TabIndex = 1
        Me.ckbCursorPropTaskBar.Text = "Show Cursor Properties in Taskbar"
        Me.ckbCursorPropTaskBar.UseVisualStyleBackColor = True
        '
        'ckbGraphPropTaskbar
        '
        Me.ckbGraphPropTaskbar.AutoSize = True
        Me.ckbGraphPropTaskbar.Location = New System.Drawing.Point(6, 19)
        Me.ckbGraphPropTaskbar.Name = "ckbGraphPropTaskbar"
        Me.ckbGraphPropTaskbar.Size = New System.Drawing.Size(188, 17)
        Me.ckbGraphPropTaskbar.TabIndex = 0
        Me.ckbGraphPropTaskbar.Text = "Show Graph Properties in Taskbar"
        Me.ckbGraphPropTaskbar.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.ckbApplyLineWidthToCursorWidth)
        Me.GroupBox19.Controls.Add(Me.ckbApplyFontSizeToNotes)
        Me.GroupBox19.Controls.Add(Me.ckbApplyFontSizeToCursorLength)
        Me.GroupBox19.Controls.Add(Me.ckbApplyFontSizeToCursorLabels)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 268)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(249, 112)
        Me.GroupBox19.TabIndex = 2
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Toolbar Behaviour"
        '
        'ckbApplyLineWidthToCursorWidth
        '
        Me.ckbApplyLineWidthToCursorWidth.AutoSize = True
        Me.ckbApplyLineWidthToCursorWidth.Location = New System.Drawing.Point(6, 88)
        Me.ckbApplyLineWidthToCursorWidth.Name = "ckbApplyLineWidthToCursorWidth"
        Me.ckbApplyLineWidthToCursorWidth.Size = New System.Drawing.Size(222, 17)
        Me.ckbApplyLineWidthToCursorWidth.TabIndex = 3
        Me.ckbApplyLineWidthToCursorWidth.Text = "Apply General Line Width to Cursor Width"
        Me.ckbApplyLineWidthToCursorWidth.UseVisualStyleBackColor = True
        '
        'ckbApplyFontSizeToNotes
        '
        Me.ckbApplyFontSizeToNotes.AutoSize = True
        Me.ckbApplyFontSizeToNotes.Location = New System.Drawing.Point(6, 19)
        Me.ckbApplyFontSizeToNotes.Name = "ckbApplyFontSizeToNotes"
        Me.ckbApplyFontSizeToNotes.Size = New System.Drawing.Size(182, 17)
        Me.ckbApplyFontSizeToNotes.TabIndex = 0
        Me.ckbApplyFontSizeToNotes.Text = "Apply General Font Size to Notes"
        Me.ckbApplyFontSizeToNotes.UseVisualStyleBackColor = True
        '
        'ckbApplyFontSizeToCursorLength
        '
        Me.ckbApplyFontSizeToCursorLength.AutoSize = True
        Me.ckbApplyFontSizeToCursorLength.Location = New System.Drawing.Point(6, 65)
        Me.ckbApplyFontSizeToCursorLength.Name = "ckbApplyFontSizeToCursorLength"
        Me.ckbApplyFontSizeToCursorLength.Size = New System.Drawing.Size(207, 17)
        Me.ckbApplyFontSizeToCursorLength.TabIndex = 2
        Me.ckbApplyFontSizeToCursorLength.Text = "Apply General Font Size to Cursor Size"
        Me.ckbApplyFontSizeToCursorLength.UseVisualStyleBackColor = True
        '
        'ckbApplyFontSizeToCursorLabels
        '
        Me.ckbApplyFontSizeToCursorLabels.AutoSize = True
        Me.ckbApplyFontSizeToCursorLabels.Location = New System.Drawing.Point(6, 42)
        Me.ckbApplyFontSizeToCursorLabels.Name = "ckbApplyFontSizeToCursorLabels"
        Me.ckbApplyFontSizeToCursorLabels.Size = New System.Drawing.Size(218, 17)
        Me.ckbApplyFontSizeToCursorLabels.TabIndex = 1
        Me.ckbApplyFontSizeToCursorLabels.Text = "Apply General Font Size to Cursor Labels"
        Me.ckbApplyFontSizeToCursorLabels.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeLoadNew)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeReloadCurve)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeExitProgram)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeCloseWindow)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeDeleteGraph)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeDeleteCurve)
        Me.GroupBox2.Controls.Add(Me.ckbAskBeforeDeleteSample)
        Me.GroupBox2.Location = New System.Drawing.Point(261, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 180)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ask Before ..."
        '
        'ckbAskBeforeLoadNew
        '
        Me.ckbAskBeforeLoadNew.AutoSize = True
        Me.ckbAskBeforeLoadNew.Location = New System.Drawing.Point(6, 158)
        Me.ckbAskBeforeLoadNew.Name = "ckbAskBeforeLoadNew"
        Me.ckbAskBeforeLoadNew.Size = New System.Drawing.Size(162, 17)
        Me.ckbAskBeforeLoadNew.TabIndex = 6
        Me.ckbAskBeforeLoadNew.Text = "Reload or Start New Session"
        Me.ckbAskBeforeLoadNew.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeReloadCurve
        '
        Me.ckbAskBeforeReloadCurve.AutoSize = True
        Me.ckbAskBeforeReloadCurve.Location = New System.Drawing.Point(6, 135)
        Me.ckbAskBeforeReloadCurve.Name = "ckbAskBeforeReloadCurve"
        Me.ckbAskBeforeReloadCurve.Size = New System.Drawing.Size(91, 17)
        Me.ckbAskBeforeReloadCurve.TabIndex = 5
        Me.ckbAskBeforeReloadCurve.Text = "Reload Curve"
        Me.ckbAskBeforeReloadCurve.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeExitProgram
        '
        Me.ckbAskBeforeExitProgram.AutoSize = True
        Me.ckbAskBeforeExitProgram.Location = New System.Drawing.Point(6, 112)
        Me.ckbAskBeforeExitProgram.Name = "ckbAskBeforeExitProgram"
        Me.ckbAskBeforeExitProgram.Size = New System.Drawing.Size(85, 17)
        Me.ckbAskBeforeExitProgram.TabIndex = 4
        Me.ckbAskBeforeExitProgram.Text = "Exit Program"
        Me.ckbAskBeforeExitProgram.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeCloseWindow
        '
        Me.ckbAskBeforeCloseWindow.AutoSize = True
        Me.ckbAskBeforeCloseWindow.Location = New System.Drawing.Point(6, 89)
        Me.ckbAskBeforeCloseWindow.Name = "ckbAskBeforeCloseWindow"
        Me.ckbAskBeforeCloseWindow.Size = New System.Drawing.Size(94, 17)
        Me.ckbAskBeforeCloseWindow.TabIndex = 3
        Me.ckbAskBeforeCloseWindow.Text = "Close Window"
        Me.ckbAskBeforeCloseWindow.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeDeleteGraph
        '
        Me.ckbAskBeforeDeleteGraph.AutoSize = True
        Me.ckbAskBeforeDeleteGraph.Location = New System.Drawing.Point(6, 66)
        Me.ckbAskBeforeDeleteGraph.Name = "ckbAskBeforeDeleteGraph"
        Me.ckbAskBeforeDeleteGraph.Size = New System.Drawing.Size(89, 17)
        Me.ckbAskBeforeDeleteGraph.TabIndex = 2
        Me.ckbAskBeforeDeleteGraph.Text = "Delete Graph"
        Me.ckbAskBeforeDeleteGraph.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeDeleteCurve
        '
        Me.ckbAskBeforeDeleteCurve.AutoSize = True
        Me.ckbAskBeforeDeleteCurve.Location = New System.Drawing.Point(6, 43)
        Me.ckbAskBeforeDeleteCurve.Name = "ckbAskBeforeDeleteCurve"
        Me.ckbAskBeforeDeleteCurve.Size = New System.Drawing.Size(88, 17)
        Me.ckbAskBeforeDeleteCurve.TabIndex = 1
        Me.ckbAskBeforeDeleteCurve.Text = "Delete Curve"
        Me.ckbAskBeforeDeleteCurve.UseVisualStyleBackColor = True
        '
        'ckbAskBeforeDeleteSample
        '
        Me.ckbAskBeforeDeleteSample.AutoSize = True
        Me.ckbAskBeforeDeleteSample.Location = New System.Drawing.Point(6, 19)
        Me.ckbAskBeforeDeleteSample.Name = "ckbAskBeforeDeleteSample"
        Me.ckbAskBeforeDeleteSample.Size = New System.Drawing.Size(95, 17)
        Me.ckbAskBeforeDeleteSample.TabIndex = 0
        Me.ckbAskBeforeDeleteSample.Text = "Delete Sample"
        Me.ckbAskBeforeDeleteSample.UseVisualStyleBackColor = True
        '
        'ckbMaxGraphAreaNoLabels
        '
        Me.ckbMaxGraphAreaNoLabels.AutoSize = True
        Me.ckbMaxGraphAreaNoLabels.Location = New System.Drawing.Point(6, 111)
        Me.ckbMaxGraphAreaNoLabels.Name = "ckbMaxGraphAreaNoLabels"
        Me.ckbMaxGraphAreaNoLabels.Size = New System.Drawing.Size(199, 17)
        Me.ckbMaxGraphAreaNoLabels.TabIndex = 4
        Me.ckbMaxGraphAreaNoLabels.Text = "Maximize Graph Area when no Label"
        Me.ckbMaxGraphAreaNoLabels.UseVisualStyleBackColor = True
        '
        'View
        '
        Me.View.Controls.Add(Me.GroupBox31)
        Me.View.Controls.Add(Me.GroupBox20)
        Me.View.Controls.Add(Me.Redraw)
        Me.View.Controls.Add(Me.GroupBox7)
        Me.View.Location = New System.Drawing.Point(4, 40)
        Me.View.Name = "View"
        Me.View.Padding = New System.Windows.Forms.Padding(3)
        Me.View.Size = New System.Drawing.Size(517, 406)
        Me.View.TabIndex = 0
        Me.View.Text = "View"
        Me.View.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.ckbNoSizeChangeExtension)
        Me.GroupBox31.Controls.Add(Me.ckbNoPanExtension)
        Me.GroupBox31.Controls.Add(Me.ckbNoZoomExtension)
        Me.GroupBox31.Location = New System.Drawing.Point(7, 127)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(246, 99)
        Me.GroupBox31.TabIndex = 5
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Suppress Area Extension"
        '
        'ckbNoSizeChangeExtension
        '
        Me.ckbNoSizeChangeExtension.AutoSize = True
        Me.ckbNoSizeChangeExtension.Checked = True
        Me.ckbNoSizeChangeExtension.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbNoSizeChangeExtension.Location = New System.Drawing.Point(8, 63)
        Me.ckbNoSizeChangeExtension.Name = "ckbNoSizeChangeExtension"
        Me.ckbNoSizeChangeExtension.Size = New System.Drawing.Size(124, 17)
        Me.ckbNoSizeChangeExtension.TabIndex = 2
        Me.ckbNoSizeChangeExtension.Text = "When Size Changed"
        Me.ckbNoSizeChangeExtension.UseVisualStyleBackColor = True
        '
        'ckbNoPanExtension
        '
        Me.ckbNoPanExtension.AutoSize = True
        Me.ckbNoPanExtension.Location = New System.Drawing.Point(8, 40)
        Me.ckbNoPanExtension.Name = "ckbNoPanExtension"
        Me.ckbNoPanExtension.Size = New System.Drawing.Size(97, 17)
        Me.ckbNoPanExtension.TabIndex = 1
        Me.ckbNoPanExtension.Text = "When Panning"
        Me.ckbNoPanExtension.UseVisualStyleBackColor = True
        '
        'ckbNoZoomExtension
        '
        Me.ckbNoZoomExtension.AutoSize = True
        Me.ckbNoZoomExtension.Location = New System.Drawing.Point(8, 17)
        Me.ckbNoZoomExtension.Name = "ckbNoZoomExtension"
        Me.ckbNoZoomExtension.Size = New System.Drawing.Size(99, 17)
        Me.ckbNoZoomExtension.TabIndex = 0
        Me.ckbNoZoomExtension.Text = "When Zooming"
        Me.ckbNoZoomExtension.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.nudMinGridDistY)
        Me.GroupBox11.Controls.Add(Me.nudMinGridDistX)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.Label50)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Location = New System.Drawing.Point(260, 194)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(246, 55)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Minimum Major Grid Distance"
        '
        'nudMinGridDistY
        '
        Me.nudMinGridDistY.Location = New System.Drawing.Point(158, 19)
        Me.nudMinGridDistY.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudMinGridDistY.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMinGridDistY.Name = "nudMinGridDistY"
        Me.nudMinGridDistY.Size = New System.Drawing.Size(47, 20)
        Me.nudMinGridDistY.TabIndex = 1
        Me.nudMinGridDistY.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudMinGridDistX
        '
        Me.nudMinGridDistX.Location = New System.Drawing.Point(35, 19)
        Me.nudMinGridDistX.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudMinGridDistX.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMinGridDistX.Name = "nudMinGridDistX"
        Me.nudMinGridDistX.Size = New System.Drawing.Size(47, 20)
        Me.nudMinGridDistX.TabIndex = 0
        Me.nudMinGridDistX.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(211, 21)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Pixel"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(88, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Pixel"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(135, 21)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Y:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(15, 21)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "X:"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.cmbPanFactor)
        Me.GroupBox20.Controls.Add(Me.cmbZoomFactor)
        Me.GroupBox20.Controls.Add(Me.Label2)
        Me.GroupBox20.Controls.Add(Me.Label1)
        Me.GroupBox20.Location = New System.Drawing.Point(260, 179)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(245, 47)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Step Size [%]"
        '
        'cmbPanFactor
        '
        Me.cmbPanFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPanFactor.FormattingEnabled = True
        Me.cmbPanFactor.Items.AddRange(New Object() {"5", "10", "20", "25", "50", "100"})
        Me.cmbPanFactor.Location = New System.Drawing.Point(167, 19)
        Me.cmbPanFactor.Name = "cmbPanFactor"
        Me.cmbPanFactor.Size = New System.Drawing.Size(66, 21)
        Me.cmbPanFactor.TabIndex = 1
        '
        'cmbZoomFactor
        '
        Me.cmbZoomFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZoomFactor.FormattingEnabled = True
        Me.cmbZoomFactor.Items.AddRange(New Object() {"110", "120", "130", "140", "150", "170", "200", "300", "400", "800"})
        Me.cmbZoomFactor.Location = New System.Drawing.Point(46, 19)
        Me.cmbZoomFactor.Name = "cmbZoomFactor"
        Me.cmbZoomFactor.Size = New System.Drawing.Size(66, 21)
        Me.cmbZoomFactor.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(135, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Pan"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zoom"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.nudDigiWordXSteep)
        Me.GroupBox18.Controls.Add(Me.ckbDigiAutoDecreaseWordFont)
        Me.GroupBox18.Controls.Add(Me.Label56)
        Me.GroupBox18.Controls.Add(Me.ckbDigiShowBase)
        Me.GroupBox18.Controls.Add(Me.ckbDigiShowLeadingZeros)
        Me.GroupBox18.Controls.Add(Me.ckbDigiBoldLow)
        Me.GroupBox18.Controls.Add(Me.ckbDigiHoldLastSample)
        Me.GroupBox18.Location = New System.Drawing.Point(260, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(245, 180)
        Me.GroupBox18.TabIndex = 2
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Digital Appearance"
        '
        'nudDigiWordXSteep
        '
        Me.nudDigiWordXSteep.DecimalPlaces = 1
        Me.nudDigiWordXSteep.Location = New System.Drawing.Point(149, 133)
        Me.nudDigiWordXSteep.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudDigiWordXSteep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDigiWordXSteep.Name = "nudDigiWordXSteep"
        Me.nudDigiWordXSteep.Size = New System.Drawing.Size(55, 20)
        Me.nudDigiWordXSteep.TabIndex = 5
        Me.nudDigiWordXSteep.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'ckbDigiAutoDecreaseWordFont
        '
        Me.ckbDigiAutoDecreaseWordFont.AutoSize = True
        Me.ckbDigiAutoDecreaseWordFont.Location = New System.Drawing.Point(6, 65)
        Me.ckbDigiAutoDecreaseWordFont.Name = "ckbDigiAutoDecreaseWordFont"
        Me.ckbDigiAutoDecreaseWordFont.Size = New System.Drawing.Size(150, 17)
        Me.ckbDigiAutoDecreaseWordFont.TabIndex = 4
        Me.ckbDigiAutoDecreaseWordFont.Text = "Auto Decrease Word Font"
        Me.ckbDigiAutoDecreaseWordFont.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 135)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(135, 13)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "Word Transition Steepness"
        '
        'ckbDigiShowBase
        '
        Me.ckbDigiShowBase.AutoSize = True
        Me.ckbDigiShowBase.Location = New System.Drawing.Point(6, 109)
        Me.ckbDigiShowBase.Name = "ckbDigiShowBase"
        Me.ckbDigiShowBase.Size = New System.Drawing.Size(90, 17)
        Me.ckbDigiShowBase.TabIndex = 3
        Me.ckbDigiShowBase.Text = "Number Base"
        Me.ckbDigiShowBase.UseVisualStyleBackColor = True
        '
        'ckbDigiShowLeadingZeros
        '
        Me.ckbDigiShowLeadingZeros.AutoSize = True
        Me.ckbDigiShowLeadingZeros.Location = New System.Drawing.Point(6, 42)
        Me.ckbDigiShowLeadingZeros.Name = "ckbDigiShowLeadingZeros"
        Me.ckbDigiShowLeadingZeros.Size = New System.Drawing.Size(94, 17)
        Me.ckbDigiShowLeadingZeros.TabIndex = 2
        Me.ckbDigiShowLeadingZeros.Text = "Leading Zeros"
        Me.ckbDigiShowLeadingZeros.UseVisualStyleBackColor = True
        '
        'ckbDigiBoldLow
        '
        Me.ckbDigiBoldLow.AutoSize = True
        Me.ckbDigiBoldLow.Location = New System.Drawing.Point(6, 86)
        Me.ckbDigiBoldLow.Name = "ckbDigiBoldLow"
        Me.ckbDigiBoldLow.Size = New System.Drawing.Size(93, 17)
        Me.ckbDigiBoldLow.TabIndex = 1
        Me.ckbDigiBoldLow.Text = "Bold Low Line"
        Me.ckbDigiBoldLow.UseVisualStyleBackColor = True
        '
        'ckbDigiHoldLastSample
        '
        Me.ckbDigiHoldLastSample.AutoSize = True
        Me.ckbDigiHoldLastSample.Location = New System.Drawing.Point(6, 19)
        Me.ckbDigiHoldLastSample.Name = "ckbDigiHoldLastSample"
        Me.ckbDigiHoldLastSample.Size = New System.Drawing.Size(105, 17)
        Me.ckbDigiHoldLastSample.TabIndex = 0
        Me.ckbDigiHoldLastSample.Text = "Hold last Sample"
        Me.ckbDigiHoldLastSample.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckbAutoAxisScalingAbsolute)
        Me.GroupBox3.Controls.Add(Me.cmbAutoDecimalPlaces)
        Me.GroupBox3.Controls.Add(Me.cmbUnitWrapper)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.ckbMaxGraphAreaNoLabels)
        Me.GroupBox3.Controls.Add(Me.ckbSynchXmargins)
        Me.GroupBox3.Controls.Add(Me.ckbFastCurveDraw)
        Me.GroupBox3.Controls.Add(Me.ckbSmoothCurves)
        Me.GroupBox3.Controls.Add(Me.ckbClearType)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(246, 243)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General Appearance"
        '
        'cmbAutoDecimalPlaces
        '
        Me.cmbAutoDecimalPlaces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoDecimalPlaces.FormattingEnabled = True
        Me.cmbAutoDecimalPlaces.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cmbAutoDecimalPlaces.Location = New System.Drawing.Point(127, 212)
        Me.cmbAutoDecimalPlaces.Name = "cmbAutoDecimalPlaces"
        Me.cmbAutoDecimalPlaces.Size = New System.Drawing.Size(95, 21)
        Me.cmbAutoDecimalPlaces.TabIndex = 7
        '
        'cmbUnitWrapper
        '
        Me.cmbUnitWrapper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitWrapper.FormattingEnabled = True
        Me.cmbUnitWrapper.Items.AddRange(New Object() {"None", "()", "[]", "{}"})
        Me.cmbUnitWrapper.Location = New System.Drawing.Point(127, 185)
        Me.cmbUnitWrapper.Name = "cmbUnitWrapper"
        Me.cmbUnitWrapper.Size = New System.Drawing.Size(95, 21)
        Me.cmbUnitWrapper.TabIndex = 6
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(13, 215)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(108, 13)
        Me.Label55.TabIndex = 5
        Me.Label55.Text = "Auto Decimal Places "
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 188)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(115, 13)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "Unit Wrapper in Labels"
        '
        'ckbSynchXmargins
        '
        Me.ckbSynchXmargins.AutoSize = True
        Me.ckbSynchXmargins.Checked = True
        Me.ckbSynchXmargins.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSynchXmargins.Location = New System.Drawing.Point(6, 88)
        Me.ckbSynchXmargins.Name = "ckbSynchXmargins"
        Me.ckbSynchXmargins.Size = New System.Drawing.Size(186, 17)
        Me.ckbSynchXmargins.TabIndex = 3
        Me.ckbSynchXmargins.Text = "Synchronize X Margin with Range"
        Me.ckbSynchXmargins.UseVisualStyleBackColor = True
        '
        'ckbFastCurveDraw
        '
        Me.ckbFastCurveDraw.AutoSize = True
        Me.ckbFastCurveDraw.Checked = True
        Me.ckbFastCurveDraw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbFastCurveDraw.Location = New System.Drawing.Point(6, 19)
        Me.ckbFastCurveDraw.Name = "ckbFastCurveDraw"
        Me.ckbFastCurveDraw.Size = New System.Drawing.Size(175, 17)
        Me.ckbFastCurveDraw.TabIndex = 0
        Me.ckbFastCurveDraw.Text = "Fast Curve Draw by Decimation"
        Me.ckbFastCurveDraw.UseVisualStyleBackColor = True
        '
        'ckbSmoothCurves
        '
        Me.ckbSmoothCurves.AutoSize = True
        Me.ckbSmoothCurves.Checked = True
        Me.ckbSmoothCurves.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSmoothCurves.Location = New System.Drawing.Point(6, 42)
        Me.ckbSmoothCurves.Name = "ckbSmoothCurves"
        Me.ckbSmoothCurves.Size = New System.Drawing.Size(168, 17)
        Me.ckbSmoothCurves.TabIndex = 1
        Me.ckbSmoothCurves.Text = "Smooth Curves by Antialiasing"
        Me.ckbSmoothCurves.UseVisualStyleBackColor = True
        '
        'ckbClearType
        '
        Me.ckbClearType.AutoSize = True
        Me.ckbClearType.Checked = True
        Me.ckbClearType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbClearType.Location = New System.Drawing.Point(6, 65)
        Me.ckbClearType.Name = "ckbClearType"
        Me.ckbClearType.Size = New System.Drawing.Size(101, 17)
        Me.ckbClearType.TabIndex = 2
        Me.ckbClearType.Text = "Clear Type Text"
        Me.ckbClearType.UseVisualStyleBackColor = True
        '
        'Redraw
        '
        Me.Redraw.Controls.Add(Me.ckbRedrawPropertiesChanged)
        Me.Redraw.Controls.Add(Me.ckbRedrawWhileResize)
        Me.Redraw.Controls.Add(Me.ckbRedrawPropertiesClosed)
        Me.Redraw.Controls.Add(Me.ckbRedrawSizeChange)
        Me.Redraw.Location = New System.Drawing.Point(7, 6)
        Me.Redraw.Name = "Redraw"
        Me.Redraw.Size = New System.Drawing.Size(246, 115)
        Me.Redraw.TabIndex = 1
        Me.Redraw.TabStop = False
        Me.Redraw.Text = "Redraw Graph"
        '
        'ckbRedrawPropertiesChanged
        '
        Me.ckbRedrawPropertiesChanged.AutoSize = True
        Me.ckbRedrawPropertiesChanged.Checked = True
        Me.ckbRedrawPropertiesChanged.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbRedrawPropertiesChanged.Location = New System.Drawing.Point(8, 65)
        Me.ckbRedrawPropertiesChanged.Name = "ckbRedrawPropertiesChanged"
        Me.ckbRedrawPropertiesChanged.Size = New System.Drawing.Size(144, 17)
        Me.ckbRedrawPropertiesChanged.TabIndex = 2
        Me.ckbRedrawPropertiesChanged.Text = "After Properties Changed"
        Me.ckbRedrawPropertiesChanged.UseVisualStyleBackColor = True
        '
        'ckbRedrawWhileResize
        '
        Me.ckbRedrawWhileResize.AutoSize = True
        Me.ckbRedrawWhileResize.Location = New System.Drawing.Point(8, 19)
        Me.ckbRedrawWhileResize.Name = "ckbRedrawWhileResize"
        Me.ckbRedrawWhileResize.Size = New System.Drawing.Size(96, 17)
        Me.ckbRedrawWhileResize.TabIndex = 0
        Me.ckbRedrawWhileResize.Text = "While Resizing"
        Me.ckbRedrawWhileResize.UseVisualStyleBackColor = True
        '
        'ckbRedrawPropertiesClosed
        '
        Me.ckbRedrawPropertiesClosed.AutoSize = True
        Me.ckbRedrawPropertiesClosed.Location = New System.Drawing.Point(8, 88)
        Me.ckbRedrawPropertiesClosed.Name = "ckbRedrawPropertiesClosed"
        Me.ckbRedrawPropertiesClosed.Size = New System.Drawing.Size(133, 17)
        Me.ckbRedrawPropertiesClosed.TabIndex = 3
        Me.ckbRedrawPropertiesClosed.Text = "After Properties Closed"
        Me.ckbRedrawPropertiesClosed.UseVisualStyleBackColor = True
        '
        'ckbRedrawSizeChange
        '
        Me.ckbRedrawSizeChange.AutoSize = True
        Me.ckbRedrawSizeChange.Checked = True
        Me.ckbRedrawSizeChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbRedrawSizeChange.Location = New System.Drawing.Point(8, 42)
        Me.ckbRedrawSizeChange.Name = "ckbRedrawSizeChange"
        Me.ckbRedrawSizeChange.Size = New System.Drawing.Size(117, 17)
        Me.ckbRedrawSizeChange.TabIndex = 1
        Me.ckbRedrawSizeChange.Text = "After Size Changed"
        Me.ckbRedrawSizeChange.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ckbAutoScaleAutoReloadCurves)
        Me.GroupBox7.Controls.Add(Me.ckbAutoScaleReloadSingleCurve)
        Me.GroupBox7.Controls.Add(Me.ckbAutoScaleReloadAllCurves)
        Me.GroupBox7.Controls.Add(Me.ckbAutoCurveEditing)
        Me.GroupBox7.Controls.Add(Me.ckbAutoSubsequentCurves)
        Me.GroupBox7.Controls.Add(Me.ckbAutoFirstCurve)
        Me.GroupBox7.Location = New System.Drawing.Point(259, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(246, 167)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Autoscale Graph"
        '
        'ckbAutoScaleAutoReloadCurves
        '
        Me.ckbAutoScaleAutoReloadCurves.AutoSize = True
        Me.ckbAutoScaleAutoReloadCurves.Location = New System.Drawing.Point(8, 135)
        Me.ckbAutoScaleAutoReloadCurves.Name = "ckbAutoScaleAutoReloadCurves"
        Me.ckbAutoScaleAutoReloadCurves.Size = New System.Drawing.Size(183, 17)
        Me.ckbAutoScaleAutoReloadCurves.TabIndex = 5
        Me.ckbAutoScaleAutoReloadCurves.Text = "After Automatic Reload of Curves"
        Me.ckbAutoScaleAutoReloadCurves.UseVisualStyleBackColor = True
        '
        'ckbAutoScaleReloadSingleCurve
        '
        Me.ckbAutoScaleReloadSingleCurve.AutoSize = True
        Me.ckbAutoScaleReloadSingleCurve.Location = New System.Drawing.Point(8, 89)
        Me.ckbAutoScaleReloadSingleCurve.Name = "ckbAutoScaleReloadSingleCurve"
        Me.ckbAutoScaleReloadSingleCurve.Size = New System.Drawing.Size(198, 17)
        Me.ckbAutoScaleReloadSingleCurve.TabIndex = 3
        Me.ckbAutoScaleReloadSingleCurve.Text = "After Manual Reload of Single Curve"
        Me.ckbAutoScaleReloadSingleCurve.UseVisualStyleBackColor = True
        '
        'ckbAutoScaleReloadAllCurves
        '
        Me.ckbAutoScaleReloadAllCurves.AutoSize = True
        Me.ckbAutoScaleReloadAllCurves.Location = New System.Drawing.Point(8, 112)
        Me.ckbAutoScaleReloadAllCurves.Name = "ckbAutoScaleReloadAllCurves"
        Me.ckbAutoScaleReloadAllCurves.Size = New System.Drawing.Size(185, 17)
        Me.ckbAutoScaleReloadAllCurves.TabIndex = 4
        Me.ckbAutoScaleReloadAllCurves.Text = "After Manual Reload of All Curves"
        Me.ckbAutoScaleReloadAllCurves.UseVisualStyleBackColor = True
        '
        'ckbAutoCurveEditing
        '
        Me.ckbAutoCurveEditing.AutoSize = True
        Me.ckbAutoCurveEditing.Location = New System.Drawing.Point(8, 65)
        Me.ckbAutoCurveEditing.Name = "ckbAutoCurveEditing"
        Me.ckbAutoCurveEditing.Size = New System.Drawing.Size(114, 17)
        Me.ckbAutoCurveEditing.TabIndex = 2
        Me.ckbAutoCurveEditing.Text = "After Curve Editing"
        Me.ckbAutoCurveEditing.UseVisualStyleBackColor = True
        '
        'ckbAutoSubsequentCurves
        '
        Me.ckbAutoSubsequentCurves.AutoSize = True
        Me.ckbAutoSubsequentCurves.Location = New System.Drawing.Point(8, 42)
        Me.ckbAutoSubsequentCurves.Name = "ckbAutoSubsequentCurves"
        Me.ckbAutoSubsequentCurves.Size = New System.Drawing.Size(178, 17)
        Me.ckbAutoSubsequentCurves.TabIndex = 1
        Me.ckbAutoSubsequentCurves.Text = "After Subsequent Curves Added"
        Me.ckbAutoSubsequentCurves.UseVisualStyleBackColor = True
        '
        'ckbAutoFirstCurve
        '
        Me.ckbAutoFirstCurve.AutoSize = True
        Me.ckbAutoFirstCurve.Checked = True
        Me.ckbAutoFirstCurve.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbAutoFirstCurve.Location = New System.Drawing.Point(8, 19)
        Me.ckbAutoFirstCurve.Name = "ckbAutoFirstCurve"
        Me.ckbAutoFirstCurve.Size = New System.Drawing.Size(179, 17)
        Me.ckbAutoFirstCurve.TabIndex = 0
        Me.ckbAutoFirstCurve.Text = "After First Curve Added to Graph"
        Me.ckbAutoFirstCurve.UseVisualStyleBackColor = True
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.General)
        Me.tabControl.Controls.Add(Me.FileIO)
        Me.tabControl.Controls.Add(Me.Appearance)
        Me.tabControl.Controls.Add(Me.View)
        Me.tabControl.Controls.Add(Me.ToolBarButtons)
        Me.tabControl.Controls.Add(Me.GraphDefaults)
        Me.tabControl.Controls.Add(Me.GraphAdvanced)
        Me.tabControl.Controls.Add(Me.CurveDefaults)
        Me.tabControl.Controls.Add(Me.CurveColors)
        Me.tabControl.Controls.Add(Me.NoteDefaults)
        Me.tabControl.Controls.Add(Me.CursorDefaults)
        Me.tabControl.Location = New System.Drawing.Point(0, 0)
        Me.tabControl.Multiline = True
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(525, 450)
        Me.tabControl.TabIndex = 0
        '
        'ToolBarButtons
        '
        Me.ToolBarButtons.Controls.Add(Me.Label57)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox27)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox26)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox25)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox24)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox21)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox23)
        Me.ToolBarButtons.Controls.Add(Me.GroupBox22)
        Me.ToolBarButtons.Location = New System.Drawing.Point(4, 22)
        Me.ToolBarButtons.Name = "ToolBarButtons"
        Me.ToolBarButtons.Padding = New System.Windows.Forms.Padding(3)
        Me.ToolBarButtons.Size = New System.Drawing.Size(517, 424)
        Me.ToolBarButtons.TabIndex = 7
        Me.ToolBarButtons.Text = "Toolbar Buttons"
        Me.ToolBarButtons.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.ckbButLineWidth)
        Me.GroupBox27.Controls.Add(Me.ckbButMarkSize)
        Me.GroupBox27.Controls.Add(Me.ckbButMarkType)
        Me.GroupBox27.Controls.Add(Me.ckbButConnectStyle)
        Me.GroupBox27.Location = New System.Drawing.Point(347, 128)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(164, 135)
        Me.GroupBox27.TabIndex = 6
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Curve Properties"
        '
        'ckbButLineWidth
        '
        Me.ckbButLineWidth.AutoSize = True
        Me.ckbButLineWidth.Checked = True
        Me.ckbButLineWidth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButLineWidth.Location = New System.Drawing.Point(6, 19)
        Me.ckbButLineWidth.Name = "ckbButLineWidth"
        Me.ckbButLineWidth.Size = New System.Drawing.Size(77, 17)
        Me.ckbButLineWidth.TabIndex = 0
        Me.ckbButLineWidth.Text = "Line Width"
        Me.ckbButLineWidth.UseVisualStyleBackColor = True
        '
        'ckbButMarkSize
        '
        Me.ckbButMarkSize.AutoSize = True
        Me.ckbButMarkSize.Checked = True
        Me.ckbButMarkSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButMarkSize.Location = New System.Drawing.Point(6, 65)
        Me.ckbButMarkSize.Name = "ckbButMarkSize"
        Me.ckbButMarkSize.Size = New System.Drawing.Size(82, 17)
        Me.ckbButMarkSize.TabIndex = 2
        Me.ckbButMarkSize.Text = "Marker Size"
        Me.ckbButMarkSize.UseVisualStyleBackColor = True
        '
        'ckbButMarkType
        '
        Me.ckbButMarkType.AutoSize = True
        Me.ckbButMarkType.Checked = True
        Me.ckbButMarkType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButMarkType.Location = New System.Drawing.Point(6, 89)
        Me.ckbButMarkType.Name = "ckbButMarkType"
        Me.ckbButMarkType.Size = New System.Drawing.Size(86, 17)
        Me.ckbButMarkType.TabIndex = 3
        Me.ckbButMarkType.Text = "Marker Type"
        Me.ckbButMarkType.UseVisualStyleBackColor = True
        '
        'ckbButConnectStyle
        '
        Me.ckbButConnectStyle.AutoSize = True
        Me.ckbButConnectStyle.Checked = True
        Me.ckbButConnectStyle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButConnectStyle.Location = New System.Drawing.Point(6, 42)
        Me.ckbButConnectStyle.Name = "ckbButConnectStyle"
        Me.ckbButConnectStyle.Size = New System.Drawing.Size(92, 17)
        Me.ckbButConnectStyle.TabIndex = 1
        Me.ckbButConnectStyle.Text = "Connect Style"
        Me.ckbButConnectStyle.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.ckbButLegendPos)
        Me.GroupBox26.Controls.Add(Me.ckbButGrid)
        Me.GroupBox26.Controls.Add(Me.ckbButLegendCol)
        Me.GroupBox26.Controls.Add(Me.ckbButFontSize)
        Me.GroupBox26.Location = New System.Drawing.Point(347, 6)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(164, 116)
        Me.GroupBox26.TabIndex = 5
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Graph Properties"
        '
        'ckbButLegendPos
        '
        Me.ckbButLegendPos.AutoSize = True
        Me.ckbButLegendPos.Checked = True
        Me.ckbButLegendPos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButLegendPos.Location = New System.Drawing.Point(6, 21)
        Me.ckbButLegendPos.Name = "ckbButLegendPos"
        Me.ckbButLegendPos.Size = New System.Drawing.Size(102, 17)
        Me.ckbButLegendPos.TabIndex = 0
        Me.ckbButLegendPos.Text = "Legend Position"
        Me.ckbButLegendPos.UseVisualStyleBackColor = True
        '
        'ckbButGrid
        '
        Me.ckbButGrid.AutoSize = True
        Me.ckbButGrid.Checked = True
        Me.ckbButGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButGrid.Location = New System.Drawing.Point(6, 91)
        Me.ckbButGrid.Name = "ckbButGrid"
        Me.ckbButGrid.Size = New System.Drawing.Size(116, 17)
        Me.ckbButGrid.TabIndex = 3
        Me.ckbButGrid.Text = "Graph Appearance"
        Me.ckbButGrid.UseVisualStyleBackColor = True
        '
        'ckbButLegendCol
        '
        Me.ckbButLegendCol.AutoSize = True
        Me.ckbButLegendCol.Checked = True
        Me.ckbButLegendCol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButLegendCol.Location = New System.Drawing.Point(6, 44)
        Me.ckbButLegendCol.Name = "ckbButLegendCol"
        Me.ckbButLegendCol.Size = New System.Drawing.Size(131, 17)
        Me.ckbButLegendCol.TabIndex = 1
        Me.ckbButLegendCol.Text = "Max. Legend Columns"
        Me.ckbButLegendCol.UseVisualStyleBackColor = True
        '
        'ckbButFontSize
        '
        Me.ckbButFontSize.AutoSize = True
        Me.ckbButFontSize.Checked = True
        Me.ckbButFontSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButFontSize.Location = New System.Drawing.Point(6, 67)
        Me.ckbButFontSize.Name = "ckbButFontSize"
        Me.ckbButFontSize.Size = New System.Drawing.Size(70, 17)
        Me.ckbButFontSize.TabIndex = 2
        Me.ckbButFontSize.Text = "Font Size"
        Me.ckbButFontSize.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.ckbButCopy)
        Me.GroupBox25.Controls.Add(Me.ckbButPrint)
        Me.GroupBox25.Controls.Add(Me.ckbButSaveBitmap)
        Me.GroupBox25.Location = New System.Drawing.Point(177, 170)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(164, 93)
        Me.GroupBox25.TabIndex = 4
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Bitmap"
        '
        'ckbButCopy
        '
        Me.ckbButCopy.AutoSize = True
        Me.ckbButCopy.Checked = True
        Me.ckbButCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButCopy.Location = New System.Drawing.Point(6, 19)
        Me.ckbButCopy.Name = "ckbButCopy"
        Me.ckbButCopy.Size = New System.Drawing.Size(109, 17)
        Me.ckbButCopy.TabIndex = 0
        Me.ckbButCopy.Text = "Copy to Clipboard"
        Me.ckbButCopy.UseVisualStyleBackColor = True
        '
        'ckbButPrint
        '
        Me.ckbButPrint.AutoSize = True
        Me.ckbButPrint.Checked = True
        Me.ckbButPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButPrint.Location = New System.Drawing.Point(6, 67)
        Me.ckbButPrint.Name = "ckbButPrint"
        Me.ckbButPrint.Size = New System.Drawing.Size(82, 17)
        Me.ckbButPrint.TabIndex = 2
        Me.ckbButPrint.Text = "Print Bitmap"
        Me.ckbButPrint.UseVisualStyleBackColor = True
        '
        'ckbButSaveBitmap
        '
        Me.ckbButSaveBitmap.AutoSize = True
        Me.ckbButSaveBitmap.Checked = True
        Me.ckbButSaveBitmap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButSaveBitmap.Location = New System.Drawing.Point(6, 43)
        Me.ckbButSaveBitmap.Name = "ckbButSaveBitmap"
        Me.ckbButSaveBitmap.Size = New System.Drawing.Size(86, 17)
        Me.ckbButSaveBitmap.TabIndex = 1
        Me.ckbButSaveBitmap.Text = "Save Bitmap"
        Me.ckbButSaveBitmap.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.ckbButAutoscale)
        Me.GroupBox24.Controls.Add(Me.ckbButZoomOut)
        Me.GroupBox24.Controls.Add(Me.ckbButZoomIn)
        Me.GroupBox24.Controls.Add(Me.ckbButPrevious)
        Me.GroupBox24.Controls.Add(Me.ckbButNext)
        Me.GroupBox24.Controls.Add(Me.ckbButRedraw)
        Me.GroupBox24.Location = New System.Drawing.Point(176, 6)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(164, 159)
        Me.GroupBox24.TabIndex = 3
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "View"
        '
        'ckbButAutoscale
        '
        Me.ckbButAutoscale.AutoSize = True
        Me.ckbButAutoscale.Checked = True
        Me.ckbButAutoscale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButAutoscale.Location = New System.Drawing.Point(6, 19)
        Me.ckbButAutoscale.Name = "ckbButAutoscale"
        Me.ckbButAutoscale.Size = New System.Drawing.Size(73, 17)
        Me.ckbButAutoscale.TabIndex = 0
        Me.ckbButAutoscale.Text = "Autoscale"
        Me.ckbButAutoscale.UseVisualStyleBackColor = True
        '
        'ckbButZoomOut
        '
        Me.ckbButZoomOut.AutoSize = True
        Me.ckbButZoomOut.Checked = True
        Me.ckbButZoomOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButZoomOut.Location = New System.Drawing.Point(7, 42)
        Me.ckbButZoomOut.Name = "ckbButZoomOut"
        Me.ckbButZoomOut.Size = New System.Drawing.Size(73, 17)
        Me.ckbButZoomOut.TabIndex = 1
        Me.ckbButZoomOut.Text = "Zoom Out"
        Me.ckbButZoomOut.UseVisualStyleBackColor = True
        '
        'ckbButZoomIn
        '
        Me.ckbButZoomIn.AutoSize = True
        Me.ckbButZoomIn.Checked = True
        Me.ckbButZoomIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButZoomIn.Location = New System.Drawing.Point(7, 65)
        Me.ckbButZoomIn.Name = "ckbButZoomIn"
        Me.ckbButZoomIn.Size = New System.Drawing.Size(65, 17)
        Me.ckbButZoomIn.TabIndex = 2
        Me.ckbButZoomIn.Text = "Zoom In"
        Me.ckbButZoomIn.UseVisualStyleBackColor = True
        '
        'ckbButPrevious
        '
        Me.ckbButPrevious.AutoSize = True
        Me.ckbButPrevious.Checked = True
        Me.ckbButPrevious.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButPrevious.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ckbButPrevious.Location = New System.Drawing.Point(7, 88)
        Me.ckbButPrevious.Name = "ckbButPrevious"
        Me.ckbButPrevious.Size = New System.Drawing.Size(92, 17)
        Me.ckbButPrevious.TabIndex = 3
        Me.ckbButPrevious.Text = "Previous Area"
        Me.ckbButPrevious.UseVisualStyleBackColor = True
        '
        'ckbButNext
        '
        Me.ckbButNext.AutoSize = True
        Me.ckbButNext.Checked = True
        Me.ckbButNext.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButNext.Location = New System.Drawing.Point(7, 111)
        Me.ckbButNext.Name = "ckbButNext"
        Me.ckbButNext.Size = New System.Drawing.Size(73, 17)
        Me.ckbButNext.TabIndex = 4
        Me.ckbButNext.Text = "Next Area"
        Me.ckbButNext.UseVisualStyleBackColor = True
        '
        'ckbButRedraw
        '
        Me.ckbButRedraw.AutoSize = True
        Me.ckbButRedraw.Checked = True
        Me.ckbButRedraw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButRedraw.Location = New System.Drawing.Point(7, 136)
        Me.ckbButRedraw.Name = "ckbButRedraw"
        Me.ckbButRedraw.Size = New System.Drawing.Size(63, 17)
        Me.ckbButRedraw.TabIndex = 5
        Me.ckbButRedraw.Text = "Redraw"
        Me.ckbButRedraw.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.ckbButShowNotes)
        Me.GroupBox21.Controls.Add(Me.ckbButShowCurves)
        Me.GroupBox21.Controls.Add(Me.ckbButAddGraph)
        Me.GroupBox21.Controls.Add(Me.ckbButDeleteGraph)
        Me.GroupBox21.Controls.Add(Me.ckbButGraphLeft)
        Me.GroupBox21.Controls.Add(Me.ckbButGraphRight)
        Me.GroupBox21.Controls.Add(Me.ckbButLoadCurve)
        Me.GroupBox21.Controls.Add(Me.ckbButCurveCursors)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 170)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(164, 218)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Graph"
        '
        'ckbButShowNotes
        '
        Me.ckbButShowNotes.AutoSize = True
        Me.ckbButShowNotes.Checked = True
        Me.ckbButShowNotes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButShowNotes.Location = New System.Drawing.Point(10, 160)
        Me.ckbButShowNotes.Name = "ckbButShowNotes"
        Me.ckbButShowNotes.Size = New System.Drawing.Size(84, 17)
        Me.ckbButShowNotes.TabIndex = 6
        Me.ckbButShowNotes.Text = "Show Notes"
        Me.ckbButShowNotes.UseVisualStyleBackColor = True
        '
        'ckbButShowCurves
        '
        Me.ckbButShowCurves.AutoSize = True
        Me.ckbButShowCurves.Checked = True
        Me.ckbButShowCurves.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButShowCurves.Location = New System.Drawing.Point(10, 137)
        Me.ckbButShowCurves.Name = "ckbButShowCurves"
        Me.ckbButShowCurves.Size = New System.Drawing.Size(89, 17)
        Me.ckbButShowCurves.TabIndex = 5
        Me.ckbButShowCurves.Text = "Show Curves"
        Me.ckbButShowCurves.UseVisualStyleBackColor = True
        '
        'ckbButAddGraph
        '
        Me.ckbButAddGraph.AutoSize = True
        Me.ckbButAddGraph.Checked = True
        Me.ckbButAddGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButAddGraph.Location = New System.Drawing.Point(10, 19)
        Me.ckbButAddGraph.Name = "ckbButAddGraph"
        Me.ckbButAddGraph.Size = New System.Drawing.Size(77, 17)
        Me.ckbButAddGraph.TabIndex = 0
        Me.ckbButAddGraph.Text = "Add Graph"
        Me.ckbButAddGraph.UseVisualStyleBackColor = True
        '
        'ckbButDeleteGraph
        '
        Me.ckbButDeleteGraph.AutoSize = True
        Me.ckbButDeleteGraph.Checked = True
        Me.ckbButDeleteGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButDeleteGraph.Location = New System.Drawing.Point(10, 43)
        Me.ckbButDeleteGraph.Name = "ckbButDeleteGraph"
        Me.ckbButDeleteGraph.Size = New System.Drawing.Size(89, 17)
        Me.ckbButDeleteGraph.TabIndex = 1
        Me.ckbButDeleteGraph.Text = "Delete Graph"
        Me.ckbButDeleteGraph.UseVisualStyleBackColor = True
        '
        'ckbButGraphLeft
        '
        Me.ckbButGraphLeft.AutoSize = True
        Me.ckbButGraphLeft.Checked = True
        Me.ckbButGraphLeft.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButGraphLeft.Location = New System.Drawing.Point(10, 67)
        Me.ckbButGraphLeft.Name = "ckbButGraphLeft"
        Me.ckbButGraphLeft.Size = New System.Drawing.Size(106, 17)
        Me.ckbButGraphLeft.TabIndex = 2
        Me.ckbButGraphLeft.Text = "Move Graph Left"
        Me.ckbButGraphLeft.UseVisualStyleBackColor = True
        '
        'ckbButGraphRight
        '
        Me.ckbButGraphRight.AutoSize = True
        Me.ckbButGraphRight.Checked = True
        Me.ckbButGraphRight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButGraphRight.Location = New System.Drawing.Point(10, 91)
        Me.ckbButGraphRight.Name = "ckbButGraphRight"
        Me.ckbButGraphRight.Size = New System.Drawing.Size(113, 17)
        Me.ckbButGraphRight.TabIndex = 3
        Me.ckbButGraphRight.Text = "Move Graph Right"
        Me.ckbButGraphRight.UseVisualStyleBackColor = True
        '
        'ckbButLoadCurve
        '
        Me.ckbButLoadCurve.AutoSize = True
        Me.ckbButLoadCurve.Checked = True
        Me.ckbButLoadCurve.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButLoadCurve.Location = New System.Drawing.Point(10, 114)
        Me.ckbButLoadCurve.Name = "ckbButLoadCurve"
        Me.ckbButLoadCurve.Size = New System.Drawing.Size(81, 17)
        Me.ckbButLoadCurve.TabIndex = 4
        Me.ckbButLoadCurve.Text = "Load Curve"
        Me.ckbButLoadCurve.UseVisualStyleBackColor = True
        '
        'ckbButCurveCursors
        '
        Me.ckbButCurveCursors.AutoSize = True
        Me.ckbButCurveCursors.Checked = True
        Me.ckbButCurveCursors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButCurveCursors.Location = New System.Drawing.Point(10, 183)
        Me.ckbButCurveCursors.Name = "ckbButCurveCursors"
        Me.ckbButCurveCursors.Size = New System.Drawing.Size(97, 17)
        Me.ckbButCurveCursors.TabIndex = 7
        Me.ckbButCurveCursors.Text = "Toggle Cursors"
        Me.ckbButCurveCursors.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.ckbButNewWindow)
        Me.GroupBox23.Controls.Add(Me.ckbButCloseWindow)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(164, 83)
        Me.GroupBox23.TabIndex = 1
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Window"
        '
        'ckbButNewWindow
        '
        Me.ckbButNewWindow.AutoSize = True
        Me.ckbButNewWindow.Checked = True
        Me.ckbButNewWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButNewWindow.Location = New System.Drawing.Point(13, 19)
        Me.ckbButNewWindow.Name = "ckbButNewWindow"
        Me.ckbButNewWindow.Size = New System.Drawing.Size(90, 17)
        Me.ckbButNewWindow.TabIndex = 0
        Me.ckbButNewWindow.Text = "New Window"
        Me.ckbButNewWindow.UseVisualStyleBackColor = True
        '
        'ckbButCloseWindow
        '
        Me.ckbButCloseWindow.AutoSize = True
        Me.ckbButCloseWindow.Checked = True
        Me.ckbButCloseWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButCloseWindow.Location = New System.Drawing.Point(13, 43)
        Me.ckbButCloseWindow.Name = "ckbButCloseWindow"
        Me.ckbButCloseWindow.Size = New System.Drawing.Size(94, 17)
        Me.ckbButCloseWindow.TabIndex = 1
        Me.ckbButCloseWindow.Text = "Close Window"
        Me.ckbButCloseWindow.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.ckbButLoadScript)
        Me.GroupBox22.Controls.Add(Me.ckbButSaveScript)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(164, 70)
        Me.GroupBox22.TabIndex = 0
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Session"
        '
        'ckbButLoadScript
        '
        Me.ckbButLoadScript.AutoSize = True
        Me.ckbButLoadScript.Checked = True
        Me.ckbButLoadScript.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButLoadScript.Location = New System.Drawing.Point(11, 19)
        Me.ckbButLoadScript.Name = "ckbButLoadScript"
        Me.ckbButLoadScript.Size = New System.Drawing.Size(92, 17)
        Me.ckbButLoadScript.TabIndex = 0
        Me.ckbButLoadScript.Text = "Open Session"
        Me.ckbButLoadScript.UseVisualStyleBackColor = True
        '
        'ckbButSaveScript
        '
        Me.ckbButSaveScript.AutoSize = True
        Me.ckbButSaveScript.Checked = True
        Me.ckbButSaveScript.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbButSaveScript.Location = New System.Drawing.Point(11, 42)
        Me.ckbButSaveScript.Name = "ckbButSaveScript"
        Me.ckbButSaveScript.Size = New System.Drawing.Size(91, 17)
        Me.ckbButSaveScript.TabIndex = 1
        Me.ckbButSaveScript.Text = "Save Session"
        Me.ckbButSaveScript.UseVisualStyleBackColor = True
        '
        'GraphDefaults
        '
        Me.GraphDefaults.Controls.Add(Me.GroupBox38)
        Me.GraphDefaults.Controls.Add(Me.GroupBox37)
        Me.GraphDefaults.Controls.Add(Me.GroupBox29)
        Me.GraphDefaults.Controls.Add(Me.GroupBox9)
        Me.GraphDefaults.Controls.Add(Me.GroupBox10)
        Me.GraphDefaults.Location = New System.Drawing.Point(4, 22)
        Me.GraphDefaults.Name = "GraphDefaults"
        Me.GraphDefaults.Padding = New System.Windows.Forms.Padding(3)
        Me.GraphDefaults.Size = New System.Drawing.Size(517, 424)
        Me.GraphDefaults.TabIndex = 8
        Me.GraphDefaults.Text = "Graph Defaults"
        Me.GraphDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label48)
        Me.GroupBox38.Controls.Add(Me.cmbMinorGridWidth)
        Me.GroupBox38.Controls.Add(Me.ckbMinorVgrid)
        Me.GroupBox38.Controls.Add(Me.ckbMinorHgrid)
        Me.GroupBox38.Location = New System.Drawing.Point(267, 263)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(244, 72)
        Me.GroupBox38.TabIndex = 4
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Minor Grid"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(40, 43)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(58, 13)
        Me.Label48.TabIndex = 19
        Me.Label48.Text = "Line Width"
        '
        'cmbMinorGridWidth
        '
        Me.cmbMinorGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinorGridWidth.FormattingEnabled = True
        Me.cmbMinorGridWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbMinorGridWidth.Location = New System.Drawing.Point(107, 40)
        Me.cmbMinorGridWidth.Name = "cmbMinorGridWidth"
        Me.cmbMinorGridWidth.Size = New System.Drawing.Size(61, 21)
        Me.cmbMinorGridWidth.TabIndex = 2
        '
        'ckbMinorVgrid
        '
        Me.ckbMinorVgrid.AutoSize = True
        Me.ckbMinorVgrid.Checked = True
        Me.ckbMinorVgrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMinorVgrid.Location = New System.Drawing.Point(107, 17)
        Me.ckbMinorVgrid.Name = "ckbMinorVgrid"
        Me.ckbMinorVgrid.Size = New System.Drawing.Size(61, 17)
        Me.ckbMinorVgrid.TabIndex = 1
        Me.ckbMinorVgrid.Text = "Vertical"
        Me.ckbMinorVgrid.UseVisualStyleBackColor = True
        '
        'ckbMinorHgrid
        '
        Me.ckbMinorHgrid.AutoSize = True
        Me.ckbMinorHgrid.Checked = True
        Me.ckbMinorHgrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMinorHgrid.Location = New System.Drawing.Point(15, 17)
        Me.ckbMinorHgrid.Name = "ckbMinorHgrid"
        Me.ckbMinorHgrid.Size = New System.Drawing.Size(73, 17)
        Me.ckbMinorHgrid.TabIndex = 0
        Me.ckbMinorHgrid.Text = "Horizontal"
        Me.ckbMinorHgrid.UseVisualStyleBackColor = True
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label47)
        Me.GroupBox37.Controls.Add(Me.cmbMajorGridWidth)
        Me.GroupBox37.Controls.Add(Me.ckbMajorHgrid)
        Me.GroupBox37.Controls.Add(Me.ckbMajorVgrid)
        Me.GroupBox37.Location = New System.Drawing.Point(6, 261)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(255, 74)
        Me.GroupBox37.TabIndex = 3
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Major Grid"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(40, 45)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 18
        Me.Label47.Text = "Line Width"
        '
        'cmbMajorGridWidth
        '
        Me.cmbMajorGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorGridWidth.FormattingEnabled = True
        Me.cmbMajorGridWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbMajorGridWidth.Location = New System.Drawing.Point(106, 42)
        Me.cmbMajorGridWidth.Name = "cmbMajorGridWidth"
        Me.cmbMajorGridWidth.Size = New System.Drawing.Size(61, 21)
        Me.cmbMajorGridWidth.TabIndex = 2
        '
        'ckbMajorHgrid
        '
        Me.ckbMajorHgrid.AutoSize = True
        Me.ckbMajorHgrid.Checked = True
        Me.ckbMajorHgrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMajorHgrid.Location = New System.Drawing.Point(15, 19)
        Me.ckbMajorHgrid.Name = "ckbMajorHgrid"
        Me.ckbMajorHgrid.Size = New System.Drawing.Size(73, 17)
        Me.ckbMajorHgrid.TabIndex = 0
        Me.ckbMajorHgrid.Text = "Horizontal"
        Me.ckbMajorHgrid.UseVisualStyleBackColor = True
        '
        'ckbMajorVgrid
        '
        Me.ckbMajorVgrid.AutoSize = True
        Me.ckbMajorVgrid.Checked = True
        Me.ckbMajorVgrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMajorVgrid.Location = New System.Drawing.Point(106, 19)
        Me.ckbMajorVgrid.Name = "ckbMajorVgrid"
        Me.ckbMajorVgrid.Size = New System.Drawing.Size(61, 17)
        Me.ckbMajorVgrid.TabIndex = 1
        Me.ckbMajorVgrid.Text = "Vertical"
        Me.ckbMajorVgrid.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.ckbShowLegend)
        Me.GroupBox29.Controls.Add(Me.ckbUnitsAtAxis)
        Me.GroupBox29.Controls.Add(Me.cmbGraphType)
        Me.GroupBox29.Controls.Add(Me.ckbInvertBackground)
        Me.GroupBox29.Controls.Add(Me.ckbFrameGraph)
        Me.GroupBox29.Controls.Add(Me.ckbVerticalYlabel)
        Me.GroupBox29.Controls.Add(Me.ckbLabelsAtAxisEnds)
        Me.GroupBox29.Controls.Add(Me.ckbEngineering)
        Me.GroupBox29.Controls.Add(Me.ckbGridStyleDashed)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(190, 251)
        Me.GroupBox29.TabIndex = 0
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Appearance"
        '
        'ckbShowLegend
        '
        Me.ckbShowLegend.AutoSize = True
        Me.ckbShowLegend.Checked = True
        Me.ckbShowLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbShowLegend.Location = New System.Drawing.Point(15, 209)
        Me.ckbShowLegend.Name = "ckbShowLegend"
        Me.ckbShowLegend.Size = New System.Drawing.Size(92, 17)
        Me.ckbShowLegend.TabIndex = 8
        Me.ckbShowLegend.Text = "Show Legend"
        Me.ckbShowLegend.UseVisualStyleBackColor = True
        '
        'ckbUnitsAtAxis
        '
        Me.ckbUnitsAtAxis.AutoSize = True
        Me.ckbUnitsAtAxis.Location = New System.Drawing.Point(15, 186)
        Me.ckbUnitsAtAxis.Name = "ckbUnitsAtAxis"
        Me.ckbUnitsAtAxis.Size = New System.Drawing.Size(84, 17)
        Me.ckbUnitsAtAxis.TabIndex = 7
        Me.ckbUnitsAtAxis.Text = "Units at Axis"
        Me.ckbUnitsAtAxis.UseVisualStyleBackColor = True
        '
        'cmbGraphType
        '
        Me.cmbGraphType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGraphType.FormattingEnabled = True
        Me.cmbGraphType.Items.AddRange(New Object() {"Analog", "Digital"})
        Me.cmbGraphType.Location = New System.Drawing.Point(15, 22)
        Me.cmbGraphType.Name = "cmbGraphType"
        Me.cmbGraphType.Size = New System.Drawing.Size(89, 21)
        Me.cmbGraphType.TabIndex = 0
        '
        'ckbInvertBackground
        '
        Me.ckbInvertBackground.AutoSize = True
        Me.ckbInvertBackground.Location = New System.Drawing.Point(15, 49)
        Me.ckbInvertBackground.Name = "ckbInvertBackground"
        Me.ckbInvertBackground.Size = New System.Drawing.Size(114, 17)
        Me.ckbInvertBackground.TabIndex = 1
        Me.ckbInvertBackground.Text = "Invert Background"
        Me.ckbInvertBackground.UseVisualStyleBackColor = True
        '
        'ckbFrameGraph
        '
        Me.ckbFrameGraph.AutoSize = True
        Me.ckbFrameGraph.Location = New System.Drawing.Point(15, 72)
        Me.ckbFrameGraph.Name = "ckbFrameGraph"
        Me.ckbFrameGraph.Size = New System.Drawing.Size(87, 17)
        Me.ckbFrameGraph.TabIndex = 2
        Me.ckbFrameGraph.Text = "Frame Graph"
        Me.ckbFrameGraph.UseVisualStyleBackColor = True
        '
        'ckbVerticalYlabel
        '
        Me.ckbVerticalYlabel.AutoSize = True
        Me.ckbVerticalYlabel.Location = New System.Drawing.Point(15, 117)
        Me.ckbVerticalYlabel.Name = "ckbVerticalYlabel"
        Me.ckbVerticalYlabel.Size = New System.Drawing.Size(100, 17)
        Me.ckbVerticalYlabel.TabIndex = 4
        Me.ckbVerticalYlabel.Text = "Vertical Y Label"
        Me.ckbVerticalYlabel.UseVisualStyleBackColor = True
        '
        'ckbLabelsAtAxisEnds
        '
        Me.ckbLabelsAtAxisEnds.AutoSize = True
        Me.ckbLabelsAtAxisEnds.Location = New System.Drawing.Point(15, 140)
        Me.ckbLabelsAtAxisEnds.Name = "ckbLabelsAtAxisEnds"
        Me.ckbLabelsAtAxisEnds.Size = New System.Drawing.Size(125, 17)
        Me.ckbLabelsAtAxisEnds.TabIndex = 5
        Me.ckbLabelsAtAxisEnds.Text = "Labels at End of Axis"
        Me.ckbLabelsAtAxisEnds.UseVisualStyleBackColor = True
        '
        'ckbEngineering
        '
        Me.ckbEngineering.AutoSize = True
        Me.ckbEngineering.Checked = True
        Me.ckbEngineering.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEngineering.Location = New System.Drawing.Point(15, 163)
        Me.ckbEngineering.Name = "ckbEngineering"
        Me.ckbEngineering.Size = New System.Drawing.Size(83, 17)
        Me.ckbEngineering.TabIndex = 6
        Me.ckbEngineering.Text = "Eng. Format"
        Me.ckbEngineering.UseVisualStyleBackColor = True
        '
        'ckbGridStyleDashed
        '
        Me.ckbGridStyleDashed.AutoSize = True
        Me.ckbGridStyleDashed.Location = New System.Drawing.Point(15, 95)
        Me.ckbGridStyleDashed.Name = "ckbGridStyleDashed"
        Me.ckbGridStyleDashed.Size = New System.Drawing.Size(85, 17)
        Me.ckbGridStyleDashed.TabIndex = 3
        Me.ckbGridStyleDashed.Text = "Dashed Grid"
        Me.ckbGridStyleDashed.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ckbLogX)
        Me.GroupBox9.Controls.Add(Me.ckbLogY)
        Me.GroupBox9.Controls.Add(Me.txtXmax)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.txtYmax)
        Me.GroupBox9.Controls.Add(Me.txtXmin)
        Me.GroupBox9.Controls.Add(Me.txtYmin)
        Me.GroupBox9.Controls.Add(Me.Label34)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Location = New System.Drawing.Point(202, 163)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(309, 94)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Area"
        '
        'ckbLogX
        '
        Me.ckbLogX.AutoSize = True
        Me.ckbLogX.Location = New System.Drawing.Point(163, 43)
        Me.ckbLogX.Name = "ckbLogX"
        Me.ckbLogX.Size = New System.Drawing.Size(112, 17)
        Me.ckbLogX.TabIndex = 3
        Me.ckbLogX.Text = "Logarithmic X Axis"
        Me.ckbLogX.UseVisualStyleBackColor = True
        '
        'ckbLogY
        '
        Me.ckbLogY.AutoSize = True
        Me.ckbLogY.Location = New System.Drawing.Point(163, 17)
        Me.ckbLogY.Name = "ckbLogY"
        Me.ckbLogY.Size = New System.Drawing.Size(112, 17)
        Me.ckbLogY.TabIndex = 2
        Me.ckbLogY.Text = "Logarithmic Y Axis"
        Me.ckbLogY.UseVisualStyleBackColor = True
        '
        'txtXmax
        '
        Me.txtXmax.Location = New System.Drawing.Point(202, 68)
        Me.txtXmax.Name = "txtXmax"
        Me.txtXmax.Size = New System.Drawing.Size(82, 20)
        Me.txtXmax.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(160, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 13)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "X max"
        '
        'txtYmax
        '
        Me.txtYmax.Location = New System.Drawing.Point(55, 15)
        Me.txtYmax.Name = "txtYmax"
        Me.txtYmax.Size = New System.Drawing.Size(82, 20)
        Me.txtYmax.TabIndex = 0
        '
        'txtXmin
        '
        Me.txtXmin.Location = New System.Drawing.Point(55, 68)
        Me.txtXmin.Name = "txtXmin"
        Me.txtXmin.Size = New System.Drawing.Size(82, 20)
        Me.txtXmin.TabIndex = 4
        '
        'txtYmin
        '
        Me.txtYmin.Location = New System.Drawing.Point(55, 41)
        Me.txtYmin.Name = "txtYmin"
        Me.txtYmin.Size = New System.Drawing.Size(82, 20)
        Me.txtYmin.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(33, 13)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "X min"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(33, 13)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Y min"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(36, 13)
        Me.Label36.TabIndex = 17
        Me.Label36.Text = "Y max"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtHeadline)
        Me.GroupBox10.Controls.Add(Me.txtXunit)
        Me.GroupBox10.Controls.Add(Me.txtYunit)
        Me.GroupBox10.Controls.Add(Me.txtXlabel)
        Me.GroupBox10.Controls.Add(Me.txtTitle)
        Me.GroupBox10.Controls.Add(Me.Label41)
        Me.GroupBox10.Controls.Add(Me.txtYlabel)
        Me.GroupBox10.Controls.Add(Me.Label37)
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Controls.Add(Me.Label40)
        Me.GroupBox10.Controls.Add(Me.Label21)
        Me.GroupBox10.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(309, 151)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Graph Text"
        '
        'txtHeadline
        '
        Me.txtHeadline.Location = New System.Drawing.Point(65, 45)
        Me.txtHeadline.Name = "txtHeadline"
        Me.txtHeadline.Size = New System.Drawing.Size(235, 20)
        Me.txtHeadline.TabIndex = 1
        '
        'txtXunit
        '
        Me.txtXunit.Location = New System.Drawing.Point(211, 123)
        Me.txtXunit.Name = "txtXunit"
        Me.txtXunit.Size = New System.Drawing.Size(89, 20)
        Me.txtXunit.TabIndex = 5
        '
        'txtYunit
        '
        Me.txtYunit.Location = New System.Drawing.Point(65, 123)
        Me.txtYunit.Name = "txtYunit"
        Me.txtYunit.Size = New System.Drawing.Size(85, 20)
        Me.txtYunit.TabIndex = 4
        '
        'txtXlabel
        '
        Me.txtXlabel.Location = New System.Drawing.Point(65, 97)
        Me.txtXlabel.Name = "txtXlabel"
        Me.txtXlabel.Size = New System.Drawing.Size(235, 20)
        Me.txtXlabel.TabIndex = 3
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(65, 19)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(235, 20)
        Me.txtTitle.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(4, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "Tab Prefix"
        '
        'txtYlabel
        '
        Me.txtYlabel.Location = New System.Drawing.Point(65, 71)
        Me.txtYlabel.Name = "txtYlabel"
        Me.txtYlabel.Size = New System.Drawing.Size(235, 20)
        Me.txtYlabel.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(169, 126)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(36, 13)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "X-Unit"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(23, 126)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 13)
        Me.Label38.TabIndex = 17
        Me.Label38.Text = "Y-Unit"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(43, 13)
        Me.Label39.TabIndex = 17
        Me.Label39.Text = "X-Label"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(16, 74)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(43, 13)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = "Y-Label"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Headline"
        '
        'GraphAdvanced
        '
        Me.GraphAdvanced.Controls.Add(Me.GroupBox30)
        Me.GraphAdvanced.Controls.Add(Me.GroupBox8)
        Me.GraphAdvanced.Controls.Add(Me.GroupBox12)
        Me.GraphAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.GraphAdvanced.Name = "GraphAdvanced"
        Me.GraphAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.GraphAdvanced.Size = New System.Drawing.Size(517, 424)
        Me.GraphAdvanced.TabIndex = 12
        Me.GraphAdvanced.Text = "Graph Advanced"
        Me.GraphAdvanced.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.cmbAreaExtension)
        Me.GroupBox30.Controls.Add(Me.Label32)
        Me.GroupBox30.Location = New System.Drawing.Point(8, 92)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(501, 53)
        Me.GroupBox30.TabIndex = 2
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Misc"
        '
        'cmbAreaExtension
        '
        Me.cmbAreaExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaExtension.FormattingEnabled = True
        Me.cmbAreaExtension.Items.AddRange(New Object() {"0 None", "1 To full minor grid", "2 To full major grid"})
        Me.cmbAreaExtension.Location = New System.Drawing.Point(94, 19)
        Me.cmbAreaExtension.Name = "cmbAreaExtension"
        Me.cmbAreaExtension.Size = New System.Drawing.Size(219, 21)
        Me.cmbAreaExtension.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 13)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Area Extension"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.nudLegendColumns)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.cmbLegendPosition)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(214, 80)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Legend Properties"
        '
        'nudLegendColumns
        '
        Me.nudLegendColumns.Location = New System.Drawing.Point(82, 45)
        Me.nudLegendColumns.Name = "nudLegendColumns"
        Me.nudLegendColumns.Size = New System.Drawing.Size(44, 20)
        Me.nudLegendColumns.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 47)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "Max. Columns"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(35, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 13)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "Position"
        '
        'cmbLegendPosition
        '
        Me.cmbLegendPosition.DropDownHeight = 140
        Me.cmbLegendPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegendPosition.FormattingEnabled = True
        Me.cmbLegendPosition.IntegralHeight = False
        Me.cmbLegendPosition.Items.AddRange(New Object() {"1 Left Top", "2 Middle Top", "3 Right Top", "4 Right Center", "5 Right Bottom", "6 Middle Bottom", "7 Left Bottom", "8 Left Center", "9 Middle Center", "10 Above", "11 Beyond", "12 Below", "13 Before"})
        Me.cmbLegendPosition.Location = New System.Drawing.Point(82, 18)
        Me.cmbLegendPosition.Name = "cmbLegendPosition"
        Me.cmbLegendPosition.Size = New System.Drawing.Size(123, 21)
        Me.cmbLegendPosition.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmbHeadFontSize)
        Me.GroupBox12.Controls.Add(Me.cmbLegendFontSize)
        Me.GroupBox12.Controls.Add(Me.cmbLabelFontSize)
        Me.GroupBox12.Controls.Add(Me.cmbGridFontSize)
        Me.GroupBox12.Controls.Add(Me.Label42)
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Location = New System.Drawing.Point(228, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(281, 78)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Font Sizes"
        '
        'cmbHeadFontSize
        '
        Me.cmbHeadFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHeadFontSize.FormattingEnabled = True
        Me.cmbHeadFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "26"})
        Me.cmbHeadFontSize.Location = New System.Drawing.Point(61, 20)
        Me.cmbHeadFontSize.Name = "cmbHeadFontSize"
        Me.cmbHeadFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbHeadFontSize.TabIndex = 0
        '
        'cmbLegendFontSize
        '
        Me.cmbLegendFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegendFontSize.FormattingEnabled = True
        Me.cmbLegendFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbLegendFontSize.Location = New System.Drawing.Point(192, 47)
        Me.cmbLegendFontSize.Name = "cmbLegendFontSize"
        Me.cmbLegendFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbLegendFontSize.TabIndex = 3
        '
        'cmbLabelFontSize
        '
        Me.cmbLabelFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLabelFontSize.FormattingEnabled = True
        Me.cmbLabelFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbLabelFontSize.Location = New System.Drawing.Point(61, 47)
        Me.cmbLabelFontSize.Name = "cmbLabelFontSize"
        Me.cmbLabelFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbLabelFontSize.TabIndex = 1
        '
        'cmbGridFontSize
        '
        Me.cmbGridFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGridFontSize.FormattingEnabled = True
        Me.cmbGridFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbGridFontSize.Location = New System.Drawing.Point(192, 20)
        Me.cmbGridFontSize.Name = "cmbGridFontSize"
        Me.cmbGridFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbGridFontSize.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(157, 23)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(26, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "Axis"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(143, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(43, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "Legend"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(17, 50)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(38, 13)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "Labels"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Headline"
        '
        'CurveColors
        '
        Me.CurveColors.Controls.Add(Me.GroupBox4)
        Me.CurveColors.Controls.Add(Me.lbxColors)
        Me.CurveColors.Controls.Add(Me.btnResetColorList)
        Me.CurveColors.Location = New System.Drawing.Point(4, 40)
        Me.CurveColors.Name = "CurveColors"
        Me.CurveColors.Padding = New System.Windows.Forms.Padding(3)
        Me.CurveColors.Size = New System.Drawing.Size(517, 406)
        Me.CurveColors.TabIndex = 10
        Me.CurveColors.Text = "Curve Colors"
        Me.CurveColors.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtColorNumber)
        Me.GroupBox4.Controls.Add(Me.btnSelectColor)
        Me.GroupBox4.Controls.Add(Me.pbxColor)
        Me.GroupBox4.Controls.Add(Me.txtColorName)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(181, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(330, 108)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Color Properties"
        '
        'txtColorNumber
        '
        Me.txtColorNumber.Location = New System.Drawing.Point(61, 19)
        Me.txtColorNumber.Name = "txtColorNumber"
        Me.txtColorNumber.ReadOnly = True
        Me.txtColorNumber.Size = New System.Drawing.Size(53, 20)
        Me.txtColorNumber.TabIndex = 0
        '
        'btnSelectColor
        '
        Me.btnSelectColor.Location = New System.Drawing.Point(97, 76)
        Me.btnSelectColor.Name = "btnSelectColor"
        Me.btnSelectColor.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectColor.TabIndex = 2
        Me.btnSelectColor.Text = "Select Color"
        Me.btnSelectColor.UseVisualStyleBackColor = True
        '
        'pbxColor
        '
        Me.pbxColor.Location = New System.Drawing.Point(61, 76)
        Me.pbxColor.Name = "pbxColor"
        Me.pbxColor.Size = New System.Drawing.Size(30, 23)
        Me.pbxColor.TabIndex = 42
        Me.pbxColor.TabStop = False
        '
        'txtColorName
        '
        Me.txtColorName.Location = New System.Drawing.Point(61, 49)
        Me.txtColorName.Name = "txtColorName"
        Me.txtColorName.Size = New System.Drawing.Size(111, 20)
        Me.txtColorName.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 81)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Color"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Name"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Number"
        '
        'lbxColors
        '
        Me.lbxColors.ContextMenuStrip = Me.ctmColorList
        Me.lbxColors.FormattingEnabled = True
        Me.lbxColors.Location = New System.Drawing.Point(18, 9)
        Me.lbxColors.Name = "lbxColors"
        Me.lbxColors.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxColors.Size = New System.Drawing.Size(157, 381)
        Me.lbxColors.TabIndex = 0
        '
        'ctmColorList
        '
        Me.ctmColorList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmColorSelectAll, Me.ctmColorInvertSelection, Me.ToolStripSeparator1, Me.ctmColorCopy, Me.ctmColorCut, Me.ctmColorPasteBefore, Me.ctmColorPasteAfter, Me.ToolStripSeparator2, Me.ctmColorNew, Me.ctmColorDelete, Me.ctmColorReset})
        Me.ctmColorList.Name = "ctmColorList"
        Me.ctmColorList.ShowImageMargin = False
        Me.ctmColorList.Size = New System.Drawing.Size(165, 214)
        '
        'ctmColorSelectAll
        '
        Me.ctmColorSelectAll.Name = "ctmColorSelectAll"
        Me.ctmColorSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ctmColorSelectAll.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorSelectAll.Text = "Select All"
        '
        'ctmColorInvertSelection
        '
        Me.ctmColorInvertSelection.Name = "ctmColorInvertSelection"
        Me.ctmColorInvertSelection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ctmColorInvertSelection.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'ctmColorCopy
        '
        Me.ctmColorCopy.Name = "ctmColorCopy"
        Me.ctmColorCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ctmColorCopy.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorCopy.Text = "Copy"
        '
        'ctmColorCut
        '
        Me.ctmColorCut.Name = "ctmColorCut"
        Me.ctmColorCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ctmColorCut.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorCut.Text = "Cut"
        '
        'ctmColorPasteBefore
        '
        Me.ctmColorPasteBefore.Enabled = False
        Me.ctmColorPasteBefore.Name = "ctmColorPasteBefore"
        Me.ctmColorPasteBefore.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ctmColorPasteBefore.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorPasteBefore.Text = "Paste Before"
        '
        'ctmColorPasteAfter
        '
        Me.ctmColorPasteAfter.Enabled = False
        Me.ctmColorPasteAfter.Name = "ctmColorPasteAfter"
        Me.ctmColorPasteAfter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ctmColorPasteAfter.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorPasteAfter.Text = "Paste After"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'ctmColorNew
        '
        Me.ctmColorNew.Name = "ctmColorNew"
        Me.ctmColorNew.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorNew.Text = "New"
        '
        'ctmColorDelete
        '
        Me.ctmColorDelete.Name = "ctmColorDelete"
        Me.ctmColorDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ctmColorDelete.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorDelete.Text = "Delete"
        '
        'ctmColorReset
        '
        Me.ctmColorReset.Name = "ctmColorReset"
        Me.ctmColorReset.Size = New System.Drawing.Size(164, 22)
        Me.ctmColorReset.Text = "Reset"
        '
        'btnResetColorList
        '
        Me.btnResetColorList.Location = New System.Drawing.Point(181, 367)
        Me.btnResetColorList.Name = "btnResetColorList"
        Me.btnResetColorList.Size = New System.Drawing.Size(75, 23)
        Me.btnResetColorList.TabIndex = 2
        Me.btnResetColorList.Text = "Reset"
        Me.btnResetColorList.UseVisualStyleBackColor = True
        '
        'NoteDefaults
        '
        Me.NoteDefaults.Controls.Add(Me.GroupBox33)
        Me.NoteDefaults.Controls.Add(Me.GroupBox32)
        Me.NoteDefaults.Location = New System.Drawing.Point(4, 40)
        Me.NoteDefaults.Name = "NoteDefaults"
        Me.NoteDefaults.Padding = New System.Windows.Forms.Padding(3)
        Me.NoteDefaults.Size = New System.Drawing.Size(517, 406)
        Me.NoteDefaults.TabIndex = 9
        Me.NoteDefaults.Text = "Note Defaults"
        Me.NoteDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.ckbNoteItalic)
        Me.GroupBox33.Controls.Add(Me.cmbNoteFontSize)
        Me.GroupBox33.Controls.Add(Me.ckbNoteTransparent)
        Me.GroupBox33.Controls.Add(Me.Label20)
        Me.GroupBox33.Controls.Add(Me.ckbNoteShowArrow)
        Me.GroupBox33.Location = New System.Drawing.Point(260, 6)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(246, 102)
        Me.GroupBox33.TabIndex = 1
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Text"
        '
        'ckbNoteItalic
        '
        Me.ckbNoteItalic.AutoSize = True
        Me.ckbNoteItalic.Checked = True
        Me.ckbNoteItalic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbNoteItalic.Location = New System.Drawing.Point(6, 19)
        Me.ckbNoteItalic.Name = "ckbNoteItalic"
        Me.ckbNoteItalic.Size = New System.Drawing.Size(48, 17)
        Me.ckbNoteItalic.TabIndex = 0
        Me.ckbNoteItalic.Text = "Italic"
        Me.ckbNoteItalic.UseVisualStyleBackColor = True
        '
        'cmbNoteFontSize
        '
        Me.cmbNoteFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoteFontSize.FormattingEnabled = True
        Me.cmbNoteFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbNoteFontSize.Location = New System.Drawing.Point(147, 13)
        Me.cmbNoteFontSize.Name = "cmbNoteFontSize"
        Me.cmbNoteFontSize.Size = New System.Drawing.Size(93, 21)
        Me.cmbNoteFontSize.TabIndex = 3
        '
        'ckbNoteTransparent
        '
        Me.ckbNoteTransparent.AutoSize = True
        Me.ckbNoteTransparent.Location = New System.Drawing.Point(6, 64)
        Me.ckbNoteTransparent.Name = "ckbNoteTransparent"
        Me.ckbNoteTransparent.Size = New System.Drawing.Size(83, 17)
        Me.ckbNoteTransparent.TabIndex = 2
        Me.ckbNoteTransparent.Text = "Transparent"
        Me.ckbNoteTransparent.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(90, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Font Size"
        '
        'ckbNoteShowArrow
        '
        Me.ckbNoteShowArrow.AutoSize = True
        Me.ckbNoteShowArrow.Location = New System.Drawing.Point(6, 42)
        Me.ckbNoteShowArrow.Name = "ckbNoteShowArrow"
        Me.ckbNoteShowArrow.Size = New System.Drawing.Size(83, 17)
        Me.ckbNoteShowArrow.TabIndex = 1
        Me.ckbNoteShowArrow.Text = "Show Arrow"
        Me.ckbNoteShowArrow.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.ckbNoteVisible)
        Me.GroupBox32.Controls.Add(Me.ckbNoteUseCoordinates)
        Me.GroupBox32.Controls.Add(Me.cmbNoteOrientation)
        Me.GroupBox32.Controls.Add(Me.Label19)
        Me.GroupBox32.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(246, 102)
        Me.GroupBox32.TabIndex = 0
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "General"
        '
        'ckbNoteVisible
        '
        Me.ckbNoteVisible.AutoSize = True
        Me.ckbNoteVisible.Checked = True
        Me.ckbNoteVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbNoteVisible.Location = New System.Drawing.Point(6, 19)
        Me.ckbNoteVisible.Name = "ckbNoteVisible"
        Me.ckbNoteVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckbNoteVisible.TabIndex = 0
        Me.ckbNoteVisible.Text = "Visible"
        Me.ckbNoteVisible.UseVisualStyleBackColor = True
        '
        'ckbNoteUseCoordinates
        '
        Me.ckbNoteUseCoordinates.AutoSize = True
        Me.ckbNoteUseCoordinates.Location = New System.Drawing.Point(6, 42)
        Me.ckbNoteUseCoordinates.Name = "ckbNoteUseCoordinates"
        Me.ckbNoteUseCoordinates.Size = New System.Drawing.Size(104, 17)
        Me.ckbNoteUseCoordinates.TabIndex = 1
        Me.ckbNoteUseCoordinates.Text = "Use Coordinates"
        Me.ckbNoteUseCoordinates.UseVisualStyleBackColor = True
        '
        'cmbNoteOrientation
        '
        Me.cmbNoteOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoteOrientation.FormattingEnabled = True
        Me.cmbNoteOrientation.Items.AddRange(New Object() {"1 Left Top", "2 Middle Top", "3 Right Top", "4 Right Center", "5 Right Bottom", "6 Middle Bottom", "7 Left Bottom", "8 Left Center", "9 Middle Center"})
        Me.cmbNoteOrientation.Location = New System.Drawing.Point(68, 68)
        Me.cmbNoteOrientation.Name = "cmbNoteOrientation"
        Me.cmbNoteOrientation.Size = New System.Drawing.Size(114, 21)
        Me.cmbNoteOrientation.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Orientation"
        '
        'CursorDefaults
        '
        Me.CursorDefaults.Controls.Add(Me.GroupBox14)
        Me.CursorDefaults.Controls.Add(Me.GroupBox13)
        Me.CursorDefaults.Location = New System.Drawing.Point(4, 40)
        Me.CursorDefaults.Name = "CursorDefaults"
        Me.CursorDefaults.Padding = New System.Windows.Forms.Padding(3)
        Me.CursorDefaults.Size = New System.Drawing.Size(517, 406)
        Me.CursorDefaults.TabIndex = 11
        Me.CursorDefaults.Text = "Cursor Defaults"
        Me.CursorDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.cmbCursorLabelDigits)
        Me.GroupBox14.Controls.Add(Me.Label17)
        Me.GroupBox14.Controls.Add(Me.ckbShowCursorNumber)
        Me.GroupBox14.Controls.Add(Me.ckbCursorShowSample)
        Me.GroupBox14.Controls.Add(Me.ckbCursorShowSweep)
        Me.GroupBox14.Controls.Add(Me.cmbCursorLabelFontSize)
        Me.GroupBox14.Controls.Add(Me.lblFontSize)
        Me.GroupBox14.Controls.Add(Me.cmbCursorLabelLocation)
        Me.GroupBox14.Controls.Add(Me.ckbCursorAutoLabelLoc)
        Me.GroupBox14.Controls.Add(Me.ckbCursorShowCurveTitle)
        Me.GroupBox14.Controls.Add(Me.ckbCursorShowLabel)
        Me.GroupBox14.Controls.Add(Me.Label16)
        Me.GroupBox14.Location = New System.Drawing.Point(260, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(246, 250)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Label"
        '
        'cmbCursorLabelDigits
        '
        Me.cmbCursorLabelDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursorLabelDigits.FormattingEnabled = True
        Me.cmbCursorLabelDigits.Items.AddRange(New Object() {"1", "3", "6", "9", "12"})
        Me.cmbCursorLabelDigits.Location = New System.Drawing.Point(63, 213)
        Me.cmbCursorLabelDigits.Name = "cmbCursorLabelDigits"
        Me.cmbCursorLabelDigits.Size = New System.Drawing.Size(108, 21)
        Me.cmbCursorLabelDigits.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Digits"
        '
        'ckbShowCursorNumber
        '
        Me.ckbShowCursorNumber.AutoSize = True
        Me.ckbShowCursorNumber.Location = New System.Drawing.Point(13, 42)
        Me.ckbShowCursorNumber.Name = "ckbShowCursorNumber"
        Me.ckbShowCursorNumber.Size = New System.Drawing.Size(106, 17)
        Me.ckbShowCursorNumber.TabIndex = 1
        Me.ckbShowCursorNumber.Text = "Show Cursor No."
        Me.ckbShowCursorNumber.UseVisualStyleBackColor = True
        '
        'ckbCursorShowSample
        '
        Me.ckbCursorShowSample.AutoSize = True
        Me.ckbCursorShowSample.Location = New System.Drawing.Point(13, 136)
        Me.ckbCursorShowSample.Name = "ckbCursorShowSample"
        Me.ckbCursorShowSample.Size = New System.Drawing.Size(91, 17)
        Me.ckbCursorShowSample.TabIndex = 5
        Me.ckbCursorShowSample.Text = "Show Sample"
        Me.ckbCursorShowSample.UseVisualStyleBackColor = True
        '
        'ckbCursorShowSweep
        '
        Me.ckbCursorShowSweep.AutoSize = True
        Me.ckbCursorShowSweep.Location = New System.Drawing.Point(13, 113)
        Me.ckbCursorShowSweep.Name = "ckbCursorShowSweep"
        Me.ckbCursorShowSweep.Size = New System.Drawing.Size(89, 17)
        Me.ckbCursorShowSweep.TabIndex = 4
        Me.ckbCursorShowSweep.Text = "Show Sweep"
        Me.ckbCursorShowSweep.UseVisualStyleBackColor = True
        '
        'cmbCursorLabelFontSize
        '
        Me.cmbCursorLabelFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursorLabelFontSize.FormattingEnabled = True
        Me.cmbCursorLabelFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbCursorLabelFontSize.Location = New System.Drawing.Point(63, 186)
        Me.cmbCursorLabelFontSize.Name = "cmbCursorLabelFontSize"
        Me.cmbCursorLabelFontSize.Size = New System.Drawing.Size(108, 21)
        Me.cmbCursorLabelFontSize.TabIndex = 7
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(11, 189)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(51, 13)
        Me.lblFontSize.TabIndex = 7
        Me.lblFontSize.Text = "Font Size"
        '
        'cmbCursorLabelLocation
        '
        Me.cmbCursorLabelLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursorLabelLocation.FormattingEnabled = True
        Me.cmbCursorLabelLocation.Items.AddRange(New Object() {"Left Top", "Right Top", "Right Bottom", "Left Bottom"})
        Me.cmbCursorLabelLocation.Location = New System.Drawing.Point(63, 159)
        Me.cmbCursorLabelLocation.Name = "cmbCursorLabelLocation"
        Me.cmbCursorLabelLocation.Size = New System.Drawing.Size(108, 21)
        Me.cmbCursorLabelLocation.TabIndex = 6
        '
        'ckbCursorAutoLabelLoc
        '
        Me.ckbCursorAutoLabelLoc.AutoSize = True
        Me.ckbCursorAutoLabelLoc.Checked = True
        Me.ckbCursorAutoLabelLoc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCursorAutoLabelLoc.Location = New System.Drawing.Point(13, 90)
        Me.ckbCursorAutoLabelLoc.Name = "ckbCursorAutoLabelLoc"
        Me.ckbCursorAutoLabelLoc.Size = New System.Drawing.Size(117, 17)
        Me.ckbCursorAutoLabelLoc.TabIndex = 3
        Me.ckbCursorAutoLabelLoc.Text = "Automatic Location"
        Me.ckbCursorAutoLabelLoc.UseVisualStyleBackColor = True
        '
        'ckbCursorShowCurveTitle
        '
        Me.ckbCursorShowCurveTitle.AutoSize = True
        Me.ckbCursorShowCurveTitle.Checked = True
        Me.ckbCursorShowCurveTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCursorShowCurveTitle.Location = New System.Drawing.Point(13, 65)
        Me.ckbCursorShowCurveTitle.Name = "ckbCursorShowCurveTitle"
        Me.ckbCursorShowCurveTitle.Size = New System.Drawing.Size(107, 17)
        Me.ckbCursorShowCurveTitle.TabIndex = 2
        Me.ckbCursorShowCurveTitle.Text = "Show Curve Title"
        Me.ckbCursorShowCurveTitle.UseVisualStyleBackColor = True
        '
        'ckbCursorShowLabel
        '
        Me.ckbCursorShowLabel.AutoSize = True
        Me.ckbCursorShowLabel.Checked = True
        Me.ckbCursorShowLabel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCursorShowLabel.Location = New System.Drawing.Point(13, 19)
        Me.ckbCursorShowLabel.Name = "ckbCursorShowLabel"
        Me.ckbCursorShowLabel.Size = New System.Drawing.Size(82, 17)
        Me.ckbCursorShowLabel.TabIndex = 0
        Me.ckbCursorShowLabel.Text = "Show Label"
        Me.ckbCursorShowLabel.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Location"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cmbCursor2Color)
        Me.GroupBox13.Controls.Add(Me.ckbCursorSnapToSamples)
        Me.GroupBox13.Controls.Add(Me.cmbCursorLength)
        Me.GroupBox13.Controls.Add(Me.cmbCursor1Color)
        Me.GroupBox13.Controls.Add(Me.lblSize)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Controls.Add(Me.cmbCursorWidth)
        Me.GroupBox13.Controls.Add(Me.lblWidth)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(246, 250)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "General"
        '
        'cmbCursor2Color
        '
        Me.cmbCursor2Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursor2Color.FormattingEnabled = True
        Me.cmbCursor2Color.Items.AddRange(New Object() {"Blue", "Magenta", "Green", "Red", "Black", "Curve", "Complement"})
        Me.cmbCursor2Color.Location = New System.Drawing.Point(96, 122)
        Me.cmbCursor2Color.Name = "cmbCursor2Color"
        Me.cmbCursor2Color.Size = New System.Drawing.Size(136, 21)
        Me.cmbCursor2Color.TabIndex = 4
        '
        'ckbCursorSnapToSamples
        '
        Me.ckbCursorSnapToSamples.AutoSize = True
        Me.ckbCursorSnapToSamples.Location = New System.Drawing.Point(13, 19)
        Me.ckbCursorSnapToSamples.Name = "ckbCursorSnapToSamples"
        Me.ckbCursorSnapToSamples.Size = New System.Drawing.Size(106, 17)
        Me.ckbCursorSnapToSamples.TabIndex = 0
        Me.ckbCursorSnapToSamples.Text = "Snap to Samples"
        Me.ckbCursorSnapToSamples.UseVisualStyleBackColor = True
        '
        'cmbCursorLength
        '
        Me.cmbCursorLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursorLength.FormattingEnabled = True
        Me.cmbCursorLength.Items.AddRange(New Object() {"Small", "Medium", "Large", "XXL", "Infinite"})
        Me.cmbCursorLength.Location = New System.Drawing.Point(96, 42)
        Me.cmbCursorLength.Name = "cmbCursorLength"
        Me.cmbCursorLength.Size = New System.Drawing.Size(136, 21)
        Me.cmbCursorLength.TabIndex = 1
        '
        'cmbCursor1Color
        '
        Me.cmbCursor1Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursor1Color.FormattingEnabled = True
        Me.cmbCursor1Color.Items.AddRange(New Object() {"Blue", "Magenta", "Green", "Red", "Black", "Curve", "Complement"})
        Me.cmbCursor1Color.Location = New System.Drawing.Point(96, 95)
        Me.cmbCursor1Color.Name = "cmbCursor1Color"
        Me.cmbCursor1Color.Size = New System.Drawing.Size(136, 21)
        Me.cmbCursor1Color.TabIndex = 3
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(43, 45)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(40, 13)
        Me.lblSize.TabIndex = 2
        Me.lblSize.Text = "Length"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Cursor 2 Color"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Cursor 1 Color"
        '
        'cmbCursorWidth
        '
        Me.cmbCursorWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCursorWidth.FormattingEnabled = True
        Me.cmbCursorWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbCursorWidth.Location = New System.Drawing.Point(96, 69)
        Me.cmbCursorWidth.Name = "cmbCursorWidth"
        Me.cmbCursorWidth.Size = New System.Drawing.Size(136, 21)
        Me.cmbCursorWidth.TabIndex = 2
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(48, 72)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblWidth.TabIndex = 4
        Me.lblWidth.Text = "Width"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(451, 456)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(375, 456)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(70, 23)
        Me.btnLoad.TabIndex = 2
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(299, 456)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(70, 23)
        Me.btnSaveAs.TabIndex = 1
        Me.btnSaveAs.Text = "Save As"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'ofdOptions
        '
        Me.ofdOptions.FileName = "OpenFileDialog1"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(223, 456)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDummy
        '
        Me.btnDummy.Location = New System.Drawing.Point(194, 456)
        Me.btnDummy.Name = "btnDummy"
        Me.btnDummy.Size = New System.Drawing.Size(23, 23)
        Me.btnDummy.TabIndex = 6
        Me.btnDummy.Text = "Button1"
        Me.btnDummy.UseVisualStyleBackColor = True
        Me.btnDummy.Visible = False
        '
        'txtWindowY
        '
        Me.txtWindowY.Location = New System.Drawing.Point(67, 45)
        Me.txtWindowY.Name = "txtWindowY"
        Me.txtWindowY.Size = New System.Drawing.Size(100, 20)
        Me.txtWindowY.TabIndex = 1
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(7, 48)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(54, 13)
        Me.lblY.TabIndex = 10
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(7, 22)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(54, 13)
        Me.lblX.TabIndex = 9
        '
        'txtWindowX
        '
        Me.txtWindowX.Location = New System.Drawing.Point(67, 19)
        Me.txtWindowX.Name = "txtWindowX"
        Me.txtWindowX.Size = New System.Drawing.Size(100, 20)
        Me.txtWindowX.TabIndex = 0
        '
        'txtWindowWidth
        '
        Me.txtWindowWidth.Location = New System.Drawing.Point(80, 19)
        Me.txtWindowWidth.Name = "txtWindowWidth"
        Me.txtWindowWidth.Size = New System.Drawing.Size(100, 20)
        Me.txtWindowWidth.TabIndex = 0
        '
        'txtWindowHeight
        '
        Me.txtWindowHeight.Location = New System.Drawing.Point(80, 45)
        Me.txtWindowHeight.Name = "txtWindowHeight"
        Me.txtWindowHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtWindowHeight.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(36, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 13)
        Me.Label25.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(39, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 11
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(233, 311)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(200, 13)
        Me.Label57.TabIndex = 7
        Me.Label57.Text = "Select visibility of toolbar buttons "
        '
        'Appearance
        '
        Me.Appearance.Controls.Add(Me.GroupBox3)
        Me.Appearance.Controls.Add(Me.GroupBox18)
        Me.Appearance.Controls.Add(Me.GroupBox11)
        Me.Appearance.Location = New System.Drawing.Point(4, 40)
        Me.Appearance.Name = "Appearance"
        Me.Appearance.Padding = New System.Windows.Forms.Padding(3)
        Me.Appearance.Size = New System.Drawing.Size(517, 406)
        Me.Appearance.TabIndex = 13
        Me.Appearance.Text = "Appearance"
        Me.Appearance.UseVisualStyleBackColor = True
        '
        'ckbAutoAxisScalingAbsolute
        '
        Me.ckbAutoAxisScalingAbsolute.AutoSize = True
        Me.ckbAutoAxisScalingAbsolute.Location = New System.Drawing.Point(6, 134)
        Me.ckbAutoAxisScalingAbsolute.Name = "ckbAutoAxisScalingAbsolute"
        Me.ckbAutoAxisScalingAbsolute.Size = New System.Drawing.Size(207, 17)
        Me.ckbAutoAxisScalingAbsolute.TabIndex = 8
        Me.ckbAutoAxisScalingAbsolute.Text = "Consider Ranges for Auto Axis Scaling"
        Me.ckbAutoAxisScalingAbsolute.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AcceptButton = Me.btnDummy
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(523, 491)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSaveAs)
        Me.Controls.Add(Me.btnDummy)
        Me.Controls.Add(Me.btnLoad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.CurveDefaults.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.grpCurveConnect.ResumeLayout(False)
        Me.grpCurveConnect.PerformLayout()
        Me.grpCurveMarker.ResumeLayout(False)
        Me.grpCurveMarker.PerformLayout()
        Me.FileIO.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.View.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudMinGridDistY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinGridDistX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.nudDigiWordXSteep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Redraw.ResumeLayout(False)
        Me.Redraw.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.tabControl.ResumeLayout(False)
        Me.ToolBarButtons.ResumeLayout(False)
        Me.ToolBarButtons.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GraphDefaults.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GraphAdvanced.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudLegendColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.CurveColors.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmColorList.ResumeLayout(False)
        Me.NoteDefaults.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.CursorDefaults.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Appearance.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
