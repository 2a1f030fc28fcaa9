Partial Class Options
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbRelPathCurves As System.Windows.Forms.CheckBox
    Friend WithEvents GraphDefaults As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLegendColumns As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmbLegendPosition As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAreaExtension As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Protected Friend WithEvents txtXmax As System.Windows.Forms.TextBox
    Protected Friend WithEvents Label33 As System.Windows.Forms.Label
    Protected Friend WithEvents txtYmax As System.Windows.Forms.TextBox
    Protected Friend WithEvents txtXmin As System.Windows.Forms.TextBox
    Protected Friend WithEvents txtYmin As System.Windows.Forms.TextBox
    Protected Friend WithEvents Label34 As System.Windows.Forms.Label
    Protected Friend WithEvents Label35 As System.Windows.Forms.Label
    Protected Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtXunit As System.Windows.Forms.TextBox
    Friend WithEvents txtYunit As System.Windows.Forms.TextBox
    Friend WithEvents txtXlabel As System.Windows.Forms.TextBox
    Friend WithEvents txtYlabel As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ckbShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents ckbEngineering As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLegendFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLabelFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGridFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ckbButLegendCol As System.Windows.Forms.CheckBox
    Friend WithEvents ckbIgnoreCorruptDataLines As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButCurveCursors As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButFontSize As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbMarkFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckbSaveWindowLoc As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSaveWindowSize As System.Windows.Forms.CheckBox
    Friend WithEvents ckbUseCurveHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents ckbDandDallColumns As System.Windows.Forms.CheckBox
    Friend WithEvents txtDefaultDataExt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ckbButLineWidth As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLogX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLogY As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButMarkSize As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCountUpMarkers As System.Windows.Forms.CheckBox
    Friend WithEvents ckbButMarkType As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRedrawPropertiesChanged As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowCurveInLegend As System.Windows.Forms.CheckBox

    Friend WithEvents NoteDefaults As System.Windows.Forms.TabPage
    Friend WithEvents ckbNoteItalic As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNoteTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNoteUseCoordinates As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNoteShowArrow As System.Windows.Forms.CheckBox
    Friend WithEvents cmbNoteOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbNoteFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents ckbNoteVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ckbApplyFontSizeToNotes As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSmoothCurves As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CurveColors As System.Windows.Forms.TabPage
    Friend WithEvents btnSelectColor As System.Windows.Forms.Button
    Friend WithEvents txtColorName As System.Windows.Forms.TextBox
End Class
