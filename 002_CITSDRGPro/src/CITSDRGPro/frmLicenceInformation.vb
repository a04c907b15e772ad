Namespace CITSDRGPro
''' <summary>
''' Shows the end date of the current licence.
''' </summary>
Public Class frmLicenceInformation

	Private _strLicenceEndDate As String = ""

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		lblTitle.Text = Application.ProductName
		LicenceEndDate = ""
	End Sub

	''' <summary>
	''' The end date as text, shown after a fixed caption.
	''' </summary>
	Public Property LicenceEndDate() As String
		Get
			Return _strLicenceEndDate
		End Get
		Set(ByVal value As String)
			_strLicenceEndDate = value
			lblMessage.Text = "Licence end date: " & value
		End Set
	End Property

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub

End Class
End Namespace
