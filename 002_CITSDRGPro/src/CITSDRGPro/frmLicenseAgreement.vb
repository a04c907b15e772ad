Namespace CITSDRGPro
''' <summary>
''' Help menu notice that use of the program is governed by the licence agreement supplied with
''' it; it states no terms of its own.
''' </summary>
Public Class frmLicenseAgreement

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		lblTitle.Text = Application.ProductName
		lblMessage.Text = "Use of this software is subject to the licence agreement supplied with the product."
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub

End Class
End Namespace
