Namespace RaldeTec
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TSMenuItem_File_RecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorFileMenu3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Options_Language As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_Contents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuItem_Help_About As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents PrintPreviewCtrl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents TS_MenuItem_TestList_DataLogFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_SummaryFrontPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_MenuItem_ImportOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_MenuItem_Results As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_MenuItem_ShowPrint As System.Windows.Forms.ToolStripMenuItem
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
End Class
End Namespace
