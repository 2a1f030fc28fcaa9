' Declares control fields for one part of the Main form's partial class: menu items, a drop-down
' button, separators, status-strip labels and a progress bar. No code here creates the controls,
' adds them to a strip or handles their events. Each field is Friend WithEvents, so any method in
' the class or assembly can reach it, and a Handles clause on it binds a handler. Such fields stay
' Nothing until a control instance is assigned.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports ExtendedContainers

Partial Public Class Main
	Inherits System.Windows.Forms.Form

#Region "Global Variables"

	''' <summary>
	''' With WithEvents, assigning a new instance to one of these fields detaches any Handles-bound
	''' handlers from the old control and attaches them to the new one, so replacing a control keeps
	''' its click handling.
	''' </summary>
	Friend WithEvents butMarkType11 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butMarkType12 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butMarkType13 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butMarkType14 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butMarkType16 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ButMultiColumns As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuGraphLoadMultiple As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuGraphArrangeCurveColors As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuEditCopyGraph As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuEditCutGraph As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuEditPasteGraph As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A ToolStripSeparator only divides neighbouring items visually and carries no command of its
	''' own.
	''' </summary>
	Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents menuEditAddGraph As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menuEditDeleteGraph As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TestToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendAbove As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendBeyond As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuFileImport As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' This is the only field declared as a ToolStripDropDownButton, which can hold its own list of
	''' drop-down items.
	''' </summary>
	Friend WithEvents butConnectStyle As System.Windows.Forms.ToolStripDropDownButton
	Friend WithEvents butConnectStyleNone As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleLinear As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleStepFirst As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleStepMiddle As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleStepSecond As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butFirst2Columns As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendBelow As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butLegendBefore As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleHistogramLine As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleHistogramHalf As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butConnectStyleHistogramFull As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butFontSize6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents butFontSize7 As ToolStripMenuItem
	Friend WithEvents menuGraphArrangeCurveMarkerTypes As ToolStripMenuItem
	Friend WithEvents butCursorsAbsolute As ToolStripMenuItem
	Friend WithEvents butCursorsFrequency As ToolStripMenuItem
	Friend WithEvents butCursorsSlope As ToolStripMenuItem
	''' <summary>
	''' These fields are typed as ToolStripStatusLabel, which is the kind of item hosted on a
	''' StatusStrip.
	''' </summary>
	Friend WithEvents lblCursor1Cross As ToolStripStatusLabel
	Friend WithEvents lblCursor2Cross As ToolStripStatusLabel
	Friend WithEvents lblCursorSep As ToolStripStatusLabel
	Friend WithEvents lblCoordSep As ToolStripStatusLabel
	Friend WithEvents lblSizeSep As ToolStripStatusLabel
	Friend WithEvents menuGraphCursorProperties As ToolStripMenuItem
	Friend WithEvents butFontSize9 As ToolStripMenuItem
	Friend WithEvents menuFileProgramOptions As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
	''' <summary>
	''' A ToolStripProgressBar shows Value within its Minimum and Maximum range, and setting Value
	''' outside that range throws.
	''' </summary>
	Friend WithEvents pgbScript As ToolStripProgressBar
	Friend WithEvents butMarkType8 As ToolStripMenuItem
	Friend WithEvents butMarkType10 As ToolStripMenuItem
	Friend WithEvents butMarkType15 As ToolStripMenuItem
	Friend WithEvents butMarkType17 As ToolStripMenuItem
	''' <summary>
	''' From here on the type names are unqualified, so they resolve only through an import of
	''' System.Windows.Forms that is not among this file's Imports.
	''' </summary>
	Friend WithEvents menuFileNew As ToolStripMenuItem
	Friend WithEvents menuFileReload As ToolStripMenuItem
	Friend WithEvents menuEditDuplicateGraph As ToolStripMenuItem
	Friend WithEvents menuWindowMinimize As ToolStripMenuItem

#End Region


End Class
