Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Results options and summary front page options: set through their dialogs as
''' frmMain opens them, then read back from the registry and seen in the rendered report.
''' </summary>
Public Class SummaryAndFilterTests

    Private Shared ReadOnly IsRed As Func(Of Color, Boolean) = Function(c) c.R > 150 AndAlso c.G < 80 AndAlso c.B < 80
    Private Shared ReadOnly IsGreen As Func(Of Color, Boolean) = Function(c) c.G > 120 AndAlso c.R < 80 AndAlso c.B < 80
    Private Shared ReadOnly IsBlue As Func(Of Color, Boolean) = Function(c) c.B > 200 AndAlso c.R < 60 AndAlso c.G < 60

    ''' <summary>Number of separate bands of pixel rows in which two page images differ.</summary>
    Private Shared Function DiffBands(ByVal a As Bitmap, ByVal b As Bitmap) As Integer
        Dim n As Integer = 0
        Dim blnInBand As Boolean = False
        For y As Integer = 0 To a.Height - 1
            Dim blnDiff As Boolean = False
            For x As Integer = 0 To a.Width - 1
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then blnDiff = True : Exit For
            Next
            If blnDiff AndAlso Not blnInBand Then n += 1
            blnInBand = blnDiff
        Next
        Return n
    End Function

    ''' <summary>The results dialog as frmMain.DisplayResultsOptions runs it: OK, then the table is rebuilt.</summary>
    Private Shared Sub ChooseResultsOptions(ByVal engine As CITSDRGPro.CMainGALROREN, ByVal strRadio As String, ByVal blnCpCpk As Boolean)
        Using frm As New CITSDRGPro.frmCITS_ResultsOptions(engine)
            frm.Show()
            FindControl(Of RadioButton)(frm, strRadio).Checked = True
            FindControl(Of CheckBox)(frm, "CheckBox_Results_ShowCp_Cpk").Checked = blnCpCpk
            FindControl(Of Button)(frm, "Button_OK").PerformClick()
        End Using
        engine.Generate_Results_DataTable()
    End Sub

    ''' <summary>
    ''' Pass-only and Cp/Cpk off, chosen in the dialog, are saved, drop the failed board and
    ''' the Cp/Cpk rows from the printed results, change the summary counts and show in the status bar.
    ''' </summary>
    <Fact>
    Public Sub ResultsOptions_PassOnly_SavedFilteredAndShown()
        Dim original As New SolroVo.COptionsSettings_CITS_Results()
        Try
            Dim engine = Imported("sum_3boards.clf")
            Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
            Dim before = Preview(pr)
            ChooseResultsOptions(engine, "RadioButton_ShowPassResultsOnly", False)
            Dim after = Preview(pr)

            Dim saved As New SolroVo.COptionsSettings_CITS_Results()
            Assert.Equal(CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS, saved.ResultsFilter)
            Assert.False(saved.Results_ShowCp_Cpk)
            Assert.True(saved.Results_ShowMinMax)
            ' Results page: the failed board's red icon is gone, the passed board's green one stays.
            Assert.True(Pixels(before(2), IsRed) > 10)
            Assert.Equal(0, Pixels(after(2), IsRed))
            Assert.True(Pixels(after(2), IsGreen) > 10)
            ' One board row and the two Cp/Cpk rows fewer.
            Assert.True(Pixels(after(2), IsInk) < Pixels(before(2), IsInk) - 150)
            ' Summary page: logged 3 -> 2 and failed 1 -> 0, passed unchanged: two rows differ.
            Assert.Equal(2, DiffBands(before(0), after(0)))

            ' A main form built afterwards (licence refused) reads the saved filter into its status bar.
            Using closer As New DialogCloser()
                Dim main As New CITSDRGPro.frmMain()
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                GetType(CITSDRGPro.frmMain).GetMethod("UpdateResultsFilterMode_StatusBar", flags).Invoke(main, Nothing)
                Dim lbl = CType(GetType(CITSDRGPro.frmMain).GetProperty("ToolStripStatusLabel_ResultsFilterMode", flags).GetValue(main), ToolStripStatusLabel)
                Assert.Equal("Results filter : Pass only", lbl.Text)
                main.Dispose()
            End Using
        Finally
            original.SaveAllSettingsToRegistry()
        End Try
    End Sub

    ''' <summary>
    ''' Filter rules: fail-only prints only the failed board and moves the counts the other way;
    ''' without pass/fail boards mode the counts ignore the filter; the dialog opens on the saved
    ''' choice and Cancel changes nothing.
    ''' </summary>
    <Fact>
    Public Sub ResultsOptions_FailOnly_BoardsModeAndCancel()
        Dim original As New SolroVo.COptionsSettings_CITS_Results()
        Try
            Dim engine = Imported("sum_3boards.clf")
            Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
            ' A data-log field selected, so the filter decides which data-log rows print; the last
            ' board passes, so fail-only ends the data log on a row it does not print.
            Dim arlDataLog As ArrayList = engine.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion()
            If arlDataLog.Count = 0 Then arlDataLog.Add(engine.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()(0))
            ChooseResultsOptions(engine, "RadioButton_ShowPassResultsOnly", True)
            Dim passOnly = Preview(pr)
            ChooseResultsOptions(engine, "RadioButton_ShowFailResultsOnly", True)
            Dim failOnly = Preview(pr)
            ' The next preview starts again at the summary.
            Assert.Equal(failOnly.Length, Preview(pr).Length)
            Assert.Equal(0, Pixels(failOnly(2), IsGreen))
            Assert.True(Pixels(failOnly(2), IsRed) > 10)
            ' Logged, passed, failed: 2, 2, 0 under pass-only and 1, 0, 1 under fail-only.
            Assert.Equal(3, DiffBands(passOnly(0), failOnly(0)))

            Using frm As New CITSDRGPro.frmCITS_ResultsOptions(engine)
                frm.Show()
                Assert.True(FindControl(Of RadioButton)(frm, "RadioButton_ShowFailResultsOnly").Checked)
                FindControl(Of RadioButton)(frm, "RadioButton_ShowAllData").Checked = True
                FindControl(Of Button)(frm, "Button_Cancel").PerformClick()
            End Using
            Assert.Equal(CommonCE.MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS, New SolroVo.COptionsSettings_CITS_Results().ResultsFilter)

            engine.SummaryOptionsSettings.PassFailedBoardsMode = False
            Dim failNoMode = Preview(pr)(0)
            ChooseResultsOptions(engine, "RadioButton_ShowAllData", True)
            Assert.Equal(0, DiffBands(failNoMode, Preview(pr)(0)))
        Finally
            original.SaveAllSettingsToRegistry()
        End Try
    End Sub

    ''' <summary>
    ''' Title, company, address, logo, title font, test times and untested boards set in the
    ''' dialog are drawn on the summary page and saved.
    ''' </summary>
    <Fact>
    Public Sub SummaryOptions_OK_PageRedrawnAndSaved()
        Dim original As New SolroVo.COptionsSettings_CITS_Summary()
        Try
            Dim engine = Imported()
            Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
            Dim before = Preview(pr)(0)
            Dim strLogo = CopyOfData("sum_logo.png")
            Using frm As New RaldeTec.frmBRIVIMEX_SummaryOptions(engine)
                frm.Show()
                FindControl(Of TextBox)(frm, "txtReportTitle").Text = "Coupon QA"
                FindControl(Of TextBox)(frm, "txtCompanyName").Text = "Widget Boards plc"
                FindControl(Of TextBox)(frm, "txtAddress1").Text = "9 Mill Lane"
                FindControl(Of TextBox)(frm, "txtLogoImageFilePath").Text = strLogo
                FindControl(Of CheckBox)(frm, "CheckBox_ShowTest_Times").Checked = True
                FindControl(Of CheckBox)(frm, "chkShowUntestedBoards").Checked = False
                ' The user opens the Fonts tab and picks 24 pt in the title font dialog.
                FindControl(Of TabControl)(frm, "TabControl1").SelectedTab = FindControl(Of TabPage)(frm, "TabPage_Fonts")
                Using picker As New Timer With {.Interval = 50}
                    AddHandler picker.Tick, Sub(s, e) PickFontSize(24)
                    picker.Start()
                    FindControl(Of Button)(frm, "Button_TitleFontChange").PerformClick()
                End Using
                FindControl(Of Button)(frm, "Button_OK").PerformClick()
            End Using
            Dim after As Bitmap
            Using closer As New DialogCloser()
                after = Preview(pr)(0)
                Assert.Empty(closer.Seen)
            End Using

            ' The 56x20 logo is drawn 280 wide at the left margin; the company block moves beside it.
            Assert.Equal(0, Pixels(before, IsBlue))
            Assert.InRange(Pixels(after, IsBlue), 140 * 50 * 0.9, 140 * 50 * 1.1)
            Assert.True(DiffBands(before, after) >= 5)

            Dim saved As New SolroVo.COptionsSettings_CITS_Summary()
            Assert.Equal("Coupon QA", saved.ReportTitle)
            Assert.Equal("Widget Boards plc", saved.CompanyInfo_Name)
            Assert.Equal("9 Mill Lane", saved.Address_Line1)
            Assert.Equal(strLogo, saved.UserDefinedLogoImagePath)
            Assert.Equal(24.0F, saved.Font_Title.Size)
            Assert.True(saved.Font_Title.Bold)
            Assert.True(saved.ShowTestTimes)
            Assert.False(saved.ShowUntestedBoards)
        Finally
            original.SaveAllSummarySettingsToRegistry()
        End Try
    End Sub

    ''' <summary>Selects a size in the open font dialog and presses its OK.</summary>
    Private Shared Sub PickFontSize(ByVal intSize As Integer)
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.Modal Then
                Dim lst = frm.Controls.OfType(Of ListBox)().First(Function(l) l.Items.Cast(Of Object)().Any(Function(o) o.ToString() = intSize.ToString()))
                lst.SelectedIndex = lst.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString() = intSize.ToString())
                frm.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Summary rules: Cancel keeps the settings and the page; a logo path to a missing file is
    ''' reported at render and the page is drawn without it.
    ''' </summary>
    <Fact>
    Public Sub SummaryOptions_CancelAndMissingLogo()
        Dim original As New SolroVo.COptionsSettings_CITS_Summary()
        Try
            Dim engine = Imported()
            Dim pr As New CITSDRGPro.CPrinter_ReportEngine(engine)
            Dim before = Preview(pr)(0)
            Using frm As New RaldeTec.frmBRIVIMEX_SummaryOptions(engine)
                frm.Show()
                FindControl(Of TextBox)(frm, "txtReportTitle").Text = "Not this"
                FindControl(Of Button)(frm, "Button_Cancel").PerformClick()
            End Using
            Assert.Equal(original.ReportTitle, engine.SummaryOptionsSettings.ReportTitle)
            Assert.Equal(0, DiffBands(before, Preview(pr)(0)))

            engine.SummaryOptionsSettings.UserDefinedLogoImagePath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            Using closer As New DialogCloser()
                Dim page = Preview(pr)(0)
                Assert.Equal(0, DiffBands(before, page))
                Assert.Single(closer.Seen)
            End Using
        Finally
            original.SaveAllSummarySettingsToRegistry()
        End Try
    End Sub
End Class
