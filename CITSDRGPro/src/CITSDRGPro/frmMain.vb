' Declares the main window's menus, toolbar buttons, status labels, file dialogs and print preview
' control, along with private references to a report printer, a security object, and the
' application name, title and resource lookups. Each control field is declared Friend WithEvents,
' so a method with a Handles clause can subscribe to that control's events. The DesignerGenerated
' attribute marks the class for the Windows Forms designer. The Dispose override releases the
' components container before the base form disposes itself.
Imports System.ComponentModel
Imports CITS_Proc
Imports System.Drawing.Printing

Imports System.Resources
Imports System.Reflection

Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance to one moves any Handles-bound
    ''' event subscription from the old control to the new one. Setting a field to Nothing removes
    ''' the subscription.
    ''' </summary>
    Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents TSMenuItem_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_PrintSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_PageSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuItem_File_ImportNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_File_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_File_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_File_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_File_ExportResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorFileMenu2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMenuItem_File_PrintSetup As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ToolStripMenuItem type can hold child items in its DropDownItems collection, so this
    ''' entry can act as a submenu as well as a plain command.
    ''' </summary>
    Friend WithEvents TSMenuItem_File_RecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorFileMenu3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_Contents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_About As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An OpenFileDialog returns the chosen path through FileName after ShowDialog reports
    ''' DialogResult.OK. Its Filter string decides which file types are listed.
    ''' </summary>
    Friend WithEvents _dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TSMenuItem_File_PageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Debug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Debug_DumpAllFieldHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Debug_DumpSelectedTestFieldHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel_ResultsFilterMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TS_MenuItem_Debug_DumpResultsData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A PrintPreviewControl draws pages from the PrintDocument assigned to its Document property
    ''' inside the form. Its Zoom, Columns, Rows and StartPage properties set how many pages are
    ''' shown and which page comes first.
    ''' </summary>
    Friend WithEvents PrintPreviewCtrl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents TS_MenuItem_TestList_DataLogFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_SummaryFrontPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_ImportOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_MenuItem_Results As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_MenuItem_ShowPrint As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a standard ComboBox control, not a ToolStrip item, so it is placed on the form
    ''' directly rather than inside ToolStrip_Main.
    ''' </summary>
    Friend WithEvents cboPageNumber As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_TestListFields As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_DataLogFields As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_ZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_ZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_FitToViewer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Preview1Page As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Preview2Page As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Preview4Page As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteRegistrySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A SaveFileDialog also returns its path through FileName. Its OverwritePrompt property
    ''' decides whether the user is asked before an existing file is replaced.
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
    Friend WithEvents TS_MenuItem_FontSize As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Nine font-size items run from 8 to 16 here. A second set of nine, covering the same sizes,
    ''' is declared under ToolStripDropDownButton1 below. A size choice made from one set does not
    ''' update the check state of the other set unless code does it.
    ''' </summary>
    Friend WithEvents TS_MenuItem_FontSize_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_FontSize_16 As System.Windows.Forms.ToolStripMenuItem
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
    ''' Six language entries are declared in all: these five and EnglishGermanMulti further down.
    ''' </summary>
    Friend WithEvents TSMenuItem_Options_Language_English As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_German As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_Japanese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_ChineseSimplified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_ChineseTraditional As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Header As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_Header_DataStampOptions As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TS_MenuItem_DebugLoggingToggle As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_DebugLogFileShow As ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language_EnglishGermanMulti As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_LogFileVersion As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents TS_MenuItem_NumberPrecision As ToolStripMenuItem
    ''' <summary>
    ''' Seven precision entries exist: Default plus one through six decimal places. They are
    ''' declared out of numeric order, with 1dp after 4dp, and field order does not set the menu
    ''' order.
    ''' </summary>
    Friend WithEvents TS_MenuItem_NumberPrecision_Default As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_2dp As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_3dp As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_4dp As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_1dp As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_5dp As ToolStripMenuItem
    Friend WithEvents TS_MenuItem_NumberPrecision_6dp As ToolStripMenuItem

    ''' <summary>
    ''' These references are not WithEvents, so no Handles clause can bind to events they raise.
    ''' The constructor creates each before its first use.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN
    ''' <summary>
    ''' Holds the report printing engine; the comment on the line gives only its role.
    ''' </summary>
    Private _PR As CPrinter_ReportEngine        'Printer class

    ''' <summary>
    ''' Like the two fields above, this field is not WithEvents, so no Handles clause can bind to
    ''' its events.
    ''' </summary>
    Private CPSec As CPSecSecurity

    ''' <summary>
    ''' It starts as Nothing, like any String field, until it is assigned.
    ''' </summary>
    Private _strApplicationName As String

    ''' <summary>
    ''' As a Const, this title is fixed when the program is compiled and cannot be changed at run
    ''' time. Code that needs a different title must change this declaration.
    ''' </summary>
    Private Const _strProTitle As String = "Acme CITS GALROREN Pro"     ''GALRORENPro only string ...

    ''' <summary>
    ''' Like _strApplicationName, it starts as Nothing until assigned.
    ''' </summary>
    Private _strFlexFeatureName As String
    ''' <summary>
    ''' It starts as False. Until code sets it, the application version counts as not authorised.
    ''' </summary>
    Private _blnAppVersionAuthorised As Boolean

    ''' <summary>
    ''' An Assembly reference can list and open embedded resources through GetManifestResourceNames
    ''' and GetManifestResourceStream.
    ''' </summary>
    Private _myResources As System.Reflection.Assembly 'Holds the project resources

    ''' <summary>
    ''' A ResourceManager looks up strings by name through GetString. When no culture is passed, it
    ''' uses the current UI culture and falls back to neutral resources if a localized string is
    ''' missing.
    ''' </summary>
    Private _locStringResource As System.Resources.ResourceManager 'Placeholder for all form strings

    'frmMain overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components owned by the container are disposed only on the explicit path. On the
            ' finalizer path, those objects may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so that the base form still releases its handle and child controls
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
