' Declares part of the Main form's controls: toolbar split and drop-down buttons, menu items,
' separators, status-bar labels and two file dialogs. Each is held in a Friend WithEvents field,
' so methods of the Main class can attach to its events through Handles clauses. Option Strict and
' Option Explicit apply to this file, so every narrowing conversion must be written out and every
' variable declared. VB is an alias for Microsoft.VisualBasic. No logic runs here, and each field
' holds Nothing until it is assigned.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Path
Imports System.IO.File
Imports System.IO.Stream
Imports System.Drawing.Image
Imports System.Math
Imports ErrorHandling
Imports Graph
Imports Utilities

Partial Public Class Main : Inherits System.Windows.Forms.Form

	''' <summary>
	''' Seven legend menu items: an off item and six named placements, each a separate field raising
	''' its own Click event.
	''' </summary>
	Friend WithEvents butLegendOff As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendRightCenter As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendRightBottom As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendMiddleBottom As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendLeftBottom As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendLeftCenter As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendMiddleCenter As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A ToolStripSplitButton has a main part that raises ButtonClick and a drop-down part whose
	''' items raise their own Click events.
	''' </summary>
	Friend WithEvents butGraphAppearance As System.Windows.Forms.ToolStripSplitButton

	''' <summary>
	''' Four grid items, for none, minor, major and all, each declared as its own ToolStripMenuItem
	''' field.
	''' </summary>
	Friend WithEvents butGridNone As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butGridMinor As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butGridMajor As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butGridAll As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuFileChangeDirectory As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A FolderBrowserDialog exposes the chosen folder through SelectedPath once ShowDialog returns
	''' DialogResult.OK.
	''' </summary>
	Friend WithEvents fbdCurrentDirectory As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents lblWindowPos As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents lblWindowSize As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents menuFileSaveGraphBitmapAs As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A SaveFileDialog only supplies FileName after the user confirms; it does not write any file
	''' itself.
	''' </summary>
	Friend WithEvents sfdSnapshot As System.Windows.Forms.SaveFileDialog
	Friend WithEvents menuFileExportWindow As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuFileSaveSessionAs As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' ToolStripSeparator fields only divide items visually and raise no useful events.
	''' </summary>
	Friend WithEvents tstSep2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tstSep3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tstSep4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tstSep5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents butOpenSession As System.Windows.Forms.ToolStripButton
	Friend WithEvents tstSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TESTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents lblDummy As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents menuWindowArrangeWindowsInColumns As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Eight arrange items, one per column count from one to eight, so each extra count needs
	''' another field declared here.
	''' </summary>
	Friend WithEvents menuWindowArrange1Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange2Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange3Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange4Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange5Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange6Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange7Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowArrange8Col As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuViewAutoscaleX As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuViewAutoscaleY As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A split button with X and Y items, alongside the two autoscale menu items declared above it.
	''' </summary>
	Friend WithEvents butAutoscale As System.Windows.Forms.ToolStripSplitButton
	Friend WithEvents butAutoscaleX As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butAutoscaleY As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuFileNewWindow As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuFileCloseWindow As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents menuEditRenameWindow As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowSizePos As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowMainSizeAndPosition As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuWindowFitSize As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents menuGraphLoadAdvanced As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLoadCurve As System.Windows.Forms.ToolStripSplitButton
	Friend WithEvents butSelectColumns As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A ToolStripDropDownButton differs from a split button: clicking anywhere on it only opens
	''' its drop-down.
	''' </summary>
	Friend WithEvents butLegendCol As System.Windows.Forms.ToolStripDropDownButton
	Friend WithEvents butLegendCol1 As System.Windows.Forms.ToolStripMenuItem
End Class
