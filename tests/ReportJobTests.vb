Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The report jobs (preview, print, page setup, field and section choices, stamp, font size and
''' precision) run through CPrinter_ReportEngine as frmMain joins it, behind the licence check.
''' </summary>
Public Class ReportJobTests

    ''' <summary>After an import the preview has summary, test list, results and data log pages, one combo entry each.</summary>
    <Fact>
    Public Sub Preview_AfterImport_AllSectionsPagedAndComboFilled()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Dim cbo As New ComboBox()
        pr.SetPageNumberComboReference(cbo)

        Dim pages = Preview(pr)

        Assert.Equal(4, pages.Length)
        Assert.Equal({1, 2, 3, 4}, cbo.Items.Cast(Of Integer)().ToArray())
        Assert.True(Pixels(pages(2), IsInk) > 500)   ' the results table
        ' A second preview (every refresh) starts a new job: same pages, combo not doubled.
        Assert.Equal(4, Preview(pr).Length)
        Assert.Equal(4, cbo.Items.Count)
        For Each strIcon In {"Structure", "Stats", "UnTested", "Pass", "Fail"}
            Assert.NotNull(GetType(CITSDRGPro.CPrinter_ReportEngine).Assembly.GetManifestResourceStream("CITSDRGPro." & strIcon & ".png"))
        Next
    End Sub

    ''' <summary>Page rules: turning sections off drops their pages; the last section shown ends the job.</summary>
    <Fact>
    Public Sub Preview_SectionsOff_PagesDropped()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        engine.GeneralOptionsSettings.Show_Tests = False
        engine.GeneralOptionsSettings.Show_Datalog = False
        Assert.Equal(2, Preview(pr).Length)
        engine.GeneralOptionsSettings.Show_Summary = False
        engine.GeneralOptionsSettings.Show_Results = False
        engine.GeneralOptionsSettings.Show_Datalog = True
        Assert.Equal(1, Preview(pr).Length)
        ' A larger data log font and landscape still end: more data log pages, never endless.
        engine.GeneralOptionsSettings.Show_Results = True
        engine.GeneralOptionsSettings.FontSize = 16
        pr.Update_DataLogFontSize()
        Assert.InRange(Preview(pr).Length, 2, 29)
    End Sub

    ''' <summary>Fields chosen in the two selectors are handed back, saved for the log version, and print.</summary>
    <Fact>
    Public Sub FieldSelection_Accept_SavedPerVersionAndPrinted()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Dim before = Preview(pr)
        Using frm As New CITSDRGPro.frmCITS_Test_DataLogFieldOptions(engine, 0)
            frm.Show()
            For Each strSelector In {"ObjectSelector_Tests", "ObjectSelector_DataLog"}
                ' The user opens the selector's tab first; a hidden tab's buttons do nothing.
                FindControl(Of TabControl)(frm, "TabControl1").SelectedTab = CType(FindControl(Of Control)(frm, strSelector).Parent, TabPage)
                Dim sel = FindControl(Of Control)(frm, strSelector)
                Dim lst = FindControl(Of ListBox)(sel, "lstbxAvailableObjects")
                lst.SelectedIndex = 0
                FindControl(Of Button)(sel, "btnAdd").PerformClick()
            Next
            FindControl(Of Button)(frm, "Button_OK").PerformClick()
        End Using
        Assert.Equal(1, engine.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion.Count)
        Assert.Equal(1, engine.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion.Count)
        Dim after = Preview(pr)
        Assert.True(Pixels(after(1), IsInk) > Pixels(before(1), IsInk) + 100)
        Assert.True(Pixels(after(3), IsInk) > Pixels(before(3), IsInk) + 100)

        Dim reopened = Imported()
        Assert.Equal(1, reopened.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion.Count)
        Assert.Equal(1, reopened.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion.Count)
    End Sub

    ''' <summary>The sections ticked in frmShowPrintDataOptions are the ones printed, and are saved.</summary>
    <Fact>
    Public Sub ShowPrintOptions_OK_ChosenSectionsPrintAndSaved()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Using frm As New CITSDRGPro.frmShowPrintDataOptions(engine)
            frm.Show()
            FindControl(Of CheckBox)(frm, "CheckBox_ShowTests").Checked = False
            FindControl(Of CheckBox)(frm, "CheckBox_ShowDatalog").Checked = False
            FindControl(Of Button)(frm, "Button_OK").PerformClick()
        End Using
        Assert.Equal(2, Preview(pr).Length)
        Dim saved As New SolroVo.COptionsSettings_CITS_General()
        Assert.False(saved.Show_Tests)
        Assert.False(saved.Show_Datalog)
        Assert.True(saved.Show_Results)
        engine.GeneralOptionsSettings.Show_Tests = True
        engine.GeneralOptionsSettings.Show_Datalog = True
        engine.GeneralOptionsSettings.SaveAllGeneralSettingsToRegistry()
    End Sub

    ''' <summary>Stamp options are saved, the XML preview shows them, and the stamp is drawn in the page header.</summary>
    <Fact>
    Public Sub DataStamp_Options_SavedPreviewedAndDrawn()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        engine.HeaderDataStampOptionsSettings.EnableDataStamp = False
        Dim before = Preview(pr)
        Using frm As New RaldeTec.frmHeaderDataStampOptions(engine.HeaderDataStampOptionsSettings)
            frm.Show()
            FindControl(Of TextBox)(frm, "txtDocClass").Text = "QA"
            FindControl(Of CheckBox)(frm, "chkEnable").Checked = True
            FindControl(Of CheckBox)(frm, "chkJobNumber").Checked = True
            FindControl(Of Button)(frm, "ctnClose").PerformClick()
        End Using
        Dim saved As New SolroVo.COptionsSettings_CITS_HeaderDataStamp()
        Assert.Equal("QA", saved.DocClass_Value)
        Assert.True(saved.EnableDataStamp)
        Using frm As New CITSDRGPro.frmDataStampPreview(engine.HeaderDataStampOptionsSettings)
            Dim strXml As String = FindControl(Of RichTextBox)(frm, "rtxt").Text
            Assert.Contains("<DocClass>QA</DocClass>", strXml)
            Assert.Contains("XXXXXXX", strXml)
        End Using
        Dim after = Preview(pr)
        ' The header band above the top margin (one inch) gains the stamp.
        Assert.True(Pixels(after(0), IsInk, 95) > Pixels(before(0), IsInk, 95) + 20)
        saved.EnableDataStamp = False
        saved.SaveAllSettingsToRegistry()
    End Sub

    ''' <summary>A larger data-log font and more decimals redraw the results page; both saved.</summary>
    <Fact>
    Public Sub FontSizeAndPrecision_RedrawAndSaved()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        engine.GeneralOptionsSettings.Show_Summary = False
        engine.GeneralOptionsSettings.Show_Tests = False
        engine.GeneralOptionsSettings.Show_Datalog = False
        engine.GeneralOptionsSettings.FontSize = 8
        pr.Update_DataLogFontSize()
        engine.GeneralOptionsSettings.NumberPrecision = 0
        pr.Update_NumberPrecision()
        Dim small = Preview(pr)(0)
        engine.GeneralOptionsSettings.FontSize = 16
        pr.Update_DataLogFontSize()
        engine.GeneralOptionsSettings.NumberPrecision = 6
        pr.Update_NumberPrecision()
        Dim large = Preview(pr)(0)
        Assert.True(Pixels(large, IsInk) > Pixels(small, IsInk) * 1.3)
        engine.GeneralOptionsSettings.SaveAllGeneralSettingsToRegistry()
        Dim saved As New SolroVo.COptionsSettings_CITS_General()
        Assert.Equal(16, CInt(saved.FontSize))
        Assert.Equal(6, saved.NumberPrecision)
        engine.GeneralOptionsSettings.Show_Summary = True
        engine.GeneralOptionsSettings.Show_Tests = True
        engine.GeneralOptionsSettings.Show_Datalog = True
        engine.GeneralOptionsSettings.FontSize = 8
        engine.GeneralOptionsSettings.NumberPrecision = 0
        engine.GeneralOptionsSettings.SaveAllGeneralSettingsToRegistry()
    End Sub

    ''' <summary>Print settings saved to the registry are applied to the next preview document; a cancelled page setup keeps them.</summary>
    <Fact>
    Public Sub PageSetup_SavedSettingsAppliedToPreviewDocument()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        engine.PrintOptionsSettings.PageOrientation = 0
        engine.PrintOptionsSettings.InchMargins = New Margins(50, 60, 70, 80)
        engine.PrintOptionsSettings.SaveAllPrintSettingsToRegistry()
        Using closer As New DialogCloser()
            Assert.Equal(DialogResult.Cancel, pr.ShowPageSetupDialog())
        End Using
        Dim reopened = Imported()
        Dim doc = New CITSDRGPro.CPrinter_ReportEngine(reopened).GetPrintDocument
        Assert.False(doc.DefaultPageSettings.Landscape)
        Assert.Equal(New Margins(50, 60, 70, 80), doc.DefaultPageSettings.Margins)
        reopened.PrintOptionsSettings.PageOrientation = 1
        reopened.PrintOptionsSettings.InchMargins = New Margins(100, 100, 100, 100)
        reopened.PrintOptionsSettings.SaveAllPrintSettingsToRegistry()
    End Sub

    ''' <summary>Print_Start sends the four pages to the default printer (the CUPS PDF queue).</summary>
    <Fact>
    Public Sub Print_Start_JobReachesCups()
        Dim engine = Imported()
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Dim intBefore As Integer = CompletedJobs()
        Dim intPages As Integer = 0
        AddHandler pr.GetPrintDocument.PrintPage, Sub(s, e) intPages += 1
        pr.Print_Start()
        Assert.Equal(4, intPages)
        Assert.True(pr.IsPreviewMode)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        While CompletedJobs() <= intBefore AndAlso sw.Elapsed.TotalSeconds < 30
            Threading.Thread.Sleep(500)
        End While
        Assert.True(CompletedJobs() > intBefore)
    End Sub

    ''' <summary>
    ''' A results table two column sets wide and two pages long, one test on layer L12: the page that
    ''' carries on a set's board rows keeps that set's column widths.
    ''' </summary>
    <Fact>
    Public Sub Preview_ResultsRowsSpillOver_ColumnSetKeepsItsWidths()
        Dim strSample As String = CopyOfData("sample_v21_11.clf")
        Dim lines = IO.File.ReadAllLines(strSample)
        Dim f = lines(2).Split("|"c)
        Dim log As New List(Of String) From {lines(0), lines(1)}
        For intBoard = 1 To 60
            For intTest = 1 To 25
                f(0) = intBoard.ToString() : f(2) = "Trace " & intTest : f(4) = If(intTest = 7, "L12", "L1") : f(24) = "SN" & intBoard
                ' Averages differ by board, so no statistics cell is wider than the values.
                f(17) = (50 + intBoard / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                log.Add(String.Join("|", f))
            Next
        Next
        Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(strSample), "wide.clf")
        IO.File.WriteAllLines(strFile, log)
        Dim engine As New CITSDRGPro.CMainGALROREN()
        engine.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        engine.ResultsOptionsSettings.Results_ShowMinMax = False
        Using closer As New DialogCloser()
            engine.Import_CITS_LogFile(strFile)
        End Using
        engine.GeneralOptionsSettings.Show_Summary = False
        engine.GeneralOptionsSettings.Show_Tests = False
        engine.GeneralOptionsSettings.Show_Results = True
        engine.GeneralOptionsSettings.Show_Datalog = False
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        Dim pages As New List(Of KeyValuePair(Of String, String))  ' per page: its tests, its column separators
        AddHandler pr.GetPrintDocument.PrintPage,
            Sub(s, e) pages.Add(New KeyValuePair(Of String, String)(
                String.Join(",", CType(EngineField(pr, "_ResultsColumnHeader_Name_And_Sizes_Array"), Array).Cast(Of Object)().Select(Function(h) h.GetType().GetField("FullText").GetValue(h))),
                String.Join(",", CType(EngineField(pr, "_ResultsColHeaderSeparatorPos"), Single()))))

        Preview(pr)
        ' A page with the same tests as the page before carries on its board rows; a later set has one too.
        Dim carriedOn = Enumerable.Range(1, pages.Count - 1).Where(Function(i) pages(i).Key = pages(i - 1).Key).ToList()
        Assert.Contains(carriedOn, Function(i) Not pages(i).Key.Contains("Test 1,"))
        For Each i In carriedOn
            Assert.Equal(pages(i - 1).Value, pages(i).Value)
        Next
    End Sub

    ''' <summary>An untested trace has no average: at two decimals the data log columns still stand side by side.</summary>
    <Fact>
    Public Sub Preview_DataLogEmptyNumberAtPrecision_ColumnsSideBySide()
        Dim engine = Imported("rpt_untested.clf")
        For Each strField In {"Description", "Average", "Result"}
            engine.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Add(engine.CITS_Data.GetFieldObj_ByName(strField))
        Next
        engine.GeneralOptionsSettings.NumberPrecision = 2
        Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
        pr.Update_NumberPrecision()

        Preview(pr)
        Dim seps = CType(EngineField(pr, "_DataLogColHeaderSeparatorPos"), Single())
        For i = 1 To seps.Length - 1
            Assert.True(seps(i) > seps(i - 1))
        Next
    End Sub

    Private Shared Function EngineField(ByVal pr As CITSDRGPro.CPrinter_ReportEngine, ByVal pstrName As String) As Object
        Return GetType(CITSDRGPro.CPrinter_ReportEngine).GetField(pstrName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pr)
    End Function

    Private Shared Function CompletedJobs() As Integer
        Dim psi As New Diagnostics.ProcessStartInfo("lpstat", "-W completed -o") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Diagnostics.Process.Start(psi)
            Dim strOut = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOut.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function
End Class
