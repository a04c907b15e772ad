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
End Class
