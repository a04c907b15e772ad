' Declares the controls of the main window's partial form class: menus, toolbar buttons,
' separators, status-bar labels and a save-file dialog. Each field is declared WithEvents, so a
' handler that names the field in a Handles clause is attached to whatever object the field holds,
' and assigning a new object to the field moves that binding to it. Option Strict On rejects
' implicit narrowing conversions and late binding, Option Explicit On requires every variable to
' be declared, and Option Infer Off gives an undeclared-type local the type Object instead of
' inferring one.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.Common
Imports System.Resources
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Runtime.Serialization.Formatters

Imports CommonCE
Imports CommonReportingContainer
Imports SolroVo
Imports SolroVo.clsHardwareProfileSetting
Imports SolroVo.GlobalHardwareProfileSetting
Namespace RaldeTec
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog is a form-level field, so the same instance and its settings are reused on every
    ''' save.
    ''' </summary>
    Friend WithEvents _dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton_ResultOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Window_ViewFullDataLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Window_ViewTestList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Window_ViewResults2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_License As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_License_Agreement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpWithLicensePathIssuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This parent menu item holds the nine point-size items from 8 to 16 declared below it.
    ''' </summary>
    Friend WithEvents TS_MenuItem_FontSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_16 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The toolbar drop-down holds its own nine size items, from 8 to 16. They are separate objects
    ''' from the TS_MenuItem_FontSize_ items. Their Checked or Enabled state stays in step with the
    ''' menu items only if code sets both sets.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemFontSize_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFontSize_16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparatorFileMenu1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' There is one item per UI language, plus the English-German item declared further down. Each
    ''' is its own ToolStripMenuItem, so checking one does not clear the others unless code does so.
    ''' </summary>
    Friend WithEvents TSMenuItem_Options_Language_English As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_German As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_Japanese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_ChineseSimplified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_ChineseTraditional As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Header As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Header_DataStampOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripMenuItem can hold a Checked state, which suits an on/off toggle. The menu item
    ''' below it is a separate control for opening the debug log.
    ''' </summary>
    Friend WithEvents TS_MenuItem_DebugLoggingToggle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_DebugLogFileShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_EnglishGermanMulti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A status-strip label whose Text can be set at run time, independent of
    ''' ToolStripStatusLabel1.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel_LogFileVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The parent item for number-precision choices. Only its Default entry is declared as a field.
    ''' </summary>
    Friend WithEvents TS_MenuItem_NumberPrecision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_Default As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
