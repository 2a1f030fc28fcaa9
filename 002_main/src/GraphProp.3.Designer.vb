Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lbxCurves As System.Windows.Forms.ListBox
    Friend WithEvents cmbConnect As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbMarkSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cmbMarkType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents pbxColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbColor As System.Windows.Forms.ComboBox
    Protected Friend WithEvents txtCurveTitle As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDownCurve As System.Windows.Forms.Button
    Friend WithEvents btnUpCurve As System.Windows.Forms.Button
    Friend WithEvents ckbBacktrace As System.Windows.Forms.CheckBox
    Friend WithEvents sfdData As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnAutoscale As System.Windows.Forms.Button
    Friend WithEvents ckbCurveVisible As System.Windows.Forms.CheckBox
    Protected Friend WithEvents txtCurveFile As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbClip As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents nudXcolumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYcolumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLegendColumns As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbLegendPosition As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAreaExtension As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMarkFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ctmLbxCurves As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmCurvesCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesPasteAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctmCurvesPasteBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctmCurvesNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesLoad2Col As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesLoadSelectCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbLogX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLogY As System.Windows.Forms.CheckBox
End Class
