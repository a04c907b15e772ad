' Shows a message supplied by the caller and lets the user open Windows Explorer on the folder of
' the related log file. The constructor stores both strings, and the message reaches the label on
' Load.
Option Explicit On 
Option Strict On

Namespace CITSDRGPro
Public Class frmDataMismatchMessage

    Private _strMessage As String = ""
    Private _strLogFilePath As String = ""

    Public Sub New(ByVal strMessage As String, ByVal strLogFilePath As String)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _strMessage = strMessage
        _strLogFilePath = strLogFilePath
    End Sub

    Private Sub frmDataMismatchMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = _strMessage
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnOpenFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFileLocation.Click
        Dim directory As String = CommonCE.CStringAndBitmapTools.GetFilePath_No_Filename(_strLogFilePath)
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo("explorer")
        ' Appending a backslash and then taking GetDirectoryName yields the folder itself, e.g.
        ' C:\Logs becomes C:\Logs\ and then C:\Logs again. The Chr(34) quotes keep a path with
        ' spaces as one Explorer argument.
        Dim args As String = System.IO.Path.GetDirectoryName(directory & "\")
        startInfo.Arguments = Chr(34) & args & Chr(34)
        System.Diagnostics.Process.Start(startInfo)
    End Sub
End Class
End Namespace
