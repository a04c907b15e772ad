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

Public Module TestFiles
    ''' <summary>A copy of a file of tests/data in a new folder, so a job may change or rename it.</summary>
    Public Function CopyOfData(ByVal pstrName As String) As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strSource As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(TestFiles).Assembly.Location), "data", pstrName)
        Dim strCopy As String = IO.Path.Combine(strDir, pstrName)
        IO.File.Copy(strSource, strCopy)
        Return strCopy
    End Function
End Module
