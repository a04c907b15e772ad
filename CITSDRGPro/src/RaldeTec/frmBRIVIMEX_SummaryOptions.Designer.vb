Namespace RaldeTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBRIVIMEX_SummaryOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBRIVIMEX_SummaryOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_General = New System.Windows.Forms.TabPage
        Me.chkLockSummaryDataTextPosition = New System.Windows.Forms.CheckBox
        Me.btninfo = New System.Windows.Forms.Button
        Me.chkShowUntestedBoards = New System.Windows.Forms.CheckBox
        Me.chkPassedFailedResultsToReflectResultsDisplaySettings = New System.Windows.Forms.CheckBox
        Me.CheckBox_ShowTest_Times = New System.Windows.Forms.CheckBox
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.TabPage_Company = New System.Windows.Forms.TabPage
        Me.txtCompanyWeb = New System.Windows.Forms.TextBox
        Me.lblCompanyWeb = New System.Windows.Forms.Label
        Me.txtCompanyEmail = New System.Windows.Forms.TextBox
        Me.lblCompanyEmail = New System.Windows.Forms.Label
        Me.txtCompanyFax = New System.Windows.Forms.TextBox
        Me.lblCompanyFax = New System.Windows.Forms.Label
        Me.txtCompanyTel = New System.Windows.Forms.TextBox
        Me.lblCompanyTelephone = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.TabPage_Address = New System.Windows.Forms.TabPage
        Me.txtAddress5 = New System.Windows.Forms.TextBox
        Me.lblAddress5 = New System.Windows.Forms.Label
        Me.txtAddress4 = New System.Windows.Forms.TextBox
        Me.lblAddress4 = New System.Windows.Forms.Label
        Me.txtAddress3 = New System.Windows.Forms.TextBox
        Me.lblAddress3 = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.TabPage_Logo = New System.Windows.Forms.TabPage
        Me.Button_BrowseLogoImageFile = New System.Windows.Forms.Button
        Me.lblLogoFile = New System.Windows.Forms.Label
        Me.txtLogoImageFilePath = New System.Windows.Forms.TextBox
        Me.TabPage_Fonts = New System.Windows.Forms.TabPage
        Me.Button_ContentFontChange = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button_HeadingFontChange = New System.Windows.Forms.Button
        Me.lblHeadingFont = New System.Windows.Forms.Label
        Me.lblContentSample = New System.Windows.Forms.Label
        Me.Button_TitleFontChange = New System.Windows.Forms.Button
        Me.lblHeadingSample = New System.Windows.Forms.Label
        Me.lblTitleFont = New System.Windows.Forms.Label
        Me.lblTitleSample = New System.Windows.Forms.Label
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage_General.SuspendLayout()
        Me.TabPage_Company.SuspendLayout()
        Me.TabPage_Address.SuspendLayout()
        Me.TabPage_Logo.SuspendLayout()
        Me.TabPage_Fonts.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_General)
        Me.TabControl1.Controls.Add(Me.TabPage_Company)
        Me.TabControl1.Controls.Add(Me.TabPage_Address)
        Me.TabControl1.Controls.Add(Me.TabPage_Logo)
        Me.TabControl1.Controls.Add(Me.TabPage_Fonts)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage_General
        '
        Me.TabPage_General.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_General.Controls.Add(Me.chkLockSummaryDataTextPosition)
        Me.TabPage_General.Controls.Add(Me.btninfo)
        Me.TabPage_General.Controls.Add(Me.chkShowUntestedBoards)
        Me.TabPage_General.Controls.Add(Me.chkPassedFailedResultsToReflectResultsDisplaySettings)
        Me.TabPage_General.Controls.Add(Me.CheckBox_ShowTest_Times)
        Me.TabPage_General.Controls.Add(Me.txtReportTitle)
        Me.TabPage_General.Controls.Add(Me.lblReportTitle)
        resources.ApplyResources(Me.TabPage_General, "TabPage_General")
        Me.TabPage_General.Name = "TabPage_General"
        '
        'chkLockSummaryDataTextPosition
        '
        resources.ApplyResources(Me.chkLockSummaryDataTextPosition, "chkLockSummaryDataTextPosition")
        Me.chkLockSummaryDataTextPosition.Name = "chkLockSummaryDataTextPosition"
        Me.chkLockSummaryDataTextPosition.UseVisualStyleBackColor = True
        '
        'btninfo
        '
        Me.btninfo.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btninfo, "btninfo")
        Me.btninfo.Name = "btninfo"
        Me.btninfo.UseVisualStyleBackColor = False
        '
        'chkShowUntestedBoards
        '
        resources.ApplyResources(Me.chkShowUntestedBoards, "chkShowUntestedBoards")
        Me.chkShowUntestedBoards.Name = "chkShowUntestedBoards"
        Me.chkShowUntestedBoards.UseVisualStyleBackColor = True
        '
        'chkPassedFailedResultsToReflectResultsDisplaySettings
        '
        resources.ApplyResources(Me.chkPassedFailedResultsToReflectResultsDisplaySettings, "chkPassedFailedResultsToReflectResultsDisplaySettings")
        Me.chkPassedFailedResultsToReflectResultsDisplaySettings.Name = "chkPassedFailedResultsToReflectResultsDisplaySettings"
        Me.chkPassedFailedResultsToReflectResultsDisplaySettings.UseVisualStyleBackColor = True
        '
        'CheckBox_ShowTest_Times
        '
        resources.ApplyResources(Me.CheckBox_ShowTest_Times, "CheckBox_ShowTest_Times")
        Me.CheckBox_ShowTest_Times.Name = "CheckBox_ShowTest_Times"
        Me.CheckBox_ShowTest_Times.UseVisualStyleBackColor = True
        '
        'txtReportTitle
        '
        resources.ApplyResources(Me.txtReportTitle, "txtReportTitle")
        Me.txtReportTitle.Name = "txtReportTitle"
        '
        'lblReportTitle
        '
        resources.ApplyResources(Me.lblReportTitle, "lblReportTitle")
        Me.lblReportTitle.Name = "lblReportTitle"
        '
        'TabPage_Company
        '
        Me.TabPage_Company.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Company.Controls.Add(Me.txtCompanyWeb)
        Me.TabPage_Company.Controls.Add(Me.lblCompanyWeb)
        Me.TabPage_Company.Controls.Add(Me.txtCompanyEmail)
        Me.TabPage_Company.Controls.Add(Me.lblCompanyEmail)
        Me.TabPage_Company.Controls.Add(Me.txtCompanyFax)
        Me.TabPage_Company.Controls.Add(Me.lblCompanyFax)
        Me.TabPage_Company.Controls.Add(Me.txtCompanyTel)
        Me.TabPage_Company.Controls.Add(Me.lblCompanyTelephone)
        Me.TabPage_Company.Controls.Add(Me.txtCompanyName)
        Me.TabPage_Company.Controls.Add(Me.lblCompanyName)
        resources.ApplyResources(Me.TabPage_Company, "TabPage_Company")
        Me.TabPage_Company.Name = "TabPage_Company"
        '
        'txtCompanyWeb
        '
        resources.ApplyResources(Me.txtCompanyWeb, "txtCompanyWeb")
        Me.txtCompanyWeb.Name = "txtCompanyWeb"
        '
        'lblCompanyWeb
        '
        resources.ApplyResources(Me.lblCompanyWeb, "lblCompanyWeb")
        Me.lblCompanyWeb.Name = "lblCompanyWeb"
        '
        'txtCompanyEmail
        '
        resources.ApplyResources(Me.txtCompanyEmail, "txtCompanyEmail")
        Me.txtCompanyEmail.Name = "txtCompanyEmail"
        '
        'lblCompanyEmail
        '
        resources.ApplyResources(Me.lblCompanyEmail, "lblCompanyEmail")
        Me.lblCompanyEmail.Name = "lblCompanyEmail"
        '
        'txtCompanyFax
        '
        resources.ApplyResources(Me.txtCompanyFax, "txtCompanyFax")
        Me.txtCompanyFax.Name = "txtCompanyFax"
        '
        'lblCompanyFax
        '
        resources.ApplyResources(Me.lblCompanyFax, "lblCompanyFax")
        Me.lblCompanyFax.Name = "lblCompanyFax"
        '
        'txtCompanyTel
        '
        resources.ApplyResources(Me.txtCompanyTel, "txtCompanyTel")
        Me.txtCompanyTel.Name = "txtCompanyTel"
        '
        'lblCompanyTelephone
        '
        resources.ApplyResources(Me.lblCompanyTelephone, "lblCompanyTelephone")
        Me.lblCompanyTelephone.Name = "lblCompanyTelephone"
        '
        'txtCompanyName
        '
        resources.ApplyResources(Me.txtCompanyName, "txtCompanyName")
        Me.txtCompanyName.Name = "txtCompanyName"
        '
        'lblCompanyName
        '
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.Name = "lblCompanyName"
        '
        'TabPage_Address
        '
        Me.TabPage_Address.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Address.Controls.Add(Me.txtAddress5)
        Me.TabPage_Address.Controls.Add(Me.lblAddress5)
        Me.TabPage_Address.Controls.Add(Me.txtAddress4)
        Me.TabPage_Address.Controls.Add(Me.lblAddress4)
        Me.TabPage_Address.Controls.Add(Me.txtAddress3)
        Me.TabPage_Address.Controls.Add(Me.lblAddress3)
        Me.TabPage_Address.Controls.Add(Me.txtAddress2)
        Me.TabPage_Address.Controls.Add(Me.lblAddress2)
        Me.TabPage_Address.Controls.Add(Me.txtAddress1)
        Me.TabPage_Address.Controls.Add(Me.lblAddress1)
        resources.ApplyResources(Me.TabPage_Address, "TabPage_Address")
        Me.TabPage_Address.Name = "TabPage_Address"
        '
        'txtAddress5
        '
        resources.ApplyResources(Me.txtAddress5, "txtAddress5")
        Me.txtAddress5.Name = "txtAddress5"
        '
        'lblAddress5
        '
        resources.ApplyResources(Me.lblAddress5, "lblAddress5")
        Me.lblAddress5.Name = "lblAddress5"
        '
        'txtAddress4
        '
        resources.ApplyResources(Me.txtAddress4, "txtAddress4")
        Me.txtAddress4.Name = "txtAddress4"
        '
        'lblAddress4
        '
        resources.ApplyResources(Me.lblAddress4, "lblAddress4")
        Me.lblAddress4.Name = "lblAddress4"
        '
        'txtAddress3
        '
        resources.ApplyResources(Me.txtAddress3, "txtAddress3")
        Me.txtAddress3.Name = "txtAddress3"
        '
        'lblAddress3
        '
        resources.ApplyResources(Me.lblAddress3, "lblAddress3")
        Me.lblAddress3.Name = "lblAddress3"
        '
        'txtAddress2
        '
        resources.ApplyResources(Me.txtAddress2, "txtAddress2")
        Me.txtAddress2.Name = "txtAddress2"
        '
        'lblAddress2
        '
        resources.ApplyResources(Me.lblAddress2, "lblAddress2")
        Me.lblAddress2.Name = "lblAddress2"
        '
        'txtAddress1
        '
        resources.ApplyResources(Me.txtAddress1, "txtAddress1")
        Me.txtAddress1.Name = "txtAddress1"
        '
        'lblAddress1
        '
        resources.ApplyResources(Me.lblAddress1, "lblAddress1")
        Me.lblAddress1.Name = "lblAddress1"
        '
        'TabPage_Logo
        '
        Me.TabPage_Logo.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Logo.Controls.Add(Me.Button_BrowseLogoImageFile)
        Me.TabPage_Logo.Controls.Add(Me.lblLogoFile)
        Me.TabPage_Logo.Controls.Add(Me.txtLogoImageFilePath)
        resources.ApplyResources(Me.TabPage_Logo, "TabPage_Logo")
        Me.TabPage_Logo.Name = "TabPage_Logo"
        '
        'Button_BrowseLogoImageFile
        '
        resources.ApplyResources(Me.Button_BrowseLogoImageFile, "Button_BrowseLogoImageFile")
        Me.Button_BrowseLogoImageFile.Name = "Button_BrowseLogoImageFile"
        Me.Button_BrowseLogoImageFile.UseVisualStyleBackColor = True
        '
        'lblLogoFile
        '
        resources.ApplyResources(Me.lblLogoFile, "lblLogoFile")
        Me.lblLogoFile.Name = "lblLogoFile"
        '
        'txtLogoImageFilePath
        '
        resources.ApplyResources(Me.txtLogoImageFilePath, "txtLogoImageFilePath")
        Me.txtLogoImageFilePath.Name = "txtLogoImageFilePath"
        '
        'TabPage_Fonts
        '
        Me.TabPage_Fonts.Controls.Add(Me.Button_ContentFontChange)
        Me.TabPage_Fonts.Controls.Add(Me.Label4)
        Me.TabPage_Fonts.Controls.Add(Me.Button_HeadingFontChange)
        Me.TabPage_Fonts.Controls.Add(Me.lblHeadingFont)
        Me.TabPage_Fonts.Controls.Add(Me.lblContentSample)
        Me.TabPage_Fonts.Controls.Add(Me.Button_TitleFontChange)
        Me.TabPage_Fonts.Controls.Add(Me.lblHeadingSample)
        Me.TabPage_Fonts.Controls.Add(Me.lblTitleFont)
        Me.TabPage_Fonts.Controls.Add(Me.lblTitleSample)
        resources.ApplyResources(Me.TabPage_Fonts, "TabPage_Fonts")
        Me.TabPage_Fonts.Name = "TabPage_Fonts"
        Me.TabPage_Fonts.UseVisualStyleBackColor = True
        '
        'Button_ContentFontChange
        '
        resources.ApplyResources(Me.Button_ContentFontChange, "Button_ContentFontChange")
        Me.Button_ContentFontChange.Name = "Button_ContentFontChange"
        Me.Button_ContentFontChange.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Button_HeadingFontChange
        '
        resources.ApplyResources(Me.Button_HeadingFontChange, "Button_HeadingFontChange")
        Me.Button_HeadingFontChange.Name = "Button_HeadingFontChange"
        Me.Button_HeadingFontChange.UseVisualStyleBackColor = True
        '
        'lblHeadingFont
        '
        resources.ApplyResources(Me.lblHeadingFont, "lblHeadingFont")
        Me.lblHeadingFont.Name = "lblHeadingFont"
        '
        'lblContentSample
        '
        Me.lblContentSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblContentSample.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblContentSample, "lblContentSample")
        Me.lblContentSample.Name = "lblContentSample"
        '
        'Button_TitleFontChange
        '
        resources.ApplyResources(Me.Button_TitleFontChange, "Button_TitleFontChange")
        Me.Button_TitleFontChange.Name = "Button_TitleFontChange"
        Me.Button_TitleFontChange.UseVisualStyleBackColor = True
        '
        'lblHeadingSample
        '
        Me.lblHeadingSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeadingSample.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblHeadingSample, "lblHeadingSample")
        Me.lblHeadingSample.Name = "lblHeadingSample"
        '
        'lblTitleFont
        '
        resources.ApplyResources(Me.lblTitleFont, "lblTitleFont")
        Me.lblTitleFont.Name = "lblTitleFont"
        '
        'lblTitleSample
        '
        Me.lblTitleSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitleSample.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblTitleSample, "lblTitleSample")
        Me.lblTitleSample.Name = "lblTitleSample"
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'frmBRIVIMEX_SummaryOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBRIVIMEX_SummaryOptions"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_General.ResumeLayout(False)
        Me.TabPage_General.PerformLayout()
        Me.TabPage_Company.ResumeLayout(False)
        Me.TabPage_Company.PerformLayout()
        Me.TabPage_Address.ResumeLayout(False)
        Me.TabPage_Address.PerformLayout()
        Me.TabPage_Logo.ResumeLayout(False)
        Me.TabPage_Logo.PerformLayout()
        Me.TabPage_Fonts.ResumeLayout(False)
        Me.TabPage_Fonts.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_General As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Company As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox_ShowTest_Times As System.Windows.Forms.CheckBox
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents TabPage_Address As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Logo As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Fonts As System.Windows.Forms.TabPage
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents txtCompanyEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyEmail As System.Windows.Forms.Label
    Friend WithEvents txtCompanyFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyFax As System.Windows.Forms.Label
    Friend WithEvents txtCompanyTel As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyTelephone As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCompanyWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyWeb As System.Windows.Forms.Label
    Friend WithEvents txtAddress5 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress5 As System.Windows.Forms.Label
    Friend WithEvents txtAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress4 As System.Windows.Forms.Label
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents Button_BrowseLogoImageFile As System.Windows.Forms.Button
    Friend WithEvents lblLogoFile As System.Windows.Forms.Label
    Friend WithEvents txtLogoImageFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleSample As System.Windows.Forms.Label
    Friend WithEvents lblTitleFont As System.Windows.Forms.Label
    Friend WithEvents Button_TitleFontChange As System.Windows.Forms.Button
    Friend WithEvents Button_ContentFontChange As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_HeadingFontChange As System.Windows.Forms.Button
    Friend WithEvents lblHeadingFont As System.Windows.Forms.Label
    Friend WithEvents lblContentSample As System.Windows.Forms.Label
    Friend WithEvents lblHeadingSample As System.Windows.Forms.Label
    Friend WithEvents chkShowUntestedBoards As System.Windows.Forms.CheckBox
    Friend WithEvents chkPassedFailedResultsToReflectResultsDisplaySettings As System.Windows.Forms.CheckBox
    Friend WithEvents btninfo As System.Windows.Forms.Button
    Friend WithEvents chkLockSummaryDataTextPosition As System.Windows.Forms.CheckBox
End Class
End Namespace
