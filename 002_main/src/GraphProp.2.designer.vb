Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphProp))
        Me.btnClose = New System.Windows.Forms.Button
        Me.lbxCurves = New System.Windows.Forms.ListBox
        Me.ctmLbxCurves = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmCurvesSelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesInvertSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmCurvesCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesPasteBefore = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesPasteAfter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmCurvesLoad2Col = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesLoadSelectCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesLoadMultiCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesLoadAllCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesReload = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCurvesStatistics = New System.Windows.Forms.ToolStripMenuItem
        Me.cmbConnect = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbMarkSize = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.cmbMarkType = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbClip = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCurveTitle = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ckbShowCurveInLegend = New System.Windows.Forms.CheckBox
        Me.cmbMarkFreq = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.nudYcolumn = New System.Windows.Forms.NumericUpDown
        Me.nudXcolumn = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbColor = New System.Windows.Forms.ComboBox
        Me.txtCurveFile = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbLineWidth = New System.Windows.Forms.ComboBox
        Me.ckbCurveVisible = New System.Windows.Forms.CheckBox
        Me.ckbBacktrace = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAutoscale = New System.Windows.Forms.Button
        Me.cmbLegendPosition = New System.Windows.Forms.ComboBox
        Me.cmbAreaExtension = New System.Windows.Forms.ComboBox
        Me.txtXmax = New System.Windows.Forms.TextBox
        Me.txtYmax = New System.Windows.Forms.TextBox
        Me.txtXmin = New System.Windows.Forms.TextBox
        Me.txtYmin = New System.Windows.Forms.TextBox
        Me.txtXunit = New System.Windows.Forms.TextBox
        Me.txtYunit = New System.Windows.Forms.TextBox
        Me.txtXlabel = New System.Windows.Forms.TextBox
        Me.txtYlabel = New System.Windows.Forms.TextBox
        Me.txtGraphTitle = New System.Windows.Forms.TextBox
        Me.ckbShowLegend = New System.Windows.Forms.CheckBox
        Me.ckbShowPrefixes = New System.Windows.Forms.CheckBox
        Me.cmbLegendFontSize = New System.Windows.Forms.ComboBox
        Me.cmbLabelFontSize = New System.Windows.Forms.ComboBox
        Me.cmbGridFontSize = New System.Windows.Forms.ComboBox
        Me.cmbNoteFontSize = New System.Windows.Forms.ComboBox
        Me.btnLeftTab = New System.Windows.Forms.Button
        Me.btnDownCurve = New System.Windows.Forms.Button
        Me.btnUpCurve = New System.Windows.Forms.Button
        Me.btnUpNote = New System.Windows.Forms.Button
        Me.btnDownNote = New System.Windows.Forms.Button
        Me.btnRightTab = New System.Windows.Forms.Button
        Me.txtXspan = New System.Windows.Forms.TextBox
        Me.txtXcenter = New System.Windows.Forms.TextBox
        Me.sfdData = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.nudLegendColumns = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ckbLogX = New System.Windows.Forms.CheckBox
        Me.ckbLogY = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtHeadline = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ckbLabelsAtAxisEnds = New System.Windows.Forms.CheckBox
        Me.ckbVerticalYlabel = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbHeadFontSize = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtGraphicsFile = New System.Windows.Forms.TextBox
        Me.txtWindowName = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.btnDiscard = New System.Windows.Forms.Button
        Me.tabControlGraphProp = New System.Windows.Forms.TabControl
        Me.tabGraph1 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.cmbMinorGridWidth = New System.Windows.Forms.ComboBox
        Me.ckbMinorHgrid = New System.Windows.Forms.CheckBox
        Me.ckbMinorVgrid = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.grpGraphType = New System.Windows.Forms.GroupBox
        Me.ckbUnitsAtAxis = New System.Windows.Forms.CheckBox
        Me.cmbGraphType = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.ckbFrameGraph = New System.Windows.Forms.CheckBox
        Me.ckbInvertBackground = New System.Windows.Forms.CheckBox
        Me.ckbGridDashed = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbMajorGridWidth = New System.Windows.Forms.ComboBox
        Me.ckbMajorHgrid = New System.Windows.Forms.CheckBox
        Me.ckbMajorVgrid = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.tabGraph2 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmbYaxisScale = New System.Windows.Forms.ComboBox
        Me.cmbXaxisScale = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.grpMisc = New System.Windows.Forms.GroupBox
        Me.btnSelectBitmapGraphicsFile = New System.Windows.Forms.Button
        Me.tabCurves = New System.Windows.Forms.TabPage
        Me.grpCurveMarker = New System.Windows.Forms.GroupBox
        Me.ckbTransparentMarkers = New System.Windows.Forms.CheckBox
        Me.tbcCurveAnaDig = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grpCurveConnect = New System.Windows.Forms.GroupBox
        Me.ckbVerticalTrace = New System.Windows.Forms.CheckBox
        Me.ckbForwardTrace = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpDigiDisplay = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cmbDigitalDisplayType = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtDigitalThreshold = New System.Windows.Forms.TextBox
        Me.btnLoadCurve = New System.Windows.Forms.Button
        Me.grpCurveFile = New System.Windows.Forms.GroupBox
        Me.btnBrowseCurveDataFile = New System.Windows.Forms.Button
        Me.pbxColor = New System.Windows.Forms.PictureBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ckbNoteUseCoordinates = New System.Windows.Forms.CheckBox
        Me.nudNoteXloc = New System.Windows.Forms.NumericUpDown
        Me.cmbNoteOrientation = New System.Windows.Forms.ComboBox
        Me.txtNoteYco = New System.Windows.Forms.TextBox
        Me.nudNoteYloc = New System.Windows.Forms.NumericUpDown
        Me.txtNoteXco = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblNoteYunit = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblNoteXunit = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ckbNoteItalic = New System.Windows.Forms.CheckBox
        Me.ckbNoteTransparent = New System.Windows.Forms.CheckBox
        Me.ckbNoteShowArrow = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnAddNote = New System.Windows.Forms.Button
        Me.txtNoteText = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.ckbNoteVisible = New System.Windows.Forms.CheckBox
        Me.lbxNotes = New System.Windows.Forms.ListBox
        Me.ctmLbxNotes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmNotesSelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNotesInvertSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmNotesCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNotesCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNotesPasteBefore = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNotesPasteAfter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmNotesNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNotesDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.txtNoteTitle = New System.Windows.Forms.TextBox
        Me.btnNextWindow = New System.Windows.Forms.Button
        Me.btnPrevWindow = New System.Windows.Forms.Button
        Me.HighlightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmLbxCurves.SuspendLayout()
        CType(Me.nudYcolumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudXcolumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLegendColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabControlGraphProp.SuspendLayout()
        Me.tabGraph1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpGraphType.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabGraph2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.grpMisc.SuspendLayout()
        Me.tabCurves.SuspendLayout()
        Me.grpCurveMarker.SuspendLayout()
        Me.tbcCurveAnaDig.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpCurveConnect.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpDigiDisplay.SuspendLayout()
        Me.grpCurveFile.SuspendLayout()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNotes.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudNoteXloc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNoteYloc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.ctmLbxNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(337, 516)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close the Graph Properties window")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lbxCurves
        '
        Me.lbxCurves.ContextMenuStrip = Me.ctmLbxCurves
        Me.lbxCurves.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lbxCurves.FormattingEnabled = True
        Me.lbxCurves.Location = New System.Drawing.Point(6, 32)
        Me.lbxCurves.Name = "lbxCurves"
        Me.lbxCurves.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxCurves.Size = New System.Drawing.Size(177, 264)
        Me.lbxCurves.TabIndex = 1
        '
        'ctmLbxCurves
        '
        Me.ctmLbxCurves.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmCurvesSelAll, Me.ctmCurvesInvertSelection, Me.ToolStripSeparator1, Me.ctmCurvesCopy, Me.ctmCurvesCut, Me.ctmCurvesPasteBefore, Me.ctmCurvesPasteAfter, Me.ToolStripSeparator2, Me.ctmCurvesLoad2Col, Me.ctmCurvesLoadSelectCol, Me.ctmCurvesLoadMultiCol, Me.ctmCurvesLoadAllCol, Me.ctmCurvesReload, Me.ctmCurvesNew, Me.ctmCurvesSaveAs, Me.ctmCurvesDelete, Me.ctmCurvesEdit, Me.ToolStripSeparator5, Me.HighlightToolStripMenuItem, Me.ctmCurvesStatistics})
        Me.ctmLbxCurves.Name = "ctmLbxCurves"
        Me.ctmLbxCurves.ShowImageMargin = False
        Me.ctmLbxCurves.Size = New System.Drawing.Size(253, 418)
        '
        'ctmCurvesSelAll
        '
        Me.ctmCurvesSelAll.Name = "ctmCurvesSelAll"
        Me.ctmCurvesSelAll.ShortcutKeyDisplayString = ""
        Me.ctmCurvesSelAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ctmCurvesSelAll.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesSelAll.Text = "Select All"
        '
        'ctmCurvesInvertSelection
        '
        Me.ctmCurvesInvertSelection.Name = "ctmCurvesInvertSelection"
        Me.ctmCurvesInvertSelection.ShortcutKeyDisplayString = ""
        Me.ctmCurvesInvertSelection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ctmCurvesInvertSelection.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'ctmCurvesCopy
        '
        Me.ctmCurvesCopy.Name = "ctmCurvesCopy"
        Me.ctmCurvesCopy.ShortcutKeyDisplayString = ""
        Me.ctmCurvesCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ctmCurvesCopy.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesCopy.Text = "Copy"
        '
        'ctmCurvesCut
        '
        Me.ctmCurvesCut.Name = "ctmCurvesCut"
        Me.ctmCurvesCut.ShortcutKeyDisplayString = ""
        Me.ctmCurvesCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ctmCurvesCut.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesCut.Text = "Cut"
        '
        'ctmCurvesPasteBefore
        '
        Me.ctmCurvesPasteBefore.Name = "ctmCurvesPasteBefore"
        Me.ctmCurvesPasteBefore.ShortcutKeyDisplayString = ""
        Me.ctmCurvesPasteBefore.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ctmCurvesPasteBefore.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesPasteBefore.Text = "Paste Before"
        '
        'ctmCurvesPasteAfter
        '
        Me.ctmCurvesPasteAfter.Name = "ctmCurvesPasteAfter"
        Me.ctmCurvesPasteAfter.ShortcutKeyDisplayString = ""
        Me.ctmCurvesPasteAfter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ctmCurvesPasteAfter.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesPasteAfter.Text = "Paste After"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        '
        'ctmCurvesLoad2Col
        '
        Me.ctmCurvesLoad2Col.Name = "ctmCurvesLoad2Col"
        Me.ctmCurvesLoad2Col.ShortcutKeyDisplayString = ""
        Me.ctmCurvesLoad2Col.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ctmCurvesLoad2Col.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesLoad2Col.Text = "Load Curve (First 2 Columns)"
        '
        'ctmCurvesLoadSelectCol
        '
        Me.ctmCurvesLoadSelectCol.Name = "ctmCurvesLoadSelectCol"
        Me.ctmCurvesLoadSelectCol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ctmCurvesLoadSelectCol.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesLoadSelectCol.Text = "Load Curve (Select 2 Columns)"
        '
        'ctmCurvesLoadMultiCol
        '
        Me.ctmCurvesLoadMultiCol.Name = "ctmCurvesLoadMultiCol"
        Me.ctmCurvesLoadMultiCol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ctmCurvesLoadMultiCol.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesLoadMultiCol.Text = "Load Curves (Multiple Columns)"
        '
        'ctmCurvesLoadAllCol
        '
        Me.ctmCurvesLoadAllCol.Name = "ctmCurvesLoadAllCol"
        Me.ctmCurvesLoadAllCol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ctmCurvesLoadAllCol.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesLoadAllCol.Text = "Load Curves (All Columns)"
        '
        'ctmCurvesReload
        '
        Me.ctmCurvesReload.Name = "ctmCurvesReload"
        Me.ctmCurvesReload.ShortcutKeyDisplayString = ""
        Me.ctmCurvesReload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ctmCurvesReload.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesReload.Text = "Reload Curve Data from File"
        '
        'ctmCurvesNew
        '
        Me.ctmCurvesNew.Name = "ctmCurvesNew"
        Me.ctmCurvesNew.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesNew.Text = "New"
        '
        'ctmCurvesSaveAs
        '
        Me.ctmCurvesSaveAs.Name = "ctmCurvesSaveAs"
        Me.ctmCurvesSaveAs.ShortcutKeyDisplayString = ""
        Me.ctmCurvesSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ctmCurvesSaveAs.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesSaveAs.Text = "Save As"
        '
        'ctmCurvesDelete
        '
        Me.ctmCurvesDelete.Name = "ctmCurvesDelete"
        Me.ctmCurvesDelete.ShortcutKeyDisplayString = ""
        Me.ctmCurvesDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ctmCurvesDelete.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesDelete.Text = "Delete"
        '
        'ctmCurvesEdit
        '
        Me.ctmCurvesEdit.Name = "ctmCurvesEdit"
        Me.ctmCurvesEdit.ShortcutKeyDisplayString = ""
        Me.ctmCurvesEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.ctmCurvesEdit.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesEdit.Text = "Edit Samples"
        '
        'ctmCurvesStatistics
        '
        Me.ctmCurvesStatistics.Name = "ctmCurvesStatistics"
        Me.ctmCurvesStatistics.ShortcutKeyDisplayString = ""
        Me.ctmCurvesStatistics.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ctmCurvesStatistics.Size = New System.Drawing.Size(252, 22)
        Me.ctmCurvesStatistics.Text = "Statistics"
        '
        'cmbConnect
        '
        Me.cmbConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnect.FormattingEnabled = True
        Me.cmbConnect.Items.AddRange(New Object() {"0 None", "1 Linear", "2 Step (First)", "3 Step (Middle)", "4 Step (Second)", "5 Histogram (Line)", "6 Histogram (Half)", "7 Histogram (Full)"})
        Me.cmbConnect.Location = New System.Drawing.Point(70, 19)
        Me.cmbConnect.Name = "cmbConnect"
        Me.cmbConnect.Size = New System.Drawing.Size(113, 21)
        Me.cmbConnect.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbConnect, "How the Samples of the Curve are Connected")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(34, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Style"
        '
        'cmbMarkSize
        '
        Me.cmbMarkSize.DropDownHeight = 200
        Me.cmbMarkSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkSize.FormattingEnabled = True
        Me.cmbMarkSize.IntegralHeight = False
        Me.cmbMarkSize.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "10", "12", "14", "16", "18", "20"})
        Me.cmbMarkSize.Location = New System.Drawing.Point(141, 19)
        Me.cmbMarkSize.Name = "cmbMarkSize"
        Me.cmbMarkSize.Size = New System.Drawing.Size(53, 21)
        Me.cmbMarkSize.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbMarkSize, "The Size of the Sample Markers")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(108, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Size"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(174, 516)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 8
        Me.btnRefresh.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Update the active graph")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cmbMarkType
        '
        Me.cmbMarkType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkType.FormattingEnabled = True
        Me.cmbMarkType.Items.AddRange(New Object() {"0 Dot", "1 X", "2 Cross", "3 Square", "4 Circle", "5 Diamond", "6 Star", "7 Triangle Up", "8 Triangle Right", "9 Triangle Down", "10 Triangle Left", "11 Filled Square", "12 Filled Circle", "13 Filled Diamond", "14 F. Triangle Up", "15 F. Triangle Rt.", "16 F. Triangle Dn.", "17 F. Triangle Lft."})
        Me.cmbMarkType.Location = New System.Drawing.Point(67, 46)
        Me.cmbMarkType.Name = "cmbMarkType"
        Me.cmbMarkType.Size = New System.Drawing.Size(127, 21)
        Me.cmbMarkType.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbMarkType, "Selects the Style of the Sample Markers")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(30, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Type"
        '
        'cmbClip
        '
        Me.cmbClip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClip.FormattingEnabled = True
        Me.cmbClip.Items.AddRange(New Object() {"0 Never", "1 No Sample", "2 One sample"})
        Me.cmbClip.Location = New System.Drawing.Point(70, 46)
        Me.cmbClip.Name = "cmbClip"
        Me.cmbClip.Size = New System.Drawing.Size(113, 21)
        Me.cmbClip.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbClip, "Selects if Curve is Displayed when Samples are not Inside of Plotting Area")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(40, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Clip"
        '
        'txtCurveTitle
        '
        Me.txtCurveTitle.Location = New System.Drawing.Point(6, 7)
        Me.txtCurveTitle.Name = "txtCurveTitle"
        Me.txtCurveTitle.Size = New System.Drawing.Size(177, 20)
        Me.txtCurveTitle.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCurveTitle, "The Name of the Curve Shown in the List and the Legend")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(189, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Title"
        '
        'ckbShowCurveInLegend
        '
        Me.ckbShowCurveInLegend.AutoSize = True
        Me.ckbShowCurveInLegend.Location = New System.Drawing.Point(325, 7)
        Me.ckbShowCurveInLegend.Name = "ckbShowCurveInLegend"
        Me.ckbShowCurveInLegend.Size = New System.Drawing.Size(74, 17)
        Me.ckbShowCurveInLegend.TabIndex = 3
        Me.ckbShowCurveInLegend.Text = "In Legend"
        Me.ckbShowCurveInLegend.UseVisualStyleBackColor = True
        '
        'cmbMarkFreq
        '
        Me.cmbMarkFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarkFreq.FormattingEnabled = True
        Me.cmbMarkFreq.Items.AddRange(New Object() {"0 Sample", "1 Grid"})
        Me.cmbMarkFreq.Location = New System.Drawing.Point(67, 72)
        Me.cmbMarkFreq.Name = "cmbMarkFreq"
        Me.cmbMarkFreq.Size = New System.Drawing.Size(127, 21)
        Me.cmbMarkFreq.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(30, 75)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Freq."
        '
        'nudYcolumn
        '
        Me.nudYcolumn.Location = New System.Drawing.Point(177, 19)
        Me.nudYcolumn.Name = "nudYcolumn"
        Me.nudYcolumn.Size = New System.Drawing.Size(50, 20)
        Me.nudYcolumn.TabIndex = 1
        '
        'nudXcolumn
        '
        Me.nudXcolumn.Location = New System.Drawing.Point(64, 19)
        Me.nudXcolumn.Name = "nudXcolumn"
        Me.nudXcolumn.Size = New System.Drawing.Size(50, 20)
        Me.nudXcolumn.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(119, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Y Column"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "X Column"
        '
        'cmbColor
        '
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(256, 60)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(127, 21)
        Me.cmbColor.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbColor, "The Color of Lines and Markers")
        '
        'txtCurveFile
        '
        Me.txtCurveFile.Location = New System.Drawing.Point(47, 47)
        Me.txtCurveFile.Name = "txtCurveFile"
        Me.txtCurveFile.Size = New System.Drawing.Size(336, 20)
        Me.txtCurveFile.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(197, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Color"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(192, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Line Width"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Name"
        '
        'cmbLineWidth
        '
        Me.cmbLineWidth.DropDownHeight = 200
        Me.cmbLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineWidth.FormattingEnabled = True
        Me.cmbLineWidth.IntegralHeight = False
        Me.cmbLineWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "10", "12", "14", "16", "18", "20"})
        Me.cmbLineWidth.Location = New System.Drawing.Point(256, 31)
        Me.cmbLineWidth.Name = "cmbLineWidth"
        Me.cmbLineWidth.Size = New System.Drawing.Size(127, 21)
        Me.cmbLineWidth.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbLineWidth, "The Line Thickness for Connecting Samples and Drawing Markers")
        '
        'ckbCurveVisible
        '
        Me.ckbCurveVisible.AutoSize = True
        Me.ckbCurveVisible.Location = New System.Drawing.Point(256, 7)
        Me.ckbCurveVisible.Name = "ckbCurveVisible"
        Me.ckbCurveVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckbCurveVisible.TabIndex = 2
        Me.ckbCurveVisible.Text = "Visible"
        Me.ToolTip1.SetToolTip(Me.ckbCurveVisible, "Turn On/Off the Curve")
        Me.ckbCurveVisible.UseVisualStyleBackColor = True
        '
        'ckbBacktrace
        '
        Me.ckbBacktrace.AutoSize = True
        Me.ckbBacktrace.Location = New System.Drawing.Point(4, 76)
        Me.ckbBacktrace.Name = "ckbBacktrace"
        Me.ckbBacktrace.Size = New System.Drawing.Size(51, 17)
        Me.ckbBacktrace.TabIndex = 4
        Me.ckbBacktrace.Text = "Back"
        Me.ToolTip1.SetToolTip(Me.ckbBacktrace, "Connect Points also if x-Value is Decreasing")
        Me.ckbBacktrace.UseVisualStyleBackColor = True
        '
        'btnAutoscale
        '
        Me.btnAutoscale.Location = New System.Drawing.Point(90, 516)
        Me.btnAutoscale.Name = "btnAutoscale"
        Me.btnAutoscale.Size = New System.Drawing.Size(75, 23)
        Me.btnAutoscale.TabIndex = 7
        Me.btnAutoscale.Text = "Autoscale"
        Me.ToolTip1.SetToolTip(Me.btnAutoscale, "Set the Range to Show all Curves")
        Me.btnAutoscale.UseVisualStyleBackColor = True
        '
        'cmbLegendPosition
        '
        Me.cmbLegendPosition.DropDownHeight = 140
        Me.cmbLegendPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegendPosition.FormattingEnabled = True
        Me.cmbLegendPosition.IntegralHeight = False
        Me.cmbLegendPosition.Items.AddRange(New Object() {"1 Left Top", "2 Middle Top", "3 Right Top", "4 Right Center", "5 Right Bottom", "6 Middle Bottom", "7 Left Bottom", "8 Left Center", "9 Middle Center", "10 Above", "11 Beyond", "12 Below", "13 Before"})
        Me.cmbLegendPosition.Location = New System.Drawing.Point(76, 18)
        Me.cmbLegendPosition.MaxDropDownItems = 15
        Me.cmbLegendPosition.Name = "cmbLegendPosition"
        Me.cmbLegendPosition.Size = New System.Drawing.Size(111, 21)
        Me.cmbLegendPosition.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbLegendPosition, "Where the Legend is Displayed in the Plotting Area")
        '
        'cmbAreaExtension
        '
        Me.cmbAreaExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaExtension.FormattingEnabled = True
        Me.cmbAreaExtension.Items.AddRange(New Object() {"0 None", "1 To full minor grid", "2 To full major grid"})
        Me.cmbAreaExtension.Location = New System.Drawing.Point(90, 19)
        Me.cmbAreaExtension.Name = "cmbAreaExtension"
        Me.cmbAreaExtension.Size = New System.Drawing.Size(148, 21)
        Me.cmbAreaExtension.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbAreaExtension, "How the plotting area is Extended Automatically")
        '
        'txtXmax
        '
        Me.txtXmax.Location = New System.Drawing.Point(285, 68)
        Me.txtXmax.Name = "txtXmax"
        Me.txtXmax.Size = New System.Drawing.Size(82, 20)
        Me.txtXmax.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtXmax, "The Right Limit of the Plotting Area")
        '
        'txtYmax
        '
        Me.txtYmax.Location = New System.Drawing.Point(60, 15)
        Me.txtYmax.Name = "txtYmax"
        Me.txtYmax.Size = New System.Drawing.Size(82, 20)
        Me.txtYmax.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtYmax, "The Top Extreme of the Plotting Area")
        '
        'txtXmin
        '
        Me.txtXmin.Location = New System.Drawing.Point(60, 68)
        Me.txtXmin.Name = "txtXmin"
        Me.txtXmin.Size = New System.Drawing.Size(82, 20)
        Me.txtXmin.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtXmin, "The Left Limit of the Plotting AreaP")
        '
        'txtYmin
        '
        Me.txtYmin.Location = New System.Drawing.Point(60, 41)
        Me.txtYmin.Name = "txtYmin"
        Me.txtYmin.Size = New System.Drawing.Size(82, 20)
        Me.txtYmin.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtYmin, "The Bottom Extreme of the Plotting Area")
        '
        'txtXunit
        '
        Me.txtXunit.Location = New System.Drawing.Point(327, 71)
        Me.txtXunit.Name = "txtXunit"
        Me.txtXunit.Size = New System.Drawing.Size(63, 20)
        Me.txtXunit.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtXunit, "The Unit of the X-Data Shown in Brackets after the X-Label")
        '
        'txtYunit
        '
        Me.txtYunit.Location = New System.Drawing.Point(327, 45)
        Me.txtYunit.Name = "txtYunit"
        Me.txtYunit.Size = New System.Drawing.Size(63, 20)
        Me.txtYunit.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtYunit, "The Unit of the Y-Data shown in Brackets after the Y-Label")
        '
        'txtXlabel
        '
        Me.txtXlabel.Location = New System.Drawing.Point(59, 71)
        Me.txtXlabel.Name = "txtXlabel"
        Me.txtXlabel.Size = New System.Drawing.Size(220, 20)
        Me.txtXlabel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtXlabel, "The Text Shown Below the Plotting Area")
        '
        'txtYlabel
        '
        Me.txtYlabel.CausesValidation = False
        Me.txtYlabel.Location = New System.Drawing.Point(59, 45)
        Me.txtYlabel.Name = "txtYlabel"
        Me.txtYlabel.Size = New System.Drawing.Size(220, 20)
        Me.txtYlabel.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtYlabel, "The Text Shown Above the Plotting Area")
        '
        'txtGraphTitle
        '
        Me.txtGraphTitle.Location = New System.Drawing.Point(86, 39)
        Me.txtGraphTitle.Name = "txtGraphTitle"
        Me.txtGraphTitle.Size = New System.Drawing.Size(262, 20)
        Me.txtGraphTitle.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtGraphTitle, "The Title of the Graph Shown in the Tab-Header")
        '
        'ckbShowLegend
        '
        Me.ckbShowLegend.AutoSize = True
        Me.ckbShowLegend.Checked = True
        Me.ckbShowLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbShowLegend.Location = New System.Drawing.Point(16, 46)
        Me.ckbShowLegend.Name = "ckbShowLegend"
        Me.ckbShowLegend.Size = New System.Drawing.Size(92, 17)
        Me.ckbShowLegend.TabIndex = 1
        Me.ckbShowLegend.Text = "Show Legend"
        Me.ToolTip1.SetToolTip(Me.ckbShowLegend, "Enable the Display of the Curve Legend")
        Me.ckbShowLegend.UseVisualStyleBackColor = True
        '
        'ckbShowPrefixes
        '
        Me.ckbShowPrefixes.AutoSize = True
        Me.ckbShowPrefixes.Checked = True
        Me.ckbShowPrefixes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbShowPrefixes.Location = New System.Drawing.Point(295, 69)
        Me.ckbShowPrefixes.Name = "ckbShowPrefixes"
        Me.ckbShowPrefixes.Size = New System.Drawing.Size(83, 17)
        Me.ckbShowPrefixes.TabIndex = 8
        Me.ckbShowPrefixes.Text = "Eng. Format"
        Me.ToolTip1.SetToolTip(Me.ckbShowPrefixes, "Use suffixes instead of exponential form for axis")
        Me.ckbShowPrefixes.UseVisualStyleBackColor = True
        '
        'cmbLegendFontSize
        '
        Me.cmbLegendFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegendFontSize.FormattingEnabled = True
        Me.cmbLegendFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "30", "36"})
        Me.cmbLegendFontSize.Location = New System.Drawing.Point(302, 41)
        Me.cmbLegendFontSize.Name = "cmbLegendFontSize"
        Me.cmbLegendFontSize.Size = New System.Drawing.Size(81, 21)
        Me.cmbLegendFontSize.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbLegendFontSize, "The Font Size of the Legend text")
        '
        'cmbLabelFontSize
        '
        Me.cmbLabelFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLabelFontSize.FormattingEnabled = True
        Me.cmbLabelFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "30", "36"})
        Me.cmbLabelFontSize.Location = New System.Drawing.Point(76, 41)
        Me.cmbLabelFontSize.Name = "cmbLabelFontSize"
        Me.cmbLabelFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbLabelFontSize.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbLabelFontSize, "The Font Size of the Labels above and below the axes")
        '
        'cmbGridFontSize
        '
        Me.cmbGridFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGridFontSize.FormattingEnabled = True
        Me.cmbGridFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "30", "36"})
        Me.cmbGridFontSize.Location = New System.Drawing.Point(302, 14)
        Me.cmbGridFontSize.Name = "cmbGridFontSize"
        Me.cmbGridFontSize.Size = New System.Drawing.Size(81, 21)
        Me.cmbGridFontSize.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbGridFontSize, "The Font Size of the Axis Marking")
        '
        'cmbNoteFontSize
        '
        Me.cmbNoteFontSize.FormattingEnabled = True
        Me.cmbNoteFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20"})
        Me.cmbNoteFontSize.Location = New System.Drawing.Point(129, 15)
        Me.cmbNoteFontSize.Name = "cmbNoteFontSize"
        Me.cmbNoteFontSize.Size = New System.Drawing.Size(93, 21)
        Me.cmbNoteFontSize.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbNoteFontSize, "The Font Size of the Labels above and below the axes")
        '
        'btnLeftTab
        '
        Me.btnLeftTab.Image = CType(resources.GetObject("btnLeftTab.Image"), System.Drawing.Image)
        Me.btnLeftTab.Location = New System.Drawing.Point(354, 35)
        Me.btnLeftTab.Name = "btnLeftTab"
        Me.btnLeftTab.Size = New System.Drawing.Size(23, 23)
        Me.btnLeftTab.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnLeftTab, "Graph Left")
        Me.btnLeftTab.UseVisualStyleBackColor = True
        '
        'btnDownCurve
        '
        Me.btnDownCurve.Image = CType(resources.GetObject("btnDownCurve.Image"), System.Drawing.Image)
        Me.btnDownCurve.Location = New System.Drawing.Point(6, 308)
        Me.btnDownCurve.Name = "btnDownCurve"
        Me.btnDownCurve.Size = New System.Drawing.Size(25, 23)
        Me.btnDownCurve.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnDownCurve, "Move Curve Down in List")
        Me.btnDownCurve.UseVisualStyleBackColor = True
        '
        'btnUpCurve
        '
        Me.btnUpCurve.Image = CType(resources.GetObject("btnUpCurve.Image"), System.Drawing.Image)
        Me.btnUpCurve.Location = New System.Drawing.Point(152, 308)
        Me.btnUpCurve.Name = "btnUpCurve"
        Me.btnUpCurve.Size = New System.Drawing.Size(25, 23)
        Me.btnUpCurve.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnUpCurve, "Move Curve Up in List")
        Me.btnUpCurve.UseVisualStyleBackColor = True
        '
        'btnUpNote
        '
        Me.btnUpNote.Image = CType(resources.GetObject("btnUpNote.Image"), System.Drawing.Image)
        Me.btnUpNote.Location = New System.Drawing.Point(133, 390)
        Me.btnUpNote.Name = "btnUpNote"
        Me.btnUpNote.Size = New System.Drawing.Size(25, 23)
        Me.btnUpNote.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnUpNote, "Move Curve Up in List")
        Me.btnUpNote.UseVisualStyleBackColor = True
        '
        'btnDownNote
        '
        Me.btnDownNote.Image = CType(resources.GetObject("btnDownNote.Image"), System.Drawing.Image)
        Me.btnDownNote.Location = New System.Drawing.Point(6, 390)
        Me.btnDownNote.Name = "btnDownNote"
        Me.btnDownNote.Size = New System.Drawing.Size(25, 23)
        Me.btnDownNote.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnDownNote, "Move Curve Down in List")
        Me.btnDownNote.UseVisualStyleBackColor = True
        '
        'btnRightTab
        '
        Me.btnRightTab.Image = CType(resources.GetObject("btnRightTab.Image"), System.Drawing.Image)
        Me.btnRightTab.Location = New System.Drawing.Point(383, 35)
        Me.btnRightTab.Name = "btnRightTab"
        Me.btnRightTab.Size = New System.Drawing.Size(23, 23)
        Me.btnRightTab.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnRightTab, "Graph Right")
        Me.btnRightTab.UseVisualStyleBackColor = True
        '
        'txtXspan
        '
        Me.txtXspan.Location = New System.Drawing.Point(285, 94)
        Me.txtXspan.Name = "txtXspan"
        Me.txtXspan.Size = New System.Drawing.Size(82, 20)
        Me.txtXspan.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtXspan, "The difference between right and left limit ")
        '
        'txtXcenter
        '
        Me.txtXcenter.Location = New System.Drawing.Point(60, 94)
        Me.txtXcenter.Name = "txtXcenter"
        Me.txtXcenter.Size = New System.Drawing.Size(82, 20)
        Me.txtXcenter.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtXcenter, "The mean of right and left limit")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.nudLegendColumns)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.cmbLegendPosition)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 60)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(393, 48)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Legend Properties"
        '
        'nudLegendColumns
        '
        Me.nudLegendColumns.Location = New System.Drawing.Point(299, 19)
        Me.nudLegendColumns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLegendColumns.Name = "nudLegendColumns"
        Me.nudLegendColumns.Size = New System.Drawing.Size(84, 20)
        Me.nudLegendColumns.TabIndex = 2
        Me.nudLegendColumns.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(220, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(73, 13)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "Max. Columns"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Position"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Area Extension"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtXspan)
        Me.GroupBox5.Controls.Add(Me.txtXcenter)
        Me.GroupBox5.Controls.Add(Me.ckbLogX)
        Me.GroupBox5.Controls.Add(Me.ckbLogY)
        Me.GroupBox5.Controls.Add(Me.txtXmax)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.txtYmax)
        Me.GroupBox5.Controls.Add(Me.txtXmin)
        Me.GroupBox5.Controls.Add(Me.txtYmin)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 292)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(399, 121)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Area"
        '
        'ckbLogX
        '
        Me.ckbLogX.AutoSize = True
        Me.ckbLogX.Location = New System.Drawing.Point(240, 43)
        Me.ckbLogX.Name = "ckbLogX"
        Me.ckbLogX.Size = New System.Drawing.Size(112, 17)
        Me.ckbLogX.TabIndex = 3
        Me.ckbLogX.Text = "Logarithmic X Axis"
        Me.ckbLogX.UseVisualStyleBackColor = True
        '
        'ckbLogY
        '
        Me.ckbLogY.AutoSize = True
        Me.ckbLogY.Location = New System.Drawing.Point(240, 17)
        Me.ckbLogY.Name = "ckbLogY"
        Me.ckbLogY.Size = New System.Drawing.Size(112, 17)
        Me.ckbLogY.TabIndex = 2
        Me.ckbLogY.Text = "Logarithmic Y Axis"
        Me.ckbLogY.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(237, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "X max"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(237, 97)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(42, 13)
        Me.Label36.TabIndex = 17
        Me.Label36.Text = "X Span"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 97)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 13)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "X Center"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "X min"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Y min"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Y max"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtHeadline)
        Me.GroupBox3.Controls.Add(Me.txtXunit)
        Me.GroupBox3.Controls.Add(Me.txtYunit)
        Me.GroupBox3.Controls.Add(Me.txtXlabel)
        Me.GroupBox3.Controls.Add(Me.txtYlabel)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 102)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Graph Text"
        '
        'txtHeadline
        '
        Me.txtHeadline.Location = New System.Drawing.Point(59, 19)
        Me.txtHeadline.Name = "txtHeadline"
        Me.txtHeadline.Size = New System.Drawing.Size(331, 20)
        Me.txtHeadline.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(295, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Unit"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Unit"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "X Label"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(4, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(49, 13)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "Headline"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Y Label"
        '
        'ckbLabelsAtAxisEnds
        '
        Me.ckbLabelsAtAxisEnds.AutoSize = True
        Me.ckbLabelsAtAxisEnds.Location = New System.Drawing.Point(160, 46)
        Me.ckbLabelsAtAxisEnds.Name = "ckbLabelsAtAxisEnds"
        Me.ckbLabelsAtAxisEnds.Size = New System.Drawing.Size(125, 17)
        Me.ckbLabelsAtAxisEnds.TabIndex = 4
        Me.ckbLabelsAtAxisEnds.Text = "Labels at End of Axis"
        Me.ckbLabelsAtAxisEnds.UseVisualStyleBackColor = True
        '
        'ckbVerticalYlabel
        '
        Me.ckbVerticalYlabel.AutoSize = True
        Me.ckbVerticalYlabel.Location = New System.Drawing.Point(160, 23)
        Me.ckbVerticalYlabel.Name = "ckbVerticalYlabel"
        Me.ckbVerticalYlabel.Size = New System.Drawing.Size(100, 17)
        Me.ckbVerticalYlabel.TabIndex = 3
        Me.ckbVerticalYlabel.Text = "Vertical Y Label"
        Me.ckbVerticalYlabel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Graph Tab"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbHeadFontSize)
        Me.GroupBox2.Controls.Add(Me.cmbLegendFontSize)
        Me.GroupBox2.Controls.Add(Me.cmbLabelFontSize)
        Me.GroupBox2.Controls.Add(Me.cmbGridFontSize)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(393, 79)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Font Sizes"
        '
        'cmbHeadFontSize
        '
        Me.cmbHeadFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHeadFontSize.FormattingEnabled = True
        Me.cmbHeadFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "30", "36"})
        Me.cmbHeadFontSize.Location = New System.Drawing.Point(76, 14)
        Me.cmbHeadFontSize.Name = "cmbHeadFontSize"
        Me.cmbHeadFontSize.Size = New System.Drawing.Size(70, 21)
        Me.cmbHeadFontSize.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(267, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Axis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Legend"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Labels"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(21, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(49, 13)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "Headline"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Bitmap Graphics File"
        '
        'txtGraphicsFile
        '
        Me.txtGraphicsFile.Location = New System.Drawing.Point(8, 69)
        Me.txtGraphicsFile.Name = "txtGraphicsFile"
        Me.txtGraphicsFile.Size = New System.Drawing.Size(375, 20)
        Me.txtGraphicsFile.TabIndex = 2
        '
        'txtWindowName
        '
        Me.txtWindowName.Location = New System.Drawing.Point(86, 12)
        Me.txtWindowName.Name = "txtWindowName"
        Me.txtWindowName.Size = New System.Drawing.Size(262, 20)
        Me.txtWindowName.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(23, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Window"
        '
        'btnDiscard
        '
        Me.btnDiscard.Location = New System.Drawing.Point(256, 516)
        Me.btnDiscard.Name = "btnDiscard"
        Me.btnDiscard.Size = New System.Drawing.Size(75, 23)
        Me.btnDiscard.TabIndex = 9
        Me.btnDiscard.Text = "Discard"
        Me.btnDiscard.UseVisualStyleBackColor = True
        '
        'tabControlGraphProp
        '
        Me.tabControlGraphProp.Controls.Add(Me.tabGraph1)
        Me.tabControlGraphProp.Controls.Add(Me.tabGraph2)
        Me.tabControlGraphProp.Controls.Add(Me.tabCurves)
        Me.tabControlGraphProp.Controls.Add(Me.tabNotes)
        Me.tabControlGraphProp.Location = New System.Drawing.Point(3, 65)
        Me.tabControlGraphProp.Name = "tabControlGraphProp"
        Me.tabControlGraphProp.SelectedIndex = 0
        Me.tabControlGraphProp.Size = New System.Drawing.Size(413, 445)
        Me.tabControlGraphProp.TabIndex = 6
        '
        'tabGraph1
        '
        Me.tabGraph1.Controls.Add(Me.GroupBox9)
        Me.tabGraph1.Controls.Add(Me.grpGraphType)
        Me.tabGraph1.Controls.Add(Me.GroupBox3)
        Me.tabGraph1.Controls.Add(Me.GroupBox1)
        Me.tabGraph1.Controls.Add(Me.GroupBox5)
        Me.tabGraph1.Location = New System.Drawing.Point(4, 22)
        Me.tabGraph1.Name = "tabGraph1"
        Me.tabGraph1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGraph1.Size = New System.Drawing.Size(405, 419)
        Me.tabGraph1.TabIndex = 0
        Me.tabGraph1.Text = "General"
        Me.tabGraph1.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmbMinorGridWidth)
        Me.GroupBox9.Controls.Add(Me.ckbMinorHgrid)
        Me.GroupBox9.Controls.Add(Me.ckbMinorVgrid)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.Location = New System.Drawing.Point(207, 107)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(195, 73)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Minor Grid"
        '
        'cmbMinorGridWidth
        '
        Me.cmbMinorGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinorGridWidth.FormattingEnabled = True
        Me.cmbMinorGridWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbMinorGridWidth.Location = New System.Drawing.Point(81, 42)
        Me.cmbMinorGridWidth.Name = "cmbMinorGridWidth"
        Me.cmbMinorGridWidth.Size = New System.Drawing.Size(61, 21)
        Me.cmbMinorGridWidth.TabIndex = 2
        '
        'ckbMinorHgrid
        '
        Me.ckbMinorHgrid.AutoSize = True
        Me.ckbMinorHgrid.Location = New System.Drawing.Point(6, 19)
        Me.ckbMinorHgrid.Name = "ckbMinorHgrid"
        Me.ckbMinorHgrid.Size = New System.Drawing.Size(73, 17)
        Me.ckbMinorHgrid.TabIndex = 0
        Me.ckbMinorHgrid.Text = "Horizontal"
        Me.ckbMinorHgrid.UseVisualStyleBackColor = True
        '
        'ckbMinorVgrid
        '
        Me.ckbMinorVgrid.AutoSize = True
        Me.ckbMinorVgrid.Location = New System.Drawing.Point(85, 19)
        Me.ckbMinorVgrid.Name = "ckbMinorVgrid"
        Me.ckbMinorVgrid.Size = New System.Drawing.Size(61, 17)
        Me.ckbMinorVgrid.TabIndex = 1
        Me.ckbMinorVgrid.Text = "Vertical"
        Me.ckbMinorVgrid.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(17, 45)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(58, 13)
        Me.Label48.TabIndex = 17
        Me.Label48.Text = "Line Width"
        '
        'grpGraphType
        '
        Me.grpGraphType.Controls.Add(Me.ckbUnitsAtAxis)
        Me.grpGraphType.Controls.Add(Me.cmbGraphType)
        Me.grpGraphType.Controls.Add(Me.ckbShowPrefixes)
        Me.grpGraphType.Controls.Add(Me.ckbLabelsAtAxisEnds)
        Me.grpGraphType.Controls.Add(Me.ckbShowLegend)
        Me.grpGraphType.Controls.Add(Me.Label46)
        Me.grpGraphType.Controls.Add(Me.ckbVerticalYlabel)
        Me.grpGraphType.Controls.Add(Me.ckbFrameGraph)
        Me.grpGraphType.Controls.Add(Me.ckbInvertBackground)
        Me.grpGraphType.Controls.Add(Me.ckbGridDashed)
        Me.grpGraphType.Location = New System.Drawing.Point(6, 6)
        Me.grpGraphType.Name = "grpGraphType"
        Me.grpGraphType.Size = New System.Drawing.Size(393, 95)
        Me.grpGraphType.TabIndex = 0
        Me.grpGraphType.TabStop = False
        Me.grpGraphType.Text = "Graph Appearance"
        '
        'ckbUnitsAtAxis
        '
        Me.ckbUnitsAtAxis.AutoSize = True
        Me.ckbUnitsAtAxis.Location = New System.Drawing.Point(295, 46)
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
        Me.cmbGraphType.Location = New System.Drawing.Point(50, 19)
        Me.cmbGraphType.Name = "cmbGraphType"
        Me.cmbGraphType.Size = New System.Drawing.Size(89, 21)
        Me.cmbGraphType.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 22)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 13)
        Me.Label46.TabIndex = 17
        Me.Label46.Text = "Type"
        '
        'ckbFrameGraph
        '
        Me.ckbFrameGraph.AutoSize = True
        Me.ckbFrameGraph.Location = New System.Drawing.Point(295, 23)
        Me.ckbFrameGraph.Name = "ckbFrameGraph"
        Me.ckbFrameGraph.Size = New System.Drawing.Size(87, 17)
        Me.ckbFrameGraph.TabIndex = 6
        Me.ckbFrameGraph.Text = "Frame Graph"
        Me.ckbFrameGraph.UseVisualStyleBackColor = True
        '
        'ckbInvertBackground
        '
        Me.ckbInvertBackground.AutoSize = True
        Me.ckbInvertBackground.Location = New System.Drawing.Point(16, 69)
        Me.ckbInvertBackground.Name = "ckbInvertBackground"
        Me.ckbInvertBackground.Size = New System.Drawing.Size(114, 17)
        Me.ckbInvertBackground.TabIndex = 2
        Me.ckbInvertBackground.Text = "Invert Background"
        Me.ckbInvertBackground.UseVisualStyleBackColor = True
        '
        'ckbGridDashed
        '
        Me.ckbGridDashed.AutoSize = True
        Me.ckbGridDashed.Location = New System.Drawing.Point(160, 69)
        Me.ckbGridDashed.Name = "ckbGridDashed"
        Me.ckbGridDashed.Size = New System.Drawing.Size(85, 17)
        Me.ckbGridDashed.TabIndex = 5
        Me.ckbGridDashed.Text = "Dashed Grid"
        Me.ckbGridDashed.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMajorGridWidth)
        Me.GroupBox1.Controls.Add(Me.ckbMajorHgrid)
        Me.GroupBox1.Controls.Add(Me.ckbMajorVgrid)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 73)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Major Grid"
        '
        'cmbMajorGridWidth
        '
        Me.cmbMajorGridWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorGridWidth.FormattingEnabled = True
        Me.cmbMajorGridWidth.Items.AddRange(New Object() {"1", "3", "5", "7"})
        Me.cmbMajorGridWidth.Location = New System.Drawing.Point(91, 42)
        Me.cmbMajorGridWidth.Name = "cmbMajorGridWidth"
        Me.cmbMajorGridWidth.Size = New System.Drawing.Size(61, 21)
        Me.cmbMajorGridWidth.TabIndex = 2
        '
        'ckbMajorHgrid
        '
        Me.ckbMajorHgrid.AutoSize = True
        Me.ckbMajorHgrid.Location = New System.Drawing.Point(6, 19)
        Me.ckbMajorHgrid.Name = "ckbMajorHgrid"
        Me.ckbMajorHgrid.Size = New System.Drawing.Size(73, 17)
        Me.ckbMajorHgrid.TabIndex = 0
        Me.ckbMajorHgrid.Text = "Horizontal"
        Me.ckbMajorHgrid.UseVisualStyleBackColor = True
        '
        'ckbMajorVgrid
        '
        Me.ckbMajorVgrid.AutoSize = True
        Me.ckbMajorVgrid.Location = New System.Drawing.Point(91, 19)
        Me.ckbMajorVgrid.Name = "ckbMajorVgrid"
        Me.ckbMajorVgrid.Size = New System.Drawing.Size(61, 17)
        Me.ckbMajorVgrid.TabIndex = 1
        Me.ckbMajorVgrid.Text = "Vertical"
        Me.ckbMajorVgrid.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(27, 45)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 17
        Me.Label47.Text = "Line Width"
        '
        'tabGraph2
        '
        Me.tabGraph2.Controls.Add(Me.GroupBox8)
        Me.tabGraph2.Controls.Add(Me.grpMisc)
        Me.tabGraph2.Controls.Add(Me.GroupBox6)
        Me.tabGraph2.Controls.Add(Me.GroupBox2)
        Me.tabGraph2.Location = New System.Drawing.Point(4, 22)
        Me.tabGraph2.Name = "tabGraph2"
        Me.tabGraph2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGraph2.Size = New System.Drawing.Size(405, 419)
        Me.tabGraph2.TabIndex = 3
        Me.tabGraph2.Text = "Advanced"
        Me.tabGraph2.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbYaxisScale)
        Me.GroupBox8.Controls.Add(Me.cmbXaxisScale)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(393, 46)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Axis Scale"
        '
        'cmbYaxisScale
        '
        Me.cmbYaxisScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYaxisScale.FormattingEnabled = True
        Me.cmbYaxisScale.Items.AddRange(New Object() {"Auto", "1E-24", "1E-21", "1E-18", "1E-15", "1E-12", "1E-9", "1E-6", "1E-3", "1", "1E3", "1E6", "1E9", "1E12", "1E15", "1E18", "1E21", "1E24"})
        Me.cmbYaxisScale.Location = New System.Drawing.Point(299, 19)
        Me.cmbYaxisScale.Name = "cmbYaxisScale"
        Me.cmbYaxisScale.Size = New System.Drawing.Size(84, 21)
        Me.cmbYaxisScale.TabIndex = 1
        '
        'cmbXaxisScale
        '
        Me.cmbXaxisScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXaxisScale.FormattingEnabled = True
        Me.cmbXaxisScale.Items.AddRange(New Object() {"Auto", "1E-24", "1E-21", "1E-18", "1E-15", "1E-12", "1E-9", "1E-6", "1E-3", "1", "1E3", "1E6", "1E9", "1E12", "1E15", "1E18", "1E21", "1E24"})
        Me.cmbXaxisScale.Location = New System.Drawing.Point(76, 19)
        Me.cmbXaxisScale.Name = "cmbXaxisScale"
        Me.cmbXaxisScale.Size = New System.Drawing.Size(84, 21)
        Me.cmbXaxisScale.TabIndex = 0
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(257, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(36, 13)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = "Y-Axis"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(36, 22)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 13)
        Me.Label44.TabIndex = 23
        Me.Label44.Text = "X-Axis"
        '
        'grpMisc
        '
        Me.grpMisc.Controls.Add(Me.btnSelectBitmapGraphicsFile)
        Me.grpMisc.Controls.Add(Me.txtGraphicsFile)
        Me.grpMisc.Controls.Add(Me.Label1)
        Me.grpMisc.Controls.Add(Me.cmbAreaExtension)
        Me.grpMisc.Controls.Add(Me.Label23)
        Me.grpMisc.Location = New System.Drawing.Point(6, 199)
        Me.grpMisc.Name = "grpMisc"
        Me.grpMisc.Size = New System.Drawing.Size(393, 101)
        Me.grpMisc.TabIndex = 3
        Me.grpMisc.TabStop = False
        Me.grpMisc.Text = "Misc"
        '
        'btnSelectBitmapGraphicsFile
        '
        Me.btnSelectBitmapGraphicsFile.Location = New System.Drawing.Point(308, 40)
        Me.btnSelectBitmapGraphicsFile.Name = "btnSelectBitmapGraphicsFile"
        Me.btnSelectBitmapGraphicsFile.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectBitmapGraphicsFile.TabIndex = 1
        Me.btnSelectBitmapGraphicsFile.Text = "Select"
        Me.btnSelectBitmapGraphicsFile.UseVisualStyleBackColor = True
        '
        'tabCurves
        '
        Me.tabCurves.Controls.Add(Me.grpCurveMarker)
        Me.tabCurves.Controls.Add(Me.tbcCurveAnaDig)
        Me.tabCurves.Controls.Add(Me.btnLoadCurve)
        Me.tabCurves.Controls.Add(Me.ckbShowCurveInLegend)
        Me.tabCurves.Controls.Add(Me.grpCurveFile)
        Me.tabCurves.Controls.Add(Me.lbxCurves)
        Me.tabCurves.Controls.Add(Me.ckbCurveVisible)
        Me.tabCurves.Controls.Add(Me.txtCurveTitle)
        Me.tabCurves.Controls.Add(Me.Label20)
        Me.tabCurves.Controls.Add(Me.cmbLineWidth)
        Me.tabCurves.Controls.Add(Me.btnDownCurve)
        Me.tabCurves.Controls.Add(Me.btnUpCurve)
        Me.tabCurves.Controls.Add(Me.pbxColor)
        Me.tabCurves.Controls.Add(Me.cmbColor)
        Me.tabCurves.Controls.Add(Me.Label21)
        Me.tabCurves.Controls.Add(Me.Label19)
        Me.tabCurves.Location = New System.Drawing.Point(4, 22)
        Me.tabCurves.Name = "tabCurves"
        Me.tabCurves.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCurves.Size = New System.Drawing.Size(405, 419)
        Me.tabCurves.TabIndex = 1
        Me.tabCurves.Text = "Curves"
        Me.tabCurves.UseVisualStyleBackColor = True
        '
        'grpCurveMarker
        '
        Me.grpCurveMarker.Controls.Add(Me.ckbTransparentMarkers)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkSize)
        Me.grpCurveMarker.Controls.Add(Me.Label17)
        Me.grpCurveMarker.Controls.Add(Me.Label16)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkType)
        Me.grpCurveMarker.Controls.Add(Me.Label27)
        Me.grpCurveMarker.Controls.Add(Me.cmbMarkFreq)
        Me.grpCurveMarker.Location = New System.Drawing.Point(189, 88)
        Me.grpCurveMarker.Name = "grpCurveMarker"
        Me.grpCurveMarker.Size = New System.Drawing.Size(210, 100)
        Me.grpCurveMarker.TabIndex = 6
        Me.grpCurveMarker.TabStop = False
        Me.grpCurveMarker.Text = "Marker"
        '
        'ckbTransparentMarkers
        '
        Me.ckbTransparentMarkers.AutoSize = True
        Me.ckbTransparentMarkers.Location = New System.Drawing.Point(10, 21)
        Me.ckbTransparentMarkers.Name = "ckbTransparentMarkers"
        Me.ckbTransparentMarkers.Size = New System.Drawing.Size(83, 17)
        Me.ckbTransparentMarkers.TabIndex = 45
        Me.ckbTransparentMarkers.Text = "Transparent"
        Me.ckbTransparentMarkers.UseVisualStyleBackColor = True
        '
        'tbcCurveAnaDig
        '
        Me.tbcCurveAnaDig.Controls.Add(Me.TabPage1)
        Me.tbcCurveAnaDig.Controls.Add(Me.TabPage2)
        Me.tbcCurveAnaDig.Location = New System.Drawing.Point(189, 194)
        Me.tbcCurveAnaDig.Name = "tbcCurveAnaDig"
        Me.tbcCurveAnaDig.SelectedIndex = 0
        Me.tbcCurveAnaDig.Size = New System.Drawing.Size(210, 137)
        Me.tbcCurveAnaDig.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpCurveConnect)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(202, 111)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Analog"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpCurveConnect
        '
        Me.grpCurveConnect.Controls.Add(Me.ckbVerticalTrace)
        Me.grpCurveConnect.Controls.Add(Me.ckbForwardTrace)
        Me.grpCurveConnect.Controls.Add(Me.ckbBacktrace)
        Me.grpCurveConnect.Controls.Add(Me.cmbConnect)
        Me.grpCurveConnect.Controls.Add(Me.Label18)
        Me.grpCurveConnect.Controls.Add(Me.Label15)
        Me.grpCurveConnect.Controls.Add(Me.cmbClip)
        Me.grpCurveConnect.Location = New System.Drawing.Point(6, 6)
        Me.grpCurveConnect.Name = "grpCurveConnect"
        Me.grpCurveConnect.Size = New System.Drawing.Size(190, 99)
        Me.grpCurveConnect.TabIndex = 19
        Me.grpCurveConnect.TabStop = False
        Me.grpCurveConnect.Text = "Connect"
        '
        'ckbVerticalTrace
        '
        Me.ckbVerticalTrace.AutoSize = True
        Me.ckbVerticalTrace.Location = New System.Drawing.Point(113, 76)
        Me.ckbVerticalTrace.Name = "ckbVerticalTrace"
        Me.ckbVerticalTrace.Size = New System.Drawing.Size(61, 17)
        Me.ckbVerticalTrace.TabIndex = 21
        Me.ckbVerticalTrace.Text = "Vertical"
        Me.ckbVerticalTrace.UseVisualStyleBackColor = True
        '
        'ckbForwardTrace
        '
        Me.ckbForwardTrace.AutoSize = True
        Me.ckbForwardTrace.Location = New System.Drawing.Point(61, 76)
        Me.ckbForwardTrace.Name = "ckbForwardTrace"
        Me.ckbForwardTrace.Size = New System.Drawing.Size(46, 17)
        Me.ckbForwardTrace.TabIndex = 20
        Me.ckbForwardTrace.Text = "Fwd"
        Me.ckbForwardTrace.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpDigiDisplay)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(202, 111)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Digital"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpDigiDisplay
        '
        Me.grpDigiDisplay.Controls.Add(Me.Label43)
        Me.grpDigiDisplay.Controls.Add(Me.cmbDigitalDisplayType)
        Me.grpDigiDisplay.Controls.Add(Me.Label42)
        Me.grpDigiDisplay.Controls.Add(Me.txtDigitalThreshold)
        Me.grpDigiDisplay.Location = New System.Drawing.Point(6, 6)
        Me.grpDigiDisplay.Name = "grpDigiDisplay"
        Me.grpDigiDisplay.Size = New System.Drawing.Size(190, 99)
        Me.grpDigiDisplay.TabIndex = 21
        Me.grpDigiDisplay.TabStop = False
        Me.grpDigiDisplay.Text = "Display"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(42, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(31, 13)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Type"
        '
        'cmbDigitalDisplayType
        '
        Me.cmbDigitalDisplayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigitalDisplayType.FormattingEnabled = True
        Me.cmbDigitalDisplayType.Items.AddRange(New Object() {"Bit", "Word", "Word (bin)", "Word (dec)", "Word (hex)"})
        Me.cmbDigitalDisplayType.Location = New System.Drawing.Point(81, 19)
        Me.cmbDigitalDisplayType.Name = "cmbDigitalDisplayType"
        Me.cmbDigitalDisplayType.Size = New System.Drawing.Size(102, 21)
        Me.cmbDigitalDisplayType.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 49)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Bit Threshold"
        '
        'txtDigitalThreshold
        '
        Me.txtDigitalThreshold.Location = New System.Drawing.Point(81, 46)
        Me.txtDigitalThreshold.Name = "txtDigitalThreshold"
        Me.txtDigitalThreshold.Size = New System.Drawing.Size(102, 20)
        Me.txtDigitalThreshold.TabIndex = 1
        '
        'btnLoadCurve
        '
        Me.btnLoadCurve.Location = New System.Drawing.Point(66, 308)
        Me.btnLoadCurve.Name = "btnLoadCurve"
        Me.btnLoadCurve.Size = New System.Drawing.Size(54, 23)
        Me.btnLoadCurve.TabIndex = 9
        Me.btnLoadCurve.Text = "Load"
        Me.btnLoadCurve.UseVisualStyleBackColor = True
        '
        'grpCurveFile
        '
        Me.grpCurveFile.Controls.Add(Me.btnBrowseCurveDataFile)
        Me.grpCurveFile.Controls.Add(Me.nudYcolumn)
        Me.grpCurveFile.Controls.Add(Me.txtCurveFile)
        Me.grpCurveFile.Controls.Add(Me.Label22)
        Me.grpCurveFile.Controls.Add(Me.Label24)
        Me.grpCurveFile.Controls.Add(Me.Label25)
        Me.grpCurveFile.Controls.Add(Me.nudXcolumn)
        Me.grpCurveFile.Location = New System.Drawing.Point(6, 337)
        Me.grpCurveFile.Name = "grpCurveFile"
        Me.grpCurveFile.Size = New System.Drawing.Size(393, 76)
        Me.grpCurveFile.TabIndex = 11
        Me.grpCurveFile.TabStop = False
        Me.grpCurveFile.Text = "Data File"
        '
        'btnBrowseCurveDataFile
        '
        Me.btnBrowseCurveDataFile.Location = New System.Drawing.Point(308, 16)
        Me.btnBrowseCurveDataFile.Name = "btnBrowseCurveDataFile"
        Me.btnBrowseCurveDataFile.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseCurveDataFile.TabIndex = 2
        Me.btnBrowseCurveDataFile.Text = "Browse"
        Me.btnBrowseCurveDataFile.UseVisualStyleBackColor = True
        '
        'pbxColor
        '
        Me.pbxColor.Location = New System.Drawing.Point(230, 60)
        Me.pbxColor.Name = "pbxColor"
        Me.pbxColor.Size = New System.Drawing.Size(20, 20)
        Me.pbxColor.TabIndex = 40
        Me.pbxColor.TabStop = False
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.GroupBox7)
        Me.tabNotes.Controls.Add(Me.btnUpNote)
        Me.tabNotes.Controls.Add(Me.GroupBox4)
        Me.tabNotes.Controls.Add(Me.btnDownNote)
        Me.tabNotes.Controls.Add(Me.btnAddNote)
        Me.tabNotes.Controls.Add(Me.txtNoteText)
        Me.tabNotes.Controls.Add(Me.Label34)
        Me.tabNotes.Controls.Add(Me.ckbNoteVisible)
        Me.tabNotes.Controls.Add(Me.lbxNotes)
        Me.tabNotes.Controls.Add(Me.txtNoteTitle)
        Me.tabNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(405, 419)
        Me.tabNotes.TabIndex = 2
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ckbNoteUseCoordinates)
        Me.GroupBox7.Controls.Add(Me.nudNoteXloc)
        Me.GroupBox7.Controls.Add(Me.cmbNoteOrientation)
        Me.GroupBox7.Controls.Add(Me.txtNoteYco)
        Me.GroupBox7.Controls.Add(Me.nudNoteYloc)
        Me.GroupBox7.Controls.Add(Me.txtNoteXco)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.lblNoteYunit)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.lblNoteXunit)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Location = New System.Drawing.Point(167, 203)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(228, 183)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Location"
        '
        'ckbNoteUseCoordinates
        '
        Me.ckbNoteUseCoordinates.AutoSize = True
        Me.ckbNoteUseCoordinates.Location = New System.Drawing.Point(78, 70)
        Me.ckbNoteUseCoordinates.Name = "ckbNoteUseCoordinates"
        Me.ckbNoteUseCoordinates.Size = New System.Drawing.Size(104, 17)
        Me.ckbNoteUseCoordinates.TabIndex = 2
        Me.ckbNoteUseCoordinates.Text = "Use Coordinates"
        Me.ckbNoteUseCoordinates.UseVisualStyleBackColor = True
        '
        'nudNoteXloc
        '
        Me.nudNoteXloc.DecimalPlaces = 1
        Me.nudNoteXloc.Location = New System.Drawing.Point(78, 17)
        Me.nudNoteXloc.Name = "nudNoteXloc"
        Me.nudNoteXloc.Size = New System.Drawing.Size(114, 20)
        Me.nudNoteXloc.TabIndex = 0
        '
        'cmbNoteOrientation
        '
        Me.cmbNoteOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoteOrientation.FormattingEnabled = True
        Me.cmbNoteOrientation.Items.AddRange(New Object() {"1 Left Top", "2 Middle Top", "3 Right Top", "4 Right Center", "5 Right Bottom", "6 Middle Bottom", "7 Left Bottom", "8 Left Center", "9 Middle Center"})
        Me.cmbNoteOrientation.Location = New System.Drawing.Point(78, 145)
        Me.cmbNoteOrientation.Name = "cmbNoteOrientation"
        Me.cmbNoteOrientation.Size = New System.Drawing.Size(114, 21)
        Me.cmbNoteOrientation.TabIndex = 5
        '
        'txtNoteYco
        '
        Me.txtNoteYco.Location = New System.Drawing.Point(78, 119)
        Me.txtNoteYco.Name = "txtNoteYco"
        Me.txtNoteYco.Size = New System.Drawing.Size(114, 20)
        Me.txtNoteYco.TabIndex = 4
        '
        'nudNoteYloc
        '
        Me.nudNoteYloc.DecimalPlaces = 1
        Me.nudNoteYloc.Location = New System.Drawing.Point(78, 44)
        Me.nudNoteYloc.Name = "nudNoteYloc"
        Me.nudNoteYloc.Size = New System.Drawing.Size(114, 20)
        Me.nudNoteYloc.TabIndex = 1
        '
        'txtNoteXco
        '
        Me.txtNoteXco.Location = New System.Drawing.Point(78, 93)
        Me.txtNoteXco.Name = "txtNoteXco"
        Me.txtNoteXco.Size = New System.Drawing.Size(114, 20)
        Me.txtNoteXco.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(14, 148)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Orientation"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(32, 19)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(39, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "X Pixel"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(32, 46)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Y Pixel"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(198, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(15, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "%"
        '
        'lblNoteYunit
        '
        Me.lblNoteYunit.AutoSize = True
        Me.lblNoteYunit.Location = New System.Drawing.Point(198, 122)
        Me.lblNoteYunit.Name = "lblNoteYunit"
        Me.lblNoteYunit.Size = New System.Drawing.Size(10, 13)
        Me.lblNoteYunit.TabIndex = 7
        Me.lblNoteYunit.Text = "-"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(198, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "%"
        '
        'lblNoteXunit
        '
        Me.lblNoteXunit.AutoSize = True
        Me.lblNoteXunit.Location = New System.Drawing.Point(198, 96)
        Me.lblNoteXunit.Name = "lblNoteXunit"
        Me.lblNoteXunit.Size = New System.Drawing.Size(10, 13)
        Me.lblNoteXunit.TabIndex = 7
        Me.lblNoteXunit.Text = "-"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 96)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "X Coordinate"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(4, 122)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(68, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Y Coordinate"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ckbNoteItalic)
        Me.GroupBox4.Controls.Add(Me.ckbNoteTransparent)
        Me.GroupBox4.Controls.Add(Me.ckbNoteShowArrow)
        Me.GroupBox4.Controls.Add(Me.cmbNoteFontSize)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Location = New System.Drawing.Point(167, 131)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(228, 66)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Appearance"
        '
        'ckbNoteItalic
        '
        Me.ckbNoteItalic.AutoSize = True
        Me.ckbNoteItalic.Location = New System.Drawing.Point(6, 19)
        Me.ckbNoteItalic.Name = "ckbNoteItalic"
        Me.ckbNoteItalic.Size = New System.Drawing.Size(48, 17)
        Me.ckbNoteItalic.TabIndex = 0
        Me.ckbNoteItalic.Text = "Italic"
        Me.ckbNoteItalic.UseVisualStyleBackColor = True
        '
        'ckbNoteTransparent
        '
        Me.ckbNoteTransparent.AutoSize = True
        Me.ckbNoteTransparent.Location = New System.Drawing.Point(129, 44)
        Me.ckbNoteTransparent.Name = "ckbNoteTransparent"
        Me.ckbNoteTransparent.Size = New System.Drawing.Size(83, 17)
        Me.ckbNoteTransparent.TabIndex = 3
        Me.ckbNoteTransparent.Text = "Transparent"
        Me.ckbNoteTransparent.UseVisualStyleBackColor = True
        '
        'ckbNoteShowArrow
        '
        Me.ckbNoteShowArrow.AutoSize = True
        Me.ckbNoteShowArrow.Location = New System.Drawing.Point(6, 42)
        Me.ckbNoteShowArrow.Name = "ckbNoteShowArrow"
        Me.ckbNoteShowArrow.Size = New System.Drawing.Size(83, 17)
        Me.ckbNoteShowArrow.TabIndex = 2
        Me.ckbNoteShowArrow.Text = "Show Arrow"
        Me.ckbNoteShowArrow.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(72, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(51, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Font Size"
        '
        'btnAddNote
        '
        Me.btnAddNote.Location = New System.Drawing.Point(56, 390)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(54, 23)
        Me.btnAddNote.TabIndex = 7
        Me.btnAddNote.Text = "Add"
        Me.btnAddNote.UseVisualStyleBackColor = True
        '
        'txtNoteText
        '
        Me.txtNoteText.AcceptsReturn = True
        Me.txtNoteText.Location = New System.Drawing.Point(167, 51)
        Me.txtNoteText.Multiline = True
        Me.txtNoteText.Name = "txtNoteText"
        Me.txtNoteText.Size = New System.Drawing.Size(228, 74)
        Me.txtNoteText.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(164, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(28, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Text"
        '
        'ckbNoteVisible
        '
        Me.ckbNoteVisible.AutoSize = True
        Me.ckbNoteVisible.Location = New System.Drawing.Point(167, 8)
        Me.ckbNoteVisible.Name = "ckbNoteVisible"
        Me.ckbNoteVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckbNoteVisible.TabIndex = 2
        Me.ckbNoteVisible.Text = "Visible"
        Me.ckbNoteVisible.UseVisualStyleBackColor = True
        '
        'lbxNotes
        '
        Me.lbxNotes.ContextMenuStrip = Me.ctmLbxNotes
        Me.lbxNotes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lbxNotes.FormattingEnabled = True
        Me.lbxNotes.Location = New System.Drawing.Point(6, 31)
        Me.lbxNotes.Name = "lbxNotes"
        Me.lbxNotes.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxNotes.Size = New System.Drawing.Size(152, 355)
        Me.lbxNotes.TabIndex = 1
        '
        'ctmLbxNotes
        '
        Me.ctmLbxNotes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmNotesSelAll, Me.ctmNotesInvertSelection, Me.ToolStripSeparator3, Me.ctmNotesCopy, Me.ctmNotesCut, Me.ctmNotesPasteBefore, Me.ctmNotesPasteAfter, Me.ToolStripSeparator4, Me.ctmNotesNew, Me.ctmNotesDelete})
        Me.ctmLbxNotes.Name = "ctmLbxNotes"
        Me.ctmLbxNotes.ShowImageMargin = False
        Me.ctmLbxNotes.Size = New System.Drawing.Size(176, 192)
        '
        'ctmNotesSelAll
        '
        Me.ctmNotesSelAll.Name = "ctmNotesSelAll"
        Me.ctmNotesSelAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ctmNotesSelAll.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesSelAll.Text = "Select All"
        '
        'ctmNotesInvertSelection
        '
        Me.ctmNotesInvertSelection.Name = "ctmNotesInvertSelection"
        Me.ctmNotesInvertSelection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ctmNotesInvertSelection.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(172, 6)
        '
        'ctmNotesCopy
        '
        Me.ctmNotesCopy.Name = "ctmNotesCopy"
        Me.ctmNotesCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ctmNotesCopy.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesCopy.Text = "Copy"
        '
        'ctmNotesCut
        '
        Me.ctmNotesCut.Name = "ctmNotesCut"
        Me.ctmNotesCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ctmNotesCut.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesCut.Text = "Cut"
        '
        'ctmNotesPasteBefore
        '
        Me.ctmNotesPasteBefore.Name = "ctmNotesPasteBefore"
        Me.ctmNotesPasteBefore.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ctmNotesPasteBefore.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesPasteBefore.Text = "Paste Before"
        '
        'ctmNotesPasteAfter
        '
        Me.ctmNotesPasteAfter.Name = "ctmNotesPasteAfter"
        Me.ctmNotesPasteAfter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ctmNotesPasteAfter.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesPasteAfter.Text = "Paste After"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(172, 6)
        '
        'ctmNotesNew
        '
        Me.ctmNotesNew.Name = "ctmNotesNew"
        Me.ctmNotesNew.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesNew.Text = "New"
        '
        'ctmNotesDelete
        '
        Me.ctmNotesDelete.Name = "ctmNotesDelete"
        Me.ctmNotesDelete.ShortcutKeyDisplayString = ""
        Me.ctmNotesDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ctmNotesDelete.Size = New System.Drawing.Size(175, 22)
        Me.ctmNotesDelete.Text = "Delete"
        '
        'txtNoteTitle
        '
        Me.txtNoteTitle.Location = New System.Drawing.Point(6, 6)
        Me.txtNoteTitle.Name = "txtNoteTitle"
        Me.txtNoteTitle.Size = New System.Drawing.Size(152, 20)
        Me.txtNoteTitle.TabIndex = 0
        '
        'btnNextWindow
        '
        Me.btnNextWindow.Image = CType(resources.GetObject("btnNextWindow.Image"), System.Drawing.Image)
        Me.btnNextWindow.Location = New System.Drawing.Point(383, 9)
        Me.btnNextWindow.Name = "btnNextWindow"
        Me.btnNextWindow.Size = New System.Drawing.Size(23, 23)
        Me.btnNextWindow.TabIndex = 2
        Me.btnNextWindow.UseVisualStyleBackColor = True
        '
        'btnPrevWindow
        '
        Me.btnPrevWindow.Image = CType(resources.GetObject("btnPrevWindow.Image"), System.Drawing.Image)
        Me.btnPrevWindow.Location = New System.Drawing.Point(354, 9)
        Me.btnPrevWindow.Name = "btnPrevWindow"
        Me.btnPrevWindow.Size = New System.Drawing.Size(23, 23)
        Me.btnPrevWindow.TabIndex = 1
        Me.btnPrevWindow.UseVisualStyleBackColor = True
        '
        'HighlightToolStripMenuItem
        '
        Me.HighlightToolStripMenuItem.Name = "HighlightToolStripMenuItem"
        Me.HighlightToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HighlightToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.HighlightToolStripMenuItem.Text = "Highlight"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(249, 6)
        '
        'GraphProp
        '
        Me.AcceptButton = Me.btnRefresh
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(418, 545)
        Me.Controls.Add(Me.txtWindowName)
        Me.Controls.Add(Me.txtGraphTitle)
        Me.Controls.Add(Me.btnNextWindow)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnRightTab)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.btnLeftTab)
        Me.Controls.Add(Me.btnPrevWindow)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnAutoscale)
        Me.Controls.Add(Me.tabControlGraphProp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnDiscard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GraphProp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Graph Properties"
        Me.ctmLbxCurves.ResumeLayout(False)
        CType(Me.nudYcolumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudXcolumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLegendColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabControlGraphProp.ResumeLayout(False)
        Me.tabGraph1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpGraphType.ResumeLayout(False)
        Me.grpGraphType.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabGraph2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.grpMisc.ResumeLayout(False)
        Me.grpMisc.PerformLayout()
        Me.tabCurves.ResumeLayout(False)
        Me.tabCurves.PerformLayout()
        Me.grpCurveMarker.ResumeLayout(False)
        Me.grpCurveMarker.PerformLayout()
        Me.tbcCurveAnaDig.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpCurveConnect.ResumeLayout(False)
        Me.grpCurveConnect.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grpDigiDisplay.ResumeLayout(False)
        Me.grpDigiDisplay.PerformLayout()
        Me.grpCurveFile.ResumeLayout(False)
        Me.grpCurveFile.PerformLayout()
        CType(Me.pbxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudNoteXloc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNoteYloc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ctmLbxNotes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
