Namespace CITSDRGPro
''' <summary>
''' Licence expiry warning shown at startup: the application name as title and the caller's
''' days-remaining text as the message. frmLicenceInformation and frmLicenseAgreement use the
''' same title, message and OK layout.
''' </summary>
Public Class frmLicenceDaysRemaining

	Public Sub New(ByVal pstrApplicationName As String)

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		lblTitle.Text = pstrApplicationName
	End Sub

	''' <summary>
	''' The full message line, already localised by the caller, e.g. "Licence days remaining: 12".
	''' </summary>
	Public Property LicenceDaysRemaining() As String
		Get
			Return lblMessage.Text
		End Get
		Set(ByVal value As String)
			lblMessage.Text = value
		End Set
	End Property

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub

End Class
End Namespace
