' Declares the state of a Windows Forms form: control fields for the command and script panels,
' the log and script tool strips, four script buttons in a group box, a balance-continue check
' box, labels and a status strip, plus a few integer fields and a native sleep routine. Because it
' is a partial class, it merges with the other declarations of Device into one form type.
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, so other classes can read or set this selection directly on the form instance.
    ''' </summary>
    Public intSafetyTestSelect As Integer
    Private SlideGraphMinold As Integer
    Private SlideGraphMaxold As Integer
    Private brdAdd As Integer
    ''' <summary>
    ''' WithEvents means that reassigning any of these fields moves every Handles-bound event
    ''' handler from the old control to the new one.
    ''' </summary>
    Friend WithEvents ClearCmdStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LoadScriptFromFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents RunToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileScriptCmds As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelCommand As System.Windows.Forms.Panel
    Friend WithEvents ToolStripLog As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripClearLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSaveLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelScript As System.Windows.Forms.Panel
    Friend WithEvents EditFileCmdToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents ClearCommToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnScript0 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripScript As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnScript1 As System.Windows.Forms.Button
    Friend WithEvents btnScript2 As System.Windows.Forms.Button
    Friend WithEvents gBoxScriptBtns As System.Windows.Forms.GroupBox
    Friend WithEvents btnScript3 As System.Windows.Forms.Button
    Friend WithEvents gbBalanceContinue As System.Windows.Forms.GroupBox
    Friend WithEvents cbBalanceContinue As System.Windows.Forms.CheckBox
    Friend WithEvents lblTIConfidential As System.Windows.Forms.Label
    Friend WithEvents lblVersionString As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Declare makes this implicitly Shared. It blocks the calling thread for duration
    ''' milliseconds, so calling it on the UI thread freezes the form for that time.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal duration As Integer)
End Class
