' Holds part of the main form: the menu and context-menu item fields, plus a few properties and
' one helper that other parts of the class use. SessionFilename keeps the session name in a
' backing field and refreshes the window header whenever it is set. VPcurdir has no backing field;
' it reads and changes the process-wide current directory, then reloads the graph properties
' window if that window is showing. SynchWindowsEnabled reports whether any of the three
' synchronisation menu options is checked. AddColorToList appends a named color to ColorList.
Imports System.Math
Imports System.Windows.Forms
Imports System.IO

Imports ExtendedContainers

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these items through
    ''' Handles clauses. Each field stays Nothing until an item is assigned to it.
    ''' </summary>
    Friend WithEvents butDashedGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butFrameGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butThickGridLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butUnitsAtAxis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butEngineeringFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmXYgraph As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmAutoscale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmRedraw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmXYgraphAutoscale As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AutoscaleXYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoscaleXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoscaleYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmSaveBitmap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctmZCursors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmZoomCursors As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmCenterCursorX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCenterCursorY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmZoomBothCursors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmShowCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmShowCursors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmShowNoCursor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmShowOneCursor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmShowBothCursors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmHighlightCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmLoadCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmReloadAllCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmLoadCurveFromFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctmLoadCuveCol12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmLoadCurveSelectCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmLoadCurveMultiCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmLoadCurveAllCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctmShowNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmStatisticsCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCopyCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmPasteCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmCutCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butShowCurves As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents butShowNotes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butMarkTransparent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmYscaleToCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctmXscaleToCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpHomepage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butAutoscaleXY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditCreateNoteFromCursor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
#End Region

    'SessionFilename is property that keeps track on the name of the session file
    'when this name is changed, the windowheader is updated
    Dim m_SessionFilename As String
    ''' <summary>
    ''' Setting this property always triggers UpdateMainWindowTitle. Code that only needs the stored
    ''' name must read it, not assign it, to avoid redrawing the header.
    ''' </summary>
    Public Property SessionFilename() As String
        Get
            Return m_SessionFilename
        End Get
        Set(ByVal newfilename As String)
            m_SessionFilename = newfilename
            ' the field is assigned first so UpdateMainWindowTitle sees the new name; the header is refreshed
            ' on every set, also when the name is unchanged
            UpdateMainWindowTitle()
        End Set
    End Property


    'set the current directory
    Public Property VPcurdir() As String          'VaryPlot current directory is property that keeps track on the current directory
        Get
            ' CurDir returns the process-wide current directory. Any ChDir made elsewhere, for
            ' example by a file dialog, shows up here without this property being set.
            Return CurDir()
        End Get
        Set(ByVal newcurdir As String)
            ' If ChDir throws, for example on a missing path, the error becomes a message box and
            ' the current directory stays where it was. The exception never reaches the caller.
            Try
                ChDir(newcurdir)
            Catch ex As Exception
                MsgBox("Directory '" & newcurdir & "' is not valid!")
            End Try

            ' This runs after the Try block whether or not ChDir succeeded. So after a failed
            ' change, the visible graph properties window is still reloaded, using the old
            ' directory.
            If GraphProp.Visible Then GraphProp.get_all_graphdata(False, False)
        End Set
    End Property

    'see if at least one of the synchronisation options is turned on
    Public ReadOnly Property SynchWindowsEnabled() As Boolean
        Get
            ' Or on Booleans does not short-circuit, so all three Checked values are read. The
            ' result is True when one or more of the X, XY or Y synch options is checked, and
            ' False only when all three are unchecked.
            Return (menuSessionSynchXRange.Checked Or menuSessionSynchXYRange.Checked Or menuSessionSynchYRange.Checked)
        End Get
    End Property

    'add a color to the colorgroup
    Friend Sub AddColorToList(ByVal newcolor As System.Drawing.Color, ByVal newname As String)
        ' A new CurveColor is built on each call, so the entries added to ColorList are separate
        ' objects. Nothing here checks ColorList for an existing color or name, so calling twice
        ' with the same values adds two entries.
        Dim newcurvecolor As New CurveColor
        newcurvecolor.color = newcolor
        newcurvecolor.name = newname
        ColorList.Add(newcurvecolor)
    End Sub


End Class
