<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GraphProp
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private graphPropertiesBox As System.Windows.Forms.Button
    Private xVarList As System.Windows.Forms.ListBox
    Private yVarList As System.Windows.Forms.ComboBox
    Private yVarLabel As System.Windows.Forms.Label
    Private SymbStyleBox As System.Windows.Forms.ComboBox
    Private SymbColorLabel As System.Windows.Forms.Label
    Private GraphAttributesBtn As System.Windows.Forms.Button
    Private ErrStyleBox As System.Windows.Forms.ComboBox
    Private SymbSizeLabel As System.Windows.Forms.Label
    Private ErrStyleLabel As System.Windows.Forms.Label
    Private SymbThickLabel As System.Windows.Forms.Label
    Private SymbStyleLabel As System.Windows.Forms.Label
    Private ErrsColrBox As System.Windows.Forms.ComboBox
    Private SymbColorPic As System.Windows.Forms.PictureBox
    Private ErrColorLabel As System.Windows.Forms.Label
    Private SymbColorBox As System.Windows.Forms.ComboBox
    Private SymbNameBox As System.Windows.Forms.TextBox
    Private graphPropertiesToolTip As System.Windows.Forms.ToolTip
    Private SymbDisableBtn As System.Windows.Forms.Button
    Private AddBtn As System.Windows.Forms.Button
    Private validateChkBx As System.Windows.Forms.CheckBox
    Private imgrSaveAs As System.Windows.Forms.SaveFileDialog
    Private ExportImgBtn As System.Windows.Forms.Button
    Private CustomColrChkBx As System.Windows.Forms.CheckBox
    Private CustomColorBox As System.Windows.Forms.TextBox
    Private CustomColrLabel As System.Windows.Forms.Label
    Private ErrColrNameBox As System.Windows.Forms.ComboBox
    Private SymbColrRefLabel As System.Windows.Forms.Label
    Private CyclesLabel As System.Windows.Forms.Label
    Private SymbSizeBox As System.Windows.Forms.NumericUpDown
    Private SymbThickBox As System.Windows.Forms.NumericUpDown
    Private ChangeLimitsGroup As System.Windows.Forms.GroupBox
    Private ErrThickBox As System.Windows.Forms.NumericUpDown
    Private xVarLabel As System.Windows.Forms.Label
    Private xVarUnitLabel As System.Windows.Forms.Label
    Private xVarUnitBox As System.Windows.Forms.ComboBox
    Private yVarUnitBox As System.Windows.Forms.ComboBox
    Private yVarUnitLabel As System.Windows.Forms.Label
    Private SymbColrNameBox As System.Windows.Forms.ComboBox
    Private SymbColrRgbLabel As System.Windows.Forms.Label
    Private GraphContextMenu As System.Windows.Forms.ContextMenuStrip
    Private AccUpdateRateItm As System.Windows.Forms.ToolStripMenuItem
    Private VarUpdateRateItm As System.Windows.Forms.ToolStripMenuItem
    Private NextItm As System.Windows.Forms.ToolStripMenuItem
    Private PrevItm As System.Windows.Forms.ToolStripMenuItem
    Private ItmSeparat1 As System.Windows.Forms.ToolStripSeparator
    Private CfgItm As System.Windows.Forms.ToolStripMenuItem
    Private RemoveBtnItm As System.Windows.Forms.ToolStripMenuItem
    Private ItmSepart2 As System.Windows.Forms.ToolStripSeparator
    Private StartItm As System.Windows.Forms.ToolStripMenuItem
    Private StopItm As System.Windows.Forms.ToolStripMenuItem
    Private PauseItm As System.Windows.Forms.ToolStripMenuItem
    Private ResumeItm As System.Windows.Forms.ToolStripMenuItem
    Private SymbStyleValueName As System.Windows.Forms.ToolStripMenuItem
    Private SymbStyleNillItem As System.Windows.Forms.ToolStripMenuItem
    Private VarAttrGroupBox As System.Windows.Forms.GroupBox
    Private xVarValidateChkBx As System.Windows.Forms.CheckBox
    Private yVarvalidateChkBx As System.Windows.Forms.CheckBox
    Private xVarErrDisplayBox As System.Windows.Forms.TextBox
    Private ErrDisplayLabel As System.Windows.Forms.Label
    Private yVarErrDisplayBox As System.Windows.Forms.TextBox
    Private xVarMinDisplayBox As System.Windows.Forms.TextBox
    Private yVarMinDisplayBox As System.Windows.Forms.TextBox
    Private xMinlabel As System.Windows.Forms.Label
    Private yMinlabel As System.Windows.Forms.Label
    Private MaxLabel As System.Windows.Forms.Label
    Private GenSettingsGroupBox As System.Windows.Forms.GroupBox
    Private ToogleVarEqn As System.Windows.Forms.Button
    Private xVarEqnBox As System.Windows.Forms.TextBox
    Private yvarEqnBox As System.Windows.Forms.TextBox
    Private XVarMaxLimitBox As System.Windows.Forms.TextBox
    Private yVarMaxLimitBox As System.Windows.Forms.TextBox
    Private yVarMinLimitBox As System.Windows.Forms.TextBox
    Private xVarEqnLabel As System.Windows.Forms.Label
    Private yvarEqnLabel As System.Windows.Forms.Label
    Private YvarMaxLabel As System.Windows.Forms.Label
    Private YVarMinLimitLabel As System.Windows.Forms.Label
    Private XvarmaxLimtLabel As System.Windows.Forms.Label
    Private xVarLimitCheckBox As System.Windows.Forms.CheckBox
    Private yVarLimitCheckBox As System.Windows.Forms.CheckBox
    Private CurvEqnDispGroup As System.Windows.Forms.GroupBox
    Private xVarEqnVarBox As System.Windows.Forms.ComboBox
    Private yVarEqnVarBox As System.Windows.Forms.ComboBox
    Private EqnOperatorBox As System.Windows.Forms.ComboBox
    Private xVarEqnVarLabel As System.Windows.Forms.Label
    Private yVarEqnVarLabel As System.Windows.Forms.Label
    Private EqnOperatorLabel As System.Windows.Forms.Label
    Private XVarMinLimitLabel As System.Windows.Forms.Label
    Private xVarMinLimitBox As System.Windows.Forms.TextBox
    Private CloseBtn As System.Windows.Forms.Button
    Private yVarMaxDisplayBox As System.Windows.Forms.TextBox
    Private ChangeLimitLabel As System.Windows.Forms.Label
    Private gammaBtn As System.Windows.Forms.Button
    Private DeleteVarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private ClearVarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private ToogleVarView As System.Windows.Forms.CheckBox
    Private ClearVarBtn As System.Windows.Forms.Button
    Private GraphViewTabContainer As System.Windows.Forms.TabControl
    Private ViewTab As System.Windows.Forms.TabPage
    Private DynamicsTab As System.Windows.Forms.TabPage
    Private GraphStatisticsTab As System.Windows.Forms.TabPage
    Private VarStatTab As System.Windows.Forms.TabPage
    Private StatList As System.Windows.Forms.ListBox
    Private statTabAvlblVarBox As System.Windows.Forms.TextBox
    Private statTabAvlblVarlabel As System.Windows.Forms.Label
    Private statTabVarEqnBox As System.Windows.Forms.ComboBox
    Private cyclelimitChkbox As System.Windows.Forms.CheckBox
    Private statTabVarLimitLabel As System.Windows.Forms.Label
    Private statTabYvarValLabel As System.Windows.Forms.Label
    Private statTabXvarValLabel As System.Windows.Forms.Label
    Private statTabVarValCondBox As System.Windows.Forms.TextBox
    Private statTabCycleLimitLabel As System.Windows.Forms.Label
    Private ViewTabStatBtn As System.Windows.Forms.Button
    Private VarContextMenu As System.Windows.Forms.ContextMenuStrip
    Private StopVarContextStatTab As System.Windows.Forms.ToolStripMenuItem
    Private SelectAllCount As System.Windows.Forms.ToolStripMenuItem
    Private statTabVarOperBox As System.Windows.Forms.ComboBox
    Private statTabCyclesLabel As System.Windows.Forms.Label
    Private statTabCycleChkBx As System.Windows.Forms.CheckBox
    Private statTabCycleMinBox As System.Windows.Forms.TextBox
    Private statTabCycleMaxBox As System.Windows.Forms.TextBox
    Private statTabCycleMinLabel As System.Windows.Forms.Label
    Private statTabCycleMaxLabel As System.Windows.Forms.Label
    Private statTabResultLabel As System.Windows.Forms.Label
    Private statTabCountLabel As System.Windows.Forms.Label
    Private CycleCount As System.Windows.Forms.NumericUpDown
    Private statTabCycleCount As System.Windows.Forms.NumericUpDown
    Private CyclesLimitLabel As System.Windows.Forms.Label
    Private EnableTabStatCountingChkBx As System.Windows.Forms.CheckBox
    Private StatNameBox As System.Windows.Forms.CheckBox
    Private EnableTabStatCounting As System.Windows.Forms.ToolStripMenuItem
    Private statTabCopyExprBtn As System.Windows.Forms.ToolStripMenuItem
    Private statTabCopyVarNameBtn As System.Windows.Forms.ToolStripMenuItem
    Private ExprStatTabCopyValueBtn As System.Windows.Forms.ToolStripMenuItem
    Private ExprStatTabMathValueBtn As System.Windows.Forms.ToolStripMenuItem
    Private NextVarTabStatBtn As System.Windows.Forms.ToolStripMenuItem
    Private ItmSeparat3 As System.Windows.Forms.ToolStripSeparator
    Private ItmSeparat4 As System.Windows.Forms.ToolStripSeparator
    Private EnableAddVarBtn As System.Windows.Forms.CheckBox
    Private PulseViewBtn As System.Windows.Forms.Button
    Private calcStatsBtn As System.Windows.Forms.Button
    Private RunStatBtn As System.Windows.Forms.Button
    Private SymbAttrGroup As System.Windows.Forms.GroupBox
    Private errAttrGroup As System.Windows.Forms.GroupBox
    Private VarCtrGroup As System.Windows.Forms.GroupBox
    Private deltaGamaCtrlGroup As System.Windows.Forms.GroupBox
    Private EnableDeltaBtn As System.Windows.Forms.CheckBox
    Private statTabCondBtn As System.Windows.Forms.Button
    Private EnablegammaBtn As System.Windows.Forms.CheckBox
    Private NextDynamicTabBtn As System.Windows.Forms.ToolStripMenuItem
    Private PrevDynamicTabBtn As System.Windows.Forms.Button
    Private PrevStatTabBtn As System.Windows.Forms.ToolStripMenuItem
    Private deltaLabel As System.Windows.Forms.Label
    Private gammaLabel As System.Windows.Forms.Label
    Private deltaBox As System.Windows.Forms.TextBox
    Private gammaBox As System.Windows.Forms.TextBox
    Private deltaStepBox As System.Windows.Forms.TextBox
    Private deltaStepLabel As System.Windows.Forms.Label
    Private deltaVarBox As System.Windows.Forms.ComboBox
    Private deltaVarLabel As System.Windows.Forms.Label
    Private SymbCustomColrBtn As System.Windows.Forms.CheckBox
    Private EnableCustColrGammaBtn As System.Windows.Forms.CheckBox
    Private CustAttrChkBx As System.Windows.Forms.CheckBox
    Private SymbCustColr As System.Windows.Forms.Button
    Private StatAttributesGrpBox As System.Windows.Forms.GroupBox
    Private StatTabVarList As System.Windows.Forms.ComboBox
    Private StatVarCondGroup As System.Windows.Forms.GroupBox
    Private StatTabContainer As System.Windows.Forms.TabControl
    Private StatResultTab As System.Windows.Forms.TabPage
    Private StatSettingsTab As System.Windows.Forms.TabPage
    Private StatTabVarLabel As System.Windows.Forms.Label
    Private StatTabTypeBox As System.Windows.Forms.ComboBox
    Private StatResultBox As System.Windows.Forms.TextBox
    Private StatResultLabel As System.Windows.Forms.Label
    Private CustAttrGroupBox As System.Windows.Forms.GroupBox
    Private StatMeanChkBx As System.Windows.Forms.CheckBox
    Private StatMaxChkBx As System.Windows.Forms.CheckBox
    Private StatMinChkBx As System.Windows.Forms.CheckBox
    Private StatStdDevChkBx As System.Windows.Forms.CheckBox
    Private StatSumChkBx As System.Windows.Forms.CheckBox
    Private StatCountChkBx As System.Windows.Forms.CheckBox
    Private StatTypeGroupBox As System.Windows.Forms.GroupBox
    Private gammaCtrlGroup As System.Windows.Forms.GroupBox
    Private deltaCtrlGroup As System.Windows.Forms.GroupBox
    Private gammaVarBox As System.Windows.Forms.ComboBox
    Private gammaColrBox As System.Windows.Forms.ComboBox
    Private gammaVarLabel As System.Windows.Forms.Label
    Private gammaColrLabel As System.Windows.Forms.Label
    Private EnableVarDisplayChkBx As System.Windows.Forms.CheckBox
    Private CustAttrLabel As System.Windows.Forms.Label
    Private CustAttrSelGroup As System.Windows.Forms.GroupBox
    Private CustAttrBox As System.Windows.Forms.ComboBox
    Private CustAttrNameLabel As System.Windows.Forms.Label
    Private CustAttrValueBox As System.Windows.Forms.ComboBox
    Private CustAttrValueLabel As System.Windows.Forms.Label
    Private CustAttrEnableChkBx As System.Windows.Forms.CheckBox
    Private NextStatTabBtn As System.Windows.Forms.ToolStripMenuItem
    Private Separator As System.Windows.Forms.ToolStripSeparator
    Private firstLoad As Boolean = True
    Private isLoading As Boolean = False
    Private previewPlot As XYplot = New XYplot()
    Private isUpdating As Boolean
    Private isDirty As Boolean
    Private xLimitChanged As Boolean = False
    Private yLimitChanged As Boolean = False
    Private cycleLimitChanged As Boolean = False
    Private deltaEnabled As Boolean = False
    Private gammaEnabled As Boolean = False
    Private statEnabled As Boolean = False
    Private customAttrEnabled As Boolean = False
    Public StatCurve As curve

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists: a later change makes a new window, and under Mono the old
        ' one stays behind and takes the mouse messages.
        Me.ShowInTaskbar = My.Forms.Options.ckbGraphPropTaskbar.Checked
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
