<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox_AppInfo = New System.Windows.Forms.GroupBox()
        Me.linkLabel_Polar = New System.Windows.Forms.LinkLabel()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lbProductVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblExecutablePath = New System.Windows.Forms.Label()
        Me.lblDotNetFramework = New System.Windows.Forms.Label()
        Me.lblLicenseEndDate = New System.Windows.Forms.Label()
        Me.lblPSecVersion = New System.Windows.Forms.Label()
        Me.lblRegisteredTo = New System.Windows.Forms.Label()
        Me.GroupBox_AppInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_AppInfo
        '
        Me.GroupBox_AppInfo.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_AppInfo.Controls.Add(Me.linkLabel_Polar)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblProductName)
        Me.GroupBox_AppInfo.Controls.Add(Me.lbProductVersion)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblCopyright)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblExecutablePath)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblDotNetFramework)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblLicenseEndDate)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblPSecVersion)
        Me.GroupBox_AppInfo.Controls.Add(Me.lblRegisteredTo)
        Me.GroupBox_AppInfo.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_AppInfo.Name = "GroupBox_AppInfo"
        Me.GroupBox_AppInfo.Size = New System.Drawing.Size(458, 184)
        Me.GroupBox_AppInfo.TabIndex = 7
        Me.GroupBox_AppInfo.TabStop = False
        '
        'linkLabel_Polar
        '
        Me.linkLabel_Polar.AutoSize = True
        Me.linkLabel_Polar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.linkLabel_Polar.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkLabel_Polar.Location = New System.Drawing.Point(7, 163)
        Me.linkLabel_Polar.Name = "linkLabel_Polar"
        Me.linkLabel_Polar.Size = New System.Drawing.Size(88, 13)
        Me.linkLabel_Polar.TabIndex = 2
        Me.linkLabel_Polar.TabStop = True
        Me.linkLabel_Polar.Text = "Contoso Ltd"
        '
        'lblProductName
        '
        Me.lblProductName.ForeColor = System.Drawing.Color.Black
        Me.lblProductName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductName.Location = New System.Drawing.Point(7, 12)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(443, 18)
        Me.lblProductName.TabIndex = 1
        Me.lblProductName.Text = "Product Name"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbProductVersion
        '
        Me.lbProductVersion.ForeColor = System.Drawing.Color.Black
        Me.lbProductVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbProductVersion.Location = New System.Drawing.Point(7, 33)
        Me.lbProductVersion.Name = "lbProductVersion"
        Me.lbProductVersion.Size = New System.Drawing.Size(443, 18)
        Me.lbProductVersion.TabIndex = 1
        Me.lbProductVersion.Text = "Product Version"
        Me.lbProductVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCopyright
        '
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCopyright.Location = New System.Drawing.Point(112, 158)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(215, 18)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblExecutablePath
        '
        Me.lblExecutablePath.ForeColor = System.Drawing.Color.Black
        Me.lblExecutablePath.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExecutablePath.Location = New System.Drawing.Point(7, 54)
        Me.lblExecutablePath.Name = "lblExecutablePath"
        Me.lblExecutablePath.Size = New System.Drawing.Size(443, 18)
        Me.lblExecutablePath.TabIndex = 1
        Me.lblExecutablePath.Text = "Executable"
        Me.lblExecutablePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDotNetFramework
        '
        Me.lblDotNetFramework.ForeColor = System.Drawing.Color.Black
        Me.lblDotNetFramework.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDotNetFramework.Location = New System.Drawing.Point(7, 75)
        Me.lblDotNetFramework.Name = "lblDotNetFramework"
        Me.lblDotNetFramework.Size = New System.Drawing.Size(443, 18)
        Me.lblDotNetFramework.TabIndex = 1
        Me.lblDotNetFramework.Text = ".NET Framework: "
        Me.lblDotNetFramework.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicenseEndDate
        '
        Me.lblLicenseEndDate.ForeColor = System.Drawing.Color.Black
        Me.lblLicenseEndDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLicenseEndDate.Location = New System.Drawing.Point(7, 138)
        Me.lblLicenseEndDate.Name = "lblLicenseEndDate"
        Me.lblLicenseEndDate.Size = New System.Drawing.Size(443, 18)
        Me.lblLicenseEndDate.TabIndex = 1
        Me.lblLicenseEndDate.Text = "License Expires: "
        Me.lblLicenseEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPSecVersion
        '
        Me.lblPSecVersion.ForeColor = System.Drawing.Color.Black
        Me.lblPSecVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPSecVersion.Location = New System.Drawing.Point(7, 96)
        Me.lblPSecVersion.Name = "lblPSecVersion"
        Me.lblPSecVersion.Size = New System.Drawing.Size(443, 18)
        Me.lblPSecVersion.TabIndex = 1
        Me.lblPSecVersion.Text = "PSec DLL Version"
        Me.lblPSecVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.ForeColor = System.Drawing.Color.Black
        Me.lblRegisteredTo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRegisteredTo.Location = New System.Drawing.Point(7, 117)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Size = New System.Drawing.Size(443, 18)
        Me.lblRegisteredTo.TabIndex = 1
        Me.lblRegisteredTo.Text = "Registered to "
        Me.lblRegisteredTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 245)
        Me.Controls.Add(Me.GroupBox_AppInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAbout"
        Me.Text = "About"
        Me.GroupBox_AppInfo.ResumeLayout(False)
        Me.GroupBox_AppInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_AppInfo As System.Windows.Forms.GroupBox
    Friend WithEvents linkLabel_Polar As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lbProductVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblExecutablePath As System.Windows.Forms.Label
    Friend WithEvents lblDotNetFramework As System.Windows.Forms.Label
    Friend WithEvents lblLicenseEndDate As System.Windows.Forms.Label
    Friend WithEvents lblPSecVersion As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredTo As System.Windows.Forms.Label
End Class
