' Declares the main form's tab pages, menu items, status-bar labels and timer as WithEvents
' fields, so any method with a Handles clause on them is bound to whatever object each field
' holds.
Imports System.ComponentModel
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once per form instance, before the constructor body calls InitializeComponent.
    ''' </summary>
    Private rs As New Resizer

    Private components As IContainer


    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves Handles-bound handlers from the old
    ''' object to the new one.
    ''' </summary>
    Friend WithEvents sbarStatusInfo As StatusStrip
    Friend WithEvents mnuMenuContext_ModeCurrent As ToolStripMenuItem
    Friend WithEvents tabRampSetup As TabPage
    Friend WithEvents tabRampOverview As TabPage
    Friend WithEvents mnuMenuContext_RampOverview As ToolStripMenuItem
    Friend WithEvents tabVibrationCalculator As TabPage
    Friend WithEvents mnuMenuContext_VibrationCalculator As ToolStripMenuItem
    Friend WithEvents tabHardwareMode_SignalDC As TabPage
    Friend WithEvents mnuMenuContext_ModeSignalDC As ToolStripMenuItem
    Friend WithEvents tabHardware As TabPage
    Friend WithEvents mnuMenu_Setting_DefaultFiles As ToolStripMenuItem
    Friend WithEvents tmrSpeedAcceleration As Timer
    Friend WithEvents mnuMenuContext_Hardware As ToolStripMenuItem
    Friend WithEvents mnuMenu_Setting_Administration As ToolStripMenuItem
    Friend WithEvents mnuMenu_Language_DE As ToolStripMenuItem
    Friend WithEvents mnuMenu_Language_ES As ToolStripMenuItem
    Friend WithEvents sbarStatusInfo_Unit As ToolStripStatusLabel
    Friend WithEvents sbarStatusInfo_Language As ToolStripStatusLabel
    Friend WithEvents sbarStatusInfo_FreeSpace As ToolStripStatusLabel

    ''' <summary>
    ''' The WithEvents fields stay Nothing until set, so code touching controls must come after
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
