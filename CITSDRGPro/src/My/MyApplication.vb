Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' Single-instance mode sends any later launch's command line to
            ' MyApplication_StartupNextInstance instead of starting another copy.
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            ' The program ends when frmMain closes, even if other forms are still open.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.CITSDRGPro.frmMain()
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = New Global.CITSDRGPro.frmSplashScreen()
        End Sub

        ''' <summary>
        ''' A second launch hands its file to the running program: ".clf" is imported, any other
        ''' file opened as a report, as at the start.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' A repeat launch with no arguments does nothing.
            If e.CommandLine.Count = 0 Then Return
            ' The cast holds because OnCreateMainForm always sets MainForm to a frmMain.
            Dim frm As Global.CITSDRGPro.frmMain = CType(Me.MainForm, Global.CITSDRGPro.frmMain)
            ' Lowercasing lets ".CLF" match too; only the first argument is used, and any others
            ' are ignored.
            If LCase(Global.CommonCE.CStringAndBitmapTools.GetExtension(e.CommandLine(0))) = ".clf" Then
                frm.ImportLogFile_ExternalEvent(e.CommandLine(0))
            Else
                frm.OpenGALRORENFile_ExternalEvent(e.CommandLine(0))
            End If
        End Sub

    End Class

End Namespace
