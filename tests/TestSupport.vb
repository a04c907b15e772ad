Imports System.Windows.Forms

''' <summary>
''' Closes each modal dialog (message boxes included) that a job opens on the test's thread, and
''' keeps the type and text of what was shown, so a test runs the job as a user would and then
''' reads what the user saw.
''' </summary>
Public NotInheritable Class DialogCloser
    Implements IDisposable

    Private WithEvents _timer As New Timer With {.Interval = 50}
    Public ReadOnly Seen As New List(Of String)

    Public Sub New()
        _timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.Modal Then
                Seen.Add(frm.GetType().Name & ": " & AllText(frm))
                frm.Close()
            End If
        Next
    End Sub

    Private Shared Function AllText(ByVal ctl As Control) As String
        Dim strText As String = ctl.Text
        For Each child As Control In ctl.Controls
            strText &= " " & AllText(child)
        Next
        Return strText
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class

Public Module TestHelpers
    ''' <summary>A copy of a file of tests/data in a new folder, so a job may change or rename it.</summary>
    Public Function CopyOfData(ByVal pstrName As String) As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strSource As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(TestHelpers).Assembly.Location), "data", pstrName)
        Dim strCopy As String = IO.Path.Combine(strDir, pstrName)
        IO.File.Copy(strSource, strCopy)
        Return strCopy
    End Function

    ''' <summary>
    ''' An engine with a log imported as File > Import does, every section shown and the header
    ''' stamp (which carries the time) off, whatever another test saved.
    ''' </summary>
    Public Function Imported(Optional ByVal pstrFile As String = "sample_v21_11.clf") As CITSDRGPro.CMainGALROREN
        Dim engine As New CITSDRGPro.CMainGALROREN()
        engine.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        Using closer As New DialogCloser()
            engine.Import_CITS_LogFile(CopyOfData(pstrFile))
        End Using
        engine.HeaderDataStampOptionsSettings.EnableDataStamp = False
        engine.GeneralOptionsSettings.Show_Summary = True
        engine.GeneralOptionsSettings.Show_Tests = True
        engine.GeneralOptionsSettings.Show_Results = True
        engine.GeneralOptionsSettings.Show_Datalog = True
        Return engine
    End Function

    ''' <summary>
    ''' Renders the report as frmMain's preview does (PageNo 0, preview mode) and returns the page
    ''' images; a report that never ends is stopped after 30 pages.
    ''' </summary>
    Public Function Preview(ByVal pr As CITSDRGPro.CPrinter_ReportEngine) As Drawing.Bitmap()
        pr.PageNo = 0
        pr.IsPreviewMode = True
        Dim doc As Drawing.Printing.PrintDocument = pr.GetPrintDocument
        Dim ctl As New Drawing.Printing.PreviewPrintController()
        doc.PrintController = ctl
        Dim intPages As Integer = 0
        Dim guard As Drawing.Printing.PrintPageEventHandler = Sub(s, e)
                                                                  intPages += 1
                                                                  If intPages >= 30 Then e.HasMorePages = False
                                                              End Sub
        AddHandler doc.PrintPage, guard
        Try
            doc.Print()
        Finally
            RemoveHandler doc.PrintPage, guard
            doc.PrintController = New Drawing.Printing.StandardPrintController()
        End Try
        Return ctl.GetPreviewPageInfo().Select(Function(p) New Drawing.Bitmap(p.Image)).ToArray()
    End Function

    Public ReadOnly IsInk As Func(Of Drawing.Color, Boolean) = Function(c) c.GetBrightness() < 0.9

    ''' <summary>Count of pixels (every second one) of a page image, down to row intBottom, that the test picks.</summary>
    Public Function Pixels(ByVal bmp As Drawing.Bitmap, ByVal pick As Func(Of Drawing.Color, Boolean), Optional ByVal intBottom As Integer = Integer.MaxValue) As Integer
        Dim n As Integer = 0
        For y As Integer = 0 To Math.Min(intBottom, bmp.Height - 1) Step 2
            For x As Integer = 0 To bmp.Width - 1 Step 2
                If pick(bmp.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    Public Function FindControl(Of T As Control)(ByVal parent As Control, ByVal pstrName As String) As T
        Return CType(parent.Controls.Find(pstrName, True)(0), T)
    End Function

    ''' <summary>Clicks a menu item or toolbar button of frmMain, as the user does, and lets it run.</summary>
    Public Sub Click(ByVal frm As CITSDRGPro.frmMain, ByVal pstrItem As String)
        CType(MainFormMember(frm, pstrItem), ToolStripItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A private part of frmMain: a field, or a WithEvents control (a property over a field).</summary>
    Public Function MainFormMember(ByVal frm As CITSDRGPro.frmMain, ByVal pstrName As String) As Object
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim prop As Reflection.PropertyInfo = GetType(CITSDRGPro.frmMain).GetProperty(pstrName, flags)
        If prop IsNot Nothing Then Return prop.GetValue(frm)
        Return GetType(CITSDRGPro.frmMain).GetField(pstrName, flags).GetValue(frm)
    End Function
End Module
