Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbNoteUseCoordinates As System.Windows.Forms.CheckBox
    Friend WithEvents txtNoteXco As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteYco As System.Windows.Forms.TextBox
    Friend WithEvents lblNoteYunit As System.Windows.Forms.Label
    Friend WithEvents lblNoteXunit As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents nudNoteYloc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNoteXloc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ckbNoteTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNoteShowArrow As System.Windows.Forms.CheckBox
    Friend WithEvents ctmNotesSelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesPasteBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesPasteAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckbNoteItalic As System.Windows.Forms.CheckBox
    Friend WithEvents btnDownNote As System.Windows.Forms.Button
    Friend WithEvents btnUpNote As System.Windows.Forms.Button
    Friend WithEvents btnLoadCurve As System.Windows.Forms.Button
    Friend WithEvents grpCurveConnect As System.Windows.Forms.GroupBox
    Friend WithEvents grpCurveFile As System.Windows.Forms.GroupBox
    Friend WithEvents grpCurveMarker As System.Windows.Forms.GroupBox
    Friend WithEvents grpMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ckbVerticalYlabel As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectBitmapGraphicsFile As System.Windows.Forms.Button
    Friend WithEvents ckbInvertBackground As System.Windows.Forms.CheckBox
    Friend WithEvents ctmCurvesSelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRightTab As System.Windows.Forms.Button
    Friend WithEvents ctmCurvesStatistics As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents Label36 As System.Windows.Forms.Label
    Protected Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtXspan As System.Windows.Forms.TextBox
    Friend WithEvents txtXcenter As System.Windows.Forms.TextBox
    Friend WithEvents txtHeadline As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbHeadFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ckbLabelsAtAxisEnds As System.Windows.Forms.CheckBox
    Friend WithEvents ckbVerticalTrace As System.Windows.Forms.CheckBox
    Friend WithEvents ckbForwardTrace As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseCurveDataFile As System.Windows.Forms.Button
    Friend WithEvents grpGraphType As System.Windows.Forms.GroupBox
    Friend WithEvents cmbGraphType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbcCurveAnaDig As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmbDigitalDisplayType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDigitalThreshold As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents grpDigiDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents ckbMinorVgrid As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMinorHgrid As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMajorVgrid As System.Windows.Forms.CheckBox
End Class
