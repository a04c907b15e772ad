Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The preview's toolbar (zoom, page setup, printer) run through frmMain's own handlers on an
''' imported log, with the preview set up as frmMain_Load sets it and shown on screen.
''' </summary>
Public Class PreviewViewTests

    ''' <summary>
    ''' Behind the refused licence frmMain closes itself on Load, so its preview is set up as Load
    ''' does it and shown in a window of the test's own; then the log is imported through frmMain.
    ''' </summary>
    Private Shared Function MainWithPreviewShown(ByVal host As Form) As CITSDRGPro.frmMain
        Dim frm As CITSDRGPro.frmMain
        Using closer As New DialogCloser()
            frm = New CITSDRGPro.frmMain()
        End Using
        Dim eng As CITSDRGPro.CMainGALROREN = CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)
        eng.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        CType(MainFormMember(frm, "_PR"), CITSDRGPro.CPrinter_ReportEngine).SetPageNumberComboReference(CType(MainFormMember(frm, "cboPageNumber"), ComboBox))
        GetType(CITSDRGPro.frmMain).GetMethod("Create_PrintPreview_View", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        host.Controls.Add(CType(MainFormMember(frm, "PrintPreviewCtrl"), Control))
        host.Show()
        frm.Import_CITS_LogFile(CopyOfData("sample_v21_11.clf"))
        Return frm
    End Function

    ''' <summary>Paper pixels the preview shows: the larger the pages are drawn, the more.</summary>
    Private Shared Function PaperShown(ByVal frm As CITSDRGPro.frmMain) As Integer
        Dim ctl As Control = CType(MainFormMember(frm, "PrintPreviewCtrl"), Control)
        Using bmp As New Drawing.Bitmap(ctl.Width, ctl.Height)
            ctl.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, ctl.Width, ctl.Height))
            Return Pixels(bmp, Function(c) c.GetBrightness() > 0.97)
        End Using
    End Function

    ''' <summary>From the fitted view Zoom in draws the pages larger, Zoom out smaller, and Fit fits again.</summary>
    <Fact>
    Public Sub Zoom_FromFittedView_InLargerOutSmaller_FitAgain()
        Using host As New Form With {.ClientSize = New Drawing.Size(900, 650)}
            Dim frm = MainWithPreviewShown(host)
            Dim intFitted As Integer = PaperShown(frm)
            Assert.True(intFitted > 1000)
            Click(frm, "ToolStripButton_ZoomIn")
            Assert.True(PaperShown(frm) > intFitted * 1.1)
            Click(frm, "ToolStripButton_FitToViewer")
            Assert.Equal(intFitted, PaperShown(frm))
            Click(frm, "ToolStripButton_ZoomOut")
            Dim intOut As Integer = PaperShown(frm)
            Assert.InRange(intOut, intFitted \ 3, intFitted * 0.8)
        End Using
    End Sub

    ''' <summary>
    ''' Page > OK with nothing touched keeps the stored margins (twice over), a margin typed
    ''' in the dialog is stored as that length, and Printer > OK keeps them; the preview's pages
    ''' take the stored margins each time.
    ''' </summary>
    <Fact>
    Public Sub PageSetup_OkUntouchedKeepsMargins_TypedMarginStored()
        Dim strLeft As String = Nothing
        Using host As New Form With {.ClientSize = New Drawing.Size(900, 650)}
            Dim frm = MainWithPreviewShown(host)
            Dim doc As PrintDocument = CType(MainFormMember(frm, "_PR"), CITSDRGPro.CPrinter_ReportEngine).GetPrintDocument
            Using okPresser As New Timer With {.Interval = 50}
                AddHandler okPresser.Tick, Sub()
                                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                   If f.Modal Then
                                                       If strLeft IsNot Nothing Then FindControl(Of Control)(f, "textbox_left").Text = strLeft
                                                       CType(f.AcceptButton, Button).PerformClick()
                                                   End If
                                               Next
                                           End Sub
                okPresser.Start()
                For intRound As Integer = 1 To 2
                    Click(frm, "ToolStripButton_PageSettings")
                    Assert.Equal(New Margins(100, 100, 100, 100), New SolroVo.COptionsSettings_CITS_Printer().InchMargins)
                    Assert.Equal(New Margins(100, 100, 100, 100), doc.DefaultPageSettings.Margins)
                Next

                Dim unitShown = If(Globalization.RegionInfo.CurrentRegion.IsMetric, 0.254, 0.1)
                strLeft = "20"
                Click(frm, "ToolStripButton_PageSettings")
                strLeft = Nothing
                Dim saved As Margins = New SolroVo.COptionsSettings_CITS_Printer().InchMargins
                Assert.InRange(saved.Left * unitShown, 19.5, 20.5)
                Assert.Equal(saved, doc.DefaultPageSettings.Margins)

                Click(frm, "ToolStripButton_PrintSettings")
                Assert.Equal(saved, doc.DefaultPageSettings.Margins)
            End Using
            Dim eng As CITSDRGPro.CMainGALROREN = CType(MainFormMember(frm, "_mainGALRORENRef"), CITSDRGPro.CMainGALROREN)
            eng.PrintOptionsSettings.InchMargins = New Margins(100, 100, 100, 100)
            eng.PrintOptionsSettings.SaveAllPrintSettingsToRegistry()
        End Using
    End Sub
End Class
