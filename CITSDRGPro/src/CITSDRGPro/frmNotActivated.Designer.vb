Namespace CITSDRGPro
Partial Class frmNotActivated
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents lblCompanyWebsite As System.Windows.Forms.Label
	Friend WithEvents lblNotActivated As System.Windows.Forms.Label
	Friend WithEvents lblReasons4 As System.Windows.Forms.Label
	Friend WithEvents lblReasons3 As System.Windows.Forms.Label
	Friend WithEvents lblReasons2 As System.Windows.Forms.Label
	Friend WithEvents lblReasons1 As System.Windows.Forms.Label
	Friend WithEvents lblReasons0 As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button


	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotActivated))
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.lblCompanyWebsite = New System.Windows.Forms.Label()
		Me.lblNotActivated = New System.Windows.Forms.Label()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.lblReasons4 = New System.Windows.Forms.Label()
		Me.lblReasons3 = New System.Windows.Forms.Label()
		Me.lblReasons2 = New System.Windows.Forms.Label()
		Me.lblReasons1 = New System.Windows.Forms.Label()
		Me.lblReasons0 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblTitle
		'
		resources.ApplyResources(Me.lblTitle, "lblTitle")
		Me.lblTitle.ForeColor = System.Drawing.Color.Navy
		Me.lblTitle.Name = "lblTitle"
		'
		'lblCompanyWebsite
		'
		Me.lblCompanyWebsite.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.lblCompanyWebsite, "lblPolarWebsite")
		Me.lblCompanyWebsite.ForeColor = System.Drawing.Color.Navy
		Me.lblCompanyWebsite.Name = "lblCompanyWebsite"
		'
		'lblNotActivated
		'
		resources.ApplyResources(Me.lblNotActivated, "lblNotActivated")
		Me.lblNotActivated.Name = "lblNotActivated"
		'
		'btnOK
		'
		resources.ApplyResources(Me.btnOK, "btnOK")
		Me.btnOK.Name = "btnOK"
		'
		'lblReasons4
		'
		resources.ApplyResources(Me.lblReasons4, "lblReasons4")
		Me.lblReasons4.Name = "lblReasons4"
		'
		'lblReasons3
		'
		resources.ApplyResources(Me.lblReasons3, "lblReasons3")
		Me.lblReasons3.Name = "lblReasons3"
		'
		'lblReasons2
		'
		resources.ApplyResources(Me.lblReasons2, "lblReasons2")
		Me.lblReasons2.Name = "lblReasons2"
		'
		'lblReasons1
		'
		resources.ApplyResources(Me.lblReasons1, "lblReasons1")
		Me.lblReasons1.Name = "lblReasons1"
		'
		'lblReasons0
		'
		resources.ApplyResources(Me.lblReasons0, "lblReasons0")
		Me.lblReasons0.Name = "lblReasons0"
		'
		'frmNotActivated
		'
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.lblReasons4)
		Me.Controls.Add(Me.lblReasons3)
		Me.Controls.Add(Me.lblReasons2)
		Me.Controls.Add(Me.lblReasons1)
		Me.Controls.Add(Me.lblReasons0)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.lblNotActivated)
		Me.Controls.Add(Me.lblCompanyWebsite)
		Me.Controls.Add(Me.lblTitle)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmNotActivated"
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
