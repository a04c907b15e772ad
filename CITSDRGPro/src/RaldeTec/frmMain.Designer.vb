Namespace CITSDRGPro
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip
        Me.TSMenuItem_File = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_ImportNew = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_SaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorFileMenu1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMenuItem_File_ExportResults = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorFileMenu2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMenuItem_File_PrintSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_PageSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_File_RecentFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorFileMenu3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMenuItem_File_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_English = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_German = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_EnglishGermanMulti = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_Japanese = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_ChineseSimplified = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Options_Language_ChineseTraditional = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_Header = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Header_DataStampOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_SummaryFrontPage = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_TestList_DataLogFields = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Results = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_FontSize = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_11 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_12 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_13 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_14 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_15 = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_FontSize_16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_ImportOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_ShowPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_DebugLoggingToggle = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_DebugLogFileShow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_NumberPrecision = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_Default = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_1dp = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_2dp = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_3dp = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_4dp = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_5dp = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_NumberPrecision_6dp = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Window_ViewFullDataLog = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Window_ViewTestList = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Window_ViewResults2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Help_Contents = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Help_About = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Help_License = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Help_License_Agreement = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpWithLicensePathIssuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Debug = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMenuItem_Debug_DumpAllFieldHeaders = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders = New System.Windows.Forms.ToolStripMenuItem
        Me.TS_MenuItem_Debug_DumpSelectedTestFieldHeaders = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_MenuItem_Debug_DumpResultsData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteRegistrySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_Main = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_Print = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_PrintSettings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_PageSettings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_ResultOptions = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_TestListFields = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_DataLogFields = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItemFontSize_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFontSize_16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_ZoomIn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_ZoomOut = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_FitToViewer = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Preview1Page = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Preview2Page = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Preview4Page = New System.Windows.Forms.ToolStripButton
        Me._dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip_Main = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel_ResultsFilterMode = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_LogFileVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.PrintPreviewCtrl = New System.Windows.Forms.PrintPreviewControl
        Me.cboPageNumber = New System.Windows.Forms.ComboBox
        Me._dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.MenuStripMain.SuspendLayout()
        Me.ToolStrip_Main.SuspendLayout()
        Me.StatusStrip_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStripMain
        '
        resources.ApplyResources(Me.MenuStripMain, "MenuStripMain")
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_File, Me.TSMenuItem_Options, Me.WindowToolStripMenuItem, Me.TSMenuItem_Help, Me.TSMenuItem_Debug})
        Me.MenuStripMain.Name = "MenuStripMain"
        '
        'TSMenuItem_File
        '
        Me.TSMenuItem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_File_ImportNew, Me.TSMenuItem_File_Open, Me.TSMenuItem_File_Save, Me.TSMenuItem_File_SaveAs, Me.ToolStripSeparatorFileMenu1, Me.TSMenuItem_File_ExportResults, Me.ToolStripSeparatorFileMenu2, Me.TSMenuItem_File_PrintSetup, Me.TSMenuItem_File_PageSetup, Me.TSMenuItem_File_RecentFiles, Me.ToolStripSeparatorFileMenu3, Me.TSMenuItem_File_Exit})
        Me.TSMenuItem_File.Name = "TSMenuItem_File"
        resources.ApplyResources(Me.TSMenuItem_File, "TSMenuItem_File")
        '
        'TSMenuItem_File_ImportNew
        '
        Me.TSMenuItem_File_ImportNew.Name = "TSMenuItem_File_ImportNew"
        resources.ApplyResources(Me.TSMenuItem_File_ImportNew, "TSMenuItem_File_ImportNew")
        '
        'TSMenuItem_File_Open
        '
        Me.TSMenuItem_File_Open.Name = "TSMenuItem_File_Open"
        resources.ApplyResources(Me.TSMenuItem_File_Open, "TSMenuItem_File_Open")
        '
        'TSMenuItem_File_Save
        '
        Me.TSMenuItem_File_Save.Name = "TSMenuItem_File_Save"
        resources.ApplyResources(Me.TSMenuItem_File_Save, "TSMenuItem_File_Save")
        '
        'TSMenuItem_File_SaveAs
        '
        Me.TSMenuItem_File_SaveAs.Name = "TSMenuItem_File_SaveAs"
        resources.ApplyResources(Me.TSMenuItem_File_SaveAs, "TSMenuItem_File_SaveAs")
        '
        'ToolStripSeparatorFileMenu1
        '
        Me.ToolStripSeparatorFileMenu1.Name = "ToolStripSeparatorFileMenu1"
        resources.ApplyResources(Me.ToolStripSeparatorFileMenu1, "ToolStripSeparatorFileMenu1")
        '
        'TSMenuItem_File_ExportResults
        '
        Me.TSMenuItem_File_ExportResults.Name = "TSMenuItem_File_ExportResults"
        resources.ApplyResources(Me.TSMenuItem_File_ExportResults, "TSMenuItem_File_ExportResults")
        '
        'ToolStripSeparatorFileMenu2
        '
        Me.ToolStripSeparatorFileMenu2.Name = "ToolStripSeparatorFileMenu2"
        resources.ApplyResources(Me.ToolStripSeparatorFileMenu2, "ToolStripSeparatorFileMenu2")
        '
        'TSMenuItem_File_PrintSetup
        '
        Me.TSMenuItem_File_PrintSetup.Name = "TSMenuItem_File_PrintSetup"
        resources.ApplyResources(Me.TSMenuItem_File_PrintSetup, "TSMenuItem_File_PrintSetup")
        '
        'TSMenuItem_File_PageSetup
        '
        Me.TSMenuItem_File_PageSetup.Name = "TSMenuItem_File_PageSetup"
        resources.ApplyResources(Me.TSMenuItem_File_PageSetup, "TSMenuItem_File_PageSetup")
        '
        'TSMenuItem_File_RecentFiles
        '
        resources.ApplyResources(Me.TSMenuItem_File_RecentFiles, "TSMenuItem_File_RecentFiles")
        Me.TSMenuItem_File_RecentFiles.Name = "TSMenuItem_File_RecentFiles"
        '
        'ToolStripSeparatorFileMenu3
        '
        Me.ToolStripSeparatorFileMenu3.Name = "ToolStripSeparatorFileMenu3"
        resources.ApplyResources(Me.ToolStripSeparatorFileMenu3, "ToolStripSeparatorFileMenu3")
        '
        'TSMenuItem_File_Exit
        '
        Me.TSMenuItem_File_Exit.Name = "TSMenuItem_File_Exit"
        resources.ApplyResources(Me.TSMenuItem_File_Exit, "TSMenuItem_File_Exit")
        '
        'TSMenuItem_Options
        '
        Me.TSMenuItem_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_Options_Language, Me.ToolStripSeparator10, Me.TS_MenuItem_Header, Me.ToolStripSeparator2, Me.TS_MenuItem_SummaryFrontPage, Me.TS_MenuItem_TestList_DataLogFields, Me.TS_MenuItem_Results, Me.ToolStripSeparator1, Me.TS_MenuItem_FontSize, Me.ToolStripSeparator9, Me.TS_MenuItem_NumberPrecision, Me.ToolStripSeparator7, Me.TS_MenuItem_ImportOptions, Me.TS_MenuItem_ShowPrint, Me.ToolStripSeparator4, Me.TS_MenuItem_DebugLoggingToggle, Me.TS_MenuItem_DebugLogFileShow})
        Me.TSMenuItem_Options.Name = "TSMenuItem_Options"
        resources.ApplyResources(Me.TSMenuItem_Options, "TSMenuItem_Options")
        '
        'TSMenuItem_Options_Language
        '
        Me.TSMenuItem_Options_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_Options_Language_English, Me.TSMenuItem_Options_Language_German, Me.TSMenuItem_Options_Language_EnglishGermanMulti, Me.TSMenuItem_Options_Language_Japanese, Me.TSMenuItem_Options_Language_ChineseSimplified, Me.TSMenuItem_Options_Language_ChineseTraditional})
        Me.TSMenuItem_Options_Language.Name = "TSMenuItem_Options_Language"
        resources.ApplyResources(Me.TSMenuItem_Options_Language, "TSMenuItem_Options_Language")
        '
        'TSMenuItem_Options_Language_English
        '
        Me.TSMenuItem_Options_Language_English.Name = "TSMenuItem_Options_Language_English"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_English, "TSMenuItem_Options_Language_English")
        '
        'TSMenuItem_Options_Language_German
        '
        Me.TSMenuItem_Options_Language_German.Name = "TSMenuItem_Options_Language_German"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_German, "TSMenuItem_Options_Language_German")
        '
        'TSMenuItem_Options_Language_EnglishGermanMulti
        '
        Me.TSMenuItem_Options_Language_EnglishGermanMulti.Name = "TSMenuItem_Options_Language_EnglishGermanMulti"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_EnglishGermanMulti, "TSMenuItem_Options_Language_EnglishGermanMulti")
        '
        'TSMenuItem_Options_Language_Japanese
        '
        Me.TSMenuItem_Options_Language_Japanese.Name = "TSMenuItem_Options_Language_Japanese"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_Japanese, "TSMenuItem_Options_Language_Japanese")
        '
        'TSMenuItem_Options_Language_ChineseSimplified
        '
        Me.TSMenuItem_Options_Language_ChineseSimplified.Name = "TSMenuItem_Options_Language_ChineseSimplified"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_ChineseSimplified, "TSMenuItem_Options_Language_ChineseSimplified")
        '
        'TSMenuItem_Options_Language_ChineseTraditional
        '
        Me.TSMenuItem_Options_Language_ChineseTraditional.Name = "TSMenuItem_Options_Language_ChineseTraditional"
        resources.ApplyResources(Me.TSMenuItem_Options_Language_ChineseTraditional, "TSMenuItem_Options_Language_ChineseTraditional")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'TS_MenuItem_Header
        '
        Me.TS_MenuItem_Header.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_Header_DataStampOptions})
        Me.TS_MenuItem_Header.Name = "TS_MenuItem_Header"
        resources.ApplyResources(Me.TS_MenuItem_Header, "TS_MenuItem_Header")
        '
        'TS_MenuItem_Header_DataStampOptions
        '
        Me.TS_MenuItem_Header_DataStampOptions.Name = "TS_MenuItem_Header_DataStampOptions"
        resources.ApplyResources(Me.TS_MenuItem_Header_DataStampOptions, "TS_MenuItem_Header_DataStampOptions")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'TS_MenuItem_SummaryFrontPage
        '
        Me.TS_MenuItem_SummaryFrontPage.Name = "TS_MenuItem_SummaryFrontPage"
        resources.ApplyResources(Me.TS_MenuItem_SummaryFrontPage, "TS_MenuItem_SummaryFrontPage")
        '
        'TS_MenuItem_TestList_DataLogFields
        '
        Me.TS_MenuItem_TestList_DataLogFields.Name = "TS_MenuItem_TestList_DataLogFields"
        resources.ApplyResources(Me.TS_MenuItem_TestList_DataLogFields, "TS_MenuItem_TestList_DataLogFields")
        '
        'TS_MenuItem_Results
        '
        Me.TS_MenuItem_Results.Name = "TS_MenuItem_Results"
        resources.ApplyResources(Me.TS_MenuItem_Results, "TS_MenuItem_Results")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'TS_MenuItem_FontSize
        '
        Me.TS_MenuItem_FontSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_FontSize_8, Me.TS_MenuItem_FontSize_9, Me.TS_MenuItem_FontSize_10, Me.TS_MenuItem_FontSize_11, Me.TS_MenuItem_FontSize_12, Me.TS_MenuItem_FontSize_13, Me.TS_MenuItem_FontSize_14, Me.TS_MenuItem_FontSize_15, Me.TS_MenuItem_FontSize_16})
        Me.TS_MenuItem_FontSize.Name = "TS_MenuItem_FontSize"
        resources.ApplyResources(Me.TS_MenuItem_FontSize, "TS_MenuItem_FontSize")
        '
        'TS_MenuItem_FontSize_8
        '
        resources.ApplyResources(Me.TS_MenuItem_FontSize_8, "TS_MenuItem_FontSize_8")
        Me.TS_MenuItem_FontSize_8.Name = "TS_MenuItem_FontSize_8"
        '
        'TS_MenuItem_FontSize_9
        '
        Me.TS_MenuItem_FontSize_9.Name = "TS_MenuItem_FontSize_9"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_9, "TS_MenuItem_FontSize_9")
        '
        'TS_MenuItem_FontSize_10
        '
        Me.TS_MenuItem_FontSize_10.Name = "TS_MenuItem_FontSize_10"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_10, "TS_MenuItem_FontSize_10")
        '
        'TS_MenuItem_FontSize_11
        '
        Me.TS_MenuItem_FontSize_11.Name = "TS_MenuItem_FontSize_11"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_11, "TS_MenuItem_FontSize_11")
        '
        'TS_MenuItem_FontSize_12
        '
        Me.TS_MenuItem_FontSize_12.Name = "TS_MenuItem_FontSize_12"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_12, "TS_MenuItem_FontSize_12")
        '
        'TS_MenuItem_FontSize_13
        '
        Me.TS_MenuItem_FontSize_13.Name = "TS_MenuItem_FontSize_13"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_13, "TS_MenuItem_FontSize_13")
        '
        'TS_MenuItem_FontSize_14
        '
        Me.TS_MenuItem_FontSize_14.Name = "TS_MenuItem_FontSize_14"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_14, "TS_MenuItem_FontSize_14")
        '
        'TS_MenuItem_FontSize_15
        '
        Me.TS_MenuItem_FontSize_15.Name = "TS_MenuItem_FontSize_15"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_15, "TS_MenuItem_FontSize_15")
        '
        'TS_MenuItem_FontSize_16
        '
        Me.TS_MenuItem_FontSize_16.Name = "TS_MenuItem_FontSize_16"
        resources.ApplyResources(Me.TS_MenuItem_FontSize_16, "TS_MenuItem_FontSize_16")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'TS_MenuItem_ImportOptions
        '
        Me.TS_MenuItem_ImportOptions.Name = "TS_MenuItem_ImportOptions"
        resources.ApplyResources(Me.TS_MenuItem_ImportOptions, "TS_MenuItem_ImportOptions")
        '
        'TS_MenuItem_ShowPrint
        '
        Me.TS_MenuItem_ShowPrint.Name = "TS_MenuItem_ShowPrint"
        resources.ApplyResources(Me.TS_MenuItem_ShowPrint, "TS_MenuItem_ShowPrint")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'TS_MenuItem_DebugLoggingToggle
        '
        Me.TS_MenuItem_DebugLoggingToggle.Name = "TS_MenuItem_DebugLoggingToggle"
        resources.ApplyResources(Me.TS_MenuItem_DebugLoggingToggle, "TS_MenuItem_DebugLoggingToggle")
        '
        'TS_MenuItem_DebugLogFileShow
        '
        Me.TS_MenuItem_DebugLogFileShow.Name = "TS_MenuItem_DebugLogFileShow"
        resources.ApplyResources(Me.TS_MenuItem_DebugLogFileShow, "TS_MenuItem_DebugLogFileShow")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'TS_MenuItem_NumberPrecision
        '
        Me.TS_MenuItem_NumberPrecision.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_NumberPrecision_Default, Me.TS_MenuItem_NumberPrecision_1dp, Me.TS_MenuItem_NumberPrecision_2dp, Me.TS_MenuItem_NumberPrecision_3dp, Me.TS_MenuItem_NumberPrecision_4dp, Me.TS_MenuItem_NumberPrecision_5dp, Me.TS_MenuItem_NumberPrecision_6dp})
        Me.TS_MenuItem_NumberPrecision.Name = "TS_MenuItem_NumberPrecision"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision, "TS_MenuItem_NumberPrecision")
        '
        'TS_MenuItem_NumberPrecision_Default
        '
        Me.TS_MenuItem_NumberPrecision_Default.Name = "TS_MenuItem_NumberPrecision_Default"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_Default, "TS_MenuItem_NumberPrecision_Default")
        '
        'TS_MenuItem_NumberPrecision_1dp
        '
        Me.TS_MenuItem_NumberPrecision_1dp.Name = "TS_MenuItem_NumberPrecision_1dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_1dp, "TS_MenuItem_NumberPrecision_1dp")
        '
        'TS_MenuItem_NumberPrecision_2dp
        '
        Me.TS_MenuItem_NumberPrecision_2dp.Name = "TS_MenuItem_NumberPrecision_2dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_2dp, "TS_MenuItem_NumberPrecision_2dp")
        '
        'TS_MenuItem_NumberPrecision_3dp
        '
        Me.TS_MenuItem_NumberPrecision_3dp.Name = "TS_MenuItem_NumberPrecision_3dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_3dp, "TS_MenuItem_NumberPrecision_3dp")
        '
        'TS_MenuItem_NumberPrecision_4dp
        '
        Me.TS_MenuItem_NumberPrecision_4dp.Name = "TS_MenuItem_NumberPrecision_4dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_4dp, "TS_MenuItem_NumberPrecision_4dp")
        '
        'TS_MenuItem_NumberPrecision_5dp
        '
        Me.TS_MenuItem_NumberPrecision_5dp.Name = "TS_MenuItem_NumberPrecision_5dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_5dp, "TS_MenuItem_NumberPrecision_5dp")
        '
        'TS_MenuItem_NumberPrecision_6dp
        '
        Me.TS_MenuItem_NumberPrecision_6dp.Name = "TS_MenuItem_NumberPrecision_6dp"
        resources.ApplyResources(Me.TS_MenuItem_NumberPrecision_6dp, "TS_MenuItem_NumberPrecision_6dp")
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_MenuItem_Window_ViewFullDataLog, Me.TS_MenuItem_Window_ViewTestList, Me.TS_MenuItem_Window_ViewResults2})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        resources.ApplyResources(Me.WindowToolStripMenuItem, "WindowToolStripMenuItem")
        '
        'TS_MenuItem_Window_ViewFullDataLog
        '
        Me.TS_MenuItem_Window_ViewFullDataLog.Name = "TS_MenuItem_Window_ViewFullDataLog"
        resources.ApplyResources(Me.TS_MenuItem_Window_ViewFullDataLog, "TS_MenuItem_Window_ViewFullDataLog")
        '
        'TS_MenuItem_Window_ViewTestList
        '
        Me.TS_MenuItem_Window_ViewTestList.Name = "TS_MenuItem_Window_ViewTestList"
        resources.ApplyResources(Me.TS_MenuItem_Window_ViewTestList, "TS_MenuItem_Window_ViewTestList")
        '
        'TS_MenuItem_Window_ViewResults2
        '
        Me.TS_MenuItem_Window_ViewResults2.Name = "TS_MenuItem_Window_ViewResults2"
        resources.ApplyResources(Me.TS_MenuItem_Window_ViewResults2, "TS_MenuItem_Window_ViewResults2")
        '
        'TSMenuItem_Help
        '
        Me.TSMenuItem_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_Help_Contents, Me.TSMenuItem_Help_About, Me.TSMenuItem_Help_License})
        Me.TSMenuItem_Help.Name = "TSMenuItem_Help"
        resources.ApplyResources(Me.TSMenuItem_Help, "TSMenuItem_Help")
        '
        'TSMenuItem_Help_Contents
        '
        resources.ApplyResources(Me.TSMenuItem_Help_Contents, "TSMenuItem_Help_Contents")
        Me.TSMenuItem_Help_Contents.Name = "TSMenuItem_Help_Contents"
        '
        'TSMenuItem_Help_About
        '
        Me.TSMenuItem_Help_About.Name = "TSMenuItem_Help_About"
        resources.ApplyResources(Me.TSMenuItem_Help_About, "TSMenuItem_Help_About")
        '
        'TSMenuItem_Help_License
        '
        Me.TSMenuItem_Help_License.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_Help_License_Agreement, Me.HelpWithLicensePathIssuesToolStripMenuItem})
        Me.TSMenuItem_Help_License.Name = "TSMenuItem_Help_License"
        resources.ApplyResources(Me.TSMenuItem_Help_License, "TSMenuItem_Help_License")
        '
        'TSMenuItem_Help_License_Agreement
        '
        Me.TSMenuItem_Help_License_Agreement.Name = "TSMenuItem_Help_License_Agreement"
        resources.ApplyResources(Me.TSMenuItem_Help_License_Agreement, "TSMenuItem_Help_License_Agreement")
        '
        'HelpWithLicensePathIssuesToolStripMenuItem
        '
        Me.HelpWithLicensePathIssuesToolStripMenuItem.Name = "HelpWithLicensePathIssuesToolStripMenuItem"
        resources.ApplyResources(Me.HelpWithLicensePathIssuesToolStripMenuItem, "HelpWithLicensePathIssuesToolStripMenuItem")
        '
        'TSMenuItem_Debug
        '
        Me.TSMenuItem_Debug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuItem_Debug_DumpAllFieldHeaders, Me.ToolStripSeparator5, Me.TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders, Me.TS_MenuItem_Debug_DumpSelectedTestFieldHeaders, Me.ToolStripSeparator6, Me.TS_MenuItem_Debug_DumpResultsData, Me.ToolStripSeparator8, Me.DeleteRegistrySettingsToolStripMenuItem})
        resources.ApplyResources(Me.TSMenuItem_Debug, "TSMenuItem_Debug")
        Me.TSMenuItem_Debug.Name = "TSMenuItem_Debug"
        '
        'TSMenuItem_Debug_DumpAllFieldHeaders
        '
        Me.TSMenuItem_Debug_DumpAllFieldHeaders.Name = "TSMenuItem_Debug_DumpAllFieldHeaders"
        resources.ApplyResources(Me.TSMenuItem_Debug_DumpAllFieldHeaders, "TSMenuItem_Debug_DumpAllFieldHeaders")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders
        '
        Me.TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders.Name = "TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders"
        resources.ApplyResources(Me.TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders, "TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders")
        '
        'TS_MenuItem_Debug_DumpSelectedTestFieldHeaders
        '
        Me.TS_MenuItem_Debug_DumpSelectedTestFieldHeaders.Name = "TS_MenuItem_Debug_DumpSelectedTestFieldHeaders"
        resources.ApplyResources(Me.TS_MenuItem_Debug_DumpSelectedTestFieldHeaders, "TS_MenuItem_Debug_DumpSelectedTestFieldHeaders")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'TS_MenuItem_Debug_DumpResultsData
        '
        Me.TS_MenuItem_Debug_DumpResultsData.Name = "TS_MenuItem_Debug_DumpResultsData"
        resources.ApplyResources(Me.TS_MenuItem_Debug_DumpResultsData, "TS_MenuItem_Debug_DumpResultsData")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'DeleteRegistrySettingsToolStripMenuItem
        '
        Me.DeleteRegistrySettingsToolStripMenuItem.Name = "DeleteRegistrySettingsToolStripMenuItem"
        resources.ApplyResources(Me.DeleteRegistrySettingsToolStripMenuItem, "DeleteRegistrySettingsToolStripMenuItem")
        '
        'ToolStrip_Main
        '
        resources.ApplyResources(Me.ToolStrip_Main, "ToolStrip_Main")
        Me.ToolStrip_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_Main.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Print, Me.ToolStripButton_PrintSettings, Me.ToolStripButton_PageSettings, Me.ToolStripSeparator12, Me.ToolStripButton_ResultOptions, Me.ToolStripButton_TestListFields, Me.ToolStripButton_DataLogFields, Me.ToolStripSeparator13, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.ToolStripButton_ZoomIn, Me.ToolStripButton_ZoomOut, Me.ToolStripButton_FitToViewer, Me.ToolStripSeparator14, Me.ToolStripButton_Preview1Page, Me.ToolStripButton_Preview2Page, Me.ToolStripButton_Preview4Page})
        Me.ToolStrip_Main.Name = "ToolStrip_Main"
        Me.ToolStrip_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripButton_Print
        '
        Me.ToolStripButton_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_Print, "ToolStripButton_Print")
        Me.ToolStripButton_Print.Name = "ToolStripButton_Print"
        '
        'ToolStripButton_PrintSettings
        '
        Me.ToolStripButton_PrintSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_PrintSettings, "ToolStripButton_PrintSettings")
        Me.ToolStripButton_PrintSettings.Name = "ToolStripButton_PrintSettings"
        '
        'ToolStripButton_PageSettings
        '
        Me.ToolStripButton_PageSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_PageSettings, "ToolStripButton_PageSettings")
        Me.ToolStripButton_PageSettings.Name = "ToolStripButton_PageSettings"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'ToolStripButton_ResultOptions
        '
        Me.ToolStripButton_ResultOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_ResultOptions, "ToolStripButton_ResultOptions")
        Me.ToolStripButton_ResultOptions.Name = "ToolStripButton_ResultOptions"
        '
        'ToolStripButton_TestListFields
        '
        Me.ToolStripButton_TestListFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_TestListFields, "ToolStripButton_TestListFields")
        Me.ToolStripButton_TestListFields.Name = "ToolStripButton_TestListFields"
        '
        'ToolStripButton_DataLogFields
        '
        Me.ToolStripButton_DataLogFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_DataLogFields, "ToolStripButton_DataLogFields")
        Me.ToolStripButton_DataLogFields.Name = "ToolStripButton_DataLogFields"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFontSize_8, Me.ToolStripMenuItemFontSize_9, Me.ToolStripMenuItemFontSize_10, Me.ToolStripMenuItemFontSize_11, Me.ToolStripMenuItemFontSize_12, Me.ToolStripMenuItemFontSize_13, Me.ToolStripMenuItemFontSize_14, Me.ToolStripMenuItemFontSize_15, Me.ToolStripMenuItemFontSize_16})
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItemFontSize_8
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_8, "ToolStripMenuItemFontSize_8")
        Me.ToolStripMenuItemFontSize_8.Name = "ToolStripMenuItemFontSize_8"
        '
        'ToolStripMenuItemFontSize_9
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_9, "ToolStripMenuItemFontSize_9")
        Me.ToolStripMenuItemFontSize_9.Name = "ToolStripMenuItemFontSize_9"
        '
        'ToolStripMenuItemFontSize_10
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_10, "ToolStripMenuItemFontSize_10")
        Me.ToolStripMenuItemFontSize_10.Name = "ToolStripMenuItemFontSize_10"
        '
        'ToolStripMenuItemFontSize_11
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_11, "ToolStripMenuItemFontSize_11")
        Me.ToolStripMenuItemFontSize_11.Name = "ToolStripMenuItemFontSize_11"
        '
        'ToolStripMenuItemFontSize_12
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_12, "ToolStripMenuItemFontSize_12")
        Me.ToolStripMenuItemFontSize_12.Name = "ToolStripMenuItemFontSize_12"
        '
        'ToolStripMenuItemFontSize_13
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_13, "ToolStripMenuItemFontSize_13")
        Me.ToolStripMenuItemFontSize_13.Name = "ToolStripMenuItemFontSize_13"
        '
        'ToolStripMenuItemFontSize_14
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_14, "ToolStripMenuItemFontSize_14")
        Me.ToolStripMenuItemFontSize_14.Name = "ToolStripMenuItemFontSize_14"
        '
        'ToolStripMenuItemFontSize_15
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_15, "ToolStripMenuItemFontSize_15")
        Me.ToolStripMenuItemFontSize_15.Name = "ToolStripMenuItemFontSize_15"
        '
        'ToolStripMenuItemFontSize_16
        '
        resources.ApplyResources(Me.ToolStripMenuItemFontSize_16, "ToolStripMenuItemFontSize_16")
        Me.ToolStripMenuItemFontSize_16.Name = "ToolStripMenuItemFontSize_16"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripButton_ZoomIn
        '
        Me.ToolStripButton_ZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_ZoomIn, "ToolStripButton_ZoomIn")
        Me.ToolStripButton_ZoomIn.Name = "ToolStripButton_ZoomIn"
        '
        'ToolStripButton_ZoomOut
        '
        Me.ToolStripButton_ZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_ZoomOut, "ToolStripButton_ZoomOut")
        Me.ToolStripButton_ZoomOut.Name = "ToolStripButton_ZoomOut"
        '
        'ToolStripButton_FitToViewer
        '
        Me.ToolStripButton_FitToViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_FitToViewer, "ToolStripButton_FitToViewer")
        Me.ToolStripButton_FitToViewer.Name = "ToolStripButton_FitToViewer"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'ToolStripButton_Preview1Page
        '
        Me.ToolStripButton_Preview1Page.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_Preview1Page, "ToolStripButton_Preview1Page")
        Me.ToolStripButton_Preview1Page.Name = "ToolStripButton_Preview1Page"
        '
        'ToolStripButton_Preview2Page
        '
        Me.ToolStripButton_Preview2Page.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_Preview2Page, "ToolStripButton_Preview2Page")
        Me.ToolStripButton_Preview2Page.Name = "ToolStripButton_Preview2Page"
        '
        'ToolStripButton_Preview4Page
        '
        Me.ToolStripButton_Preview4Page.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_Preview4Page, "ToolStripButton_Preview4Page")
        Me.ToolStripButton_Preview4Page.Name = "ToolStripButton_Preview4Page"
        '
        '_dlgOpenFile
        '
        Me._dlgOpenFile.FileName = "OpenFileDialog1"
        '
        'StatusStrip_Main
        '
        Me.StatusStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_ResultsFilterMode, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel_LogFileVersion})
        resources.ApplyResources(Me.StatusStrip_Main, "StatusStrip_Main")
        Me.StatusStrip_Main.Name = "StatusStrip_Main"
        '
        'ToolStripStatusLabel_ResultsFilterMode
        '
        Me.ToolStripStatusLabel_ResultsFilterMode.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel_ResultsFilterMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLabel_ResultsFilterMode.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        resources.ApplyResources(Me.ToolStripStatusLabel_ResultsFilterMode, "ToolStripStatusLabel_ResultsFilterMode")
        Me.ToolStripStatusLabel_ResultsFilterMode.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel_ResultsFilterMode.Name = "ToolStripStatusLabel_ResultsFilterMode"
        '
        'ToolStripStatusLabel1
        '
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel_LogFileVersion
        '
        resources.ApplyResources(Me.ToolStripStatusLabel_LogFileVersion, "ToolStripStatusLabel_LogFileVersion")
        Me.ToolStripStatusLabel_LogFileVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel_LogFileVersion.Name = "ToolStripStatusLabel_LogFileVersion"
        '
        'PrintPreviewCtrl
        '
        Me.PrintPreviewCtrl.AllowDrop = True
        resources.ApplyResources(Me.PrintPreviewCtrl, "PrintPreviewCtrl")
        Me.PrintPreviewCtrl.Name = "PrintPreviewCtrl"
        '
        'cboPageNumber
        '
        resources.ApplyResources(Me.cboPageNumber, "cboPageNumber")
        Me.cboPageNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPageNumber.FormattingEnabled = True
        Me.cboPageNumber.Name = "cboPageNumber"
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboPageNumber)
        Me.Controls.Add(Me.PrintPreviewCtrl)
        Me.Controls.Add(Me.StatusStrip_Main)
        Me.Controls.Add(Me.ToolStrip_Main)
        Me.Controls.Add(Me.MenuStripMain)
        Me.DoubleBuffered = True
        Me.MainMenuStrip = Me.MenuStripMain
        Me.Name = "frmMain"
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.ToolStrip_Main.ResumeLayout(False)
        Me.ToolStrip_Main.PerformLayout()
        Me.StatusStrip_Main.ResumeLayout(False)
        Me.StatusStrip_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
