' Builds and runs the main window. The constructor loads the localization assembly, applies the
' saved UI culture to the form and to every nested control, menu and toolbar item, then starts the
' licence model. Load checks the licence, restores window metrics, links the page combo to the
' report engine and builds the preview before acting on a command-line file. Closing offers to
' save, stores settings and releases the licence. Clicks mostly forward to dialog, file and zoom
' helpers, and all report state is reached through the shared _mainGALRORENRef and the _PR engine
' built on it.
Imports CommonCE


Namespace CITSDRGPro
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "  Form Constructor "

	Public Sub New()
		MyBase.New()
		' The report engine is given the same main object so both read one set of data and option
		' settings; it must exist before _PR is built.
		Me._mainGALRORENRef = New CMainGALROREN()
		Me._PR = New CPrinter_ReportEngine(Me._mainGALRORENRef)
		Me.CPSec = New CPSecSecurity()
		' The string resources live in a separate assembly. Loading fails with an exception if
		' that assembly cannot be found, so the form is never created in that case.
		Me._myResources = System.Reflection.Assembly.Load("LocalizationResource")
		Me._locStringResource = New System.Resources.ResourceManager("LocalizationResource.ResStrings", Me._myResources)
		' The designer fields (menus, combo, preview control) exist only after
		' InitializeComponent, so everything below that touches controls must stay after this
		' call.
		Me.InitializeComponent()

		Me._strApplicationName = Me._strProTitle

		Me._strFlexFeatureName = "CITSDRG_PRO"

		' The culture comes from the stored UI language setting. The CultureInfo constructor
		' throws if that name is not a recognised culture.
		Dim _DefaultUILanguage As String = Me._mainGALRORENRef.LanguageOptionsSettings.Read_UI_LanguageSetting()
		Dim _culture_info As New System.Globalization.CultureInfo(_DefaultUILanguage)
		Dim _component_resource_manager As New System.ComponentModel.ComponentResourceManager(Me.GetType)
		' Setting the thread's UI culture also makes later _locStringResource.GetString calls
		' without an explicit culture return text in this language, not just the resources applied
		' below.
		System.Threading.Thread.CurrentThread.CurrentUICulture = _culture_info

		' "$this" is the key the designer uses for the form's own properties, such as its caption;
		' child controls are keyed by their Name.
		_component_resource_manager.ApplyResources(Me, "$this", _culture_info)

		Dim c As Control
		For Each c In Me.Controls
			ApplyLocaleToControl(c, _component_resource_manager, _culture_info)
		Next

		' The language menu is populated before its selection is marked, because the check can
		' only be set on items that already exist.
		Me.Init_CheckAvailableLanguages_And_Populate_Language_Menu()
		Me.Init_UpdateLanguageMenuSelection()

		' Runs last so the licence state is settled before the Load handler reads it.
		Me.Licence_Model_Startup()
	End Sub

	''' <summary>
	''' Recursively applies localized resources to a control and everything under it. Menu strips
	''' and toolbars hold their entries in Items rather than Controls, so those branches descend
	''' through their items instead of the child controls.
	''' </summary>
	Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
		component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

		' MenuStrip derives from ToolStrip, so this test must come before the ToolStrip test or
		' menus would take the toolbar path and their submenus would not be recursed.
		If TypeOf ctl Is MenuStrip Then
			Dim ms As MenuStrip = CType(ctl, MenuStrip)
			Dim item_child As ToolStripMenuItem
			For Each item_child In ms.Items
				ApplyLocaleToToolStripMenuItem(item_child, component_resource_manager, culture_info)
			Next item_child
		ElseIf TypeOf ctl Is ToolStrip Then
			Dim tool_bar As ToolStrip = CType(ctl, ToolStrip)
			Dim item_child As ToolStripItem
			For Each item_child In tool_bar.Items
				ApplyLocaleToToolStripItem(item_child, component_resource_manager, culture_info)
			Next item_child
		Else
			' Plain containers such as panels and split containers recurse into their child
			' controls, so controls at any depth get their resources.
			Dim c As Control
			For Each c In ctl.Controls
				ApplyLocaleToControl(c, component_resource_manager, culture_info)
			Next
		End If
	End Sub

	''' <summary>
	''' Applies resources to one toolbar item. Only drop-down buttons have children, and those are
	''' passed on to the menu-item walker; ordinary buttons and labels get only their own resources.
	''' </summary>
	Private Sub ApplyLocaleToToolStripItem(ByVal item As System.Windows.Forms.ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
		component_resource_manager.ApplyResources(item, item.Name, culture_info)
		If TypeOf item Is ToolStripDropDownButton Then
			Dim menu_item As ToolStripDropDownButton = CType(item, ToolStripDropDownButton)
			Dim item_child As ToolStripItem
			For Each item_child In menu_item.DropDownItems
				ApplyLocaleToToolStripMenuItem(item_child, component_resource_manager, culture_info)
			Next item_child
		End If
	End Sub

	''' <summary>
	''' Takes a ToolStripItem rather than a menu item so separators and other entries in
	''' DropDownItems can be passed in. Those get their own resources but only real menu items
	''' recurse into their submenus, to any depth.
	''' </summary>
	Private Sub ApplyLocaleToToolStripMenuItem(ByVal item As System.Windows.Forms.ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
		component_resource_manager.ApplyResources(item, item.Name, culture_info)
		If TypeOf item Is ToolStripMenuItem Then
			Dim menu_item As ToolStripMenuItem = CType(item, ToolStripMenuItem)
			Dim item_child As ToolStripItem
			For Each item_child In menu_item.DropDownItems
				ApplyLocaleToToolStripMenuItem(item_child, component_resource_manager, culture_info)
			Next item_child
		End If
	End Sub

	''' <summary>
	''' Localizes a context menu. Entries that are not ToolStripMenuItem, such as separators, are
	''' skipped entirely, including their own resources.
	''' </summary>
	Private Sub ApplyLocaleToContextMenuStrip(ByVal context_Menu_Strip As System.Windows.Forms.ContextMenuStrip, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
		component_resource_manager.ApplyResources(context_Menu_Strip, context_Menu_Strip.Name, culture_info)
		Dim i As Integer
		For i = 0 To context_Menu_Strip.Items.Count - 1
			If TypeOf context_Menu_Strip.Items.Item(i) Is ToolStripMenuItem Then
				Dim item_Main As ToolStripMenuItem = CType(context_Menu_Strip.Items.Item(i), ToolStripMenuItem)
				ApplyLocaleToToolStripMenuItem(item_Main, component_resource_manager, culture_info)
				Dim item_Child As ToolStripItem
				For Each item_Child In item_Main.DropDownItems
					ApplyLocaleToToolStripMenuItem(item_Child, component_resource_manager, culture_info)
				Next
			End If
		Next
	End Sub


	Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Or evaluates both sides, so the licence claim check always runs. If either check fails
		' the form closes before any settings or files are touched.
		If (Me.CPSec.FLXHasClaimedFlexLicence(_strFlexFeatureName) = False) Or (Me._blnAppVersionAuthorised = False) Then
			Me.Close()
			Exit Sub
		End If

		Dim blnImportFile As Boolean = False
		' Defaults to OK so that, when the options popup is not shown, a .clf import goes ahead
		' without asking.
		Dim dRes As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.OK
		' First pass over the command line only decides import versus open and shows the import
		' options popup; the file itself is acted on after the preview is built below.
		If My.Application.CommandLineArgs.Count > 0 Then
			Dim strCommandLineArg_First_FullPath As String = My.Application.CommandLineArgs.Item(0) 'check if commandline arguments passed, if so this is filename, so open

			'check if can open file passed from command line, if cls import file. else it is a cits galroren file, so open it
			Dim strExtension_of_FirstArg As String = CStringAndBitmapTools.GetExtension(strCommandLineArg_First_FullPath)
			' The comparison ignores case, so only ".galroren" and ".clf" in any case are recognised. Any
			' other argument leaves blnImportFile False and is opened as a GALROREN file below.
			If String.Equals(strExtension_of_FirstArg, ".galroren", StringComparison.OrdinalIgnoreCase) Then
				blnImportFile = False
			ElseIf String.Equals(strExtension_of_FirstArg, ".clf", StringComparison.OrdinalIgnoreCase) Then
				blnImportFile = True
				' When the setting does not ask every time, the popup is skipped and the stored
				' import options are used as they are.
				If Me._mainGALRORENRef.ImportOptionsSettings.Import_AskEveryTime Then

					Dim frmImportOpt As New frmCITS_ImportOptions_Popup(Me._mainGALRORENRef.ImportOptionsSettings)
					frmImportOpt.StartPosition = FormStartPosition.CenterParent	'centre the dialog to the parent form
					frmImportOpt.TopMost = True
					dRes = frmImportOpt.ShowDialog
				End If

			End If
		End If


		' Window metrics are restored before the preview is built, so the preview is created at
		' the restored size.
		Me.LoadApplicationSetting_Form_Metrics() 'loading of form last size and metrics
		' The engine needs the combo before building the preview, since RefreshPrintPreviewControl
		' reads its items to pick the page shown.
		Me._PR.SetPageNumberComboReference(Me.cboPageNumber)
		Me.Create_PrintPreview_View()
		Me.UpdateTitleBarText()
		Me.UpdateResultsFilterMode_StatusBar()

		'set the check appropriately for the current font size in saved state so comes up next time
		Me.Init_SetFontSizeMenu()
		'set check for menu selection of current number precision state
		Me.Init_SetNumberPrecision()

		'set checked appropriately for debug logger toggle
		If Me._mainGALRORENRef.GeneralOptionsSettings.DebugLoggerOn Then
			Me.TS_MenuItem_DebugLoggingToggle.Checked = True
		Else
			Me.TS_MenuItem_DebugLoggingToggle.Checked = False
		End If

		' Second pass acts on the decision made above. An import needs an OK from the popup and an
		' existing file. A missing file shows a fading message and leaves the window open and
		' empty. Any non-.clf argument is handed straight to the GALROREN open routine.
		If My.Application.CommandLineArgs.Count > 0 Then 'check if commandline arguments passed, if so this is filename, so open
			If (blnImportFile) Then
				If (dRes = Windows.Forms.DialogResult.OK) Then
					Dim strCommandLineArg_First_FullPath As String = My.Application.CommandLineArgs.Item(0)
					If System.IO.File.Exists(strCommandLineArg_First_FullPath) = False Then
						Me.Display_FadeMessageBox(_locStringResource.GetString("FILE_DOES_NOT_EXIST"))
						Me.Cursor = Cursors.Default
						Exit Sub
					End If

					Me.Import_CITS_LogFile(strCommandLineArg_First_FullPath)
				Else
					' Cancelling the import popup closes the whole window, not just the import.
					Me.Close()	'close frmMain as importing cancelled in options popup
				End If
			Else
				Dim strCommandLineArg_First_FullPath As String = My.Application.CommandLineArgs.Item(0)
				Me.Open_GALROREN_File_NoDialog(strCommandLineArg_First_FullPath)
			End If
		End If
	End Sub

#End Region

#Region "  DEBUG  "

	Private Sub ApplyViewerModeOnlyChanges()
	End Sub

#End Region

#Region "  Form Settings  "

	''' <summary>
	''' Two parallel sets of font-size menu items are kept in step: all eighteen are cleared, then
	''' the pair matching the stored size is checked.
	''' </summary>
	Private Sub Init_SetFontSizeMenu()
		Me.TS_MenuItem_FontSize_8.Checked = False
		Me.TS_MenuItem_FontSize_9.Checked = False
		Me.TS_MenuItem_FontSize_10.Checked = False
		Me.TS_MenuItem_FontSize_11.Checked = False
		Me.TS_MenuItem_FontSize_12.Checked = False
		Me.TS_MenuItem_FontSize_13.Checked = False
		Me.TS_MenuItem_FontSize_14.Checked = False
		Me.TS_MenuItem_FontSize_15.Checked = False
		Me.TS_MenuItem_FontSize_16.Checked = False

		Me.ToolStripMenuItemFontSize_8.Checked = False
		Me.ToolStripMenuItemFontSize_9.Checked = False
		Me.ToolStripMenuItemFontSize_10.Checked = False
		Me.ToolStripMenuItemFontSize_11.Checked = False
		Me.ToolStripMenuItemFontSize_12.Checked = False
		Me.ToolStripMenuItemFontSize_13.Checked = False
		Me.ToolStripMenuItemFontSize_14.Checked = False
		Me.ToolStripMenuItemFontSize_15.Checked = False
		Me.ToolStripMenuItemFontSize_16.Checked = False

		' Sizes outside 8 to 16 check the 8 pair, but the stored setting itself is left unchanged
		' here.
		Select Case CInt(Me._mainGALRORENRef.GeneralOptionsSettings.FontSize)
			Case 8
				Me.TS_MenuItem_FontSize_8.Checked = True
				Me.ToolStripMenuItemFontSize_8.Checked = True
			Case 9
				Me.TS_MenuItem_FontSize_9.Checked = True
				Me.ToolStripMenuItemFontSize_9.Checked = True
			Case 10
				Me.TS_MenuItem_FontSize_10.Checked = True
				Me.ToolStripMenuItemFontSize_10.Checked = True
			Case 11
				Me.TS_MenuItem_FontSize_11.Checked = True
				Me.ToolStripMenuItemFontSize_11.Checked = True
			Case 12
				Me.TS_MenuItem_FontSize_12.Checked = True
				Me.ToolStripMenuItemFontSize_12.Checked = True
			Case 13
				Me.TS_MenuItem_FontSize_13.Checked = True
				Me.ToolStripMenuItemFontSize_13.Checked = True
			Case 14
				Me.TS_MenuItem_FontSize_14.Checked = True
				Me.ToolStripMenuItemFontSize_14.Checked = True
			Case 15
				Me.TS_MenuItem_FontSize_15.Checked = True
				Me.ToolStripMenuItemFontSize_15.Checked = True
			Case 16
				Me.TS_MenuItem_FontSize_16.Checked = True
				Me.ToolStripMenuItemFontSize_16.Checked = True
			Case Else
				Me.TS_MenuItem_FontSize_8.Checked = True
				Me.ToolStripMenuItemFontSize_8.Checked = True

		End Select

		' Tells the report engine to pick up the stored font size after the menus reflect it.
		Me._PR.Update_DataLogFontSize()

	End Sub

	''' <summary>
	''' Clears every precision item and checks the one for the stored precision: 0 is the default
	''' format and 1 to 6 are decimal places. Any other value leaves no item checked.
	''' </summary>
	Public Sub Init_SetNumberPrecision()

		Me.UncheckAllNumberPrecisionItems()

		Select Case Me._mainGALRORENRef.GeneralOptionsSettings.NumberPrecision
			Case 0
				Me.TS_MenuItem_NumberPrecision_Default.Checked = True
			Case 1
				Me.TS_MenuItem_NumberPrecision_1dp.Checked = True
			Case 2
				Me.TS_MenuItem_NumberPrecision_2dp.Checked = True
			Case 3
				Me.TS_MenuItem_NumberPrecision_3dp.Checked = True
			Case 4
				Me.TS_MenuItem_NumberPrecision_4dp.Checked = True
			Case 5
				Me.TS_MenuItem_NumberPrecision_5dp.Checked = True
			Case 6
				Me.TS_MenuItem_NumberPrecision_6dp.Checked = True

		End Select

		' The engine is refreshed after the menu is updated so the report renders with the stored
		' precision.
		Me._PR.Update_NumberPrecision()

	End Sub
#End Region

#Region "  External Events   "

	''' <summary>
	''' Entry point for a log file handed in from outside the form. It does nothing when the licence
	''' is not authorised. Otherwise it follows the same ask-then-import rule as a command-line .clf
	''' file; if the popup is dismissed without OK, nothing is imported.
	''' </summary>
	Public Sub ImportLogFile_ExternalEvent(ByVal pstrPath_FileName As String)
		If Me.Licence_Authorised = True Then

			Dim dRes As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.OK
			If Me._mainGALRORENRef.ImportOptionsSettings.Import_AskEveryTime Then

				Dim frmImportOpt As New frmCITS_ImportOptions_Popup(Me._mainGALRORENRef.ImportOptionsSettings)
				frmImportOpt.StartPosition = FormStartPosition.CenterParent	'centre the dialog to the parent form
				' Brought forward and made topmost so the popup is visible even when the request
				' arrives while this window is in the background.
				frmImportOpt.BringToFront()
				frmImportOpt.TopMost = True
				dRes = frmImportOpt.ShowDialog
			End If
			If dRes = Windows.Forms.DialogResult.OK Then

				Me.Import_CITS_LogFile(pstrPath_FileName)
			End If
		End If
	End Sub

	''' <summary>
	''' Opens a GALROREN file passed from outside with no file dialog and no licence check here.
	''' </summary>
	Public Sub OpenGALRORENFile_ExternalEvent(ByVal pstrPath_FileName As String)
		Me.Open_GALROREN_File_NoDialog(pstrPath_FileName)
	End Sub

#End Region

#Region "  Form Load "

	''' <summary>
	''' Restores the saved window position, size and state. A saved width or height below the form's
	''' minimum keeps the saved position but uses the minimum size instead, for example 300x200
	''' against a minimum of 640x480 gives 640x480.
	''' </summary>
	Private Sub LoadApplicationSetting_Form_Metrics()
		Dim iTop As Integer = 0
		Dim iLeft As Integer = 0
		Dim iHeight As Integer = 0
		Dim iWidth As Integer = 0
		Dim iState As Integer = 0

		'Read window metrics from registry
		iLeft = Me._mainGALRORENRef.GeneralOptionsSettings.Application_Form_Left
		iTop = Me._mainGALRORENRef.GeneralOptionsSettings.Application_Form_Top
		iWidth = Me._mainGALRORENRef.GeneralOptionsSettings.Application_Form_Width
		iHeight = Me._mainGALRORENRef.GeneralOptionsSettings.Application_Form_Height

		iState = Me._mainGALRORENRef.GeneralOptionsSettings.Application_Form_State

		If (iWidth >= Me.MinimumSize.Width) AndAlso (iHeight >= Me.MinimumSize.Height) Then
			Me.Location = New System.Drawing.Point(iLeft, iTop)
			Me.Size = New System.Drawing.Size(iWidth, iHeight)
		Else
			Me.Location = New System.Drawing.Point(iLeft, iTop)
			Me.Size = New System.Drawing.Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
		End If

		' Only 0 and 2 are acted on; any other stored state leaves the window state the designer
		' set.
		If iState = 0 Then 'normal
			Me.WindowState = FormWindowState.Normal
		ElseIf iState = 2 Then 'maximised
			Me.WindowState = FormWindowState.Maximized
		End If

		' Runs after size and state are applied so the check uses the final bounds.
		Me.AdjustForm_If_OutsideScreenArea()
	End Sub

	''' <summary>
	''' Pulls the window back onto the primary screen. Negative coordinates are clamped to 0, a
	''' window starting beyond the right edge or below the working area moves to 0,0, and a bottom
	''' edge under the taskbar is lifted. For example, screen height 1080 with a working area of
	''' 1040 gives a taskbar height of 40; a form at Top 900 with height 300 has Bottom 1200, so Top
	''' becomes 900 - (1200 - 1040) = 740.
	''' </summary>
	Private Sub AdjustForm_If_OutsideScreenArea()
		'Check form's metrics
		'if form is outside viewable area, move back to 0, 0
		'get screen dimensions.
		Dim scrSize As System.Drawing.Size = My.Computer.Screen.Bounds.Size

		' Assumes the working area is shortened only at the bottom, so the difference is treated
		' as the taskbar height.
		Dim scrTaskbar_Height As Integer = scrSize.Height - _
			My.Computer.Screen.WorkingArea.Height

		If (Me.Left < 0) Then
			Me.Left = 0
		End If

		If (Me.Top < 0) Then
			Me.Top = 0
		End If

		If (Me.Left > scrSize.Width) OrElse (Me.Top > (scrSize.Height - scrTaskbar_Height)) Then
			Me.Location = New System.Drawing.Point(0, 0)
		End If

		If (Me.Bottom > (scrSize.Height - scrTaskbar_Height)) Then
			Me.Top = Me.Top - (Me.Bottom - (scrSize.Height - scrTaskbar_Height))
		End If
	End Sub

#End Region

#Region "  Form closing "

	''' <summary>
	''' On an unlicensed run, including the Close issued in Load, nothing is prompted or saved.
	''' Otherwise the user is asked to save only when the current report's path does not exist on
	''' disk, and settings are stored and the licence released.
	''' </summary>
	Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

		Dim dResult As System.Windows.Forms.DialogResult
		If (Me.CPSec.FLXHasClaimedFlexLicence(_strFlexFeatureName) = False) Or (Me._blnAppVersionAuthorised = False) Then
		Else
			If System.IO.File.Exists(Me._mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath) Then


			Else
				'save of open GALROREN file here
				dResult = MsgBox(_locStringResource.GetString("CURRENT_REPORT_NOT_SAVED") & Chr(13) & Chr(10) & _
					_locStringResource.GetString("SAVE_GALROREN_QUESTION"), MsgBoxStyle.YesNoCancel)

				' Yes saves through Save As, since there is no existing file to save over; Cancel
				' sets e.Cancel to keep the window open, and No closes without saving.
				If dResult = System.Windows.Forms.DialogResult.Yes Then
					Me.Save_GALROREN_File_As()
				ElseIf dResult = Windows.Forms.DialogResult.Cancel Then
					e.Cancel = True
				End If

			End If

			Me._mainGALRORENRef.SaveALL_Settings_To_Registry()
			Me.Licence_Model_Release()
		End If
	End Sub

#End Region

#Region "  Create_PrintPreview_View "

	''' <summary>
	''' Builds the on-screen preview. The engine is reset to page 0 in preview mode before the
	''' document is attached, and any failure is rethrown with a fixed message and the original as
	''' the inner exception.
	''' </summary>
	Private Sub Create_PrintPreview_View()
		Try
			Me._PR.PageNo = 0
			Me._PR.IsPreviewMode = True
			With Me.PrintPreviewCtrl
				.Document = Me._PR.GetPrintDocument
				.AutoZoom = True 'false when vertical scrollbar appears janky
				.UseAntiAlias = True
				' StartPage on PrintPreviewControl is zero-based; RefreshPrintPreviewControl then
				' moves it to the page chosen in the combo.
				.StartPage = 1
			End With

			' Invalidating and reselecting the combo page makes the control regenerate its pages
			' from the new document.
			Me.RefreshPrintPreviewControl()

		Catch ex As Exception
			Throw New Exception("Unable to preview report.", ex)
		End Try
	End Sub

#End Region

#Region "  TS Menu Handlers "

	''' <summary>
	''' The File menu entries forward to the shared import, open, print-setup and page-setup
	''' routines that the toolbar also uses.
	''' </summary>
	Private Sub TSMenuItem_File_ImportNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_ImportNew.Click
		Me.Import_CITS_LogFile_withDialog()
	End Sub

	Private Sub TSMenuItem_File_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_Open.Click
		Me.Open_GALROREN_File_withDialog()
	End Sub

	Private Sub TSMenuItem_File_PrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_PrintSetup.Click
		Me.DisplayPrintSettingsDialog()
	End Sub

	Private Sub TSMenuItem_File_PageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_PageSetup.Click
		Me.DisplayPageSetupDialog()
	End Sub

	Private Sub TSMenuItem_Help_Contents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Help_Contents.Click
		MsgBox(_locStringResource.GetString("FILE_DOES_NOT_EXIST"))
	End Sub

	''' <summary>
	''' The debug items show text dumps of field headers or results data in a message box titled
	''' with the menu item's own text.
	''' </summary>
	Private Sub TSMenuItem_Debug_DumpAllFieldHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Debug_DumpAllFieldHeaders.Click
		MessageBox.Show(Me._mainGALRORENRef.CITS_Data.Debug_Dump_CombinedFieldHeadersCollection(), TSMenuItem_Debug_DumpAllFieldHeaders.Text)
	End Sub

	Private Sub TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders.Click
		MessageBox.Show(Me.Debug_Dump_SelectedFields(True), TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders.Text)
	End Sub

	Private Sub TS_MenuItem_Debug_DumpSelectedTestFieldHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Debug_DumpSelectedTestFieldHeaders.Click
		MessageBox.Show(Me.Debug_Dump_SelectedFields(False), TS_MenuItem_Debug_DumpSelectedTestFieldHeaders.Text)
	End Sub

	Private Sub TS_MenuItem_Debug_DumpResultsData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Debug_DumpResultsData.Click
		MessageBox.Show(CStr(Me._mainGALRORENRef.CITS_Data.Debug_Dump_ResultsData()), TS_MenuItem_Debug_DumpResultsData.Text)
	End Sub

	' The settings hold selected-field dumps only for log versions 1.10 to 1.91 (not 1.61); for
	' any other version the text is empty.
	Private Function Debug_Dump_SelectedFields(ByVal pblnDataLog As Boolean) As String
		' pblnDataLog selects the data-log field dump; False selects the test-list field dump.
		' Versions 1.91 and 1.90 share one pair of dumps, and the version is matched as an exact
		' string.
		Dim s As SolroVo.COptionsSettings_CITS_TestList_And_Datalog = Me._mainGALRORENRef.TestListDatalogOptionsSettings
		Select Case Me._mainGALRORENRef.CITS_Data.CITS_DataLog_Version
			Case "1.91", "1.90" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_91_And_v1_90(), s.DEBUG_Dump_TestListFields_ArrayList_v1_91_And_v1_90())
			Case "1.80" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_80(), s.DEBUG_Dump_TestListFields_ArrayList_v1_80())
			Case "1.60" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_60(), s.DEBUG_Dump_TestListFields_ArrayList_v1_60())
			Case "1.50" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_50(), s.DEBUG_Dump_TestListFields_ArrayList_v1_50())
			Case "1.40" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_40(), s.DEBUG_Dump_TestListFields_ArrayList_v1_40())
			Case "1.20" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_20(), s.DEBUG_Dump_TestListFields_ArrayList_v1_20())
			Case "1.10" : Return If(pblnDataLog, s.DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_10(), s.DEBUG_Dump_TestListFields_ArrayList_v1_10())
		End Select
		Return ""
	End Function

	''' <summary>
	''' The viewer windows are modal and receive either the whole main object or just the relevant
	''' data table.
	''' </summary>
	Private Sub TS_MenuItem_Window_ViewFullDataLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Window_ViewFullDataLog.Click
		Dim frmViewFull_DL As New frmViewFull_DataLog(Me._mainGALRORENRef)
		frmViewFull_DL.ShowDialog()
	End Sub

	Private Sub TS_MenuItem_Window_ViewTestList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Window_ViewTestList.Click
		Dim frmVDL2 As New frmViewFull_TestList_Datatable(Me._mainGALRORENRef.CITS_Data.TestList_DataTable)
		frmVDL2.ShowDialog()
	End Sub

	Private Sub TS_MenuItem_Window_ViewResults2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Window_ViewResults2.Click
		Dim frmVDL2 As New frmViewFull_Results_Datatable(Me._mainGALRORENRef.CITS_Data.Results_DataTable)
		frmVDL2.ShowDialog()
	End Sub

	Private Sub TS_MenuItem_ShowPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_ShowPrint.Click
		Me.DisplaySectionsToPrintOptions()
	End Sub

	Private Sub TS_MenuItem_ImportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_ImportOptions.Click
		Me.DisplayImportOptions()
	End Sub

	Private Sub TS_MenuItem_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Results.Click
		Me.DisplayResultsOptions()
	End Sub

	''' <summary>
	''' The field selector is opened with 0 from this menu and from the test-list toolbar button,
	''' and with 1 from the data-log button.
	''' </summary>
	Private Sub TS_MenuItem_TestList_DataLogFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_TestList_DataLogFields.Click
		Me.DisplayTestList_And_DataLog_FieldsSelector(0)
	End Sub

	Private Sub TS_MenuItem_SummaryFrontPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_SummaryFrontPage.Click
		Me.DisplaySummaryOptions()
	End Sub


	Private Sub TSMenuItem_File_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_Save.Click
		Me.Save_GALROREN_File()
	End Sub

	Private Sub TSMenuItem_File_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_SaveAs.Click
		Me.Save_GALROREN_File_As()
	End Sub

#End Region

#Region " TS Toolbar Handlers "

	''' <summary>
	''' The toolbar buttons mirror menu actions and forward to the same helpers, so behaviour
	''' changes belong in those helpers rather than here.
	''' </summary>
	Private Sub ToolStripButton_PrintSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_PrintSettings.Click
		Me.DisplayPrintSettingsDialog()
	End Sub

	Private Sub ToolStripButton_PageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_PageSettings.Click
		Me.DisplayPageSetupDialog()
	End Sub

	Private Sub ToolStripButton_ResultOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_ResultOptions.Click
		Me.DisplayResultsOptions()
	End Sub

	Private Sub ToolStripButton_TestListFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_TestListFields.Click
		Me.DisplayTestList_And_DataLog_FieldsSelector(0)
	End Sub

	Private Sub ToolStripButton_DataLogFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_DataLogFields.Click
		Me.DisplayTestList_And_DataLog_FieldsSelector(1)
	End Sub

	Private Sub ToolStripButton_ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_ZoomIn.Click
		Me.ZoomIn()
	End Sub

	Private Sub ToolStripButton_ZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_ZoomOut.Click
		Me.ZoomOut()
	End Sub

	Private Sub ToolStripButton_FitToViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_FitToViewer.Click
		Me.SetZoomToFitViewer()
	End Sub

	Private Sub ToolStripButton_Preview1Page_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Preview1Page.Click
		Me.SetPreview_One_Page()
	End Sub

	Private Sub ToolStripButton_Preview2Page_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Preview2Page.Click
		Me.SetPreview_Two_Pages()
	End Sub

	Private Sub ToolStripButton_Preview4Page_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Preview4Page.Click
		Me.SetPreview_Four_Pages()
	End Sub

	''' <summary>
	''' Printing is handled entirely by the report engine.
	''' </summary>
	Private Sub ToolStripButton_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Print.Click
		Me._PR.Print_Start()
	End Sub

#End Region

#Region "  Status Bar  "

	''' <summary>
	''' The caption joins the application name, a spaced dash and the file-name part of the
	''' currently open report path.
	''' </summary>
	Private Sub UpdateTitleBarText()
		Me.Text = Me._strApplicationName & "  -  " & CStringAndBitmapTools.GetFileName_And_Ext_Only(Me._mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath)
	End Sub

	''' <summary>
	''' Shows the results filter in the status bar. A filter value other than the three listed
	''' leaves the previous label text in place.
	''' </summary>
	Private Sub UpdateResultsFilterMode_StatusBar()
		Select Case Me._mainGALRORENRef.ResultsOptionsSettings.ResultsFilter
			Case MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS
				Me.ToolStripStatusLabel_ResultsFilterMode.Text = _locStringResource.GetString("RESULTS_FILTER") & " : " & _locStringResource.GetString("VIEW_ALL_DATA")
			Case MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS
				Me.ToolStripStatusLabel_ResultsFilterMode.Text = _locStringResource.GetString("RESULTS_FILTER") & " : " & _locStringResource.GetString("VIEW_PASS_ONLY")
			Case MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS
				Me.ToolStripStatusLabel_ResultsFilterMode.Text = _locStringResource.GetString("RESULTS_FILTER") & " : " & _locStringResource.GetString("VIEW_FAIL_ONLY")
		End Select
	End Sub

#End Region

#Region "  Fade Msg Box  "

	Private Sub Display_FadeMessageBox(ByVal strMessage As String)

		Dim frmFadeMessage As New frmFadeMsgBox(strMessage)
		frmFadeMessage.FormBorderStyle = Windows.Forms.FormBorderStyle.None
		frmFadeMessage.StartPosition = FormStartPosition.Manual
		' The divisions produce Double values that are rounded to Integer, to even on a tie. For
		' example, a form at X 100 and width 801 with a 300-wide message gives 100 + 400.5 - 150 =
		' 350.5, stored as 350.
		Dim l As Integer = (Me.Location.X + (Me.Width / 2)) - (frmFadeMessage.Width / 2)
		Dim t As Integer = (Me.Location.Y + (Me.Height / 2)) - (frmFadeMessage.Height / 2)
		frmFadeMessage.Location = New System.Drawing.Point(l, t)
		' Shown modeless with this form as owner, so the caller continues straight away.
		frmFadeMessage.Show(Me)
	End Sub

#End Region

	''' <summary>
	''' Writes to the same status label as UpdateResultsFilterMode_StatusBar, so whichever runs last
	''' decides the text shown.
	''' </summary>
	Private Sub SetStatusLabel_ViewMode(ByVal pstrViewMode As String)
		Me.ToolStripStatusLabel_ResultsFilterMode.Text = pstrViewMode
	End Sub

#Region "  Toolbar Preview Page Combobox Move Generic "

	''' <summary>
	''' Combo values are one-based page numbers while StartPage is zero-based. For example, choosing
	''' "3" shows the page at index 2, and a value of 0 or less is treated as page 1, index 0.
	''' </summary>
	Private Sub cboPageNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPageNumber.SelectedIndexChanged
		' Set the preview document to be previewed.
		Dim pageNumber As Integer = CInt(Me.cboPageNumber.SelectedItem.ToString)

		If (pageNumber - 1) < 0 Then
			pageNumber = 1
		End If

		Me.PrintPreviewCtrl.StartPage = (pageNumber - 1)
	End Sub

	''' <summary>
	''' Forces the preview to regenerate, then re-selects the current page in the combo. That
	''' selection change fires cboPageNumber_SelectedIndexChanged, which moves the preview's
	''' StartPage.
	''' </summary>
	Private Sub RefreshPrintPreviewControl()
		_mainGALRORENRef.AppendToDebugLogFile("frmMain.RefreshPrintPreviewControl()", True)

		Me.PrintPreviewCtrl.InvalidatePreview()

		' With no pages listed there is nothing to select, so only the invalidation happens.
		If (Me.cboPageNumber.Items.Count = 0) Then
			Exit Sub
		End If

		Dim pageNumber As Integer = CInt(Me.cboPageNumber.SelectedItem.ToString)
		' Lets pending messages, including the preview repaint triggered above, be processed
		' before the page is re-selected.
		System.Windows.Forms.Application.DoEvents()

		If (pageNumber - 1) < 0 Then
			pageNumber = 1
		ElseIf pageNumber > Me.cboPageNumber.Items.Count Then
			pageNumber = CInt(Me.cboPageNumber.Items(Me.cboPageNumber.Items.Count - 1))
		End If

		Me.cboPageNumber.SelectedIndex = pageNumber - 1
		System.Windows.Forms.Application.DoEvents()

	End Sub


#End Region


End Class
End Namespace
