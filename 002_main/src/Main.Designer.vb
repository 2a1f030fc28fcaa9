Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New ToolStripExtensions.MenuStripEx
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileReload = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileImport = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileSaveSession = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileSaveSessionAs = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileExportGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileExportWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileNewWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileCloseWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileSaveGraphBitmap = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileSaveGraphBitmapAs = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileSaveWindowGraphBitmaps = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFilePrintGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileChangeDirectory = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileProgramOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.TESTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditBitmapSize = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditCopyBMPToClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditCopyGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditDuplicateGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditCutGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditPasteGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditAddGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditDeleteGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditCreateNoteFromCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditRenameWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.WindowManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.menuView = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewZoomIn = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewZoomOut = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuViewPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewNext = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewClearAreaMem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.menuViewAutoscale = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewAutoscaleX = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewAutoscaleY = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewCenterCursorX = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewCenterCursorY = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewZoomToCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menuViewRedrawGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewHighlightCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.menuViewHighlightSweep = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphLoadCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphLoadAdvanced = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphLoadMultiple = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuGraphLoadAllColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphReloadAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGraphProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphCursorProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGraphArrangeCurveColors = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGraphArrangeCurveMarkerTypes = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGraphShowCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrangeIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowCascade = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrangeWindowsInColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange1Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange2Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange3Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange4Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange5Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange6Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange7Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange8Col = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrangeWindowsInRows = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange1Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange2Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange3Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange4Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange5Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange6Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange7Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowArrange8Row = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowSizePos = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowFreeze = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.menuWindowMainSizeAndPosition = New System.Windows.Forms.ToolStripMenuItem
        Me.menuWindowFitSize = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSession = New System.Windows.Forms.ToolStripMenuItem
        Me.mneuSessionOverrideRanges = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionLockNone = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionLockX = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionLockY = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionLockYautoscale = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionAutoReloadChangedData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSessionSynchRanges = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchNoneRange = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchXRange = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchYRange = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchXYRange = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchronizeCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionSynchronizeTabs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSessionShowToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSessionShowStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelpShowManual = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelpHomepage = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.pgbScript = New System.Windows.Forms.ToolStripProgressBar
        Me.lblX = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblY = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCoordSep = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor1Cross = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor1x = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor1y = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursorSep = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor2Cross = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor2x = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCursor2y = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblSizeSep = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblWindowSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblWindowPos = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblDummy = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblBitmapsize = New System.Windows.Forms.ToolStripStatusLabel
        Me.ofdLoadCurve = New System.Windows.Forms.OpenFileDialog
        Me.sfdSaveGraph = New System.Windows.Forms.SaveFileDialog
        Me.ofdLoadScript = New System.Windows.Forms.OpenFileDialog
        Me.sfdScript = New System.Windows.Forms.SaveFileDialog
        Me.fbdCurrentDirectory = New System.Windows.Forms.FolderBrowserDialog
        Me.sfdSnapshot = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New ToolStripExtensions.ToolStripEx
        Me.butOpenSession = New System.Windows.Forms.ToolStripButton
        Me.butSave = New System.Windows.Forms.ToolStripButton
        Me.tstSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.butNewWindow = New System.Windows.Forms.ToolStripButton
        Me.butCloseWindow = New System.Windows.Forms.ToolStripButton
        Me.tstSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.butAddGraph = New System.Windows.Forms.ToolStripButton
        Me.butDeleteGraph = New System.Windows.Forms.ToolStripButton
        Me.butGraphLeft = New System.Windows.Forms.ToolStripButton
        Me.butGraphRight = New System.Windows.Forms.ToolStripButton
        Me.butLoadCurve = New System.Windows.Forms.ToolStripSplitButton
        Me.butFirst2Columns = New System.Windows.Forms.ToolStripMenuItem
        Me.butSelectColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.ButMultiColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.butAllColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.butShowCurves = New System.Windows.Forms.ToolStripDropDownButton
        Me.butShowNotes = New System.Windows.Forms.ToolStripDropDownButton
        Me.butToggleCursors = New System.Windows.Forms.ToolStripSplitButton
        Me.butCursorsOff = New System.Windows.Forms.ToolStripMenuItem
        Me.butCursorsAbsolute = New System.Windows.Forms.ToolStripMenuItem
        Me.butCursorsSlope = New System.Windows.Forms.ToolStripMenuItem
        Me.butCursorsDual = New System.Windows.Forms.ToolStripMenuItem
        Me.butCursorsDelta = New System.Windows.Forms.ToolStripMenuItem
        Me.butCursorsFrequency = New System.Windows.Forms.ToolStripMenuItem
        Me.tstSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.butAutoscale = New System.Windows.Forms.ToolStripSplitButton
        Me.butAutoscaleXY = New System.Windows.Forms.ToolStripMenuItem
        Me.butAutoscaleX = New System.Windows.Forms.ToolStripMenuItem
        Me.butAutoscaleY = New System.Windows.Forms.ToolStripMenuItem
        Me.butZoomIn = New System.Windows.Forms.ToolStripButton
        Me.butZoomOut = New System.Windows.Forms.ToolStripButton
        Me.butPrevious = New System.Windows.Forms.ToolStripButton
        Me.butNext = New System.Windows.Forms.ToolStripButton
        Me.butRedraw = New System.Windows.Forms.ToolStripButton
        Me.tstSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.butCopyToClipboard = New System.Windows.Forms.ToolStripButton
        Me.butSaveGraphBitmap = New System.Windows.Forms.ToolStripButton
        Me.butPrintGraph = New System.Windows.Forms.ToolStripButton
        Me.tstSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.butLegendPos = New System.Windows.Forms.ToolStripDropDownButton
        Me.butLegendOff = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendLeftTop = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendMiddleTop = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendRightTop = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendRightCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendRightBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendMiddleBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendLeftBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendLeftCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendMiddleCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendAbove = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendBeyond = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendBelow = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendBefore = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol = New System.Windows.Forms.ToolStripDropDownButton
        Me.butLegendCol1 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol2 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol3 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol4 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol5 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol6 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol7 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLegendCol8 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize = New System.Windows.Forms.ToolStripDropDownButton
        Me.butFontSize6 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize7 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize8 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize9 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize10 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize11 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize12 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize14 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize16 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize18 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize20 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize24 = New System.Windows.Forms.ToolStripMenuItem
        Me.butFontSize30 = New System.Windows.Forms.ToolStripMenuItem
        Me.butGraphAppearance = New System.Windows.Forms.ToolStripSplitButton
        Me.butGridNone = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridMinor = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridMajor = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridAll = New System.Windows.Forms.ToolStripMenuItem
        Me.butDashedGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.butThickGridLines = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.butGridLineWidth1solid = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridLineWidth1dashed = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridLineWidth3solid = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridLineWidth3dashed = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridLineWidth5solid = New System.Windows.Forms.ToolStripMenuItem
        Me.butGridLineWidth5dashed = New System.Windows.Forms.ToolStripMenuItem
        Me.butInvertBackground = New System.Windows.Forms.ToolStripMenuItem
        Me.butVerticalYlabel = New System.Windows.Forms.ToolStripMenuItem
        Me.butLabelsAtEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.butFrameGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.butUnitsAtAxis = New System.Windows.Forms.ToolStripMenuItem
        Me.butEngineeringFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.butLineWidth = New System.Windows.Forms.ToolStripDropDownButton
        Me.butLineWidth1 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth2 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth3 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth4 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth5 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth6 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth7 = New System.Windows.Forms.ToolStripMenuItem
        Me.butLineWidth8 = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyle = New System.Windows.Forms.ToolStripDropDownButton
        Me.butConnectStyleNone = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleLinear = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleStepFirst = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleStepMiddle = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleStepSecond = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleHistogramLine = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleHistogramHalf = New System.Windows.Forms.ToolStripMenuItem
        Me.butConnectStyleHistogramFull = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize = New System.Windows.Forms.ToolStripDropDownButton
        Me.butMarkSize0 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize1 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize2 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize3 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize4 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize5 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize6 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize7 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkSize8 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType = New System.Windows.Forms.ToolStripDropDownButton
        Me.butMarkType0 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType1 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType2 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType3 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType4 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType5 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType6 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType7 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType8 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType9 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType10 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType11 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType12 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType13 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType14 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType15 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType16 = New System.Windows.Forms.ToolStripMenuItem
        Me.butMarkType17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.butMarkTransparent = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmXYgraph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmNext = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmAutoscale = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmXYgraphAutoscale = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AutoscaleXYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoscaleXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoscaleYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmXscaleToCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmYscaleToCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmZCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmZoomCursors = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmCenterCursorX = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCenterCursorY = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmZoomBothCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmRedraw = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmShowCurves = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmHighlightCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmStatisticsCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmShowNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmShowCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmShowNoCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmShowOneCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmShowBothCursors = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmCopyCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmCutCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmPasteCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmLoadCurve = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmLoadCurveFromFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctmLoadCuveCol12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmLoadCurveSelectCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmLoadCurveMultiCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmLoadCurveAllCol = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmReloadAllCurves = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.ctmCopyToClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.ctmSaveBitmap = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ctmXYgraph.SuspendLayout()
        Me.ctmXYgraphAutoscale.SuspendLayout()
        Me.ctmZoomCursors.SuspendLayout()
        Me.ctmLoadCurveFromFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ClickThrough = True
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuEdit, Me.menuView, Me.menuGraph, Me.menuWindow, Me.menuSession, Me.menuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.menuWindow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(842, 24)
        Me.MenuStrip1.SuppressHighlighting = False
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileNew, Me.menuFileOpen, Me.menuFileReload, Me.MenuFileImport, Me.menuFileSaveSession, Me.menuFileSaveSessionAs, Me.menuFileExportGraph, Me.menuFileExportWindow, Me.ToolStripSeparator1, Me.menuFileNewWindow, Me.menuFileCloseWindow, Me.ToolStripSeparator5, Me.menuFileSaveGraphBitmap, Me.menuFileSaveGraphBitmapAs, Me.menuFileSaveWindowGraphBitmaps, Me.ToolStripSeparator4, Me.menuFilePrintGraph, Me.ToolStripSeparator10, Me.menuFileChangeDirectory, Me.menuFileProgramOptions, Me.ToolStripSeparator9, Me.menuFileExit, Me.TESTToolStripMenuItem})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(35, 20)
        Me.menuFile.Text = "File"
        '
        'menuFileNew
        '
        Me.menuFileNew.Name = "menuFileNew"
        Me.menuFileNew.Size = New System.Drawing.Size(192, 22)
        Me.menuFileNew.Text = "New Session"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Image = CType(resources.GetObject("menuFileOpen.Image"), System.Drawing.Image)
        Me.menuFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFileOpen.Name = "menuFileOpen"
        Me.menuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menuFileOpen.Size = New System.Drawing.Size(192, 22)
        Me.menuFileOpen.Text = "Open Session"
        '
        'menuFileReload
        '
        Me.menuFileReload.Name = "menuFileReload"
        Me.menuFileReload.Size = New System.Drawing.Size(192, 22)
        Me.menuFileReload.Text = "Reload Session"
        '
        'MenuFileImport
        '
        Me.MenuFileImport.Name = "MenuFileImport"
        Me.MenuFileImport.Size = New System.Drawing.Size(192, 22)
        Me.MenuFileImport.Text = "Import Script"
        '
        'menuFileSaveSession
        '
        Me.menuFileSaveSession.Name = "menuFileSaveSession"
        Me.menuFileSaveSession.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuFileSaveSession.Size = New System.Drawing.Size(192, 22)
        Me.menuFileSaveSession.Text = "Save Session"
        '
        'menuFileSaveSessionAs
        '
        Me.menuFileSaveSessionAs.Name = "menuFileSaveSessionAs"
        Me.menuFileSaveSessionAs.Size = New System.Drawing.Size(192, 22)
        Me.menuFileSaveSessionAs.Text = "Save Session as ..."
        '
        'menuFileExportGraph
        '
        Me.menuFileExportGraph.Name = "menuFileExportGraph"
        Me.menuFileExportGraph.Size = New System.Drawing.Size(192, 22)
        Me.menuFileExportGraph.Text = "Export Graph as ..."
        '
        'menuFileExportWindow
        '
        Me.menuFileExportWindow.Name = "menuFileExportWindow"
        Me.menuFileExportWindow.Size = New System.Drawing.Size(192, 22)
        Me.menuFileExportWindow.Text = "Export Window as ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'menuFileNewWindow
        '
        Me.menuFileNewWindow.Image = CType(resources.GetObject("menuFileNewWindow.Image"), System.Drawing.Image)
        Me.menuFileNewWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFileNewWindow.Name = "menuFileNewWindow"
        Me.menuFileNewWindow.Size = New System.Drawing.Size(192, 22)
        Me.menuFileNewWindow.Text = "&Add Window"
        '
        'menuFileCloseWindow
        '
        Me.menuFileCloseWindow.Image = CType(resources.GetObject("menuFileCloseWindow.Image"), System.Drawing.Image)
        Me.menuFileCloseWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFileCloseWindow.Name = "menuFileCloseWindow"
        Me.menuFileCloseWindow.Size = New System.Drawing.Size(192, 22)
        Me.menuFileCloseWindow.Text = "&Close Window"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(189, 6)
        '
        'menuFileSaveGraphBitmap
        '
        Me.menuFileSaveGraphBitmap.Image = CType(resources.GetObject("menuFileSaveGraphBitmap.Image"), System.Drawing.Image)
        Me.menuFileSaveGraphBitmap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFileSaveGraphBitmap.Name = "menuFileSaveGraphBitmap"
        Me.menuFileSaveGraphBitmap.ShortcutKeyDisplayString = "S"
        Me.menuFileSaveGraphBitmap.Size = New System.Drawing.Size(192, 22)
        Me.menuFileSaveGraphBitmap.Text = "Save Graph Bitmap"
        '
        'menuFileSaveGraphBitmapAs
        '
        Me.menuFileSaveGraphBitmapAs.Name = "menuFileSaveGraphBitmapAs"
        Me.menuFileSaveGraphBitmapAs.Size = New System.Drawing.Size(192, 22)
        Me.menuFileSaveGraphBitmapAs.Text = "Save Graph Bitmap as..."
        '
        'menuFileSaveWindowGraphBitmaps
        '
        Me.menuFileSaveWindowGraphBitmaps.Name = "menuFileSaveWindowGraphBitmaps"
        Me.menuFileSaveWindowGraphBitmaps.Size = New System.Drawing.Size(192, 22)
        Me.menuFileSaveWindowGraphBitmaps.Text = "Save all Window Bitmaps"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(189, 6)
        '
        'menuFilePrintGraph
        '
        Me.menuFilePrintGraph.Image = CType(resources.GetObject("menuFilePrintGraph.Image"), System.Drawing.Image)
        Me.menuFilePrintGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFilePrintGraph.Name = "menuFilePrintGraph"
        Me.menuFilePrintGraph.ShortcutKeyDisplayString = "P"
        Me.menuFilePrintGraph.Size = New System.Drawing.Size(192, 22)
        Me.menuFilePrintGraph.Text = "Print Graph"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(189, 6)
        '
        'menuFileChangeDirectory
        '
        Me.menuFileChangeDirectory.Name = "menuFileChangeDirectory"
        Me.menuFileChangeDirectory.Size = New System.Drawing.Size(192, 22)
        Me.menuFileChangeDirectory.Text = "Change Directory"
        '
        'menuFileProgramOptions
        '
        Me.menuFileProgramOptions.Name = "menuFileProgramOptions"
        Me.menuFileProgramOptions.ShortcutKeyDisplayString = "O"
        Me.menuFileProgramOptions.Size = New System.Drawing.Size(192, 22)
        Me.menuFileProgramOptions.Text = "Program Options"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(189, 6)
        '
        'menuFileExit
        '
        Me.menuFileExit.Name = "menuFileExit"
        Me.menuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.menuFileExit.Size = New System.Drawing.Size(192, 22)
        Me.menuFileExit.Text = "Exit"
        '
        'TESTToolStripMenuItem
        '
        Me.TESTToolStripMenuItem.Name = "TESTToolStripMenuItem"
        Me.TESTToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.TESTToolStripMenuItem.Text = "TEST"
        Me.TESTToolStripMenuItem.Visible = False
        '
        'menuEdit
        '
        Me.menuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEditBitmapSize, Me.menuEditCopyBMPToClipboard, Me.ToolStripSeparator20, Me.menuEditCopyGraph, Me.menuEditDuplicateGraph, Me.menuEditCutGraph, Me.menuEditPasteGraph, Me.menuEditAddGraph, Me.menuEditDeleteGraph, Me.ToolStripSeparator11, Me.menuEditCreateNoteFromCursor, Me.ToolStripSeparator24, Me.menuEditRenameWindow, Me.ToolStripSeparator7, Me.WindowManagerToolStripMenuItem, Me.TestToolStripMenuItem1})
        Me.menuEdit.Name = "menuEdit"
        Me.menuEdit.Size = New System.Drawing.Size(37, 20)
        Me.menuEdit.Text = "Edit"
        '
        'menuEditBitmapSize
        '
        Me.menuEditBitmapSize.Name = "menuEditBitmapSize"
        Me.menuEditBitmapSize.Size = New System.Drawing.Size(230, 22)
        Me.menuEditBitmapSize.Text = "Bitmap Size"
        '
        'menuEditCopyBMPToClipboard
        '
        Me.menuEditCopyBMPToClipboard.Image = CType(resources.GetObject("menuEditCopyBMPToClipboard.Image"), System.Drawing.Image)
        Me.menuEditCopyBMPToClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEditCopyBMPToClipboard.Name = "menuEditCopyBMPToClipboard"
        Me.menuEditCopyBMPToClipboard.ShortcutKeyDisplayString = "C"
        Me.menuEditCopyBMPToClipboard.Size = New System.Drawing.Size(230, 22)
        Me.menuEditCopyBMPToClipboard.Text = "Copy Bitmap to Clipboard"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(227, 6)
        '
        'menuEditCopyGraph
        '
        Me.menuEditCopyGraph.Name = "menuEditCopyGraph"
        Me.menuEditCopyGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menuEditCopyGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditCopyGraph.Text = "Copy Graph"
        '
        'menuEditDuplicateGraph
        '
        Me.menuEditDuplicateGraph.Name = "menuEditDuplicateGraph"
        Me.menuEditDuplicateGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menuEditDuplicateGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditDuplicateGraph.Text = "Duplicate Graph"
        '
        'menuEditCutGraph
        '
        Me.menuEditCutGraph.Name = "menuEditCutGraph"
        Me.menuEditCutGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.menuEditCutGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditCutGraph.Text = "Cut Graph"
        '
        'menuEditPasteGraph
        '
        Me.menuEditPasteGraph.Enabled = False
        Me.menuEditPasteGraph.Name = "menuEditPasteGraph"
        Me.menuEditPasteGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menuEditPasteGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditPasteGraph.Text = "Paste Graph"
        '
        'menuEditAddGraph
        '
        Me.menuEditAddGraph.Image = CType(resources.GetObject("menuEditAddGraph.Image"), System.Drawing.Image)
        Me.menuEditAddGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEditAddGraph.Name = "menuEditAddGraph"
        Me.menuEditAddGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditAddGraph.Text = "Add Graph"
        '
        'menuEditDeleteGraph
        '
        Me.menuEditDeleteGraph.Image = CType(resources.GetObject("menuEditDeleteGraph.Image"), System.Drawing.Image)
        Me.menuEditDeleteGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEditDeleteGraph.Name = "menuEditDeleteGraph"
        Me.menuEditDeleteGraph.Size = New System.Drawing.Size(230, 22)
        Me.menuEditDeleteGraph.Text = "Delete Graph"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(227, 6)
        '
        'menuEditCreateNoteFromCursor
        '
        Me.menuEditCreateNoteFromCursor.Name = "menuEditCreateNoteFromCursor"
        Me.menuEditCreateNoteFromCursor.ShortcutKeyDisplayString = "M"
        Me.menuEditCreateNoteFromCursor.Size = New System.Drawing.Size(230, 22)
        Me.menuEditCreateNoteFromCursor.Text = "Create Note from Cursor"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripSeparator24.Visible = False
        '
        'menuEditRenameWindow
        '
        Me.menuEditRenameWindow.Name = "menuEditRenameWindow"
        Me.menuEditRenameWindow.Size = New System.Drawing.Size(230, 22)
        Me.menuEditRenameWindow.Text = "Rename Window"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'WindowManagerToolStripMenuItem
        '
        Me.WindowManagerToolStripMenuItem.Name = "WindowManagerToolStripMenuItem"
        Me.WindowManagerToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WindowManagerToolStripMenuItem.Text = "Project Manager (experimental!)"
        '
        'TestToolStripMenuItem1
        '
        Me.TestToolStripMenuItem1.Name = "TestToolStripMenuItem1"
        Me.TestToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.TestToolStripMenuItem1.Text = "Test"
        Me.TestToolStripMenuItem1.Visible = False
        '
        'menuView
        '
        Me.menuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuViewZoomIn, Me.menuViewZoomOut, Me.ToolStripSeparator2, Me.menuViewPrevious, Me.menuViewNext, Me.menuViewClearAreaMem, Me.ToolStripSeparator3, Me.menuViewAutoscale, Me.menuViewAutoscaleX, Me.menuViewAutoscaleY, Me.menuViewCenterCursorX, Me.menuViewCenterCursorY, Me.menuViewZoomToCursor, Me.ToolStripSeparator6, Me.menuViewRedrawGraph, Me.menuViewHighlightCurve, Me.menuViewHighlightSweep})
        Me.menuView.Name = "menuView"
        Me.menuView.Size = New System.Drawing.Size(41, 20)
        Me.menuView.Text = "View"
        '
        'menuViewZoomIn
        '
        Me.menuViewZoomIn.Image = CType(resources.GetObject("menuViewZoomIn.Image"), System.Drawing.Image)
        Me.menuViewZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewZoomIn.Name = "menuViewZoomIn"
        Me.menuViewZoomIn.ShortcutKeyDisplayString = "+"
        Me.menuViewZoomIn.Size = New System.Drawing.Size(209, 22)
        Me.menuViewZoomIn.Text = "Zoom In"
        '
        'menuViewZoomOut
        '
        Me.menuViewZoomOut.Image = CType(resources.GetObject("menuViewZoomOut.Image"), System.Drawing.Image)
        Me.menuViewZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewZoomOut.Name = "menuViewZoomOut"
        Me.menuViewZoomOut.ShortcutKeyDisplayString = "-"
        Me.menuViewZoomOut.Size = New System.Drawing.Size(209, 22)
        Me.menuViewZoomOut.Text = "Zoom Out"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'menuViewPrevious
        '
        Me.menuViewPrevious.Image = CType(resources.GetObject("menuViewPrevious.Image"), System.Drawing.Image)
        Me.menuViewPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewPrevious.Name = "menuViewPrevious"
        Me.menuViewPrevious.ShortcutKeyDisplayString = "B"
        Me.menuViewPrevious.Size = New System.Drawing.Size(209, 22)
        Me.menuViewPrevious.Text = "Previous Area"
        '
        'menuViewNext
        '
        Me.menuViewNext.Image = CType(resources.GetObject("menuViewNext.Image"), System.Drawing.Image)
        Me.menuViewNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewNext.Name = "menuViewNext"
        Me.menuViewNext.ShortcutKeyDisplayString = "N"
        Me.menuViewNext.Size = New System.Drawing.Size(209, 22)
        Me.menuViewNext.Text = "Next Area"
        '
        'menuViewClearAreaMem
        '
        Me.menuViewClearAreaMem.Name = "menuViewClearAreaMem"
        Me.menuViewClearAreaMem.Size = New System.Drawing.Size(209, 22)
        Me.menuViewClearAreaMem.Text = "Clear Area Memory"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        '
        'menuViewAutoscale
        '
        Me.menuViewAutoscale.Image = CType(resources.GetObject("menuViewAutoscale.Image"), System.Drawing.Image)
        Me.menuViewAutoscale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewAutoscale.Name = "menuViewAutoscale"
        Me.menuViewAutoscale.ShortcutKeyDisplayString = "A"
        Me.menuViewAutoscale.Size = New System.Drawing.Size(209, 22)
        Me.menuViewAutoscale.Text = "Autoscale XY"
        '
        'menuViewAutoscaleX
        '
        Me.menuViewAutoscaleX.Image = CType(resources.GetObject("menuViewAutoscaleX.Image"), System.Drawing.Image)
        Me.menuViewAutoscaleX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewAutoscaleX.Name = "menuViewAutoscaleX"
        Me.menuViewAutoscaleX.ShortcutKeyDisplayString = "X"
        Me.menuViewAutoscaleX.Size = New System.Drawing.Size(209, 22)
        Me.menuViewAutoscaleX.Text = "Autoscale X"
        '
        'menuViewAutoscaleY
        '
        Me.menuViewAutoscaleY.Image = CType(resources.GetObject("menuViewAutoscaleY.Image"), System.Drawing.Image)
        Me.menuViewAutoscaleY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewAutoscaleY.Name = "menuViewAutoscaleY"
        Me.menuViewAutoscaleY.ShortcutKeyDisplayString = "Y"
        Me.menuViewAutoscaleY.Size = New System.Drawing.Size(209, 22)
        Me.menuViewAutoscaleY.Text = "Autoscale Y"
        '
        'menuViewCenterCursorX
        '
        Me.menuViewCenterCursorX.Name = "menuViewCenterCursorX"
        Me.menuViewCenterCursorX.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.menuViewCenterCursorX.Size = New System.Drawing.Size(209, 22)
        Me.menuViewCenterCursorX.Text = "Center Cursor X"
        '
        'menuViewCenterCursorY
        '
        Me.menuViewCenterCursorY.Name = "menuViewCenterCursorY"
        Me.menuViewCenterCursorY.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.menuViewCenterCursorY.Size = New System.Drawing.Size(209, 22)
        Me.menuViewCenterCursorY.Text = "Center Cursor Y"
        '
        'menuViewZoomToCursor
        '
        Me.menuViewZoomToCursor.Name = "menuViewZoomToCursor"
        Me.menuViewZoomToCursor.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.menuViewZoomToCursor.Size = New System.Drawing.Size(209, 22)
        Me.menuViewZoomToCursor.Text = "Zoom Both Cursors"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(206, 6)
        '
        'menuViewRedrawGraph
        '
        Me.menuViewRedrawGraph.Image = CType(resources.GetObject("menuViewRedrawGraph.Image"), System.Drawing.Image)
        Me.menuViewRedrawGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuViewRedrawGraph.Name = "menuViewRedrawGraph"
        Me.menuViewRedrawGraph.ShortcutKeyDisplayString = "R"
        Me.menuViewRedrawGraph.Size = New System.Drawing.Size(209, 22)
        Me.menuViewRedrawGraph.Text = "Redraw"
        '
        'menuViewHighlightCurve
        '
        Me.menuViewHighlightCurve.Name = "menuViewHighlightCurve"
        Me.menuViewHighlightCurve.ShortcutKeyDisplayString = "H"
        Me.menuViewHighlightCurve.Size = New System.Drawing.Size(209, 22)
        Me.menuViewHighlightCurve.Text = "Highlight Curve at Cursor"
        '
        'menuViewHighlightSweep
        '
        Me.menuViewHighlightSweep.Name = "menuViewHighlightSweep"
        Me.menuViewHighlightSweep.ShortcutKeyDisplayString = "J"
        Me.menuViewHighlightSweep.Size = New System.Drawing.Size(209, 22)
        Me.menuViewHighlightSweep.Text = "Higlight Sweep at Cursor"
        '
        'menuGraph
        '
        Me.menuGraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGraphLoadCurve, Me.menuGraphLoadAdvanced, Me.menuGraphLoadMultiple, Me.MenuGraphLoadAllColumns, Me.menuGraphReloadAll, Me.ToolStripSeparator17, Me.menuGraphProperties, Me.menuGraphCursorProperties, Me.ToolStripSeparator18, Me.menuGraphArrangeCurveColors, Me.menuGraphArrangeCurveMarkerTypes, Me.ToolStripSeparator19, Me.menuGraphShowCursors})
        Me.menuGraph.Name = "menuGraph"
        Me.menuGraph.ShortcutKeyDisplayString = "K"
        Me.menuGraph.Size = New System.Drawing.Size(48, 20)
        Me.menuGraph.Text = "Graph"
        '
        'menuGraphLoadCurve
        '
        Me.menuGraphLoadCurve.Image = CType(resources.GetObject("menuGraphLoadCurve.Image"), System.Drawing.Image)
        Me.menuGraphLoadCurve.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGraphLoadCurve.Name = "menuGraphLoadCurve"
        Me.menuGraphLoadCurve.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphLoadCurve.Text = "Load Curve (Columns 1 and 2)"
        '
        'menuGraphLoadAdvanced
        '
        Me.menuGraphLoadAdvanced.Name = "menuGraphLoadAdvanced"
        Me.menuGraphLoadAdvanced.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphLoadAdvanced.Text = "Load Curve (Select Columns)"
        '
        'menuGraphLoadMultiple
        '
        Me.menuGraphLoadMultiple.Name = "menuGraphLoadMultiple"
        Me.menuGraphLoadMultiple.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphLoadMultiple.Text = "Load Curves (Multiple Columns)"
        '
        'MenuGraphLoadAllColumns
        '
        Me.MenuGraphLoadAllColumns.Name = "MenuGraphLoadAllColumns"
        Me.MenuGraphLoadAllColumns.Size = New System.Drawing.Size(224, 22)
        Me.MenuGraphLoadAllColumns.Text = "Load Curves (All Columns)"
        '
        'menuGraphReloadAll
        '
        Me.menuGraphReloadAll.Name = "menuGraphReloadAll"
        Me.menuGraphReloadAll.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphReloadAll.Text = "Reload all Curves"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(221, 6)
        '
        'menuGraphProperties
        '
        Me.menuGraphProperties.Name = "menuGraphProperties"
        Me.menuGraphProperties.ShortcutKeyDisplayString = "G"
        Me.menuGraphProperties.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphProperties.Text = "Graph Properties"
        '
        'menuGraphCursorProperties
        '
        Me.menuGraphCursorProperties.Name = "menuGraphCursorProperties"
        Me.menuGraphCursorProperties.ShortcutKeyDisplayString = "K"
        Me.menuGraphCursorProperties.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphCursorProperties.Text = "Cursor Properties"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(221, 6)
        '
        'menuGraphArrangeCurveColors
        '
        Me.menuGraphArrangeCurveColors.Name = "menuGraphArrangeCurveColors"
        Me.menuGraphArrangeCurveColors.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphArrangeCurveColors.Text = "Arrange Curve Colors"
        '
        'menuGraphArrangeCurveMarkerTypes
        '
        Me.menuGraphArrangeCurveMarkerTypes.Name = "menuGraphArrangeCurveMarkerTypes"
        Me.menuGraphArrangeCurveMarkerTypes.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphArrangeCurveMarkerTypes.Text = "Arrange Curve Marker Types"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(221, 6)
        '
        'menuGraphShowCursors
        '
        Me.menuGraphShowCursors.Name = "menuGraphShowCursors"
        Me.menuGraphShowCursors.ShortcutKeyDisplayString = "L"
        Me.menuGraphShowCursors.Size = New System.Drawing.Size(224, 22)
        Me.menuGraphShowCursors.Text = "Show Cursors"
        '
        'menuWindow
        '
        Me.menuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuWindowMinimize, Me.menuWindowArrangeIcons, Me.menuWindowCascade, Me.menuWindowTileHorizontal, Me.menuWindowTileVertical, Me.menuWindowArrangeWindowsInColumns, Me.menuWindowArrangeWindowsInRows, Me.menuWindowSizePos, Me.menuWindowFreeze, Me.ToolStripSeparator14, Me.menuWindowMainSizeAndPosition, Me.menuWindowFitSize})
        Me.menuWindow.Name = "menuWindow"
        Me.menuWindow.Size = New System.Drawing.Size(57, 20)
        Me.menuWindow.Text = "&Window"
        '
        'menuWindowMinimize
        '
        Me.menuWindowMinimize.Name = "menuWindowMinimize"
        Me.menuWindowMinimize.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.menuWindowMinimize.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowMinimize.Text = "Minimize"
        '
        'menuWindowArrangeIcons
        '
        Me.menuWindowArrangeIcons.Name = "menuWindowArrangeIcons"
        Me.menuWindowArrangeIcons.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowArrangeIcons.Text = "Arrange Icons"
        '
        'menuWindowCascade
        '
        Me.menuWindowCascade.Name = "menuWindowCascade"
        Me.menuWindowCascade.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowCascade.Text = "Cascade"
        '
        'menuWindowTileHorizontal
        '
        Me.menuWindowTileHorizontal.Name = "menuWindowTileHorizontal"
        Me.menuWindowTileHorizontal.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowTileHorizontal.Text = "Tile Horizontal"
        '
        'menuWindowTileVertical
        '
        Me.menuWindowTileVertical.Name = "menuWindowTileVertical"
        Me.menuWindowTileVertical.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowTileVertical.Text = "Tile Vertical"
        '
        'menuWindowArrangeWindowsInColumns
        '
        Me.menuWindowArrangeWindowsInColumns.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuWindowArrange1Col, Me.menuWindowArrange2Col, Me.menuWindowArrange3Col, Me.menuWindowArrange4Col, Me.menuWindowArrange5Col, Me.menuWindowArrange6Col, Me.menuWindowArrange7Col, Me.menuWindowArrange8Col})
        Me.menuWindowArrangeWindowsInColumns.Name = "menuWindowArrangeWindowsInColumns"
        Me.menuWindowArrangeWindowsInColumns.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowArrangeWindowsInColumns.Text = "Arrange Windows in Columns"
        '
        'menuWindowArrange1Col
        '
        Me.menuWindowArrange1Col.Name = "menuWindowArrange1Col"
        Me.menuWindowArrange1Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange1Col.Text = "1 Column"
        '
        'menuWindowArrange2Col
        '
        Me.menuWindowArrange2Col.Name = "menuWindowArrange2Col"
        Me.menuWindowArrange2Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange2Col.Text = "2 Columns"
        '
        'menuWindowArrange3Col
        '
        Me.menuWindowArrange3Col.Name = "menuWindowArrange3Col"
        Me.menuWindowArrange3Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange3Col.Text = "3 Columns"
        '
        'menuWindowArrange4Col
        '
        Me.menuWindowArrange4Col.Name = "menuWindowArrange4Col"
        Me.menuWindowArrange4Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange4Col.Text = "4 Columns"
        '
        'menuWindowArrange5Col
        '
        Me.menuWindowArrange5Col.Name = "menuWindowArrange5Col"
        Me.menuWindowArrange5Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange5Col.Text = "5 Columns"
        '
        'menuWindowArrange6Col
        '
        Me.menuWindowArrange6Col.Name = "menuWindowArrange6Col"
        Me.menuWindowArrange6Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange6Col.Text = "6 Columns"
        '
        'menuWindowArrange7Col
        '
        Me.menuWindowArrange7Col.Name = "menuWindowArrange7Col"
        Me.menuWindowArrange7Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange7Col.Text = "7 Columns"
        '
        'menuWindowArrange8Col
        '
        Me.menuWindowArrange8Col.Name = "menuWindowArrange8Col"
        Me.menuWindowArrange8Col.Size = New System.Drawing.Size(123, 22)
        Me.menuWindowArrange8Col.Text = "8 Columns"
        '
        'menuWindowArrangeWindowsInRows
        '
        Me.menuWindowArrangeWindowsInRows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuWindowArrange1Row, Me.menuWindowArrange2Row, Me.menuWindowArrange3Row, Me.menuWindowArrange4Row, Me.menuWindowArrange5Row, Me.menuWindowArrange6Row, Me.menuWindowArrange7Row, Me.menuWindowArrange8Row})
        Me.menuWindowArrangeWindowsInRows.Name = "menuWindowArrangeWindowsInRows"
        Me.menuWindowArrangeWindowsInRows.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowArrangeWindowsInRows.Text = "Arrange Windows in Rows"
        '
        'menuWindowArrange1Row
        '
        Me.menuWindowArrange1Row.Name = "menuWindowArrange1Row"
        Me.menuWindowArrange1Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange1Row.Text = "1"
        '
        'menuWindowArrange2Row
        '
        Me.menuWindowArrange2Row.Name = "menuWindowArrange2Row"
        Me.menuWindowArrange2Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange2Row.Text = "2"
        '
        'menuWindowArrange3Row
        '
        Me.menuWindowArrange3Row.Name = "menuWindowArrange3Row"
        Me.menuWindowArrange3Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange3Row.Text = "3"
        '
        'menuWindowArrange4Row
        '
        Me.menuWindowArrange4Row.Name = "menuWindowArrange4Row"
        Me.menuWindowArrange4Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange4Row.Text = "4"
        '
        'menuWindowArrange5Row
        '
        Me.menuWindowArrange5Row.Name = "menuWindowArrange5Row"
        Me.menuWindowArrange5Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange5Row.Text = "5"
        '
        'menuWindowArrange6Row
        '
        Me.menuWindowArrange6Row.Name = "menuWindowArrange6Row"
        Me.menuWindowArrange6Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange6Row.Text = "6"
        '
        'menuWindowArrange7Row
        '
        Me.menuWindowArrange7Row.Name = "menuWindowArrange7Row"
        Me.menuWindowArrange7Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange7Row.Text = "7"
        '
        'menuWindowArrange8Row
        '
        Me.menuWindowArrange8Row.Name = "menuWindowArrange8Row"
        Me.menuWindowArrange8Row.Size = New System.Drawing.Size(80, 22)
        Me.menuWindowArrange8Row.Text = "8"
        '
        'menuWindowSizePos
        '
        Me.menuWindowSizePos.Name = "menuWindowSizePos"
        Me.menuWindowSizePos.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowSizePos.Text = "Window Size and Position"
        '
        'menuWindowFreeze
        '
        Me.menuWindowFreeze.Name = "menuWindowFreeze"
        Me.menuWindowFreeze.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menuWindowFreeze.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowFreeze.Text = "Freeze Windows"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(242, 6)
        '
        'menuWindowMainSizeAndPosition
        '
        Me.menuWindowMainSizeAndPosition.Name = "menuWindowMainSizeAndPosition"
        Me.menuWindowMainSizeAndPosition.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowMainSizeAndPosition.Text = "Main Window Size and Position"
        '
        'menuWindowFitSize
        '
        Me.menuWindowFitSize.Name = "menuWindowFitSize"
        Me.menuWindowFitSize.Size = New System.Drawing.Size(245, 22)
        Me.menuWindowFitSize.Text = "Fit Main Window To Graph Windows"
        '
        'menuSession
        '
        Me.menuSession.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mneuSessionOverrideRanges, Me.menuSessionAutoReloadChangedData, Me.ToolStripSeparator8, Me.menuSessionSynchRanges, Me.menuSessionSynchronizeCursors, Me.menuSessionSynchronizeTabs, Me.ToolStripSeparator16, Me.menuSessionShowToolbar, Me.menuSessionShowStatusbar})
        Me.menuSession.Name = "menuSession"
        Me.menuSession.Size = New System.Drawing.Size(55, 20)
        Me.menuSession.Text = "Session"
        '
        'mneuSessionOverrideRanges
        '
        Me.mneuSessionOverrideRanges.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSessionLockNone, Me.menuSessionLockX, Me.menuSessionLockY, Me.menuSessionLockYautoscale})
        Me.mneuSessionOverrideRanges.Name = "mneuSessionOverrideRanges"
        Me.mneuSessionOverrideRanges.Size = New System.Drawing.Size(224, 22)
        Me.mneuSessionOverrideRanges.Text = "Override Ranges"
        '
        'menuSessionLockNone
        '
        Me.menuSessionLockNone.Name = "menuSessionLockNone"
        Me.menuSessionLockNone.Size = New System.Drawing.Size(169, 22)
        Me.menuSessionLockNone.Text = "None"
        '
        'menuSessionLockX
        '
        Me.menuSessionLockX.Name = "menuSessionLockX"
        Me.menuSessionLockX.Size = New System.Drawing.Size(169, 22)
        Me.menuSessionLockX.Text = "Lock X Ranges"
        '
        'menuSessionLockY
        '
        Me.menuSessionLockY.Name = "menuSessionLockY"
        Me.menuSessionLockY.Size = New System.Drawing.Size(169, 22)
        Me.menuSessionLockY.Text = "Lock Y Ranges"
        '
        'menuSessionLockYautoscale
        '
        Me.menuSessionLockYautoscale.Name = "menuSessionLockYautoscale"
        Me.menuSessionLockYautoscale.Size = New System.Drawing.Size(169, 22)
        Me.menuSessionLockYautoscale.Text = "Autoscale Y Ranges"
        '
        'menuSessionAutoReloadChangedData
        '
        Me.menuSessionAutoReloadChangedData.Name = "menuSessionAutoReloadChangedData"
        Me.menuSessionAutoReloadChangedData.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionAutoReloadChangedData.Text = "Auto Reload Data"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(221, 6)
        '
        'menuSessionSynchRanges
        '
        Me.menuSessionSynchRanges.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSessionSynchNoneRange, Me.menuSessionSynchXRange, Me.menuSessionSynchYRange, Me.menuSessionSynchXYRange})
        Me.menuSessionSynchRanges.Name = "menuSessionSynchRanges"
        Me.menuSessionSynchRanges.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionSynchRanges.Text = "Synchronize Ranges"
        '
        'menuSessionSynchNoneRange
        '
        Me.menuSessionSynchNoneRange.Name = "menuSessionSynchNoneRange"
        Me.menuSessionSynchNoneRange.Size = New System.Drawing.Size(149, 22)
        Me.menuSessionSynchNoneRange.Text = "None"
        '
        'menuSessionSynchXRange
        '
        Me.menuSessionSynchXRange.Name = "menuSessionSynchXRange"
        Me.menuSessionSynchXRange.Size = New System.Drawing.Size(149, 22)
        Me.menuSessionSynchXRange.Text = "X Ranges"
        '
        'menuSessionSynchYRange
        '
        Me.menuSessionSynchYRange.Name = "menuSessionSynchYRange"
        Me.menuSessionSynchYRange.Size = New System.Drawing.Size(149, 22)
        Me.menuSessionSynchYRange.Text = "Y Ranges"
        '
        'menuSessionSynchXYRange
        '
        Me.menuSessionSynchXYRange.Name = "menuSessionSynchXYRange"
        Me.menuSessionSynchXYRange.Size = New System.Drawing.Size(149, 22)
        Me.menuSessionSynchXYRange.Text = "X and Y Ranges"
        '
        'menuSessionSynchronizeCursors
        '
        Me.menuSessionSynchronizeCursors.Name = "menuSessionSynchronizeCursors"
        Me.menuSessionSynchronizeCursors.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionSynchronizeCursors.Text = "Synchronize Cursor X Locations"
        '
        'menuSessionSynchronizeTabs
        '
        Me.menuSessionSynchronizeTabs.Name = "menuSessionSynchronizeTabs"
        Me.menuSessionSynchronizeTabs.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionSynchronizeTabs.Text = "Synchronize Tab Selections"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(221, 6)
        '
        'menuSessionShowToolbar
        '
        Me.menuSessionShowToolbar.Name = "menuSessionShowToolbar"
        Me.menuSessionShowToolbar.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionShowToolbar.Text = "Show Toolbar"
        '
        'menuSessionShowStatusbar
        '
        Me.menuSessionShowStatusbar.Name = "menuSessionShowStatusbar"
        Me.menuSessionShowStatusbar.Size = New System.Drawing.Size(224, 22)
        Me.menuSessionShowStatusbar.Text = "Show Statusbar"
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelpShowManual, Me.menuHelpHomepage, Me.menuHelpAbout})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(40, 20)
        Me.menuHelp.Text = "Help"
        '
        'menuHelpShowManual
        '
        Me.menuHelpShowManual.Name = "menuHelpShowManual"
        Me.menuHelpShowManual.Size = New System.Drawing.Size(125, 22)
        Me.menuHelpShowManual.Text = "Manual"
        '
        'menuHelpHomepage
        '
        Me.menuHelpHomepage.Name = "menuHelpHomepage"
        Me.menuHelpHomepage.Size = New System.Drawing.Size(125, 22)
        Me.menuHelpHomepage.Text = "Homepage"
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Name = "menuHelpAbout"
        Me.menuHelpAbout.Size = New System.Drawing.Size(125, 22)
        Me.menuHelpAbout.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgbScript, Me.lblX, Me.lblY, Me.lblCoordSep, Me.lblCursor1Cross, Me.lblCursor1x, Me.lblCursor1y, Me.lblCursorSep, Me.lblCursor2Cross, Me.lblCursor2x, Me.lblCursor2y, Me.lblSizeSep, Me.lblWindowSize, Me.lblWindowPos, Me.lblDummy, Me.lblBitmapsize})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 442)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(842, 24)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgbScript
        '
        Me.pgbScript.Enabled = False
        Me.pgbScript.Name = "pgbScript"
        Me.pgbScript.Size = New System.Drawing.Size(100, 18)
        Me.pgbScript.Tag = "xyz"
        Me.pgbScript.ToolTipText = "Script Execution Progress"
        '
        'lblX
        '
        Me.lblX.AutoSize = False
        Me.lblX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(70, 19)
        Me.lblX.Text = "."
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.ToolTipText = "The X-Coordinate under the Mouse Pointer"
        '
        'lblY
        '
        Me.lblY.AutoSize = False
        Me.lblY.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(70, 19)
        Me.lblY.Text = "."
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblY.ToolTipText = "The Y-Coordinate under the Mouse Pointer"
        '
        'lblCoordSep
        '
        Me.lblCoordSep.Name = "lblCoordSep"
        Me.lblCoordSep.Size = New System.Drawing.Size(10, 19)
        Me.lblCoordSep.Text = " "
        '
        'lblCursor1Cross
        '
        Me.lblCursor1Cross.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor1Cross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCursor1Cross.Name = "lblCursor1Cross"
        Me.lblCursor1Cross.Size = New System.Drawing.Size(0, 19)
        Me.lblCursor1Cross.ToolTipText = "Cursor 1"
        Me.lblCursor1Cross.Visible = False
        '
        'lblCursor1x
        '
        Me.lblCursor1x.AutoSize = False
        Me.lblCursor1x.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor1x.Name = "lblCursor1x"
        Me.lblCursor1x.Size = New System.Drawing.Size(70, 19)
        Me.lblCursor1x.Text = "."
        Me.lblCursor1x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCursor1x.ToolTipText = "Cursor 1 X-Coordinate"
        Me.lblCursor1x.Visible = False
        '
        'lblCursor1y
        '
        Me.lblCursor1y.AutoSize = False
        Me.lblCursor1y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor1y.Name = "lblCursor1y"
        Me.lblCursor1y.Size = New System.Drawing.Size(70, 19)
        Me.lblCursor1y.Text = "."
        Me.lblCursor1y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCursor1y.ToolTipText = "Cursor 1 Y-Coordinate"
        Me.lblCursor1y.Visible = False
        '
        'lblCursorSep
        '
        Me.lblCursorSep.Name = "lblCursorSep"
        Me.lblCursorSep.Size = New System.Drawing.Size(10, 19)
        Me.lblCursorSep.Text = " "
        '
        'lblCursor2Cross
        '
        Me.lblCursor2Cross.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor2Cross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCursor2Cross.Name = "lblCursor2Cross"
        Me.lblCursor2Cross.Size = New System.Drawing.Size(0, 19)
        Me.lblCursor2Cross.ToolTipText = "Cursor 2"
        Me.lblCursor2Cross.Visible = False
        '
        'lblCursor2x
        '
        Me.lblCursor2x.ActiveLinkColor = System.Drawing.Color.Red
        Me.lblCursor2x.AutoSize = False
        Me.lblCursor2x.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor2x.Name = "lblCursor2x"
        Me.lblCursor2x.Size = New System.Drawing.Size(70, 19)
        Me.lblCursor2x.Text = "."
        Me.lblCursor2x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCursor2x.ToolTipText = "Cursor 2 X-Coordinate"
        Me.lblCursor2x.Visible = False
        '
        'lblCursor2y
        '
        Me.lblCursor2y.AutoSize = False
        Me.lblCursor2y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursor2y.Name = "lblCursor2y"
        Me.lblCursor2y.Size = New System.Drawing.Size(70, 19)
        Me.lblCursor2y.Text = "."
        Me.lblCursor2y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCursor2y.ToolTipText = "Cursor 2 Y-Coordinate"
        Me.lblCursor2y.Visible = False
        '
        'lblSizeSep
        '
        Me.lblSizeSep.Name = "lblSizeSep"
        Me.lblSizeSep.Size = New System.Drawing.Size(10, 19)
        Me.lblSizeSep.Text = " "
        '
        'lblWindowSize
        '
        Me.lblWindowSize.ActiveLinkColor = System.Drawing.Color.WhiteSmoke
        Me.lblWindowSize.AutoSize = False
        Me.lblWindowSize.Name = "lblWindowSize"
        Me.lblWindowSize.Size = New System.Drawing.Size(90, 19)
        Me.lblWindowSize.Text = "."
        Me.lblWindowSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWindowSize.ToolTipText = "The Size of the Project Window in Pixels"
        '
        'lblWindowPos
        '
        Me.lblWindowPos.AutoSize = False
        Me.lblWindowPos.Name = "lblWindowPos"
        Me.lblWindowPos.Size = New System.Drawing.Size(90, 19)
        Me.lblWindowPos.Text = "."
        Me.lblWindowPos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWindowPos.ToolTipText = "The Location of the Project Window in Pixels"
        '
        'lblDummy
        '
        Me.lblDummy.Name = "lblDummy"
        Me.lblDummy.Size = New System.Drawing.Size(0, 19)
        '
        'lblBitmapsize
        '
        Me.lblBitmapsize.Name = "lblBitmapsize"
        Me.lblBitmapsize.Size = New System.Drawing.Size(375, 19)
        Me.lblBitmapsize.Spring = True
        Me.lblBitmapsize.Text = "--"
        Me.lblBitmapsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBitmapsize.ToolTipText = "The Size of the Graph Bitmap in Pixels"
        '
        'sfdSaveGraph
        '
        Me.sfdSaveGraph.Title = "Save Graphics File"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ClickThrough = True
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butOpenSession, Me.butSave, Me.tstSep1, Me.butNewWindow, Me.butCloseWindow, Me.tstSep2, Me.butAddGraph, Me.butDeleteGraph, Me.butGraphLeft, Me.butGraphRight, Me.butLoadCurve, Me.butShowCurves, Me.butShowNotes, Me.butToggleCursors, Me.tstSep3, Me.butAutoscale, Me.butZoomIn, Me.butZoomOut, Me.butPrevious, Me.butNext, Me.butRedraw, Me.tstSep4, Me.butCopyToClipboard, Me.butSaveGraphBitmap, Me.butPrintGraph, Me.tstSep5, Me.butLegendPos, Me.butLegendCol, Me.butFontSize, Me.butGraphAppearance, Me.ToolStripSeparator13, Me.butLineWidth, Me.butConnectStyle, Me.butMarkSize, Me.butMarkType})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(842, 25)
        Me.ToolStrip1.SuppressHighlighting = False
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'butOpenSession
        '
        Me.butOpenSession.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butOpenSession.Image = CType(resources.GetObject("butOpenSession.Image"), System.Drawing.Image)
        Me.butOpenSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butOpenSession.Name = "butOpenSession"
        Me.butOpenSession.Size = New System.Drawing.Size(23, 22)
        Me.butOpenSession.Text = "Open Session"
        '
        'butSave
        '
        Me.butSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butSave.Image = CType(resources.GetObject("butSave.Image"), System.Drawing.Image)
        Me.butSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(23, 22)
        Me.butSave.Text = "Save Session"
        '
        'tstSep1
        '
        Me.tstSep1.Name = "tstSep1"
        Me.tstSep1.Size = New System.Drawing.Size(6, 25)
        '
        'butNewWindow
        '
        Me.butNewWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butNewWindow.Image = CType(resources.GetObject("butNewWindow.Image"), System.Drawing.Image)
        Me.butNewWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butNewWindow.Name = "butNewWindow"
        Me.butNewWindow.Size = New System.Drawing.Size(23, 22)
        Me.butNewWindow.Text = "Add Window"
        '
        'butCloseWindow
        '
        Me.butCloseWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butCloseWindow.Image = CType(resources.GetObject("butCloseWindow.Image"), System.Drawing.Image)
        Me.butCloseWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butCloseWindow.Name = "butCloseWindow"
        Me.butCloseWindow.Size = New System.Drawing.Size(23, 22)
        Me.butCloseWindow.Text = "Close Window"
        '
        'tstSep2
        '
        Me.tstSep2.Name = "tstSep2"
        Me.tstSep2.Size = New System.Drawing.Size(6, 25)
        '
        'butAddGraph
        '
        Me.butAddGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAddGraph.Image = CType(resources.GetObject("butAddGraph.Image"), System.Drawing.Image)
        Me.butAddGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAddGraph.Name = "butAddGraph"
        Me.butAddGraph.Size = New System.Drawing.Size(23, 22)
        Me.butAddGraph.Text = "Add Graph"
        '
        'butDeleteGraph
        '
        Me.butDeleteGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butDeleteGraph.Image = CType(resources.GetObject("butDeleteGraph.Image"), System.Drawing.Image)
        Me.butDeleteGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butDeleteGraph.Name = "butDeleteGraph"
        Me.butDeleteGraph.Size = New System.Drawing.Size(23, 22)
        Me.butDeleteGraph.Text = "Delete Graph"
        '
        'butGraphLeft
        '
        Me.butGraphLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butGraphLeft.Image = CType(resources.GetObject("butGraphLeft.Image"), System.Drawing.Image)
        Me.butGraphLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butGraphLeft.Name = "butGraphLeft"
        Me.butGraphLeft.Size = New System.Drawing.Size(23, 22)
        Me.butGraphLeft.ToolTipText = "Move Graph To Left"
        '
        'butGraphRight
        '
        Me.butGraphRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butGraphRight.Image = CType(resources.GetObject("butGraphRight.Image"), System.Drawing.Image)
        Me.butGraphRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butGraphRight.Name = "butGraphRight"
        Me.butGraphRight.Size = New System.Drawing.Size(23, 22)
        Me.butGraphRight.ToolTipText = "Move Graph To Right"
        '
        'butLoadCurve
        '
        Me.butLoadCurve.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butLoadCurve.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butFirst2Columns, Me.butSelectColumns, Me.ButMultiColumns, Me.butAllColumns})
        Me.butLoadCurve.Image = CType(resources.GetObject("butLoadCurve.Image"), System.Drawing.Image)
        Me.butLoadCurve.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butLoadCurve.Name = "butLoadCurve"
        Me.butLoadCurve.Size = New System.Drawing.Size(32, 22)
        Me.butLoadCurve.Text = "Load Curve from File"
        '
        'butFirst2Columns
        '
        Me.butFirst2Columns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butFirst2Columns.Name = "butFirst2Columns"
        Me.butFirst2Columns.Size = New System.Drawing.Size(147, 22)
        Me.butFirst2Columns.Text = "First 2 Columns"
        '
        'butSelectColumns
        '
        Me.butSelectColumns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butSelectColumns.Name = "butSelectColumns"
        Me.butSelectColumns.Size = New System.Drawing.Size(147, 22)
        Me.butSelectColumns.Text = "Select Columns"
        '
        'ButMultiColumns
        '
        Me.ButMultiColumns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButMultiColumns.Name = "ButMultiColumns"
        Me.ButMultiColumns.Size = New System.Drawing.Size(147, 22)
        Me.ButMultiColumns.Text = "Multi Columns"
        '
        'butAllColumns
        '
        Me.butAllColumns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butAllColumns.Name = "butAllColumns"
        Me.butAllColumns.Size = New System.Drawing.Size(147, 22)
        Me.butAllColumns.Text = "All Columns"
        '
        'butShowCurves
        '
        Me.butShowCurves.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butShowCurves.Image = CType(resources.GetObject("butShowCurves.Image"), System.Drawing.Image)
        Me.butShowCurves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butShowCurves.Name = "butShowCurves"
        Me.butShowCurves.Size = New System.Drawing.Size(29, 22)
        Me.butShowCurves.Text = "Show Curves"
        '
        'butShowNotes
        '
        Me.butShowNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butShowNotes.Image = CType(resources.GetObject("butShowNotes.Image"), System.Drawing.Image)
        Me.butShowNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butShowNotes.Name = "butShowNotes"
        Me.butShowNotes.Size = New System.Drawing.Size(29, 22)
        Me.butShowNotes.Text = "Show Notes"
        '
        'butToggleCursors
        '
        Me.butToggleCursors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butToggleCursors.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butCursorsOff, Me.butCursorsAbsolute, Me.butCursorsSlope, Me.butCursorsDual, Me.butCursorsDelta, Me.butCursorsFrequency})
        Me.butToggleCursors.Image = CType(resources.GetObject("butToggleCursors.Image"), System.Drawing.Image)
        Me.butToggleCursors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butToggleCursors.Name = "butToggleCursors"
        Me.butToggleCursors.Size = New System.Drawing.Size(32, 22)
        Me.butToggleCursors.Text = "Show Cursors"
        '
        'butCursorsOff
        '
        Me.butCursorsOff.Name = "butCursorsOff"
        Me.butCursorsOff.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsOff.Text = "Off"
        '
        'butCursorsAbsolute
        '
        Me.butCursorsAbsolute.Name = "butCursorsAbsolute"
        Me.butCursorsAbsolute.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsAbsolute.Text = "Absolute"
        '
        'butCursorsSlope
        '
        Me.butCursorsSlope.Name = "butCursorsSlope"
        Me.butCursorsSlope.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsSlope.Text = "Slope"
        '
        'butCursorsDual
        '
        Me.butCursorsDual.Name = "butCursorsDual"
        Me.butCursorsDual.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsDual.Text = "Dual"
        '
        'butCursorsDelta
        '
        Me.butCursorsDelta.Name = "butCursorsDelta"
        Me.butCursorsDelta.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsDelta.Text = "Delta"
        '
        'butCursorsFrequency
        '
        Me.butCursorsFrequency.Name = "butCursorsFrequency"
        Me.butCursorsFrequency.Size = New System.Drawing.Size(125, 22)
        Me.butCursorsFrequency.Text = "Frequency"
        '
        'tstSep3
        '
        Me.tstSep3.Name = "tstSep3"
        Me.tstSep3.Size = New System.Drawing.Size(6, 25)
        '
        'butAutoscale
        '
        Me.butAutoscale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAutoscale.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butAutoscaleXY, Me.butAutoscaleX, Me.butAutoscaleY})
        Me.butAutoscale.Image = CType(resources.GetObject("butAutoscale.Image"), System.Drawing.Image)
        Me.butAutoscale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAutoscale.Name = "butAutoscale"
        Me.butAutoscale.Size = New System.Drawing.Size(32, 22)
        Me.butAutoscale.Text = "Autoscale"
        '
        'butAutoscaleXY
        '
        Me.butAutoscaleXY.Image = CType(resources.GetObject("butAutoscaleXY.Image"), System.Drawing.Image)
        Me.butAutoscaleXY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAutoscaleXY.Name = "butAutoscaleXY"
        Me.butAutoscaleXY.Size = New System.Drawing.Size(136, 22)
        Me.butAutoscaleXY.Text = "Autoscale XY"
        '
        'butAutoscaleX
        '
        Me.butAutoscaleX.Image = CType(resources.GetObject("butAutoscaleX.Image"), System.Drawing.Image)
        Me.butAutoscaleX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAutoscaleX.Name = "butAutoscaleX"
        Me.butAutoscaleX.Size = New System.Drawing.Size(136, 22)
        Me.butAutoscaleX.Text = "Autoscale X"
        '
        'butAutoscaleY
        '
        Me.butAutoscaleY.Image = CType(resources.GetObject("butAutoscaleY.Image"), System.Drawing.Image)
        Me.butAutoscaleY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAutoscaleY.Name = "butAutoscaleY"
        Me.butAutoscaleY.Size = New System.Drawing.Size(136, 22)
        Me.butAutoscaleY.Text = "Autoscale Y"
        '
        'butZoomIn
        '
        Me.butZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butZoomIn.Image = CType(resources.GetObject("butZoomIn.Image"), System.Drawing.Image)
        Me.butZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butZoomIn.Name = "butZoomIn"
        Me.butZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.butZoomIn.Text = "Zoom In"
        '
        'butZoomOut
        '
        Me.butZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butZoomOut.Image = CType(resources.GetObject("butZoomOut.Image"), System.Drawing.Image)
        Me.butZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butZoomOut.Name = "butZoomOut"
        Me.butZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.butZoomOut.Text = "Zoom Out"
        '
        'butPrevious
        '
        Me.butPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butPrevious.Image = CType(resources.GetObject("butPrevious.Image"), System.Drawing.Image)
        Me.butPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butPrevious.Name = "butPrevious"
        Me.butPrevious.Size = New System.Drawing.Size(23, 22)
        Me.butPrevious.Text = "Previous Area"
        '
        'butNext
        '
        Me.butNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butNext.Image = CType(resources.GetObject("butNext.Image"), System.Drawing.Image)
        Me.butNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(23, 22)
        Me.butNext.Text = "Next Area"
        '
        'butRedraw
        '
        Me.butRedraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butRedraw.Image = CType(resources.GetObject("butRedraw.Image"), System.Drawing.Image)
        Me.butRedraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butRedraw.Name = "butRedraw"
        Me.butRedraw.Size = New System.Drawing.Size(23, 22)
        Me.butRedraw.Text = "Redraw Graph"
        '
        'tstSep4
        '
        Me.tstSep4.Name = "tstSep4"
        Me.tstSep4.Size = New System.Drawing.Size(6, 25)
        '
        'butCopyToClipboard
        '
        Me.butCopyToClipboard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butCopyToClipboard.Image = CType(resources.GetObject("butCopyToClipboard.Image"), System.Drawing.Image)
        Me.butCopyToClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butCopyToClipboard.Name = "butCopyToClipboard"
        Me.butCopyToClipboard.Size = New System.Drawing.Size(23, 22)
        Me.butCopyToClipboard.Text = "Copy Graph Bitmap to Clipboard"
        '
        'butSaveGraphBitmap
        '
        Me.butSaveGraphBitmap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butSaveGraphBitmap.Image = CType(resources.GetObject("butSaveGraphBitmap.Image"), System.Drawing.Image)
        Me.butSaveGraphBitmap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butSaveGraphBitmap.Name = "butSaveGraphBitmap"
        Me.butSaveGraphBitmap.Size = New System.Drawing.Size(23, 22)
        Me.butSaveGraphBitmap.Text = "Save Graph as Bitmap File"
        '
        'butPrintGraph
        '
        Me.butPrintGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butPrintGraph.Image = CType(resources.GetObject("butPrintGraph.Image"), System.Drawing.Image)
        Me.butPrintGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butPrintGraph.Name = "butPrintGraph"
        Me.butPrintGraph.Size = New System.Drawing.Size(23, 22)
        Me.butPrintGraph.Text = "Print Graph"
        '
        'tstSep5
        '
        Me.tstSep5.Name = "tstSep5"
        Me.tstSep5.Size = New System.Drawing.Size(6, 25)
        '
        'butLegendPos
        '
        Me.butLegendPos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butLegendPos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butLegendOff, Me.butLegendLeftTop, Me.butLegendMiddleTop, Me.butLegendRightTop, Me.butLegendRightCenter, Me.butLegendRightBottom, Me.butLegendMiddleBottom, Me.butLegendLeftBottom, Me.butLegendLeftCenter, Me.butLegendMiddleCenter, Me.butLegendAbove, Me.butLegendBeyond, Me.butLegendBelow, Me.butLegendBefore})
        Me.butLegendPos.Image = CType(resources.GetObject("butLegendPos.Image"), System.Drawing.Image)
        Me.butLegendPos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butLegendPos.Name = "butLegendPos"
        Me.butLegendPos.Size = New System.Drawing.Size(29, 22)
        Me.butLegendPos.Text = "Legend Position"
        '
        'butLegendOff
        '
        Me.butLegendOff.Image = CType(resources.GetObject("butLegendOff.Image"), System.Drawing.Image)
        Me.butLegendOff.Name = "butLegendOff"
        Me.butLegendOff.Size = New System.Drawing.Size(141, 22)
        Me.butLegendOff.Text = "Off"
        '
        'butLegendLeftTop
        '
        Me.butLegendLeftTop.Image = CType(resources.GetObject("butLegendLeftTop.Image"), System.Drawing.Image)
        Me.butLegendLeftTop.Name = "butLegendLeftTop"
        Me.butLegendLeftTop.Size = New System.Drawing.Size(141, 22)
        Me.butLegendLeftTop.Text = "Left Top"
        '
        'butLegendMiddleTop
        '
        Me.butLegendMiddleTop.Image = CType(resources.GetObject("butLegendMiddleTop.Image"), System.Drawing.Image)
        Me.butLegendMiddleTop.Name = "butLegendMiddleTop"
        Me.butLegendMiddleTop.Size = New System.Drawing.Size(141, 22)
        Me.butLegendMiddleTop.Text = "Middle Top"
        '
        'butLegendRightTop
        '
        Me.butLegendRightTop.Image = CType(resources.GetObject("butLegendRightTop.Image"), System.Drawing.Image)
        Me.butLegendRightTop.Name = "butLegendRightTop"
        Me.butLegendRightTop.Size = New System.Drawing.Size(141, 22)
        Me.butLegendRightTop.Text = "Right Top"
        '
        'butLegendRightCenter
        '
        Me.butLegendRightCenter.Image = CType(resources.GetObject("butLegendRightCenter.Image"), System.Drawing.Image)
        Me.butLegendRightCenter.Name = "butLegendRightCenter"
        Me.butLegendRightCenter.Size = New System.Drawing.Size(141, 22)
        Me.butLegendRightCenter.Text = "Right Center"
        '
        'butLegendRightBottom
        '
        Me.butLegendRightBottom.Image = CType(resources.GetObject("butLegendRightBottom.Image"), System.Drawing.Image)
        Me.butLegendRightBottom.Name = "butLegendRightBottom"
        Me.butLegendRightBottom.Size = New System.Drawing.Size(141, 22)
        Me.butLegendRightBottom.Text = "Right Bottom"
        '
        'butLegendMiddleBottom
        '
        Me.butLegendMiddleBottom.Image = CType(resources.GetObject("butLegendMiddleBottom.Image"), System.Drawing.Image)
        Me.butLegendMiddleBottom.Name = "butLegendMiddleBottom"
        Me.butLegendMiddleBottom.Size = New System.Drawing.Size(141, 22)
        Me.butLegendMiddleBottom.Text = "Middle Bottom"
        '
        'butLegendLeftBottom
        '
        Me.butLegendLeftBottom.Image = CType(resources.GetObject("butLegendLeftBottom.Image"), System.Drawing.Image)
        Me.butLegendLeftBottom.Name = "butLegendLeftBottom"
        Me.butLegendLeftBottom.Size = New System.Drawing.Size(141, 22)
        Me.butLegendLeftBottom.Text = "Left Bottom"
        '
        'butLegendLeftCenter
        '
        Me.butLegendLeftCenter.Image = CType(resources.GetObject("butLegendLeftCenter.Image"), System.Drawing.Image)
        Me.butLegendLeftCenter.Name = "butLegendLeftCenter"
        Me.butLegendLeftCenter.Size = New System.Drawing.Size(141, 22)
        Me.butLegendLeftCenter.Text = "Left Center"
        '
        'butLegendMiddleCenter
        '
        Me.butLegendMiddleCenter.Image = CType(resources.GetObject("butLegendMiddleCenter.Image"), System.Drawing.Image)
        Me.butLegendMiddleCenter.Name = "butLegendMiddleCenter"
        Me.butLegendMiddleCenter.Size = New System.Drawing.Size(141, 22)
        Me.butLegendMiddleCenter.Text = "Middle Center"
        '
        'butLegendAbove
        '
        Me.butLegendAbove.Image = My.Resources.Resources.Above
        Me.butLegendAbove.Name = "butLegendAbove"
        Me.butLegendAbove.Size = New System.Drawing.Size(141, 22)
        Me.butLegendAbove.Text = "Above"
        '
        'butLegendBeyond
        '
        Me.butLegendBeyond.Image = My.Resources.Resources.Beyond
        Me.butLegendBeyond.Name = "butLegendBeyond"
        Me.butLegendBeyond.Size = New System.Drawing.Size(141, 22)
        Me.butLegendBeyond.Text = "Beyond"
        '
        'butLegendBelow
        '
        Me.butLegendBelow.Image = CType(resources.GetObject("butLegendBelow.Image"), System.Drawing.Image)
        Me.butLegendBelow.Name = "butLegendBelow"
        Me.butLegendBelow.Size = New System.Drawing.Size(141, 22)
        Me.butLegendBelow.Text = "Below"
        '
        'butLegendBefore
        '
        Me.butLegendBefore.Image = CType(resources.GetObject("butLegendBefore.Image"), System.Drawing.Image)
        Me.butLegendBefore.Name = "butLegendBefore"
        Me.butLegendBefore.Size = New System.Drawing.Size(141, 22)
        Me.butLegendBefore.Text = "Before"
        '
        'butLegendCol
        '
        Me.butLegendCol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butLegendCol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butLegendCol1, Me.butLegendCol2, Me.butLegendCol3, Me.butLegendCol4, Me.butLegendCol5, Me.butLegendCol6, Me.butLegendCol7, Me.butLegendCol8})
        Me.butLegendCol.Image = CType(resources.GetObject("butLegendCol.Image"), System.Drawing.Image)
        Me.butLegendCol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butLegendCol.Name = "butLegendCol"
        Me.butLegendCol.Size = New System.Drawing.Size(29, 22)
        Me.butLegendCol.Text = "Legend Columns"
        Me.butLegendCol.ToolTipText = "Max. Legend Columns"
        '
        'butLegendCol1
        '
        Me.butLegendCol1.Name = "butLegendCol1"
        Me.butLegendCol1.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol1.Text = "1 Column"
        '
        'butLegendCol2
        '
        Me.butLegendCol2.Name = "butLegendCol2"
        Me.butLegendCol2.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol2.Text = "2 Columns"
        '
        'butLegendCol3
        '
        Me.butLegendCol3.Name = "butLegendCol3"
        Me.butLegendCol3.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol3.Text = "3 Columns"
        '
        'butLegendCol4
        '
        Me.butLegendCol4.Name = "butLegendCol4"
        Me.butLegendCol4.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol4.Text = "4 Columns"
        '
        'butLegendCol5
        '
        Me.butLegendCol5.Name = "butLegendCol5"
        Me.butLegendCol5.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol5.Text = "5 Columns"
        '
        'butLegendCol6
        '
        Me.butLegendCol6.Name = "butLegendCol6"
        Me.butLegendCol6.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol6.Text = "6 Columns"
        '
        'butLegendCol7
        '
        Me.butLegendCol7.Name = "butLegendCol7"
        Me.butLegendCol7.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol7.Text = "7 Columns"
        '
        'butLegendCol8
        '
        Me.butLegendCol8.Name = "butLegendCol8"
        Me.butLegendCol8.Size = New System.Drawing.Size(123, 22)
        Me.butLegendCol8.Text = "8 Columns"
        '
        'butFontSize
        '
        Me.butFontSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butFontSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butFontSize6, Me.butFontSize7, Me.butFontSize8, Me.butFontSize9, Me.butFontSize10, Me.butFontSize11, Me.butFontSize12, Me.butFontSize14, Me.butFontSize16, Me.butFontSize18, Me.butFontSize20, Me.butFontSize24, Me.butFontSize30})
        Me.butFontSize.Image = CType(resources.GetObject("butFontSize.Image"), System.Drawing.Image)
        Me.butFontSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butFontSize.Name = "butFontSize"
        Me.butFontSize.Size = New System.Drawing.Size(29, 22)
        Me.butFontSize.Text = "Font Size"
        '
        'butFontSize6
        '
        Me.butFontSize6.Name = "butFontSize6"
        Me.butFontSize6.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize6.Text = "6"
        '
        'butFontSize7
        '
        Me.butFontSize7.Name = "butFontSize7"
        Me.butFontSize7.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize7.Text = "7"
        '
        'butFontSize8
        '
        Me.butFontSize8.Name = "butFontSize8"
        Me.butFontSize8.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize8.Text = "8"
        '
        'butFontSize9
        '
        Me.butFontSize9.Name = "butFontSize9"
        Me.butFontSize9.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize9.Text = "9"
        '
        'butFontSize10
        '
        Me.butFontSize10.Name = "butFontSize10"
        Me.butFontSize10.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize10.Text = "10"
        '
        'butFontSize11
        '
        Me.butFontSize11.Name = "butFontSize11"
        Me.butFontSize11.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize11.Text = "11"
        '
        'butFontSize12
        '
        Me.butFontSize12.Name = "butFontSize12"
        Me.butFontSize12.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize12.Text = "12"
        '
        'butFontSize14
        '
        Me.butFontSize14.Name = "butFontSize14"
        Me.butFontSize14.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize14.Text = "14"
        '
        'butFontSize16
        '
        Me.butFontSize16.Name = "butFontSize16"
        Me.butFontSize16.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize16.Text = "16"
        '
        'butFontSize18
        '
        Me.butFontSize18.Name = "butFontSize18"
        Me.butFontSize18.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize18.Text = "18"
        '
        'butFontSize20
        '
        Me.butFontSize20.Name = "butFontSize20"
        Me.butFontSize20.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize20.Text = "20"
        '
        'butFontSize24
        '
        Me.butFontSize24.Name = "butFontSize24"
        Me.butFontSize24.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize24.Text = "24"
        '
        'butFontSize30
        '
        Me.butFontSize30.Name = "butFontSize30"
        Me.butFontSize30.Size = New System.Drawing.Size(86, 22)
        Me.butFontSize30.Text = "30"
        '
        'butGraphAppearance
        '
        Me.butGraphAppearance.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butGraphAppearance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butGridNone, Me.butGridMinor, Me.butGridMajor, Me.butGridAll, Me.butDashedGrid, Me.butThickGridLines, Me.ToolStripSeparator15, Me.butGridLineWidth1solid, Me.butGridLineWidth1dashed, Me.butGridLineWidth3solid, Me.butGridLineWidth3dashed, Me.butGridLineWidth5solid, Me.butGridLineWidth5dashed, Me.butInvertBackground, Me.butVerticalYlabel, Me.butLabelsAtEnd, Me.butFrameGraph, Me.butUnitsAtAxis, Me.butEngineeringFormat})
        Me.butGraphAppearance.Image = CType(resources.GetObject("butGraphAppearance.Image"), System.Drawing.Image)
        Me.butGraphAppearance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butGraphAppearance.Name = "butGraphAppearance"
        Me.butGraphAppearance.Size = New System.Drawing.Size(32, 22)
        Me.butGraphAppearance.Text = "Graph Appearance"
        '
        'butGridNone
        '
        Me.butGridNone.Image = CType(resources.GetObject("butGridNone.Image"), System.Drawing.Image)
        Me.butGridNone.Name = "butGridNone"
        Me.butGridNone.Size = New System.Drawing.Size(173, 22)
        Me.butGridNone.Text = "No Grid"
        '
        'butGridMinor
        '
        Me.butGridMinor.Image = CType(resources.GetObject("butGridMinor.Image"), System.Drawing.Image)
        Me.butGridMinor.Name = "butGridMinor"
        Me.butGridMinor.Size = New System.Drawing.Size(173, 22)
        Me.butGridMinor.Text = "Minor Grid"
        '
        'butGridMajor
        '
        Me.butGridMajor.Image = CType(resources.GetObject("butGridMajor.Image"), System.Drawing.Image)
        Me.butGridMajor.Name = "butGridMajor"
        Me.butGridMajor.Size = New System.Drawing.Size(173, 22)
        Me.butGridMajor.Text = "Major Grid"
        '
        'butGridAll
        '
        Me.butGridAll.Image = CType(resources.GetObject("butGridAll.Image"), System.Drawing.Image)
        Me.butGridAll.Name = "butGridAll"
        Me.butGridAll.Size = New System.Drawing.Size(173, 22)
        Me.butGridAll.Text = "Minor and Major Grid"
        '
        'butDashedGrid
        '
        Me.butDashedGrid.Name = "butDashedGrid"
        Me.butDashedGrid.Size = New System.Drawing.Size(173, 22)
        Me.butDashedGrid.Text = "Dashed Grid"
        '
        'butThickGridLines
        '
        Me.butThickGridLines.Name = "butThickGridLines"
        Me.butThickGridLines.Size = New System.Drawing.Size(173, 22)
        Me.butThickGridLines.Text = "Thick Grid Lines"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(170, 6)
        '
        'butGridLineWidth1solid
        '
        Me.butGridLineWidth1solid.Name = "butGridLineWidth1solid"
        Me.butGridLineWidth1solid.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth1solid.Text = "Line Width 1 Solid"
        Me.butGridLineWidth1solid.Visible = False
        '
        'butGridLineWidth1dashed
        '
        Me.butGridLineWidth1dashed.Name = "butGridLineWidth1dashed"
        Me.butGridLineWidth1dashed.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth1dashed.Text = "Line Width 1 Dashed"
        Me.butGridLineWidth1dashed.Visible = False
        '
        'butGridLineWidth3solid
        '
        Me.butGridLineWidth3solid.Name = "butGridLineWidth3solid"
        Me.butGridLineWidth3solid.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth3solid.Text = "Line Width 3 Solid"
        Me.butGridLineWidth3solid.Visible = False
        '
        'butGridLineWidth3dashed
        '
        Me.butGridLineWidth3dashed.Name = "butGridLineWidth3dashed"
        Me.butGridLineWidth3dashed.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth3dashed.Text = "Line Width 3 Dashed"
        Me.butGridLineWidth3dashed.Visible = False
        '
        'butGridLineWidth5solid
        '
        Me.butGridLineWidth5solid.Name = "butGridLineWidth5solid"
        Me.butGridLineWidth5solid.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth5solid.Text = "Line Width 5 Solid"
        Me.butGridLineWidth5solid.Visible = False
        '
        'butGridLineWidth5dashed
        '
        Me.butGridLineWidth5dashed.Name = "butGridLineWidth5dashed"
        Me.butGridLineWidth5dashed.Size = New System.Drawing.Size(173, 22)
        Me.butGridLineWidth5dashed.Text = "Line Width 5 Dashed"
        Me.butGridLineWidth5dashed.Visible = False
        '
        'butInvertBackground
        '
        Me.butInvertBackground.Name = "butInvertBackground"
        Me.butInvertBackground.Size = New System.Drawing.Size(173, 22)
        Me.butInvertBackground.Text = "Invert Background"
        '
        'butVerticalYlabel
        '
        Me.butVerticalYlabel.Name = "butVerticalYlabel"
        Me.butVerticalYlabel.Size = New System.Drawing.Size(173, 22)
        Me.butVerticalYlabel.Text = "Vertical Y Label"
        '
        'butLabelsAtEnd
        '
        Me.butLabelsAtEnd.Name = "butLabelsAtEnd"
        Me.butLabelsAtEnd.Size = New System.Drawing.Size(173, 22)
        Me.butLabelsAtEnd.Text = "Labels at End"
        '
        'butFrameGraph
        '
        Me.butFrameGraph.Name = "butFrameGraph"
        Me.butFrameGraph.Size = New System.Drawing.Size(173, 22)
        Me.butFrameGraph.Text = "Frame Graph"
        '
        'butUnitsAtAxis
        '
        Me.butUnitsAtAxis.Name = "butUnitsAtAxis"
        Me.butUnitsAtAxis.Size = New System.Drawing.Size(173, 22)
        Me.butUnitsAtAxis.Text = "Units at Axis"
        '
        'butEngineeringFormat
        '
        Me.butEngineeringFormat.Name = "butEngineeringFormat"
        Me.butEngineeringFormat.Size = New System.Drawing.Size(173, 22)
        Me.butEngineeringFormat.Text = "Engineering Format"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'butLineWidth
        '
        Me.butLineWidth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butLineWidth.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butLineWidth1, Me.butLineWidth2, Me.butLineWidth3, Me.butLineWidth4, Me.butLineWidth5, Me.butLineWidth6, Me.butLineWidth7, Me.butLineWidth8})
        Me.butLineWidth.Image = CType(resources.GetObject("butLineWidth.Image"), System.Drawing.Image)
        Me.butLineWidth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butLineWidth.Name = "butLineWidth"
        Me.butLineWidth.Size = New System.Drawing.Size(29, 22)
        Me.butLineWidth.Text = "Line Widths"
        '
        'butLineWidth1
        '
        Me.butLineWidth1.Name = "butLineWidth1"
        Me.butLineWidth1.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth1.Text = "1"
        '
        'butLineWidth2
        '
        Me.butLineWidth2.Name = "butLineWidth2"
        Me.butLineWidth2.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth2.Text = "2"
        '
        'butLineWidth3
        '
        Me.butLineWidth3.Name = "butLineWidth3"
        Me.butLineWidth3.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth3.Text = "3"
        '
        'butLineWidth4
        '
        Me.butLineWidth4.Name = "butLineWidth4"
        Me.butLineWidth4.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth4.Text = "4"
        '
        'butLineWidth5
        '
        Me.butLineWidth5.Name = "butLineWidth5"
        Me.butLineWidth5.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth5.Text = "5"
        '
        'butLineWidth6
        '
        Me.butLineWidth6.Name = "butLineWidth6"
        Me.butLineWidth6.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth6.Text = "6"
        '
        'butLineWidth7
        '
        Me.butLineWidth7.Name = "butLineWidth7"
        Me.butLineWidth7.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth7.Text = "7"
        '
        'butLineWidth8
        '
        Me.butLineWidth8.Name = "butLineWidth8"
        Me.butLineWidth8.Size = New System.Drawing.Size(80, 22)
        Me.butLineWidth8.Text = "8"
        '
        'butConnectStyle
        '
        Me.butConnectStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butConnectStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butConnectStyleNone, Me.butConnectStyleLinear, Me.butConnectStyleStepFirst, Me.butConnectStyleStepMiddle, Me.butConnectStyleStepSecond, Me.butConnectStyleHistogramLine, Me.butConnectStyleHistogramHalf, Me.butConnectStyleHistogramFull})
        Me.butConnectStyle.Image = CType(resources.GetObject("butConnectStyle.Image"), System.Drawing.Image)
        Me.butConnectStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butConnectStyle.Name = "butConnectStyle"
        Me.butConnectStyle.Size = New System.Drawing.Size(29, 22)
        Me.butConnectStyle.Text = "Connect Style"
        '
        'butConnectStyleNone
        '
        Me.butConnectStyleNone.Name = "butConnectStyleNone"
        Me.butConnectStyleNone.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleNone.Text = "None"
        '
        'butConnectStyleLinear
        '
        Me.butConnectStyleLinear.Name = "butConnectStyleLinear"
        Me.butConnectStyleLinear.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleLinear.Text = "Linear"
        '
        'butConnectStyleStepFirst
        '
        Me.butConnectStyleStepFirst.Name = "butConnectStyleStepFirst"
        Me.butConnectStyleStepFirst.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleStepFirst.Text = "Step (First)"
        '
        'butConnectStyleStepMiddle
        '
        Me.butConnectStyleStepMiddle.Name = "butConnectStyleStepMiddle"
        Me.butConnectStyleStepMiddle.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleStepMiddle.Text = "Step (Middle)"
        '
        'butConnectStyleStepSecond
        '
        Me.butConnectStyleStepSecond.Name = "butConnectStyleStepSecond"
        Me.butConnectStyleStepSecond.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleStepSecond.Text = "Step (Second)"
        '
        'butConnectStyleHistogramLine
        '
        Me.butConnectStyleHistogramLine.Name = "butConnectStyleHistogramLine"
        Me.butConnectStyleHistogramLine.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleHistogramLine.Text = "Histogram (Line)"
        '
        'butConnectStyleHistogramHalf
        '
        Me.butConnectStyleHistogramHalf.Name = "butConnectStyleHistogramHalf"
        Me.butConnectStyleHistogramHalf.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleHistogramHalf.Text = "Histogram (Half)"
        '
        'butConnectStyleHistogramFull
        '
        Me.butConnectStyleHistogramFull.Name = "butConnectStyleHistogramFull"
        Me.butConnectStyleHistogramFull.Size = New System.Drawing.Size(152, 22)
        Me.butConnectStyleHistogramFull.Text = "Histogram (Full)"
        '
        'butMarkSize
        '
        Me.butMarkSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butMarkSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butMarkSize0, Me.butMarkSize1, Me.butMarkSize2, Me.butMarkSize3, Me.butMarkSize4, Me.butMarkSize5, Me.butMarkSize6, Me.butMarkSize7, Me.butMarkSize8})
        Me.butMarkSize.Image = CType(resources.GetObject("butMarkSize.Image"), System.Drawing.Image)
        Me.butMarkSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butMarkSize.Name = "butMarkSize"
        Me.butMarkSize.Size = New System.Drawing.Size(29, 22)
        Me.butMarkSize.Text = "Marker Sizes"
        '
        'butMarkSize0
        '
        Me.butMarkSize0.Name = "butMarkSize0"
        Me.butMarkSize0.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize0.Text = "OFF"
        '
        'butMarkSize1
        '
        Me.butMarkSize1.Name = "butMarkSize1"
        Me.butMarkSize1.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize1.Text = "1"
        '
        'butMarkSize2
        '
        Me.butMarkSize2.Name = "butMarkSize2"
        Me.butMarkSize2.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize2.Text = "2"
        '
        'butMarkSize3
        '
        Me.butMarkSize3.Name = "butMarkSize3"
        Me.butMarkSize3.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize3.Text = "3"
        '
        'butMarkSize4
        '
        Me.butMarkSize4.Name = "butMarkSize4"
        Me.butMarkSize4.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize4.Text = "4"
        '
        'butMarkSize5
        '
        Me.butMarkSize5.Name = "butMarkSize5"
        Me.butMarkSize5.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize5.Text = "5"
        '
        'butMarkSize6
        '
        Me.butMarkSize6.Name = "butMarkSize6"
        Me.butMarkSize6.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize6.Text = "6"
        '
        'butMarkSize7
        '
        Me.butMarkSize7.Name = "butMarkSize7"
        Me.butMarkSize7.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize7.Text = "7"
        '
        'butMarkSize8
        '
        Me.butMarkSize8.Name = "butMarkSize8"
        Me.butMarkSize8.Size = New System.Drawing.Size(94, 22)
        Me.butMarkSize8.Text = "8"
        '
        'butMarkType
        '
        Me.butMarkType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butMarkType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butMarkType0, Me.butMarkType1, Me.butMarkType2, Me.butMarkType3, Me.butMarkType4, Me.butMarkType5, Me.butMarkType6, Me.butMarkType7, Me.butMarkType8, Me.butMarkType9, Me.butMarkType10, Me.butMarkType11, Me.butMarkType12, Me.butMarkType13, Me.butMarkType14, Me.butMarkType15, Me.butMarkType16, Me.butMarkType17, Me.ToolStripSeparator23, Me.butMarkTransparent})
        Me.butMarkType.Image = CType(resources.GetObject("butMarkType.Image"), System.Drawing.Image)
        Me.butMarkType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butMarkType.Name = "butMarkType"
        Me.butMarkType.Size = New System.Drawing.Size(29, 22)
        Me.butMarkType.Text = "Marker Types"
        '
        'butMarkType0
        '
        Me.butMarkType0.Name = "butMarkType0"
        Me.butMarkType0.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType0.Text = "0 Dot"
        '
        'butMarkType1
        '
        Me.butMarkType1.Name = "butMarkType1"
        Me.butMarkType1.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType1.Text = "1 X"
        '
        'butMarkType2
        '
        Me.butMarkType2.Name = "butMarkType2"
        Me.butMarkType2.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType2.Text = "2 Cross"
        '
        'butMarkType3
        '
        Me.butMarkType3.Name = "butMarkType3"
        Me.butMarkType3.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType3.Text = "3 Square"
        '
        'butMarkType4
        '
        Me.butMarkType4.Name = "butMarkType4"
        Me.butMarkType4.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType4.Text = "4 Circle"
        '
        'butMarkType5
        '
        Me.butMarkType5.Name = "butMarkType5"
        Me.butMarkType5.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType5.Text = "5 Diamond"
        '
        'butMarkType6
        '
        Me.butMarkType6.Name = "butMarkType6"
        Me.butMarkType6.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType6.Text = "6 Star"
        '
        'butMarkType7
        '
        Me.butMarkType7.Name = "butMarkType7"
        Me.butMarkType7.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType7.Text = "7 Triangle Up"
        '
        'butMarkType8
        '
        Me.butMarkType8.Name = "butMarkType8"
        Me.butMarkType8.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType8.Text = "8 Triangle Right"
        '
        'butMarkType9
        '
        Me.butMarkType9.Name = "butMarkType9"
        Me.butMarkType9.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType9.Text = "9 Triangle Down"
        '
        'butMarkType10
        '
        Me.butMarkType10.Name = "butMarkType10"
        Me.butMarkType10.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType10.Text = "10 Triangle Left"
        '
        'butMarkType11
        '
        Me.butMarkType11.Name = "butMarkType11"
        Me.butMarkType11.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType11.Text = "11 Filled Square"
        '
        'butMarkType12
        '
        Me.butMarkType12.Name = "butMarkType12"
        Me.butMarkType12.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType12.Text = "12 Filled Circle"
        '
        'butMarkType13
        '
        Me.butMarkType13.Name = "butMarkType13"
        Me.butMarkType13.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType13.Text = "13 Filled Diamond"
        '
        'butMarkType14
        '
        Me.butMarkType14.Name = "butMarkType14"
        Me.butMarkType14.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType14.Text = "14 Filled Triangle Up"
        '
        'butMarkType15
        '
        Me.butMarkType15.Name = "butMarkType15"
        Me.butMarkType15.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType15.Text = "15 Filled Triangle Right"
        '
        'butMarkType16
        '
        Me.butMarkType16.Name = "butMarkType16"
        Me.butMarkType16.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType16.Text = "16 Filled Triangle Down"
        '
        'butMarkType17
        '
        Me.butMarkType17.Name = "butMarkType17"
        Me.butMarkType17.Size = New System.Drawing.Size(184, 22)
        Me.butMarkType17.Text = "17 Filled Triangle Left"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(181, 6)
        '
        'butMarkTransparent
        '
        Me.butMarkTransparent.Name = "butMarkTransparent"
        Me.butMarkTransparent.Size = New System.Drawing.Size(184, 22)
        Me.butMarkTransparent.Text = "Transparent"
        '
        'ctmXYgraph
        '
        Me.ctmXYgraph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmPrevious, Me.ctmNext, Me.ctmAutoscale, Me.ctmXscaleToCurve, Me.ctmYscaleToCurve, Me.ctmZCursors, Me.ctmRedraw, Me.ToolStripSeparator21, Me.ctmShowCurves, Me.ctmHighlightCurve, Me.ctmStatisticsCurve, Me.ctmShowNotes, Me.ctmShowCursors, Me.ToolStripSeparator12, Me.ctmCopyCurve, Me.ctmCutCurve, Me.ctmPasteCurve, Me.ctmLoadCurve, Me.ctmReloadAllCurves, Me.ToolStripSeparator22, Me.ctmCopyToClipboard, Me.ctmSaveBitmap})
        Me.ctmXYgraph.Name = "ctmXYgraph"
        Me.ctmXYgraph.ShowImageMargin = False
        Me.ctmXYgraph.Size = New System.Drawing.Size(171, 440)
        '
        'ctmPrevious
        '
        Me.ctmPrevious.Name = "ctmPrevious"
        Me.ctmPrevious.Size = New System.Drawing.Size(170, 22)
        Me.ctmPrevious.Text = "Previous Area"
        '
        'ctmNext
        '
        Me.ctmNext.Name = "ctmNext"
        Me.ctmNext.Size = New System.Drawing.Size(170, 22)
        Me.ctmNext.Text = "Next Area"
        '
        'ctmAutoscale
        '
        Me.ctmAutoscale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ctmAutoscale.DropDown = Me.ctmXYgraphAutoscale
        Me.ctmAutoscale.Name = "ctmAutoscale"
        Me.ctmAutoscale.Size = New System.Drawing.Size(170, 22)
        Me.ctmAutoscale.Text = "Autoscale"
        '
        'ctmXYgraphAutoscale
        '
        Me.ctmXYgraphAutoscale.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoscaleXYToolStripMenuItem, Me.AutoscaleXToolStripMenuItem, Me.AutoscaleYToolStripMenuItem})
        Me.ctmXYgraphAutoscale.Name = "ctmXYgraphAutoscale"
        Me.ctmXYgraphAutoscale.OwnerItem = Me.ctmAutoscale
        Me.ctmXYgraphAutoscale.Size = New System.Drawing.Size(137, 70)
        '
        'AutoscaleXYToolStripMenuItem
        '
        Me.AutoscaleXYToolStripMenuItem.Image = CType(resources.GetObject("AutoscaleXYToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AutoscaleXYToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AutoscaleXYToolStripMenuItem.Name = "AutoscaleXYToolStripMenuItem"
        Me.AutoscaleXYToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AutoscaleXYToolStripMenuItem.Text = "Autoscale XY"
        '
        'AutoscaleXToolStripMenuItem
        '
        Me.AutoscaleXToolStripMenuItem.Image = CType(resources.GetObject("AutoscaleXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AutoscaleXToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AutoscaleXToolStripMenuItem.Name = "AutoscaleXToolStripMenuItem"
        Me.AutoscaleXToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AutoscaleXToolStripMenuItem.Text = "Autoscale X"
        '
        'AutoscaleYToolStripMenuItem
        '
        Me.AutoscaleYToolStripMenuItem.Image = CType(resources.GetObject("AutoscaleYToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AutoscaleYToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AutoscaleYToolStripMenuItem.Name = "AutoscaleYToolStripMenuItem"
        Me.AutoscaleYToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AutoscaleYToolStripMenuItem.Text = "Autoscale Y"
        '
        'ctmXscaleToCurve
        '
        Me.ctmXscaleToCurve.Name = "ctmXscaleToCurve"
        Me.ctmXscaleToCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmXscaleToCurve.Text = "X Scale to Curve"
        '
        'ctmYscaleToCurve
        '
        Me.ctmYscaleToCurve.Name = "ctmYscaleToCurve"
        Me.ctmYscaleToCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmYscaleToCurve.Text = "Y Scale to Curve"
        '
        'ctmZCursors
        '
        Me.ctmZCursors.DropDown = Me.ctmZoomCursors
        Me.ctmZCursors.Name = "ctmZCursors"
        Me.ctmZCursors.Size = New System.Drawing.Size(170, 22)
        Me.ctmZCursors.Text = "Zoom Cursors"
        '
        'ctmZoomCursors
        '
        Me.ctmZoomCursors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmCenterCursorX, Me.ctmCenterCursorY, Me.ctmZoomBothCursors})
        Me.ctmZoomCursors.Name = "ctmZoomCursors"
        Me.ctmZoomCursors.OwnerItem = Me.ctmZCursors
        Me.ctmZoomCursors.ShowImageMargin = False
        Me.ctmZoomCursors.Size = New System.Drawing.Size(141, 70)
        '
        'ctmCenterCursorX
        '
        Me.ctmCenterCursorX.Name = "ctmCenterCursorX"
        Me.ctmCenterCursorX.Size = New System.Drawing.Size(140, 22)
        Me.ctmCenterCursorX.Text = "Center X"
        '
        'ctmCenterCursorY
        '
        Me.ctmCenterCursorY.Name = "ctmCenterCursorY"
        Me.ctmCenterCursorY.Size = New System.Drawing.Size(140, 22)
        Me.ctmCenterCursorY.Text = "Center Y"
        '
        'ctmZoomBothCursors
        '
        Me.ctmZoomBothCursors.Name = "ctmZoomBothCursors"
        Me.ctmZoomBothCursors.Size = New System.Drawing.Size(140, 22)
        Me.ctmZoomBothCursors.Text = "Zoom Both Cursors"
        '
        'ctmRedraw
        '
        Me.ctmRedraw.Name = "ctmRedraw"
        Me.ctmRedraw.Size = New System.Drawing.Size(170, 22)
        Me.ctmRedraw.Text = "Redraw"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(167, 6)
        '
        'ctmShowCurves
        '
        Me.ctmShowCurves.Name = "ctmShowCurves"
        Me.ctmShowCurves.Size = New System.Drawing.Size(170, 22)
        Me.ctmShowCurves.Text = "Show Curves"
        '
        'ctmHighlightCurve
        '
        Me.ctmHighlightCurve.Name = "ctmHighlightCurve"
        Me.ctmHighlightCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmHighlightCurve.Text = "Highlight Curve"
        '
        'ctmStatisticsCurve
        '
        Me.ctmStatisticsCurve.Name = "ctmStatisticsCurve"
        Me.ctmStatisticsCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmStatisticsCurve.Text = "Curve Statistics"
        '
        'ctmShowNotes
        '
        Me.ctmShowNotes.Name = "ctmShowNotes"
        Me.ctmShowNotes.Size = New System.Drawing.Size(170, 22)
        Me.ctmShowNotes.Text = "Show Notes"
        '
        'ctmShowCursors
        '
        Me.ctmShowCursors.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmShowNoCursor, Me.ctmShowOneCursor, Me.ctmShowBothCursors})
        Me.ctmShowCursors.Name = "ctmShowCursors"
        Me.ctmShowCursors.Size = New System.Drawing.Size(170, 22)
        Me.ctmShowCursors.Text = "Show Cursors"
        '
        'ctmShowNoCursor
        '
        Me.ctmShowNoCursor.Name = "ctmShowNoCursor"
        Me.ctmShowNoCursor.Size = New System.Drawing.Size(99, 22)
        Me.ctmShowNoCursor.Text = "None"
        '
        'ctmShowOneCursor
        '
        Me.ctmShowOneCursor.Name = "ctmShowOneCursor"
        Me.ctmShowOneCursor.Size = New System.Drawing.Size(99, 22)
        Me.ctmShowOneCursor.Text = "One"
        '
        'ctmShowBothCursors
        '
        Me.ctmShowBothCursors.Name = "ctmShowBothCursors"
        Me.ctmShowBothCursors.Size = New System.Drawing.Size(99, 22)
        Me.ctmShowBothCursors.Text = "Both"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(167, 6)
        '
        'ctmCopyCurve
        '
        Me.ctmCopyCurve.Name = "ctmCopyCurve"
        Me.ctmCopyCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmCopyCurve.Text = "Copy Curve"
        '
        'ctmCutCurve
        '
        Me.ctmCutCurve.Name = "ctmCutCurve"
        Me.ctmCutCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmCutCurve.Text = "Cut Curve"
        '
        'ctmPasteCurve
        '
        Me.ctmPasteCurve.Name = "ctmPasteCurve"
        Me.ctmPasteCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmPasteCurve.Text = "Paste Curve"
        '
        'ctmLoadCurve
        '
        Me.ctmLoadCurve.DropDown = Me.ctmLoadCurveFromFile
        Me.ctmLoadCurve.Name = "ctmLoadCurve"
        Me.ctmLoadCurve.Size = New System.Drawing.Size(170, 22)
        Me.ctmLoadCurve.Text = "Load Curve"
        '
        'ctmLoadCurveFromFile
        '
        Me.ctmLoadCurveFromFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctmLoadCuveCol12, Me.ctmLoadCurveSelectCol, Me.ctmLoadCurveMultiCol, Me.ctmLoadCurveAllCol})
        Me.ctmLoadCurveFromFile.Name = "ctmLoadCurveFromFile"
        Me.ctmLoadCurveFromFile.OwnerItem = Me.ctmLoadCurve
        Me.ctmLoadCurveFromFile.ShowImageMargin = False
        Me.ctmLoadCurveFromFile.Size = New System.Drawing.Size(129, 92)
        '
        'ctmLoadCuveCol12
        '
        Me.ctmLoadCuveCol12.Name = "ctmLoadCuveCol12"
        Me.ctmLoadCuveCol12.Size = New System.Drawing.Size(128, 22)
        Me.ctmLoadCuveCol12.Text = "Columns 1 and 2"
        '
        'ctmLoadCurveSelectCol
        '
        Me.ctmLoadCurveSelectCol.Name = "ctmLoadCurveSelectCol"
        Me.ctmLoadCurveSelectCol.Size = New System.Drawing.Size(128, 22)
        Me.ctmLoadCurveSelectCol.Text = "Select Columns"
        '
        'ctmLoadCurveMultiCol
        '
        Me.ctmLoadCurveMultiCol.Name = "ctmLoadCurveMultiCol"
        Me.ctmLoadCurveMultiCol.Size = New System.Drawing.Size(128, 22)
        Me.ctmLoadCurveMultiCol.Text = "Multiple Columns"
        '
        'ctmLoadCurveAllCol
        '
        Me.ctmLoadCurveAllCol.Name = "ctmLoadCurveAllCol"
        Me.ctmLoadCurveAllCol.Size = New System.Drawing.Size(128, 22)
        Me.ctmLoadCurveAllCol.Text = "All Columns"
        '
        'ctmReloadAllCurves
        '
        Me.ctmReloadAllCurves.Name = "ctmReloadAllCurves"
        Me.ctmReloadAllCurves.Size = New System.Drawing.Size(170, 22)
        Me.ctmReloadAllCurves.Text = "Reload all Curves"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(167, 6)
        '
        'ctmCopyToClipboard
        '
        Me.ctmCopyToClipboard.Name = "ctmCopyToClipboard"
        Me.ctmCopyToClipboard.Size = New System.Drawing.Size(170, 22)
        Me.ctmCopyToClipboard.Text = "Copy Bitmap to Clipboard"
        '
        'ctmSaveBitmap
        '
        Me.ctmSaveBitmap.Name = "ctmSaveBitmap"
        Me.ctmSaveBitmap.Size = New System.Drawing.Size(170, 22)
        Me.ctmSaveBitmap.Text = "Save Bitmap to File"
        '
        'Main
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 466)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(240, 200)
        Me.Name = "Main"
        Me.Text = "VaryPlot"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ctmXYgraph.ResumeLayout(False)
        Me.ctmXYgraphAutoscale.ResumeLayout(False)
        Me.ctmZoomCursors.ResumeLayout(False)
        Me.ctmLoadCurveFromFile.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
