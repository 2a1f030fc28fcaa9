Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    Protected Friend WithEvents txtXmax As System.Windows.Forms.TextBox
    Protected Friend WithEvents Label12 As System.Windows.Forms.Label
    Protected Friend WithEvents txtYmax As System.Windows.Forms.TextBox
    Protected Friend WithEvents txtXmin As System.Windows.Forms.TextBox
    Protected Friend WithEvents txtYmin As System.Windows.Forms.TextBox
    Protected Friend WithEvents Label11 As System.Windows.Forms.Label
    Protected Friend WithEvents Label13 As System.Windows.Forms.Label
    Protected Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLeftTab As System.Windows.Forms.Button
    Friend WithEvents txtXunit As System.Windows.Forms.TextBox
    Friend WithEvents txtYunit As System.Windows.Forms.TextBox
    Friend WithEvents txtXlabel As System.Windows.Forms.TextBox
    Friend WithEvents txtYlabel As System.Windows.Forms.TextBox
    Friend WithEvents txtGraphTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckbShowLegend As System.Windows.Forms.CheckBox
    Friend WithEvents ckbShowPrefixes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLegendFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLabelFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGridFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtGraphicsFile As System.Windows.Forms.TextBox
    Friend WithEvents btnPrevWindow As System.Windows.Forms.Button
    Friend WithEvents txtWindowName As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnNextWindow As System.Windows.Forms.Button
    Friend WithEvents ctmCurvesLoadMultiCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCurvesLoadAllCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ckbShowCurveInLegend As System.Windows.Forms.CheckBox
    Friend WithEvents btnDiscard As System.Windows.Forms.Button
    Friend WithEvents tabControlGraphProp As System.Windows.Forms.TabControl
    Friend WithEvents tabGraph1 As System.Windows.Forms.TabPage
    Friend WithEvents tabCurves As System.Windows.Forms.TabPage
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents tabGraph2 As System.Windows.Forms.TabPage
    Friend WithEvents lbxNotes As System.Windows.Forms.ListBox
    Friend WithEvents txtNoteTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbNoteFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents ckbNoteVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNoteText As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnAddNote As System.Windows.Forms.Button
    Friend WithEvents ctmLbxNotes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmNotesNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNotesDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbNoteOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
End Class
