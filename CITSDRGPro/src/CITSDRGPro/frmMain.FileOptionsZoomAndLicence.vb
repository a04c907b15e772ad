' Handles the main form's file, view, option and licence commands. A CITS log (.clf) is imported
' through the main report object `_mainGALRORENRef`, which then gets a proposed numbered .galroren
' report path, so later saves can go straight to disk. Opening a .galroren file sets the current
' path to that file, and Save As replaces it with the chosen one. Most option dialogs edit
' settings objects held by `_mainGALRORENRef` and end with `RefreshPrintPreviewControl`, so the
' preview always redraws from the current settings. The zoom helpers work on `PrintPreviewCtrl`'s
' Rows, Columns and AutoZoom, and the licence routines gate the application on a claimed feature
' whose MaxVer value must be at least the application's major version.
Imports CommonCE
Imports CommonCE.CStringAndBitmapTools

Namespace CITSDRGPro
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " CITS Testlog Import and GALROREN Files Import / Export "

    ''' <summary>
    ''' Entry point for the menu import. It shows the shared open dialog, checks that the chosen
    ''' file still exists, and may show the import options popup. Only then does it hand the path to
    ''' `Import_CITS_LogFile`, which does the extension check and the import itself.
    ''' </summary>
    Private Sub Import_CITS_LogFile_withDialog()

        Dim dlgResultFileSettings As DialogResult
        Dim pstrPath_FileName As String
        ' Starts as OK, so the import goes ahead when the options popup is not shown. Only a popup
        ' that closes with another result stops it.
        Dim dlgResultsOptions As DialogResult = DialogResult.OK

        dlgResultFileSettings = DisplayImportFileDialog()

        If dlgResultFileSettings = Windows.Forms.DialogResult.OK Then

            Cursor = Cursors.WaitCursor
            pstrPath_FileName = _dlgOpenFile.FileName

            ' The message and the cursor reset happen here because Exit Sub skips the reset at the
            ' end of the method.
            If IO.File.Exists(pstrPath_FileName) = False Then
                Dim strMsg As String = _locStringResource.GetString("FILE_DOES_NOT_EXIST")
                Me.Display_FadeMessageBox(strMsg)
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' With "ask every time" set, the popup gets the same `ImportOptionsSettings` object
            ' that the import reads. Closing it with Cancel, or any result other than OK, skips
            ' the import and leaves the current report untouched.
            If _mainGALRORENRef.ImportOptionsSettings.Import_AskEveryTime = True Then
                Dim ImportOptionSettingsDialog As New frmCITS_ImportOptions_Popup(_mainGALRORENRef.ImportOptionsSettings)
                'Set start position to the centre of the main application form
                ImportOptionSettingsDialog.StartPosition = FormStartPosition.CenterParent
                dlgResultsOptions = ImportOptionSettingsDialog.ShowDialog()
            End If

            If dlgResultsOptions = DialogResult.OK Then
                ' Kept as a separate public routine because drag and drop calls it too, bypassing
                ' both dialogs.
                Import_CITS_LogFile(pstrPath_FileName)
            End If

        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Configures the shared `_dlgOpenFile` for .clf logs, starting in the last used folder. It
    ''' returns the dialog result, and the caller reads `_dlgOpenFile.FileName` only when that
    ''' result is OK.
    ''' </summary>
    Private Function DisplayImportFileDialog() As DialogResult

        _dlgOpenFile.DefaultExt = ".clf"                                    'Set the default filename extension when browsing for the log file
        _dlgOpenFile.InitialDirectory = _mainGALRORENRef.GeneralOptionsSettings.LastUsedDirectory
        _dlgOpenFile.CheckPathExists = True                                 'Dialog box displays a warning if the user specifies a directory that does not exist
        _dlgOpenFile.Filter = "CITS Data Log File (*.clf)|*.clf"            'Sets the current file name filter string, which determines the choices that appear in the "Files of type" box
        ' _dlgOpenFile is shared by the log import and the GALROREN open dialogs. Each caller resets
        ' the extension, filter and file name so no choice carries over from the other.
        _dlgOpenFile.FileName = ""                                          'Default Filename
        DisplayImportFileDialog = _dlgOpenFile.ShowDialog()                 'Display Dialog, and place into DialogResult the return code (OK or Cancel)

    End Function

    ''' <summary>
    ''' Imports a log by path with no dialogs, and also sets the proposed report path, the last used
    ''' folder, the title bar and the version label. A path whose extension is not .clf, compared
    ''' case-insensitively, only produces a message and a preview refresh, and the current report
    ''' path stays as it was.
    ''' </summary>
    Public Sub Import_CITS_LogFile(ByVal pstrPath_FileName As String)

        Dim strEXT As String
        Dim strName As String
        Dim strPath_No_Filename As String
        Dim intGALROREN_Filename_SequenceNum As Integer
        Dim strEmptyMessage As String

        ' DoEvents lets pending window messages run first, such as repainting the area under a
        ' dialog that has just closed, before the wait cursor and the import.
        System.Windows.Forms.Application.DoEvents()
        Cursor = Cursors.WaitCursor

        strEXT = GetExtension(pstrPath_FileName)
        strPath_No_Filename = GetFilePath_No_Filename(pstrPath_FileName)
        strName = GetName(pstrPath_FileName)
        ' The disk is probed before the extension test, so for a non-.clf file this number is
        ' computed but never used.
        intGALROREN_Filename_SequenceNum = Get_GALROREN_Filename_SequenceNumber(strPath_No_Filename, strName)

        ' `LCase` makes the match ignore case, so run.CLF is imported the same as run.clf.
        If LCase(strEXT) = ".clf" Then         'Check if extension is CLF format
            _mainGALRORENRef.Import_CITS_LogFile(pstrPath_FileName)
            ' Remembered so that the next open or import dialog starts in this log's folder.
            _mainGALRORENRef.GeneralOptionsSettings.LastUsedDirectory = strPath_No_Filename
            Cursor = Cursors.Default
            Me.RefreshPrintPreviewControl()
            ' The proposed report name is the log's folder and base name plus the free sequence
            ' number, e.g. C:\Logs\ + run + _3 + .galroren gives C:\Logs\run_3.galroren. Nothing is written
            ' here. Because this differs from the untitled name, a later Save_GALROREN_File writes
            ' straight to this path without a dialog.
            _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath = strPath_No_Filename & strName & "_" & intGALROREN_Filename_SequenceNum & ".galroren"          '' CITS GALROREN File Name
            UpdateTitleBarText()
            ' Read after the import call, so the label shows the version of the log that was just
            ' loaded rather than the previous one.
            Me.ToolStripStatusLabel_LogFileVersion.Text = _locStringResource.GetString("DATALOG_VERSION") & " : " & "v" & _mainGALRORENRef.CITS_Data.CITS_DataLog_Version.ToString
        Else                                                                    'Other format is selected
            strEmptyMessage = _locStringResource.GetString("FILE_EXT_NOT_VALID_LOG_FILE")
            MsgBox(strEmptyMessage)
            Me.RefreshPrintPreviewControl()
        End If

        Cursor = Cursors.Default

    End Sub

#End Region

#Region " GALROREN File Open / Save and Export Results "

#Region " GALROREN Open / Save "

    ''' <summary>
    ''' Menu path for opening a saved report. It mirrors the log import: shared dialog, existence
    ''' check, extension check, then load. On success the opened file becomes the current path.
    ''' </summary>
    Private Sub Open_GALROREN_File_withDialog()

        Dim dlgResultFileSettings As DialogResult

        dlgResultFileSettings = DisplayOpenFileDialog()

        If dlgResultFileSettings = Windows.Forms.DialogResult.OK Then

            Cursor = Cursors.WaitCursor
            Dim pstrPath_FileName As String = _dlgOpenFile.FileName

            ' The cursor is reset before Exit Sub because the resets further down are skipped on
            ' this path.
            If IO.File.Exists(pstrPath_FileName) = False Then
                Dim strMsg As String = _locStringResource.GetString("FILE_DOES_NOT_EXIST")
                Me.Display_FadeMessageBox(strMsg)
                Cursor = Cursors.Default
                Exit Sub
            End If

            System.Windows.Forms.Application.DoEvents()

            Dim strEXT As String

            Cursor = Cursors.WaitCursor
            strEXT = GetExtension(pstrPath_FileName)

            Dim strPath As String
            strPath = GetFilePath_No_Filename(pstrPath_FileName)

            ' The extension test ignores case. Any other extension only shows a message, and the
            ' report already loaded stays loaded.
            If LCase(strEXT) = ".galroren" Then                              'Check if extension is GALROREN format	
                _mainGALRORENRef.Open_CITS_GALRORENFile(pstrPath_FileName)
                ' Remembered so that later open and import dialogs start in this folder.
                _mainGALRORENRef.GeneralOptionsSettings.LastUsedDirectory = strPath
                Cursor = Cursors.Default
                Me.RefreshPrintPreviewControl()
                ' Keeping the full opened path means a later Save_GALROREN_File overwrites this file
                ' without asking.
                _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath = pstrPath_FileName    '' GALROREN File Name
                UpdateTitleBarText()
            Else                                                                    'Other format is selected
                MsgBox(_locStringResource.GetString("FILE_EXT_NOT_VALID_GALROREN_FILE"))
            End If

            Cursor = Cursors.Default

        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens a report by a path given by the caller, with the same steps and effects as the dialog
    ''' version. Unlike that version, it makes no existence check first, so the caller must pass the
    ''' path of a real file.
    ''' </summary>
    Private Sub Open_GALROREN_File_NoDialog(ByVal pstrFilename As String)

        Dim strPath As String
        Dim strEXT As String

        System.Windows.Forms.Application.DoEvents()
        Cursor = Cursors.WaitCursor
        strEXT = GetExtension(pstrFilename)
        strPath = GetFilePath_No_Filename(pstrFilename)

        If LCase(strEXT) = ".galroren" Then                              'Check if extension is GALROREN format	
            _mainGALRORENRef.Open_CITS_GALRORENFile(pstrFilename)       'Read in the data file.
            _mainGALRORENRef.GeneralOptionsSettings.LastUsedDirectory = strPath
            Cursor = Cursors.Default
            Me.RefreshPrintPreviewControl()
            _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath = pstrFilename '' GALROREN File Name
            UpdateTitleBarText()
        Else                                                                    'Other format is selected
            MsgBox(_locStringResource.GetString("FILE_EXT_NOT_VALID_GALROREN_FILE"))
        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Prepares the shared `_dlgOpenFile` for .galroren reports. The file name is cleared, so the
    ''' name picked in an earlier log import does not show up here.
    ''' </summary>
    Private Function DisplayOpenFileDialog() As DialogResult

        _dlgOpenFile.DefaultExt = ".galroren"                'Set the default filename extension when browsing for the log file
        _dlgOpenFile.InitialDirectory = _mainGALRORENRef.GeneralOptionsSettings.LastUsedDirectory
        _dlgOpenFile.CheckPathExists = True             'Dialog box displays a warning if the user specifies a directory that does not exist

        _dlgOpenFile.Filter = "Datalog Report Generator Files(*.galroren)|*.galroren"     'Sets the current file name filter string, which determines the choices that appear in the "Files of type" box
        _dlgOpenFile.FileName = ""                      'Default Filename
        DisplayOpenFileDialog = _dlgOpenFile.ShowDialog()       'Display Dialog, and place into DialogResult the return code (OK or Cancel)

    End Function

    ''' <summary>
    ''' Plain Save. For example, after opening C:\Reports\a.galroren, that file is overwritten in
    ''' place. When the current path equals the localized untitled name plus .galroren, the call
    ''' goes to Save As instead.
    ''' </summary>
    Private Sub Save_GALROREN_File()

        ' Only the exact localized untitled name plus ".galroren" sends the user to Save As. Any other
        ' current path, including the numbered name set on import, is overwritten directly.
        If _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath <> _locStringResource.GetString("FILE_UNTITLED") & ".galroren" Then  'Is file is not yet saved then default to save as dialog box
            _mainGALRORENRef.Save_CITS_GALROREN_File(_mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath)
            UpdateTitleBarText()
        Else
            Save_GALROREN_File_As()
        End If

    End Sub

    ''' <summary>
    ''' Asks for a report path, starting from the name part of the current path. Only when the
    ''' result is OK does it save and make the chosen path current. On Cancel, nothing is written
    ''' and the current path is kept.
    ''' </summary>
    Private Sub Save_GALROREN_File_As()

        Dim dlgResult As DialogResult

        _dlgSaveFile.DefaultExt = ".galroren"        'Set the default filename extension when saving or opening current settings state
        _dlgSaveFile.OverwritePrompt = True
        _dlgSaveFile.CheckPathExists = True
        _dlgSaveFile.Filter = "CITS GALROREN Files (*.galroren)|*.galroren"
        ' `GetName` strips the folder from the current path, so the dialog proposes the current
        ' report's name rather than its full location.
        _dlgSaveFile.FileName = GetName(_mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath)
        _dlgSaveFile.InitialDirectory = Windows.Forms.Application.ExecutablePath ' default to execution path
        dlgResult = _dlgSaveFile.ShowDialog()

        If dlgResult = Windows.Forms.DialogResult.OK Then
            _mainGALRORENRef.Save_CITS_GALROREN_File(_dlgSaveFile.FileName)
            ' From now on the saved path is current, so Save_GALROREN_File writes here without a
            ' dialog.
            _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath = _dlgSaveFile.FileName
            UpdateTitleBarText()
        End If

    End Sub

    ''' <summary>
    ''' Asks for a .txt target, proposing the name part of the current report path. The chosen path
    ''' is passed to `_PR.ExportResultsToTextFile` only when the dialog returns OK.
    ''' </summary>
    Private Sub ExportResults()

        ' A new dialog is created on each call, so its settings never mix with those of the shared
        ' open and save dialogs.
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.DefaultExt = ".txt"     'Set the default filename extension
        dlg.Title = _locStringResource.GetString("EXPORT_RESULTS_TEXT_FILE")
        dlg.OverwritePrompt = True      'Dialog box prompts the user for permission to save a file and overwrite an existing file with the same name
        dlg.CheckPathExists = True      'Dialog box displays a warning if the user specifies a directory that does not exist
        dlg.Filter = "Text Files (*.txt)|*.txt"
        dlg.FileName = GetName(_mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath)
        Dim dlgResult As DialogResult
        dlgResult = dlg.ShowDialog()

        If dlgResult = Windows.Forms.DialogResult.OK Then
            _PR.ExportResultsToTextFile(dlg.FileName)                'Export Results to Text File
        End If

    End Sub

    ''' <summary>
    ''' Finds the lowest sequence number, starting at 1, for which pstrPath &amp; pstrBaseFilename
    ''' &amp; "_" &amp; n &amp; ".galroren" does not exist yet. For example, if run_1.galroren and run_2.galroren
    ''' exist, this returns 3. If only run_1.galroren and run_3.galroren exist, it returns 2, because gaps are
    ''' filled first. pstrPath is joined without a separator, so it must already end with one.
    ''' </summary>
    Public Function Get_GALROREN_Filename_SequenceNumber(ByVal pstrPath As String, ByVal pstrBaseFilename As String) As Integer

        ' The loop probes the disk once per number already taken: with run_1 to run_4 present, it
        ' makes five checks and returns 5.
        Dim intNumber As Integer = 1    'Initialise number sequence increment
        Dim blnFreeNameFound As Boolean = False

        While (blnFreeNameFound = False)                        'Loop through to check if already exists
            If IO.File.Exists(pstrPath & pstrBaseFilename & "_" & intNumber.ToString & ".galroren") = True Then
                intNumber = intNumber + 1
            Else
                blnFreeNameFound = True
            End If
        End While

        Return intNumber

    End Function

#End Region

#End Region

#Region " Test List and Datalog Fields Selector "

    ''' <summary>
    ''' Opens the test and field selector on the tab given by `ptabIndex`, passing the whole report
    ''' object so the dialog can change its selections.
    ''' </summary>
    Private Sub DisplayTestList_And_DataLog_FieldsSelector(ByVal ptabIndex As Integer)

        ' Only display if log file is imported..
        If _mainGALRORENRef.CITS_Data.CITS_DataLog_Version Is Nothing Then Exit Sub

        Dim YesNoGUI As New frmCITS_Test_DataLogFieldOptions(_mainGALRORENRef, ptabIndex)
        'Set start position to the centre of the main application form
        YesNoGUI.StartPosition = FormStartPosition.CenterParent
        YesNoGUI.ShowDialog()
        ' Refreshes however the dialog was closed, because it returns no result that is checked
        ' here.
        Me.RefreshPrintPreviewControl()

    End Sub

#End Region

#Region "  Options - Summary / Results / Paper / Print Data "

    ''' <summary>
    ''' The summary options dialog edits `_mainGALRORENRef` directly. The preview is redrawn only on
    ''' OK, so Cancel leaves the old page on screen.
    ''' </summary>
    Private Sub DisplaySummaryOptions()

        Dim dlgResultsOptions As DialogResult

        Dim SummaryOptions As New frmBRIVIMEX_SummaryOptions(_mainGALRORENRef)
        'Set start position to the centre of the main application form
        SummaryOptions.StartPosition = FormStartPosition.CenterParent
        dlgResultsOptions = SummaryOptions.ShowDialog()

        If dlgResultsOptions = DialogResult.OK Then
            Me.RefreshPrintPreviewControl()
        End If

    End Sub

    ''' <summary>
    ''' Results options: on OK, the results table is rebuilt before the refresh, so the preview and
    ''' the status bar filter text both match the new options.
    ''' </summary>
    Private Sub DisplayResultsOptions()

        Dim dlgResultsOptions As DialogResult

        Dim ResultsOptions As New frmCITS_ResultsOptions(_mainGALRORENRef)
        'Set start position to the centre of the main application form
        ResultsOptions.StartPosition = FormStartPosition.CenterParent
        dlgResultsOptions = ResultsOptions.ShowDialog()

        If dlgResultsOptions = DialogResult.OK Then
            ' Must come before `RefreshPrintPreviewControl`, or the preview would still draw the
            ' table built from the old options.
            _mainGALRORENRef.Generate_Results_DataTable()
            Me.RefreshPrintPreviewControl()
            UpdateResultsFilterMode_StatusBar()
        End If

    End Sub

    ''' <summary>
    ''' Print setup: on OK, the print settings are saved and the preview is redrawn. Cancel writes
    ''' and redraws nothing.
    ''' </summary>
    Private Sub DisplayPrintSettingsDialog()

        Dim dlgResultPrintSettings As DialogResult

        dlgResultPrintSettings = _PR.ShowPrintSetupDialog()
        If dlgResultPrintSettings = System.Windows.Forms.DialogResult.OK Then
            _PR.PrintOptionsSettings.SaveAllPrintSettingsToRegistry()                'Save Settings to Registry
            Me.RefreshPrintPreviewControl()
        End If

    End Sub

    ''' <summary>
    ''' Page setup follows the same pattern as print setup: save and redraw only on OK.
    ''' </summary>
    Private Sub DisplayPageSetupDialog()

        Dim dlgResultPageSettings As DialogResult
        dlgResultPageSettings = _PR.ShowPageSetupDialog

        If dlgResultPageSettings = System.Windows.Forms.DialogResult.OK Then
            _PR.PrintOptionsSettings.SaveAllPrintSettingsToRegistry()                'Save Settings to Registry
            Me.RefreshPrintPreviewControl()
        End If

    End Sub

    ''' <summary>
    ''' After an OK, the view mode label is set from the results filter, since that dialog may
    ''' change which results are shown.
    ''' </summary>
    Private Sub DisplaySectionsToPrintOptions()

        Dim dlgResultsOptions As DialogResult

        Dim ShowDataOptions As New frmShowPrintDataOptions(_mainGALRORENRef)
        'Set start position to the centre of the main application form
        ShowDataOptions.StartPosition = FormStartPosition.CenterParent
        dlgResultsOptions = ShowDataOptions.ShowDialog()
        If dlgResultsOptions = DialogResult.OK Then

            ' Only the three listed filter values set the label. Any other value leaves the label
            ' as it was.
            Select Case _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter
                Case MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS : SetStatusLabel_ViewMode(_locStringResource.GetString("VIEW_ALL_DATA"))
                Case MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS : SetStatusLabel_ViewMode(_locStringResource.GetString("VIEW_PASS_ONLY"))
                Case MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS : SetStatusLabel_ViewMode(_locStringResource.GetString("VIEW_FAIL_ONLY"))
            End Select

            Me.RefreshPrintPreviewControl()
        End If

    End Sub

#End Region

#Region " Options - Import / Header / Data "

    ''' <summary>
    ''' Edits the same `ImportOptionsSettings` object used by the import popup. The preview is
    ''' refreshed whatever the dialog returns.
    ''' </summary>
    Private Sub DisplayImportOptions()

        Dim importOptionsGUI As New frmCITS_ImportOptions(_mainGALRORENRef.ImportOptionsSettings)

        'Set start position to the centre of the main application form
        importOptionsGUI.StartPosition = FormStartPosition.CenterParent
        importOptionsGUI.ShowDialog()
        Me.RefreshPrintPreviewControl()

    End Sub

    ''' <summary>
    ''' Header data stamp options: the preview is redrawn only on OK.
    ''' </summary>
    Private Sub DisplayHeaderDataStampOptions()

        Dim dlgResultsOptions As DialogResult

        Dim DataStampGUI As New frmHeaderDataStampOptions(_mainGALRORENRef.HeaderDataStampOptionsSettings)
        DataStampGUI.StartPosition = FormStartPosition.CenterParent
        dlgResultsOptions = DataStampGUI.ShowDialog()

        If dlgResultsOptions = DialogResult.OK Then
            Me.RefreshPrintPreviewControl()
        End If

    End Sub

#End Region

#Region " Zoom Controls "

    ''' <summary>
    ''' Switches off automatic fitting and sets a zoom 25% above the current one. For example, 1.0
    ''' becomes 1.25.
    ''' </summary>
    Private Sub ZoomIn()

        Dim dZoom As Double
        ' This must be read before AutoZoom is cleared below, because `FittedZoom` returns 0 once
        ' AutoZoom is False.
        Dim dFitted As Double = FittedZoom()

        PrintPreviewCtrl.AutoZoom = False
        dZoom = PrintPreviewCtrl.Zoom
        ' On Mono, while pages are fitted, Zoom does not hold the size on screen, so the computed
        ' fitted value is used as the starting point.
        If dFitted > 0 Then dZoom = dFitted
        dZoom = dZoom + dZoom / 4     ' increment zoom by 25%
        PrintPreviewCtrl.Zoom = dZoom

    End Sub

    ''' <summary>
    ''' The mirror of `ZoomIn`: 1.0 becomes 0.75, and the result never drops below 0.1.
    ''' </summary>
    Private Sub ZoomOut()

        Dim dZoom As Double
        Dim dFitted As Double = FittedZoom()

        PrintPreviewCtrl.AutoZoom = False
        dZoom = PrintPreviewCtrl.Zoom
        If dFitted > 0 Then dZoom = dFitted
        dZoom = dZoom - dZoom / 4     ' decrement zoom by 25%
        ' The floor keeps repeated zoom-outs above zero: 0.12 would become 0.09, which is raised
        ' to 0.1.
        If dZoom < 0.1 Then dZoom = 0.1
        PrintPreviewCtrl.Zoom = dZoom

    End Sub

    ''' <summary>
    ''' Mono's PrintPreviewControl keeps Zoom at its last set value (0 at first) while it fits the
    ''' pages, so there this gives the zoom it fits them at: page images at the paper size in
    ''' hundredths of an inch, 8 pixels apart, the height leaving room for one row more than shown.
    ''' Elsewhere, or when the pages are not fitted, 0: Zoom itself is right.
    ''' </summary>
    Private Function FittedZoom() As Double

        ' Returns 0 when pages are not auto-fitted, or when the `Mono.Runtime` type is absent,
        ' which means the code is not running on Mono.
        If Not PrintPreviewCtrl.AutoZoom OrElse Type.GetType("Mono.Runtime") Is Nothing Then Return 0
        Dim szPaper As Printing.PaperSize = PrintPreviewCtrl.Document.DefaultPageSettings.PaperSize
        ' For example, with 2 columns, 1 row, an 850 by 1100 paper size and a 1000 by 800 client
        ' area: the width gives (1000 - 24) / 2 / 850 ≈ 0.574, and the height gives (800 - 24) / 2
        ' / 1100 ≈ 0.353. The smaller value, 0.353, is returned.
        Return Math.Min((PrintPreviewCtrl.ClientSize.Width - 8 * (PrintPreviewCtrl.Columns + 1)) / PrintPreviewCtrl.Columns / szPaper.Width, _
                        (PrintPreviewCtrl.ClientSize.Height - 8 * (PrintPreviewCtrl.Rows + 2)) / (PrintPreviewCtrl.Rows + 1) / szPaper.Height)

    End Function

    ''' <summary>
    ''' Turning AutoZoom on lets the control fit the pages. `ZoomIn` and `ZoomOut` then start from
    ''' the fitted size on their next call.
    ''' </summary>
    Private Sub SetZoomToFitViewer()

        Dim dZoom As Double
        PrintPreviewCtrl.AutoZoom = True
        dZoom = PrintPreviewCtrl.Zoom

    End Sub

    ''' <summary>
    ''' The page layout is set through Rows and Columns, and `FittedZoom` reads both when computing
    ''' the fitted size.
    ''' </summary>
    Private Sub SetPreview_One_Page()

        PrintPreviewCtrl.Rows = 1
        PrintPreviewCtrl.Columns = 1

    End Sub

    Private Sub SetPreview_Two_Pages()

        PrintPreviewCtrl.Rows = 1
        PrintPreviewCtrl.Columns = 2

    End Sub

    ''' <summary>
    ''' Two rows of two pages. On Mono, `FittedZoom` then leaves room for a third row of height.
    ''' </summary>
    Private Sub SetPreview_Four_Pages()

        PrintPreviewCtrl.Rows = 2
        PrintPreviewCtrl.Columns = 2

    End Sub

#End Region

#Region " Easy Drag and Drop Control (Print Preview) and App Resize "

    ''' <summary>
    ''' Passes the request to `_mainGALRORENRef.DeleteAllRegistrySettings` with no confirmation.
    ''' </summary>
    Private Sub DeleteRegistrySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRegistrySettingsToolStripMenuItem.Click
        _mainGALRORENRef.DeleteAllRegistrySettings()
    End Sub

    'Drag and Drop a CITS log file onto App to Import.
    Private Sub PrintPreviewCtrl_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrintPreviewCtrl.DragEnter
        ' Only file drops get an effect. Any other dragged data keeps the default effect of None,
        ' so the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Imports only the first of the dropped files through the same routine as the menu import. A
    ''' non-.clf file gets the extension message.
    ''' </summary>
    Private Sub PrintPreviewCtrl_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrintPreviewCtrl.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim strFiles() As String
            strFiles = e.Data.GetData(DataFormats.FileDrop)

            Dim strFileFirst As String
            strFileFirst = strFiles(0).ToString
            Import_CITS_LogFile(strFileFirst)
        End If

    End Sub

    ''' <summary>
    ''' Windows Forms raises ResizeEnd after the user moves the form as well as after resizing it,
    ''' so the position is stored on moves too.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd        'When user resizes main application form, save the following to the registry
        _mainGALRORENRef.GeneralOptionsSettings.Application_Form_Left = Me.Left
        _mainGALRORENRef.GeneralOptionsSettings.Application_Form_Top = Me.Top
        _mainGALRORENRef.GeneralOptionsSettings.Application_Form_Width = Me.Width
        _mainGALRORENRef.GeneralOptionsSettings.Application_Form_Height = Me.Height
        _mainGALRORENRef.GeneralOptionsSettings.Application_Form_State = Me.WindowState
    End Sub

#End Region

#Region " License Management "

#Region "License Model - Flexlm "

    ''' <summary>
    ''' Claims the licence feature at startup and checks that MaxVer allows this major version. If
    ''' the feature is valid with 30 days or fewer left, it shows the days remaining. Otherwise it
    ''' shows the not-activated form.
    ''' </summary>
    Private Sub Licence_Model_Startup()

        Dim blnLic As Boolean = CPSec.FLXGetFlexLicence(_strFlexFeatureName, "00000", "", False)
        Dim blnVer As Boolean

        If blnLic = True Then

            Dim strAppAuthoriseVersion As String
            Dim blnNumericCheck As Boolean
            Dim intFlexLicenceVersion As Integer

            strAppAuthoriseVersion = CPSec.FLXGetFlexVendorStringFieldValue(_strFlexFeatureName, "MaxVer")

            ' A MaxVer value that is missing or not numeric counts as 0, which no major version of
            ' 1 or more can pass.
            blnNumericCheck = IsNumeric(strAppAuthoriseVersion)
            If blnNumericCheck = True Then
                intFlexLicenceVersion = CInt(strAppAuthoriseVersion)
            Else
                intFlexLicenceVersion = 0 'default value
            End If

            ' For example, with MaxVer "4", versions 3.x and 4.x pass and 5.x fails. The outcome
            ' is also stored in `_blnAppVersionAuthorised`.
            If My.Application.Info.Version.Major <= intFlexLicenceVersion Then
                blnVer = True
                _blnAppVersionAuthorised = blnVer
            Else
                blnVer = False
                _blnAppVersionAuthorised = False
            End If

        End If

        If blnLic = True AndAlso blnVer = True Then

            Dim intDaysRem As Integer

            intDaysRem = CPSec.FLXGetFlexLicenceDaysRemaining(_strFlexFeatureName)
            ' A negative count is shown as 0 rather than as a minus number of days.
            If intDaysRem < 0 Then intDaysRem = 0

            ' With 45 days left, nothing is shown. With 30, or with a count clamped from -5 to 0,
            ' the reminder dialog appears on top.
            If intDaysRem <= 30 Then
                Dim fLicDaysRem As New frmLicenceDaysRemaining(_strApplicationName)
                fLicDaysRem.LicenceDaysRemaining = _locStringResource.GetString("LICENSEDAYSREMAINING") & " " & intDaysRem
                fLicDaysRem.StartPosition = FormStartPosition.CenterParent
                fLicDaysRem.TopMost = True
                fLicDaysRem.ShowDialog()
            End If

        Else

            ' Reached when the feature was not claimed, or when its MaxVer is below this version's
            ' major number.
            Dim fNotActivated As New frmNotActivated(_strApplicationName)
            fNotActivated.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Releases the feature under the same `_strFlexFeatureName` that `Licence_Model_Startup`
    ''' claimed.
    ''' </summary>
    Private Sub Licence_Model_Release()
        Dim blnResult As Boolean
        blnResult = CPSec.FLXReleaseFlexLicence(_strFlexFeatureName)
    End Sub

    ''' <summary>
    ''' Checks again without claiming: the feature must already be held, and MaxVer must cover the
    ''' major version. On failure, it shows the not-activated form and returns False. It does not
    ''' update `_blnAppVersionAuthorised`.
    ''' </summary>
    Private Function Licence_Authorised() As Boolean

        Dim blnLic As Boolean = CPSec.FLXHasClaimedFlexLicence(_strFlexFeatureName)
        Dim blnVer As Boolean

        If blnLic = True Then

            Dim strAppAuthoriseVersion As String
            Dim blnNumericCheck As Boolean
            Dim intFlexLicenceVersion As Integer

            strAppAuthoriseVersion = CPSec.FLXGetFlexVendorStringFieldValue(_strFlexFeatureName, "MaxVer")

            blnNumericCheck = IsNumeric(strAppAuthoriseVersion)
            If blnNumericCheck = True Then
                intFlexLicenceVersion = CInt(strAppAuthoriseVersion)
            Else
                intFlexLicenceVersion = 0 'default value
            End If

            If My.Application.Info.Version.Major <= intFlexLicenceVersion Then
                blnVer = True
            Else
                blnVer = False
            End If

        End If

        ' Both values are plain Booleans, so `And` gives the same result as `AndAlso` here.
        If blnLic = True And blnVer = True Then
            Return True
        Else
            Dim fNotActivated As New frmNotActivated(_strApplicationName)
            fNotActivated.ShowDialog()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Shows the licence end date in the information form.
    ''' </summary>
    Private Sub Licence_End_Date()

        Dim dtTmp As Date

        dtTmp = CPSec.FLXGetFlexLicenceEndDate(_strFlexFeatureName)

        Dim fLicenceInformation As New frmLicenceInformation()
        ' `Date.ToString()` formats the date with the current culture, so the text shown depends
        ' on the machine's regional settings.
        fLicenceInformation.LicenceEndDate = dtTmp.ToString()
        fLicenceInformation.ShowDialog()

    End Sub

#End Region

#End Region

#Region "Help - About & License Agreement "

    ''' <summary>
    ''' Shows the About form centred on the screen rather than on the main form.
    ''' </summary>
    Private Sub TSMenuItem_Help_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Help_About.Click

        Dim fAbout As New frmAbout()
        fAbout.StartPosition = FormStartPosition.CenterScreen
        fAbout.ShowDialog()

    End Sub

    Private Sub TSMenuItem_Help_License_Agreement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Help_License_Agreement.Click

        Dim flic As New frmLicenseAgreement()
        flic.StartPosition = FormStartPosition.CenterParent
        flic.ShowDialog()

    End Sub

#End Region

#Region "Log File - Font Size / Number Precision "

    ''' <summary>
    ''' Serves two menus with the same sizes. Both sets of items are unchecked first, then the new
    ''' size is stored and the matching item in each menu is checked, so both menus always show the
    ''' same choice.
    ''' </summary>
    Private Sub TS_MenuItem_FontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TS_MenuItem_FontSize_8.Click _
          , TS_MenuItem_FontSize_9.Click _
          , TS_MenuItem_FontSize_10.Click _
          , TS_MenuItem_FontSize_11.Click _
          , TS_MenuItem_FontSize_12.Click _
          , TS_MenuItem_FontSize_13.Click _
          , TS_MenuItem_FontSize_14.Click _
          , TS_MenuItem_FontSize_15.Click _
          , TS_MenuItem_FontSize_16.Click _
          , ToolStripMenuItemFontSize_8.Click _
          , ToolStripMenuItemFontSize_9.Click _
          , ToolStripMenuItemFontSize_10.Click _
          , ToolStripMenuItemFontSize_11.Click _
          , ToolStripMenuItemFontSize_12.Click _
          , ToolStripMenuItemFontSize_13.Click _
          , ToolStripMenuItemFontSize_14.Click _
          , ToolStripMenuItemFontSize_15.Click _
          , ToolStripMenuItemFontSize_16.Click

        TS_MenuItem_FontSize_8.Checked = False
        TS_MenuItem_FontSize_9.Checked = False
        TS_MenuItem_FontSize_10.Checked = False
        TS_MenuItem_FontSize_11.Checked = False
        TS_MenuItem_FontSize_12.Checked = False
        TS_MenuItem_FontSize_13.Checked = False
        TS_MenuItem_FontSize_14.Checked = False
        TS_MenuItem_FontSize_15.Checked = False
        TS_MenuItem_FontSize_16.Checked = False

        ToolStripMenuItemFontSize_8.Checked = False
        ToolStripMenuItemFontSize_9.Checked = False
        ToolStripMenuItemFontSize_10.Checked = False
        ToolStripMenuItemFontSize_11.Checked = False
        ToolStripMenuItemFontSize_12.Checked = False
        ToolStripMenuItemFontSize_13.Checked = False
        ToolStripMenuItemFontSize_14.Checked = False
        ToolStripMenuItemFontSize_15.Checked = False
        ToolStripMenuItemFontSize_16.Checked = False

        ' The clicked item's Text is parsed as the size, so each item's text must be a number such
        ' as "10".
        _mainGALRORENRef.GeneralOptionsSettings.FontSize = CSng(CType(sender, ToolStripMenuItem).Text)
        Select Case CInt(_mainGALRORENRef.GeneralOptionsSettings.FontSize)
            Case 8 : TS_MenuItem_FontSize_8.Checked = True : ToolStripMenuItemFontSize_8.Checked = True
            Case 9 : TS_MenuItem_FontSize_9.Checked = True : ToolStripMenuItemFontSize_9.Checked = True
            Case 10 : TS_MenuItem_FontSize_10.Checked = True : ToolStripMenuItemFontSize_10.Checked = True
            Case 11 : TS_MenuItem_FontSize_11.Checked = True : ToolStripMenuItemFontSize_11.Checked = True
            Case 12 : TS_MenuItem_FontSize_12.Checked = True : ToolStripMenuItemFontSize_12.Checked = True
            Case 13 : TS_MenuItem_FontSize_13.Checked = True : ToolStripMenuItemFontSize_13.Checked = True
            Case 14 : TS_MenuItem_FontSize_14.Checked = True : ToolStripMenuItemFontSize_14.Checked = True
            Case 15 : TS_MenuItem_FontSize_15.Checked = True : ToolStripMenuItemFontSize_15.Checked = True
            Case 16 : TS_MenuItem_FontSize_16.Checked = True : ToolStripMenuItemFontSize_16.Checked = True
            ' For a size outside 8 to 16, the 8 items are checked while the stored size keeps the
            ' parsed value.
            Case Else : TS_MenuItem_FontSize_8.Checked = True : ToolStripMenuItemFontSize_8.Checked = True
        End Select

        ' `_PR` is updated before the refresh, so the preview redraws with the new size.
        _PR.Update_DataLogFontSize()
        Me.RefreshPrintPreviewControl()

    End Sub

    ''' <summary>
    ''' Each precision handler follows the same order: clear all checks, store the value, check the
    ''' clicked item, update `_PR`, then redraw. Default stores 0, and the others store 1 to 6.
    ''' </summary>
    Private Sub TS_MenuItem_NumberPrecision_Default_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_Default.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 0
        TS_MenuItem_NumberPrecision_Default.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_1dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_1dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 1
        TS_MenuItem_NumberPrecision_1dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_2dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_2dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 2
        TS_MenuItem_NumberPrecision_2dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_3dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_3dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 3
        TS_MenuItem_NumberPrecision_3dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_4dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_4dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 4
        TS_MenuItem_NumberPrecision_4dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_5dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_5dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 5
        TS_MenuItem_NumberPrecision_5dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    Private Sub TS_MenuItem_NumberPrecision_6dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_MenuItem_NumberPrecision_6dp.Click
        UncheckAllNumberPrecisionItems()
        _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision = 6
        TS_MenuItem_NumberPrecision_6dp.Checked = True
        _PR.Update_NumberPrecision()
        Me.RefreshPrintPreviewControl()
    End Sub

    ''' <summary>
    ''' Called before each precision choice, so that exactly one item is left checked.
    ''' </summary>
    Private Sub UncheckAllNumberPrecisionItems()
        TS_MenuItem_NumberPrecision_Default.Checked = False
        TS_MenuItem_NumberPrecision_1dp.Checked = False
        TS_MenuItem_NumberPrecision_2dp.Checked = False
        TS_MenuItem_NumberPrecision_3dp.Checked = False
        TS_MenuItem_NumberPrecision_4dp.Checked = False
        TS_MenuItem_NumberPrecision_5dp.Checked = False
        TS_MenuItem_NumberPrecision_6dp.Checked = False
    End Sub

#End Region

#Region " Application Exit "

    ''' <summary>
    ''' Close raises the form's normal closing events rather than ending the process at once.
    ''' </summary>
    Private Sub TSMenuItem_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_Exit.Click
        Me.Close()
    End Sub

#End Region

#Region " Reset Licence Settings  "

    Private Sub HelpWithLicensePathIssuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpWithLicensePathIssuesToolStripMenuItem.Click
        ST_ResetLicenceSettings()
    End Sub

    ''' <summary>
    ''' Opens the support page by passing its address to `Process.Start`, which hands it to the
    ''' default browser.
    ''' </summary>
    Private Sub ST_ResetLicenceSettings()

        System.Diagnostics.Process.Start("http://www.vendor-support.example/support/installation/AP610.html")

    End Sub

#End Region

#Region " Export Results to Text File "

    ''' <summary>
    ''' Runs the same export routine as the other export entry point.
    ''' </summary>
    Private Sub TSMenuItem_File_ExportResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_File_ExportResults.Click
        ExportResults()
    End Sub

#End Region


#Region " Language Settings "

    ''' <summary>
    ''' Each language handler stores the choice, checks its menu item and shows the restart message.
    ''' Nothing here reloads the text on the forms already open.
    ''' </summary>
    Private Sub TSMenuItem_Options_Language_English_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_English.Click

        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.ENGLISH)
        CheckEnglishLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

    Private Sub TSMenuItem_Options_Language_German_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_German.Click

        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.GERMAN)
        CheckGermanLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

    Private Sub TSMenuItem_Options_Language_EnglishGermanMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_EnglishGermanMulti.Click

        ' The combined English and German menu item stores the SWISS language value.
        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.SWISS)
        CheckEnglishGermanMiltiLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

    Private Sub TSMenuItem_Options_Language_Japanese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_Japanese.Click

        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.JAPANESE)
        CheckJapaneseLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

    Private Sub TSMenuItem_Options_Language_ChineseSimplified_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_ChineseSimplified.Click

        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.CHINESE)
        CheckChineseSimplifiedLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

    Private Sub TSMenuItem_Options_Language_ChineseTraditional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuItem_Options_Language_ChineseTraditional.Click

        _mainGALRORENRef.LanguageOptionsSettings.Save_UI_LanguageSetting(MEnums.eLANGUAGE.CHINESE2)
        CheckChineseTraditionalLanguageMenuSelection()
        MsgBox(_locStringResource.GetString("RESTARTDRG"))

    End Sub

#End Region

End Class
End Namespace
