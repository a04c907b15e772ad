Option Explicit On 
Imports System.Reflection
Imports System.Resources


Public Class frmAbout

    Private Shared _myResources As Assembly = _
        Assembly.Load("MelbeBex")
    Private Shared _locStringResource As ResourceManager = _
        New ResourceManager("MelbeBex.ResStrings", _myResources)

    Private ReadOnly _strApplicationTitle As String
    Private ReadOnly _strExecutablePath As String
    Private ReadOnly _strApplicationVersion As String
    Private ReadOnly _strPSecDLLVersion As String
    Private ReadOnly _strRegisteredTo As String
    Private ReadOnly _strLicenseEndDate As String
    Private ReadOnly _strDOTNET_Version As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _strApplicationTitle = My.Application.Info.ProductName
        Me.Text = String.Format("About {0}", _strApplicationTitle)

        Dim strBuildMinorValue As String
        If My.Application.Info.Version.Minor < 10 Then
            strBuildMinorValue = "0" & My.Application.Info.Version.Minor
        Else
            strBuildMinorValue = (My.Application.Info.Version.Minor).ToString()
        End If

        _strApplicationVersion = My.Application.Info.Version.Major & "." & strBuildMinorValue & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

        _strExecutablePath = CStringAndBitmapTools.GetFileName_And_Ext_Only(Application.ExecutablePath)

        ' These three values are fixed to "NA" and are not looked up.
        _strPSecDLLVersion = "NA"
        _strRegisteredTo = "NA"
        _strLicenseEndDate = "NA"
        _strDOTNET_Version = Environment.Version.ToString()

        ' Appending rather than assigning keeps the designer caption, for example "Product Name: "
        ' followed by the title.
        lblProductName.Text &= ": " & _strApplicationTitle
        lbProductVersion.Text &= ": " & _strApplicationVersion
        lblExecutablePath.Text &= ": " & _strExecutablePath
        lblPSecVersion.Text &= ": " & _strPSecDLLVersion
        lblRegisteredTo.Text &= ": " & _strRegisteredTo
        lblLicenseEndDate.Text &= ": " & _strLicenseEndDate

        lblCopyright.Text = My.Application.Info.Copyright & " "

        lblDotNetFramework.Text &= ": " & _strDOTNET_Version
   
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
