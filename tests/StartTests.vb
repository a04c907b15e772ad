Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    ''' <summary>
    ''' The licence stand-in refuses: building the main form shows frmNotActivated, and loading it
    ''' closes it.
    ''' </summary>
    <Fact>
    Public Sub Start_LicenceRefused_ShowsNotActivatedAndMainFormCloses()
        Using closer As New DialogCloser()
            Dim frm As New CITSDRGPro.frmMain()
            Assert.Contains(closer.Seen, Function(s) s.StartsWith("frmNotActivated"))
            frm.Show()
            Application.DoEvents()
            Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Import_v21_11_BuildsTables()
        Dim engine As New CITSDRGPro.CMainGALROREN()
        engine.ImportOptionsSettings.Load_DefaultsIntoCurrentSessionVariables()
        Using closer As New DialogCloser()
            engine.Import_CITS_LogFile(CopyOfData("sample_v21_11.clf"))
            Console.WriteLine(String.Join(" | ", closer.Seen))
        End Using
        Console.WriteLine("version " & engine.CITS_Data.CITS_DataLog_Version & " dl rows " & engine.CITS_Data.DataLog_DataTable.Rows.Count & " tl " & engine.CITS_Data.TestList_DataTable.Rows.Count & " res " & engine.CITS_Data.Results_DataTable.Rows.Count)
    End Sub
End Class
