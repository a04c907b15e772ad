Namespace CITSDRGPro
''' <summary>
''' Help menu notice that use of the program is governed by the licence agreement supplied with
''' it; it states no terms of its own. Laid out as frmLicenceDaysRemaining.
''' </summary>
Public Class frmLicenseAgreement
	Inherits frmLicenceDaysRemaining

	Public Sub New()
		MyBase.New(Application.ProductName)
		Me.Text = "Licence Agreement"
		lblMessage.Text = "Use of this software is subject to the licence agreement supplied with the product."
	End Sub

End Class
End Namespace
