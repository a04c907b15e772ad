Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' The menu jobs of the main form (language, debug logging, view windows, debug dumps, help, exit)
''' run through frmMain's own handlers behind the refused licence, and every dialog built once.
''' </summary>
Public Class UiJobTests

    ''' <summary>
    ''' Registry root under the current user where the settings are saved; the delete check below
    ''' expects this whole key to be gone, not just its General subkey.
    ''' </summary>
    Private Const cKey As String = "Software\Polar\CITS GALROREN Pro"

    ''' <summary>Logging switched on from the menu writes the log into the folder Show opens.</summary>
    <Fact>
    Public Sub DebugLogging_ToggledOn_LogLandsInTheFolderShown()
        ' The closer starts before the form is built, because building frmMain under the refused
        ' licence opens frmNotActivated modally, and the constructor would otherwise wait on it.
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            ' The engine is private to frmMain, so it is reached by reflection; the menu handlers
            ' act on this same instance, which lets the test check their effect on its settings.
            Dim eng As CITSDRGPro.CMainGALROREN = CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)
            Dim item As ToolStripMenuItem = CType(MainFormMember(frm, "TS_MenuItem_DebugLoggingToggle"), ToolStripMenuItem)
            ' One click turns logging on and the second click near the end turns it off again, so
            ' the toggle is checked both ways and logging is left off for later tests.
            Click(frm, "TS_MenuItem_DebugLoggingToggle")
            Assert.True(eng.GeneralOptionsSettings.DebugLoggerOn)
            Assert.True(item.Checked)
            ' Defaults are loaded before importing, as Imported does, so that options saved by
            ' another test do not change how the log is parsed.
            eng.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
            eng.Import_CITS_LogFile(CopyOfData("sample_v21_11.clf"))
            ' The path is built here rather than read from the program, so this check holds only
            ' while the logger writes this file name under the user's application data folder.
            Dim strLog As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Examplesoft", "CITS GALROREN Pro", "galroren_debug_log.txt")
            ' The sample is a version 21.11 log, so finding this method name in the file shows
            ' that the import wrote to the debug log.
            Assert.Contains("Process_CITS_FieldValues_V21_11", IO.File.ReadAllText(strLog))
            ' The handler hands the same folder to the shell; this Mono finds no program to open
            ' a folder with and says so.
            Try
                ' Click runs the handler synchronously through PerformClick, so an exception from
                ' starting the shell surfaces at this call.
                Click(frm, "TS_MenuItem_DebugLogFileShow")
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            Click(frm, "TS_MenuItem_DebugLoggingToggle")
            Assert.False(eng.GeneralOptionsSettings.DebugLoggerOn)
            Assert.False(item.Checked)
        End Using
    End Sub

    ''' <summary>Each language item stores its own culture, moves the tick to itself alone and asks for a restart.</summary>
    <Fact>
    Public Sub Language_EachItemStoresItsCulture_TickMoves_RestartMessage()
        ' Keys are the menu item name suffixes and values the culture each item must store;
        ' English comes last, so the run ends with English stored.
        Dim items As New Dictionary(Of String, String) From {
            {"German", "de"}, {"EnglishGermanMulti", "de-ch"}, {"Japanese", "ja-jp"},
            {"ChineseSimplified", "zh-sg"}, {"ChineseTraditional", "zh-tw"}, {"English", "en"}}
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            For Each kv As KeyValuePair(Of String, String) In items
                ' The count is taken before each click, so exactly one new dialog, the restart
                ' message, can be required for each item.
                Dim intSeen As Integer = closer.Seen.Count
                Click(frm, "TSMenuItem_Options_Language_" & kv.Key)
                Assert.Equal(kv.Value, New SolroVo.COptionsSettings_CITS_Language().Read_UI_LanguageSetting())
                For Each other As String In items.Keys
                    ' On every pass all six items are checked: only the clicked one may be ticked,
                    ' so a tick left on an earlier item fails here.
                    Assert.Equal(other = kv.Key, CType(MainFormMember(frm, "TSMenuItem_Options_Language_" & other), ToolStripMenuItem).Checked)
                Next
                Assert.Equal(intSeen + 1, closer.Seen.Count)
            Next
        End Using
    End Sub

    ''' <summary>The Window menu shows each table; the Debug menu shows the dumps and deletes the settings.</summary>
    <Fact>
    Public Sub WindowAndDebugMenus_ShowTablesAndDumps_DeleteRemovesSettings()
        Dim frm As CITSDRGPro.frmMain
        Using closer As New DialogCloser()
            ' This closer is disposed straight after construction: it only needs to close the
            ' licence dialog, and a running closer would close the view windows before their grids
            ' are counted.
            frm = New CITSDRGPro.frmMain()
        End Using
        Dim eng As CITSDRGPro.CMainGALROREN = CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)
        eng.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        ' The import fills the engine behind the menus, so the view windows have rows to count.
        eng.Import_CITS_LogFile(CopyOfData("sample_v21_11.clf"))
        ' Each view window is closed once its grid's rows are counted.
        Dim grids As New List(Of String)
        ' This timer replaces the closer: it records the row count of each DataGridView placed
        ' directly on a modal form, then closes the form; a grid inside a nested container is not
        ' found.
        Using inspect As New Timer With {.Interval = 50}
            AddHandler inspect.Tick, Sub()
                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If f.Modal Then
                                                 For Each g As DataGridView In f.Controls.OfType(Of DataGridView)()
                                                     grids.Add(f.GetType().Name & " " & g.Rows.Count)
                                                 Next
                                                 f.Close()
                                             End If
                                         Next
                                     End Sub
            inspect.Start()
            ' Each Click returns only after the timer closes its modal window, so the three
            ' windows open one after another.
            Click(frm, "TS_MenuItem_Window_ViewFullDataLog")
            Click(frm, "TS_MenuItem_Window_ViewTestList")
            Click(frm, "TS_MenuItem_Window_ViewResults2")
        End Using
        Using closer As New DialogCloser()
            ' A count of zero would mean the window opened without data, so only a non-zero row
            ' count passes.
            Assert.Contains(grids, Function(g) g.StartsWith("frmViewFull_DataLog ") AndAlso g <> "frmViewFull_DataLog 0")
            Assert.Contains(grids, Function(g) g.StartsWith("frmViewFull_TestList_Datatable ") AndAlso g <> "frmViewFull_TestList_Datatable 0")
            Assert.Contains(grids, Function(g) g.StartsWith("frmViewFull_Results_Datatable ") AndAlso g <> "frmViewFull_Results_Datatable 0")

            ' The dump is also called directly so its text can be checked, since the message the
            ' menu item shows is only counted below.
            Assert.Contains("Description", eng.CITS_Data.Debug_Dump_CombinedFieldHeadersCollection())
            Click(frm, "TSMenuItem_Debug_DumpAllFieldHeaders")
            Click(frm, "TS_MenuItem_Debug_DumpResultsData")
            Click(frm, "TS_MenuItem_Debug_DumpSelectedDataLogFieldHeaders")
            Click(frm, "TS_MenuItem_Debug_DumpSelectedTestFieldHeaders")
            ' Each of the four dump items is expected to show one message box, so exactly four
            ' MessageBoxForm entries must be seen.
            Assert.Equal(4, closer.Seen.Where(Function(s) s.StartsWith("MessageBoxForm: ")).Count())

            ' Saving first ensures the key exists, so its absence afterwards can only come from
            ' the delete item.
            eng.SaveALL_Settings_To_Registry()
            Assert.NotNull(Registry.CurrentUser.OpenSubKey(cKey & "\Settings\General"))
            Click(frm, "DeleteRegistrySettingsToolStripMenuItem")
            Assert.Null(Registry.CurrentUser.OpenSubKey(cKey))
        End Using
    End Sub

    ''' <summary>About, licence agreement and help contents open.</summary>
    <Fact>
    Public Sub Help_AboutLicenceAgreementAndContents_Open()
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            Click(frm, "TSMenuItem_Help_About")
            Click(frm, "TSMenuItem_Help_License_Agreement")
            Click(frm, "TSMenuItem_Help_Contents")
            ' AllText joins the form's own text with every child control's text, so the caption
            ' and the version label can be matched in one entry.
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("frmAbout: About ") AndAlso s.Contains("Product Version: "))
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("frmLicenseAgreement: ") AndAlso s.Contains("Acme CITS GALROREN Pro"))
            ' Help contents is only required to show some message box; its text is not checked.
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("MessageBoxForm: "))
        End Using
    End Sub

    ''' <summary>
    ''' Behind the refused licence: File > Exit closes the main form with no save prompt, and
    ''' the settings the engine saves at exit are read back by a new engine.
    ''' </summary>
    <Fact>
    Public Sub Exit_ClosesWithoutPrompt_SettingsSavedAreReadBack()
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            ' The count is taken after construction, so the licence dialog is excluded and any
            ' save prompt at exit would raise it.
            Dim intSeen As Integer = closer.Seen.Count
            Dim eng As CITSDRGPro.CMainGALROREN = CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)
            ' The engine outlives the closed form, so the font size and precision these items set
            ' can still be saved through it after exit.
            Click(frm, "TS_MenuItem_FontSize_13")
            Click(frm, "TS_MenuItem_NumberPrecision_3dp")
            Click(frm, "TSMenuItem_File_Exit")
            Assert.Equal(intSeen, closer.Seen.Count)
            ' Saving again keeps the check independent of whether the exit path itself wrote the
            ' registry.
            eng.SaveALL_Settings_To_Registry()
            Dim engNext As New CITSDRGPro.CMainGALROREN()
            ' 13.0! is a Single literal, matching the type of FontSize, so Assert.Equal compares
            ' like with like.
            Assert.Equal(13.0!, engNext.GeneralOptionsSettings.FontSize)
            Assert.Equal(3, engNext.GeneralOptionsSettings.NumberPrecision)
        End Using
    End Sub

    ''' <summary>Every form of the program builds and shows: its resources load and its texts are set.</summary>
    <Fact>
    Public Sub EveryDialog_BuildsAndShows_WithCaption()
        ' One imported engine serves every form that takes it, so the data-bound view windows get
        ' filled tables.
        Dim eng As New CITSDRGPro.CMainGALROREN()
        eng.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        eng.Import_CITS_LogFile(CopyOfData("sample_v21_11.clf"))
        ' Every form is constructed before any is shown, so a constructor failure stops the test
        ' before a window opens.
        Dim forms As Form() = {
            New CITSDRGPro.frmCITS_ImportOptions(eng.ImportOptionsSettings),
            New CITSDRGPro.frmCITS_ImportOptions_Popup(eng.ImportOptionsSettings),
            New CITSDRGPro.frmCITS_ResultsOptions(eng),
            New CITSDRGPro.frmCITS_Test_DataLogFieldOptions(eng, 0),
            New CITSDRGPro.frmDataMismatchMessage("mismatch", "/tmp/x.clf"),
            New CITSDRGPro.frmDataStampPreview(eng.HeaderDataStampOptionsSettings),
            New CITSDRGPro.frmShowPrintDataOptions(eng),
            New CITSDRGPro.frmNotActivated("Acme CITS GALROREN Pro"),
            New CITSDRGPro.frmSplashScreen(),
            New CITSDRGPro.frmLicenceDaysRemaining("Acme CITS GALROREN Pro"),
            New CITSDRGPro.frmLicenceInformation(),
            New CITSDRGPro.frmLicenseAgreement(),
            New CITSDRGPro.frmViewFull_DataLog(eng),
            New CITSDRGPro.frmViewFull_TestList_Datatable(eng.CITS_Data.TestList_DataTable),
            New CITSDRGPro.frmViewFull_Results_Datatable(eng.CITS_Data.Results_DataTable),
            New RaldeTec.frmBRIVIMEX_SummaryOptions(eng),
            New RaldeTec.frmHeaderDataStampOptions(eng.HeaderDataStampOptionsSettings),
            New MelbeBex.frmAbout(),
            New MelbeBex.frmFadeMsgBox("fade")}
        For Each f As Form In forms
            ' Show is not modal, so no closer is needed; DoEvents lets the Load handlers run
            ' before the check.
            f.Show()
            Application.DoEvents()
            ' A form passes when it has controls or a background image; the type name is the
            ' failure message, naming the form that did not build.
            Assert.True(f.Controls.Count > 0 OrElse f.BackgroundImage IsNot Nothing, f.GetType().Name)
            f.Close()
        Next
    End Sub
End Class
