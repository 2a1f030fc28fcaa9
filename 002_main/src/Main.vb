Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports designer
Imports main.RepeatButton
Imports main.ExtendedContainers
Imports main.constants
Imports exception = main.ExceptionHandling
Imports main.PrintGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' None of the control fields is declared WithEvents, so no Handles clause can bind to them.
    ''' Their events have to be wired with AddHandler.
    ''' </summary>
    Private MenuStripEx1 As ToolStripExtensions.MenuStripEx
    ''' <summary>
    ''' Like every control field of this class, this one is declared without New, so it holds
    ''' Nothing until an instance is assigned to it. An AddHandler on its Click while it is still
    ''' Nothing raises NullReferenceException, so the wiring has to come after the assignment. Being
    ''' Private, it can be reached from any Partial Main declaration in the project but from no
    ''' other class.
    ''' </summary>
    Private ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripMenuItem rejects a ShortcutKeys value that has no modifier key, except function
    ''' keys. Keys.Control Or Keys.S and Keys.F5 are accepted, while Keys.S alone raises
    ''' InvalidEnumArgumentException. When the shortcut is taken, it raises the same Click as a
    ''' mouse press, so one handler serves both.
    ''' </summary>
    Private ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click on each press. With CheckOnClick True it also flips Checked
    ''' before the handlers run and raises CheckedChanged, so a Click handler reads the new state,
    ''' not the old one.
    ''' </summary>
    Private ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' OpenFileDialog1 and OpenFileDialog2 are separate instances, and each keeps its own FileName,
    ''' Filter and InitialDirectory. Settings chosen in one are not seen by the other.
    ''' </summary>
    Private OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Setting Enabled to False greys the item and stops its Click. For an item with sub-items, it
    ''' also keeps that sub-menu from opening.
    ''' </summary>
    Private ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Spring True makes this label take the width left over after the other items, but only when
    ''' its owner is a StatusStrip. Under any other owner Spring has no effect.
    ''' </summary>
    Private ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripButton6 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The three SaveFileDialog fields are likewise independent, each keeping its own FileName,
    ''' Filter and InitialDirectory.
    ''' </summary>
    Private SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton8 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripItem is not a Control and has no InvokeRequired of its own. Code off the UI
    ''' thread that changes this label's Text has to pass the change through the form's Invoke or
    ''' BeginInvoke. WinForms objects may only be touched from the thread that created them.
    ''' </summary>
    Private ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Private ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolTipText appears on hover only when the owning strip has ShowItemToolTips True. That
    ''' property is True by default on a ToolStrip and False on a MenuStrip, so the same text may
    ''' show on a toolbar button but not on a menu item.
    ''' </summary>
    Private ToolStripButton10 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Each menu item can own a nested DropDownItems collection. Where an item sits in the menu
    ''' comes from which collection holds it, not from the order of these fields.
    ''' </summary>
    Private ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Global.System and System name the same type here. Global only makes the lookup start at the
    ''' root namespace, so a type named System under main could not shadow it.
    ''' </summary>
    Private ToolStripMenuItem17 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton12 As System.Windows.Forms.ToolStripButton

    Private ToolStripMenuItem25 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Private ToolStripButton14 As System.Windows.Forms.ToolStripButton

    Private ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An OpenFileDialog has CheckFileExists True by default, so the user cannot confirm a name
    ''' that does not exist. With Multiselect False, FileName holds the single choice. With
    ''' Multiselect True, FileNames holds every choice and FileName only the first.
    ''' </summary>
    Private OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Private SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A ToolStripDropDownButton opens its DropDownItems on any press and has no separate button
    ''' action. On the split buttons below, only the arrow opens the list.
    ''' </summary>
    Private ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem31 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem32 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem33 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSplitButton has two parts: a press on the main part raises ButtonClick, and a
    ''' press on the arrow opens DropDownItems. A handler wired to ButtonClick does not run when the
    ''' user only picks from the list.
    ''' </summary>
    Private ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Private ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem42 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem43 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a folder. After Cancel,
    ''' SelectedPath keeps its prior value, so reading it without checking the result yields that
    ''' earlier or initial path.
    ''' </summary>
    Private FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel

    Private ToolStripMenuItem44 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Filter is read as pairs of description and pattern split by "|". "Text files|*.txt|All
    ''' files|*.*" gives two entries, and FilterIndex, which counts from 1, is 1 for the first and 2
    ''' for the second. An odd number of parts raises ArgumentException when Filter is set.
    ''' OverwritePrompt is True by default, so choosing an existing file asks for confirmation
    ''' first.
    ''' </summary>
    Private SaveFileDialog3 As System.Windows.Forms.SaveFileDialog
    Private ToolStripMenuItem45 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem46 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Private ToolStripMenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel

    Private ToolStripMenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem49 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem50 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem52 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem53 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem54 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem55 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem56 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem57 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem58 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Besides ButtonClick, a split button raises DropDownItemClicked with the chosen entry. A
    ''' press on the main part does not raise it.
    ''' </summary>
    Private ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Private ToolStripMenuItem59 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem60 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem61 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem62 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem63 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem64 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem65 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem66 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem67 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripSplitButton3 As System.Windows.Forms.ToolStripSplitButton
    Private ToolStripMenuItem68 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDropDownArrow only changes what is drawn. With it False, the button still opens its list
    ''' on a press.
    ''' </summary>
    Private ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem69 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem70 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem71 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem72 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem73 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripStatusLabel7 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel8 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel9 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel10 As Global.System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' When DefaultItem is set, a press on the main part of this split button also performs that
    ''' item's click, so the main part and that entry share one action.
    ''' </summary>
    Private ToolStripSplitButton4 As Global.System.Windows.Forms.ToolStripSplitButton
    Private ToolStripMenuItem74 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem75 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem76 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem77 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripButton16 As Global.System.Windows.Forms.ToolStripButton
    Private ToolStripDropDownButton3 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem78 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem79 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem80 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem81 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem82 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem83 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem84 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem85 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripDropDownButton4 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem86 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem87 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem88 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem89 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem90 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem91 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem92 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem93 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripDropDownButton5 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem94 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem95 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem96 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem97 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem98 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem99 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem100 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem101 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem102 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem103 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem104 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DropDownItemClicked passes the chosen child in e.ClickedItem. One handler can therefore
    ''' serve all the entries of this button instead of a Click handler for each.
    ''' </summary>
    Private ToolStripDropDownButton6 As Global.System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' Checking a ToolStripMenuItem never unchecks its siblings. A group of entries meant as a
    ''' single choice stays consistent only when code clears the others itself.
    ''' </summary>
    Private ToolStripMenuItem105 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem106 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem107 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem108 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem109 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem110 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem111 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem112 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem113 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem114 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem115 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem116 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem117 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem118 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem119 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem120 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem121 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem122 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem123 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem124 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem125 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem126 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem127 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem128 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem129 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem130 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' HasDropDownItems reports whether children exist without creating the drop-down, whereas
    ''' reading DropDownItems creates it on first access.
    ''' </summary>
    Private ToolStripDropDownButton7 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripMenuItem131 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem132 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem133 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem134 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem135 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem136 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem137 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem138 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem139 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem140 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem141 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem142 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem143 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem144 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem145 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem146 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem147 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A status label is redrawn only when the UI thread goes back to processing messages. Text
    ''' changed many times inside one long-running step on that thread shows only its last value.
    ''' </summary>
    Private ToolStripStatusLabel11 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel12 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel13 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel14 As Global.System.Windows.Forms.ToolStripStatusLabel
    Private ToolStripStatusLabel15 As Global.System.Windows.Forms.ToolStripStatusLabel

    Private ToolStripMenuItem148 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem149 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem150 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, 0 and 100 by default, or setting it raises
    ''' ArgumentOutOfRangeException. PerformStep and Increment clamp instead: with Value 95 and Step
    ''' 10, PerformStep leaves Value at 100 rather than failing.
    ''' </summary>
    Private ToolStripProgressBar1 As Global.System.Windows.Forms.ToolStripProgressBar
    Private ToolStripMenuItem151 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem152 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem153 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem154 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem155 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem156 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem157 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem158 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem159 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem160 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem161 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem162 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem163 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem164 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem165 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem166 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem167 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem168 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem169 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem170 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem171 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem172 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem173 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripEx1 As ToolStripExtensions.ToolStripEx
    Private ToolStripMenuItem174 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem175 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem176 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem177 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem178 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem179 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem180 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem181 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem182 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem183 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem184 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem185 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem186 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem187 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem188 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem189 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem190 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem191 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem192 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem193 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem194 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem195 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem196 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem197 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem198 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem199 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem200 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem201 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem202 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem203 As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem204 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem205 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem206 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem207 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem208 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem209 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem210 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem211 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem212 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opening runs before the menu shows and takes a CancelEventArgs, and setting Cancel True
    ''' keeps the menu closed. When the strip has no items to show, Cancel arrives already True.
    ''' Items added inside Opening appear only if that flag is cleared.
    ''' </summary>
    Private ContextMenuStrip1 As Global.System.Windows.Forms.ContextMenuStrip
    Private ToolStripMenuItem213 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem214 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem215 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem216 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SourceControl names the control that last opened this strip. That lets a single menu shared
    ''' by several controls act on the one the user right-clicked.
    ''' </summary>
    Private ContextMenuStrip2 As Global.System.Windows.Forms.ContextMenuStrip
    Private ToolStripMenuItem217 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem218 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem219 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem220 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem221 As Global.System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a divider; they take no focus and carry no action of their own. In a
    ''' drop-down they draw horizontally, on a toolbar vertically.
    ''' </summary>
    Private ToolStripSeparator25 As Global.System.Windows.Forms.ToolStripSeparator
    Private ToolStripSeparator26 As Global.System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripItem belongs to one strip at a time. Adding it to a second strip's Items removes
    ''' it from the first, so one instance cannot appear in two menus at once.
    ''' </summary>
    Private ToolStripMenuItem222 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ContextMenuStrip3 As Global.System.Windows.Forms.ContextMenuStrip
    Private ToolStripMenuItem223 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem224 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem225 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem226 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem227 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem228 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem229 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem230 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem231 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem232 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem233 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Disposing a ToolStrip, including a ContextMenuStrip, also disposes the items in its Items
    ''' collection. An item meant to outlive its strip has to be removed from it first.
    ''' </summary>
    Private ContextMenuStrip4 As Global.System.Windows.Forms.ContextMenuStrip
    Private ToolStripMenuItem234 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem235 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem236 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem237 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripSeparator27 As Global.System.Windows.Forms.ToolStripSeparator
    Private ToolStripMenuItem238 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem239 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem240 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem241 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem242 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripDropDownButton8 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripDropDownButton9 As Global.System.Windows.Forms.ToolStripDropDownButton
    Private ToolStripSeparator28 As Global.System.Windows.Forms.ToolStripSeparator
    Private ToolStripMenuItem243 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem244 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem245 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem246 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem247 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripMenuItem248 As Global.System.Windows.Forms.ToolStripMenuItem
    Private ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator

#Region "Declarations"
    ''' <summary>
    ''' Dim at class level declares Private fields, so these are not visible outside this class,
    ''' unlike the Friend fields below. Both points start as Point.Empty, 0,0.
    ''' </summary>
    Dim m_MousePoint1, m_MousePoint2 As Point
    ''' <summary>
    ''' MouseButtons is a flags enum with None as its zero value, which is what this field starts
    ''' at. Testing with = matches only the exact combination. If Left Or Right is stored,
    ''' m_MouseButton = MouseButtons.Left is False, while (m_MouseButton And MouseButtons.Left) =
    ''' MouseButtons.Left is True.
    ''' </summary>
    Dim m_MouseButton As MouseButtons
    ''' <summary>
    ''' Friend fields are reachable from any code in this assembly, so a rename or type change here
    ''' reaches beyond this form.
    ''' </summary>
    Friend WindowCounter As Integer
    ''' <summary>
    ''' The New runs once for each Main that is constructed, so every form has its own list, empty
    ''' at first with Count 0. Indexing it while empty raises ArgumentOutOfRangeException. The field
    ''' is Friend, so other code may swap in a different list, and a reference taken earlier keeps
    ''' pointing at the old one.
    ''' </summary>
    Friend ColorList As New List(Of CurveColor)
    ''' <summary>
    ''' HoverXYplot, HoverTabControl and HoverWindow start as Nothing, and HoverX and HoverY start
    ''' at 0.0.
    ''' </summary>
    Friend HoverXYplot As XYplot
    Friend HoverX, HoverY As Double
    ''' <summary>
    ''' A reference held here keeps the TabControl reachable for the garbage collector even after it
    ''' leaves the form. A control disposed elsewhere stays referenced and reports IsDisposed True.
    ''' Calls into it can then raise ObjectDisposedException.
    ''' </summary>
    Friend HoverTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Typed as Child, so only a Child or a type derived from it can be stored here. A reference
    ''' held here keeps its object reachable in the same way as HoverTabControl.
    ''' </summary>
    Friend HoverWindow As Child
    ''' <summary>
    ''' All three flags start False.
    ''' </summary>
    Friend SynchTabs, EscapeKeyPressed, ScriptExecution As Boolean
    ''' <summary>
    ''' Each As New here makes its own object when the form is constructed. The two lists start
    ''' empty, and CopyGraph is never Nothing at first, which requires XYplot to have an accessible
    ''' constructor without arguments. These objects exist whether or not anything was copied, so
    ''' their presence alone says nothing about a copy.
    ''' </summary>
    Friend CopyCurves As New List(Of curve), CopyNotes As New List(Of Note), CopyGraph As New XYplot
    ''' <summary>
    ''' Two separate objects are made, one per cursor, so changing CopyCursor1 leaves CopyCursor2 as
    ''' it was. Neither starts as Nothing.
    ''' </summary>
    Friend CopyCursor1 As New cursorXYproperties, CopyCursor2 As New cursorXYproperties
    ''' <summary>
    ''' Both flags start False and are independent of the cursor objects above, which exist from
    ''' construction on.
    ''' </summary>
    Friend CopyCursor1Visible, CopyCursor2Visible As Boolean
    ''' <summary>
    ''' Starts as Nothing. Instance members such as Length raise NullReferenceException until a
    ''' string is assigned, while Visual Basic's Len returns 0 for it.
    ''' </summary>
    Friend CopyGraphTitle As String
    ''' <summary>
    ''' Starts False, so no copied graph counts as present until this is set.
    ''' </summary>
    Friend CopyGraphValid As Boolean
    ''' <summary>
    ''' Starts as Nothing until a directory is assigned.
    ''' </summary>
    Friend ApplicationDataDirectory As String
    ''' <summary>
    ''' Starts at 0 and, unlike the location pairs below, has no flag beside it. A stored 0 cannot
    ''' be told apart from a value that was never set.
    ''' </summary>
    Friend LastGraphPropTabOpen As Integer
    ''' <summary>
    ''' Starts False. As a Friend field, any code in the assembly can set or clear it.
    ''' </summary>
    Friend CurrentDirChangedInScript As Boolean
    ''' <summary>
    ''' Starts as FormWindowState.Normal, the enum's zero value, until a state is stored.
    ''' </summary>
    Private m_LastWindowState As System.Windows.Forms.FormWindowState
    ''' <summary>
    ''' HscrollVisible and VscrollVisible are plain Booleans, both False at first. This declaration
    ''' does not tie them to the form's own scroll bars, so they hold only what code writes to them.
    ''' </summary>
    Friend HscrollVisible As Boolean
    Friend VscrollVisible As Boolean
    ''' <summary>
    ''' Starts as Size.Empty, 0 by 0, until a size is stored.
    ''' </summary>
    Private m_LastSize As Size
    ''' <summary>
    ''' Like LastGraphPropTabOpen, this starts at 0 with no flag to mark it unset.
    ''' </summary>
    Friend LastCursorPropTabIndex As Integer
    ''' <summary>
    ''' Both coordinates start at 0, which is also a real screen position. LastGraphPropLocValid,
    ''' False until set, tells a stored location from an unset one.
    ''' </summary>
    Friend LastGraphPropX, LastGraphPropY As Integer
    ''' <summary>
    ''' The X and Y pair above carries a usable location only while this is True. Storing the pair
    ''' and setting this flag together keeps the two in step.
    ''' </summary>
    Friend LastGraphPropLocValid As Boolean
    ''' <summary>
    ''' These start at 0 like the graph pair. LastCursorPropLocValid, False until set, separates an
    ''' unset location from a real one at 0,0.
    ''' </summary>
    Friend LastCursorPropX, LastCursorPropY As Integer
    ''' <summary>
    ''' This flag is separate from LastGraphPropLocValid, so setting one leaves the other False.
    ''' Each location stays unset until its own pair and flag are stored.
    ''' </summary>
    Friend LastCursorPropLocValid As Boolean
    ''' <summary>
    ''' Declared without New, so both hold the default of range until assigned. That default is
    ''' Nothing if range is a class and zeroed fields if it is a structure. Unlike CopyGraph, no
    ''' instance is made here.
    ''' </summary>
    Friend NewGraphXrange, NewGraphYrange As range
    ''' <summary>
    ''' Both start at 0 and are visible only inside this class.
    ''' </summary>
    Private m_IntValue1, m_IntValue2 As Integer


#End Region

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method and treat it as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on the explicit Dispose path. When this runs from a
        ' finalizer (disposing False), other managed objects may already be finalized and must not
        ' be touched. components stays Nothing when the form holds no non-control components,
        ' hence the check.
        If disposing AndAlso components IsNot Nothing Then
            ' When components holds a System.ComponentModel.Container, this one call disposes
            ' every component that was added to it. A component never added there is not released
            ' by this line.
            components.Dispose()
        End If
        ' The base call runs on both paths and after the components, so the window handle and
        ' child controls are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
