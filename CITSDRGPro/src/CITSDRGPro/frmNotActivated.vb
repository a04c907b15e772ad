Namespace CITSDRGPro
Public Class frmNotActivated
	Private _strApplicationName As String


	''' <summary>
	''' Only the name is stored here; NA_SetupForm runs later, on Load, after the designer controls
	''' exist.
	''' </summary>
	Public Sub New(ByVal pstrApplicationName As String)

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_strApplicationName = pstrApplicationName

	End Sub


	Private Sub frmNotActivated_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		NA_SetupForm()

	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub


	Private Sub lblCompanyWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCompanyWebsite.Click
		System.Diagnostics.Process.Start("http://www.vendor.example")
	End Sub


	Private Sub NA_SetupForm()

	End Sub


End Class
End Namespace
