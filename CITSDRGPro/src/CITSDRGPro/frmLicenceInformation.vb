Namespace CITSDRGPro
''' <summary>
''' Shows the end date of the current licence, in the layout of frmLicenceDaysRemaining.
''' </summary>
Public Class frmLicenceInformation
	Inherits frmLicenceDaysRemaining

	Private _strLicenceEndDate As String = ""

	Public Sub New()
		MyBase.New(Application.ProductName)
		Me.Text = "Licence Information"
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

End Class
End Namespace
