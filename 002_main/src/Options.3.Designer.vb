Partial Class Options
    Inherits System.Windows.Forms.Form

    Protected Friend WithEvents Label14 As System.Windows.Forms.Label
    Protected Friend WithEvents Label12 As System.Windows.Forms.Label
    Protected Friend WithEvents Label13 As System.Windows.Forms.Label
    Protected Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CurveDefaults As System.Windows.Forms.TabPage
    Friend WithEvents FileIO As System.Windows.Forms.TabPage
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAskBeforeReloadCurve As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAskBeforeExitProgram As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAskBeforeCloseWindow As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAskBeforeDeleteGraph As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAskBeforeDeleteCurve As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAskBeforeDeleteSample As System.Windows.Forms.CheckBox
    Friend WithEvents View As System.Windows.Forms.TabPage
    Friend WithEvents ckbNoZoomExtension As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNoPanExtension As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPanFactor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbZoomFactor As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Private WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbMarkType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMarkSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbConnect As System.Windows.Forms.ComboBox
    Friend WithEvents ckbCurveVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCurveBacktrace As System.Windows.Forms.CheckBox
    Friend WithEvents cmbClip As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtCurrentDir As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeCD As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents ofdOptions As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdOptions As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ckbMaximize As System.Windows.Forms.CheckBox
    Friend WithEvents ckbInitialWindow As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAutoCurveEditing As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAutoSubsequentCurves As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAutoFirstCurve As System.Windows.Forms.CheckBox
    Friend WithEvents Redraw As System.Windows.Forms.GroupBox
    Friend WithEvents ckbRedrawSizeChange As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBarButtons As System.Windows.Forms.TabPage
    Friend WithEvents ckbButLoadScript As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButSaveScript As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButNewWindow As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButCloseWindow As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButAddGraph As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButDeleteGraph As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButGraphLeft As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButGraphRight As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButAutoscale As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButZoomIn As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButZoomOut As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButNext As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButPrevious As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButRedraw As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButCopy As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButPrint As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButSaveBitmap As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButLegendPos As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButGrid As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButLoadCurve As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRedrawPropertiesClosed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRedrawWhileResize As System.Windows.Forms.CheckBox
End Class
