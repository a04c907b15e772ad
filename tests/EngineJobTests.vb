Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Import, import options, save/open, export, results options, external file hand-over and
''' settings round trips, run through the program's own classes as frmMain joins them.
''' </summary>
Public Class EngineJobTests

    Private Shared Function NewEngine() As CITSDRGPro.CMainGALROREN
        Dim engine As New CITSDRGPro.CMainGALROREN()
        engine.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        Return engine
    End Function

    Private Shared Function Dump(ByVal dt As DataTable) As String
        Dim sb As New Text.StringBuilder()
        For Each c As DataColumn In dt.Columns : sb.Append(c.ColumnName & "|") : Next
        sb.AppendLine()
        For Each r As DataRow In dt.Rows : sb.AppendLine(String.Join("|", r.ItemArray)) : Next
        Return sb.ToString()
    End Function

    Private Shared Function AllTables(ByVal engine As CITSDRGPro.CMainGALROREN) As String
        Return Dump(engine.CITS_Data.DataLog_DataTable) & Dump(engine.CITS_Data.TestList_DataTable) & Dump(engine.CITS_Data.Results_DataTable)
    End Function

    Private Shared Function ImportSeen(ByVal engine As CITSDRGPro.CMainGALROREN, ByVal path As String) As List(Of String)
        Using closer As New DialogCloser()
            engine.Import_CITS_LogFile(path)
            Return closer.Seen
        End Using
    End Function

    ''' <summary>A small log of each version builds the data-log, test-list and results tables.</summary>
    <Theory>
    <InlineData("1.10")> <InlineData("1.20")> <InlineData("1.40")> <InlineData("1.50")>
    <InlineData("1.60")> <InlineData("1.61")> <InlineData("1.80")> <InlineData("1.90")>
    <InlineData("1.91")> <InlineData("2.00")> <InlineData("14.11")> <InlineData("15.01")>
    <InlineData("17.05")> <InlineData("17.10")> <InlineData("18.05")> <InlineData("21.11")>
    Public Sub Import_EachVersion_BuildsTables(ByVal ver As String)
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        Dim seen As List(Of String) = ImportSeen(engine, CopyOfData("eng_v" & ver.Replace(".", "_") & ".clf"))
        Assert.Empty(seen)
        Assert.Equal(ver, engine.CITS_Data.CITS_DataLog_Version)
        Assert.Equal(4, engine.CITS_Data.DataLog_DataTable.Rows.Count)
        Assert.Equal(2, engine.CITS_Data.TestList_DataTable.Rows.Count)
        Assert.Equal("Trace L2", engine.CITS_Data.TestList_DataTable.Rows(1)("Description"))
        Dim res As DataTable = engine.CITS_Data.Results_DataTable
        Assert.Equal("SN1", res.Rows(engine.GetResultsFirstDataRowIndex())(0))
        Assert.Equal("Pass", res.Rows(engine.GetResultsFirstDataRowIndex())(1))
        Assert.Equal("SN2", res.Rows(engine.GetResultsLastDataRowIndex())(0))
        Assert.Equal("Fail", res.Rows(engine.GetResultsLastDataRowIndex())(1))
        Assert.StartsWith("53.10", res.Rows(engine.GetResultsLastDataRowIndex() + 2)(2).ToString().Trim())
    End Sub

    ''' <summary>
    ''' Import error paths: missing file, unknown version, a row whose field count does not fit the
    ''' version (frmDataMismatchMessage with the likely version), and a file that is not .clf
    ''' given to the main form's import.
    ''' </summary>
    <Fact>
    Public Sub Import_ErrorPaths_AreReported()
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".clf")
        Assert.Single(ImportSeen(engine, missing), Function(s) s.StartsWith("MessageBoxForm"))

        Dim seen As List(Of String) = ImportSeen(engine, CopyOfData("eng_unknownversion.clf"))
        Assert.Single(seen, Function(s) s.StartsWith("MessageBoxForm"))
        Assert.Equal("9.99", engine.CITS_Data.CITS_DataLog_Version)
        Assert.Equal(0, engine.CITS_Data.DataLog_DataTable.Columns.Count)

        seen = ImportSeen(engine, CopyOfData("eng_mismatch.clf"))
        Assert.Single(seen)
        Assert.StartsWith("frmDataMismatchMessage", seen(0))
        Assert.Contains("70", seen(0))
        Assert.Contains("42", seen(0))
        Assert.Contains("1.10", seen(0))
        Assert.Equal(0, engine.CITS_Data.DataLog_ValuesRowColl.Count)

        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            closer.Seen.Clear()
            Dim txt As String = Path.ChangeExtension(CopyOfData("eng_v1_10.clf"), ".txt")
            frm.Import_CITS_LogFile(txt)
            Assert.Single(closer.Seen)
            Assert.StartsWith("MessageBoxForm", closer.Seen(0))
            Assert.Equal(0, CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN).CITS_Data.DataLog_ValuesRowColl.Count)
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Import through the main form: the status bar shows the log version and the title the
    ''' proposed report name.
    ''' </summary>
    <Fact>
    Public Sub Import_ThroughMainForm_SetsTitleAndStatus()
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            closer.Seen.Clear()
            frm.Import_CITS_LogFile(CopyOfData("eng_v17_10.clf"))
            Assert.Empty(closer.Seen)
            Assert.EndsWith("eng_v17_10_1.galroren", frm.Text)
            Assert.Equal(4, CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN).CITS_Data.DataLog_DataTable.Rows.Count)
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Defaults chosen as frmCITS_ImportOptions saves them reach a new engine (registry);
    ''' "use defaults" turns the popup off. Mark-as-old rewrites the log so that a later
    ''' read-only-new import finds nothing new; clear-log renames it to .clb.
    ''' </summary>
    <Fact>
    Public Sub ImportOptions_SavedDefaults_ActOnNextImport()
        Dim saved As New SolroVo.COptionsSettings_CITS_Import()
        Try
            saved.Import_DefaultsReadOnlyNewData = True
            saved.Import_DefaultsMarkReadDataAsOld = True
            saved.Import_DefaultsClearLogFile = False
            saved.Import_UseImportDefaults = True
            saved.SaveAllImportSettingsToRegistry()

            Dim engine As New CITSDRGPro.CMainGALROREN()
            Assert.True(engine.ImportOptionsSettings.Import_UseImportDefaults)
            Assert.False(engine.ImportOptionsSettings.Import_AskEveryTime)
            Assert.True(engine.ImportOptionsSettings.Import_CurrentSessionMarkReadDataAsOld)

            Dim clf As String = CopyOfData("eng_v1_60.clf")
            Assert.Empty(ImportSeen(engine, clf))
            Assert.Equal(4, engine.CITS_Data.DataLog_DataTable.Rows.Count)
            Dim rewritten() As String = File.ReadAllLines(clf)
            Assert.Equal(6, rewritten.Length)
            Assert.All(rewritten.Skip(2), Sub(l) Assert.Equal("0001", l.Split("|"c)(49)))

            Dim seen As List(Of String) = ImportSeen(engine, clf)
            Assert.Single(seen)
            Assert.Equal(0, engine.CITS_Data.DataLog_DataTable.Rows.Count)

            engine.ImportOptionsSettings.Import_CurrentSessionReadOnlyNewData = False
            engine.ImportOptionsSettings.Import_CurrentSessionMarkReadDataAsOld = False
            engine.ImportOptionsSettings.Import_CurrentSessionClearLogFile = True
            Assert.Empty(ImportSeen(engine, clf))
            Assert.Equal(4, engine.CITS_Data.DataLog_DataTable.Rows.Count)
            Assert.False(File.Exists(clf))
            Assert.Single(Directory.GetFiles(Path.GetDirectoryName(clf), "eng_v1_60_*.clb"))

            saved.Import_UseImportDefaults = False
            saved.SaveAllImportSettingsToRegistry()
            Assert.True(New SolroVo.COptionsSettings_CITS_Import().Import_AskEveryTime)
        Finally
            saved.Import_DefaultsReadOnlyNewData = False
            saved.Import_DefaultsMarkReadDataAsOld = False
            saved.Import_DefaultsClearLogFile = False
            saved.Import_UseImportDefaults = False
            saved.SaveAllImportSettingsToRegistry()
        End Try
    End Sub

    ''' <summary>
    ''' The popup per import (frmCITS_ImportOptions_Popup) loads the saved defaults into the
    ''' session choices; closing it without OK gives Cancel, which frmMain takes as "do not import".
    ''' </summary>
    <Fact>
    Public Sub ImportPopup_LoadsDefaultsIntoSession()
        Dim engine As New CITSDRGPro.CMainGALROREN()
        engine.ImportOptionsSettings.Import_DefaultsClearLogFile = True
        engine.ImportOptionsSettings.Import_CurrentSessionClearLogFile = False
        Using closer As New DialogCloser()
            Dim popup As New CITSDRGPro.frmCITS_ImportOptions_Popup(engine.ImportOptionsSettings)
            Assert.NotEqual(DialogResult.OK, popup.ShowDialog())
        End Using
        Assert.True(engine.ImportOptionsSettings.Import_CurrentSessionClearLogFile)
    End Sub

    ''' <summary>The saved report holds the raw log lines; opening it gives the same tables.</summary>
    <Fact>
    Public Sub SaveThenOpen_GivesSameTables()
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        Dim clf As String = CopyOfData("eng_v18_05.clf")
        Assert.Empty(ImportSeen(engine, clf))
        Dim report As String = Path.ChangeExtension(clf, ".galroren")
        engine.Save_CITS_GALROREN_File(report)
        Assert.Equal(File.ReadAllLines(clf), File.ReadAllLines(report))

        Dim other As CITSDRGPro.CMainGALROREN = NewEngine()
        Using closer As New DialogCloser()
            other.Open_CITS_GALRORENFile(report)
            Assert.Empty(closer.Seen)
        End Using
        Assert.Equal(AllTables(engine), AllTables(other))

        ' A record cut short is reported and left out of the tables.
        File.AppendAllText(report, String.Join("|", File.ReadAllLines(clf)(2).Split("|"c).Take(20)) & Environment.NewLine)
        Using closer As New DialogCloser()
            other.Open_CITS_GALRORENFile(report)
            Assert.Single(closer.Seen)
        End Using
        Assert.Equal(AllTables(engine), AllTables(other))
    End Sub

    ''' <summary>
    ''' A .galroren handed to the running program opens (no licence check); a .clf handed
    ''' over is refused while the licence is refused: frmNotActivated shows and nothing is imported.
    ''' </summary>
    <Fact>
    Public Sub ExternalEvents_OpenReport_ImportRefusedWithoutLicence()
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        Dim clf As String = CopyOfData("eng_v21_11.clf")
        ImportSeen(engine, clf)
        Dim report As String = Path.ChangeExtension(clf, ".galroren")
        engine.Save_CITS_GALROREN_File(report)
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            closer.Seen.Clear()
            frm.ImportLogFile_ExternalEvent(clf)
            Assert.Single(closer.Seen, Function(s) s.StartsWith("frmNotActivated"))
            Assert.Equal(0, CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN).CITS_Data.DataLog_ValuesRowColl.Count)
            closer.Seen.Clear()
            frm.OpenGALRORENFile_ExternalEvent(report)
            Assert.Empty(closer.Seen)
            Assert.EndsWith("eng_v21_11.galroren", frm.Text)
            Assert.Equal(AllTables(engine), AllTables(CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)))
            frm.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The export writes the column headers, the layer and Z sub-headers, one
    ''' row per board and the statistics rows; pass-only / fail-only drop the other boards; Cp/Cpk
    ''' rows come and go with their option; with nothing loaded a message is shown instead.
    ''' </summary>
    <Fact>
    Public Sub ExportResults_WithFiltersAndStatistics()
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Dim txt As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Using closer As New DialogCloser()
            pr.ExportResultsToTextFile(txt)
            Assert.Single(closer.Seen)
        End Using
        Assert.False(File.Exists(txt))

        ImportSeen(engine, CopyOfData("eng_v21_11.clf"))
        engine.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS
        engine.ResultsOptionsSettings.Results_ShowCp_Cpk = True
        engine.ResultsOptionsSettings.Results_ShowMinMax = True
        engine.Generate_Results_DataTable()
        pr.ExportResultsToTextFile(txt)
        Dim lines() As String = File.ReadAllLines(txt)
        Assert.Equal("Board Serial|Result|Test 1|Test 2|", lines(0))
        Assert.Contains("Layer  1", lines(1))
        Assert.Contains("Z Avg", lines(2))
        Assert.Contains("Z Max", lines(2))
        Assert.StartsWith("SN1|Pass|", lines(3))
        Assert.StartsWith("SN2|Fail|", lines(4))
        Assert.Contains(lines, Function(l) l.StartsWith("Average|"))
        Assert.Contains(lines, Function(l) l.StartsWith("Std. Deviation|"))
        Assert.Contains(lines, Function(l) l.StartsWith("Cpk|"))

        engine.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS
        engine.ResultsOptionsSettings.Results_ShowCp_Cpk = False
        engine.ResultsOptionsSettings.Results_ShowMinMax = False
        engine.Generate_Results_DataTable()
        pr.ExportResultsToTextFile(txt)
        lines = File.ReadAllLines(txt)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("SN2|"))
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("Cp"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("Z Max"))
        Assert.StartsWith("Average||50.10", lines.First(Function(l) l.StartsWith("Average|")).Replace(" ", ""))

        engine.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS
        engine.Generate_Results_DataTable()
        pr.ExportResultsToTextFile(txt)
        lines = File.ReadAllLines(txt)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("SN1|"))
        Assert.Contains(lines, Function(l) l.StartsWith("SN2|Fail|"))
        Assert.StartsWith("Average||56.10", lines.First(Function(l) l.StartsWith("Average|")).Replace(" ", ""))

        ' SN3's block of entries holds none of its own tests: it keeps its row, so the failed SN4
        ' after it is filtered by its own result.
        ImportSeen(engine, CopyOfData("eng_unevenboards.clf"))
        engine.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS
        engine.Generate_Results_DataTable()
        pr.ExportResultsToTextFile(txt)
        lines = File.ReadAllLines(txt)
        Assert.Contains(lines, Function(l) l.StartsWith("SN3|Pass|"))
        Assert.StartsWith("Average||50.20", lines.First(Function(l) l.StartsWith("Average|")).Replace(" ", ""))
    End Sub

    ''' <summary>A 21.11 log keeps every column: LPE Z1 (column 57) reaches the data-log table.</summary>
    <Fact>
    Public Sub Import_21_11_KeepsLpeZ1()
        Dim engine As CITSDRGPro.CMainGALROREN = NewEngine()
        ImportSeen(engine, CopyOfData("eng_v21_11.clf"))
        Assert.Equal("7.5", engine.CITS_Data.DataLog_ValuesRowColl(0).LPEZ1)
        Assert.Equal("7.5", engine.CITS_Data.DataLog_DataTable.Rows(0)(56))
    End Sub

    ''' <summary>
    ''' Settings written and read back through a new settings object: an integer (number
    ''' precision), a string (last folder), a byte array (data font size) and a field-ID list (the
    ''' data-log fields chosen for one log version).
    ''' </summary>
    <Fact>
    Public Sub Settings_WrittenAndReadBack()
        Dim general As New SolroVo.COptionsSettings_CITS_General()
        Dim oldPrecision As Integer = general.NumberPrecision, oldDir As String = general.LastUsedDirectory, oldSize As Single = general.FontSize
        Try
            general.NumberPrecision = 4
            general.LastUsedDirectory = "/tmp/eng_dir/"
            general.FontSize = 13.5F
            general.SaveAllGeneralSettingsToRegistry()
            Dim back As New SolroVo.COptionsSettings_CITS_General()
            Assert.Equal(4, back.NumberPrecision)
            Assert.Equal("/tmp/eng_dir/", back.LastUsedDirectory)
            Assert.Equal(13.5F, back.FontSize)
        Finally
            general.NumberPrecision = oldPrecision
            general.LastUsedDirectory = oldDir
            general.FontSize = oldSize
            general.SaveAllGeneralSettingsToRegistry()
        End Try

        Dim data As New CITS_Proc.CCITS_Data()
        data.CITS_DataLog_Version = "1.10"
        Dim fields As New SolroVo.COptionsSettings_CITS_TestList_And_Datalog(data)
        Dim selected As ArrayList = fields.getDataLog_SelectedFields_ArrayList_For_CurrentVersion()
        Dim oldIds As List(Of Integer) = selected.Cast(Of CITS_Proc.CCITS_DataFieldHeader)().Select(Function(h) h.FieldID).ToList()
        Try
            selected.Clear()
            selected.Add(New CITS_Proc.CCITS_DataFieldHeader(124))
            selected.Add(New CITS_Proc.CCITS_DataFieldHeader(102))
            fields.SaveAllSettingsToRegistry()
            Dim readBack As New SolroVo.COptionsSettings_CITS_TestList_And_Datalog(data)
            Assert.Equal({124, 102}, readBack.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Cast(Of CITS_Proc.CCITS_DataFieldHeader)().Select(Function(h) h.FieldID))
        Finally
            selected.Clear()
            For Each id As Integer In oldIds : selected.Add(New CITS_Proc.CCITS_DataFieldHeader(id)) : Next
            fields.SaveAllSettingsToRegistry()
        End Try
    End Sub
End Class
