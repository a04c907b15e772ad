' Edits the summary report options of a CMainGALROREN instance: its title, company contact
' details, five address lines, a logo image path, three fonts and four check-box flags. On Load,
' each value is read from SummaryOptionsSettings into a private field and then pushed into its
' control. The three font buttons each open a FontDialog and write the chosen font into both the
' field and its sample label. OK reads every control back into the fields, writes the fields to
' SummaryOptionsSettings, calls SaveAllSummarySettingsToRegistry and closes the form.
Namespace RaldeTec
''' <summary>
''' Edits the summary options held by SummaryOptionsSettings of the CMainGALROREN passed in. Nothing is
''' written back to that object until OK is clicked, so Cancel leaves it as it was.
''' </summary>
Public Class frmBRIVIMEX_SummaryOptions

    ''' <summary>
    ''' Set only by the constructors. Every read and write of the options goes through this
    ''' reference's SummaryOptionsSettings, so edits land on the caller's object.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN

    ''' <summary>
    ''' Staging copies of the options. LoadData_To_FormControls fills them from the settings object,
    ''' and SaveDialogSettings_To_SummaryOptions refills them from the controls just before writing
    ''' them back.
    ''' </summary>
    Dim _strReportTitle As String = ""
    Dim _blnShowTestTimes As Boolean
    Dim _blnPassFailedBoardsMode As Boolean
    Dim _blnShowUntestedBoards As Boolean
    Dim _blnLockSummaryDataTextPosition As Boolean = False
    Dim _strCompanyName As String = ""
    Dim _strCompanyTel As String = ""
    Dim _strCompanyFax As String = ""
    Dim _strCompanyEmail As String = ""
    Dim _strCompanyWeb As String = ""
    Dim _strAddress1 As String = ""
    Dim _strAddress2 As String = ""
    Dim _strAddress3 As String = ""
    Dim _strAddress4 As String = ""
    Dim _strAddress5 As String = ""
    Dim _strLogoPath As String = ""
    ''' <summary>
    ''' The Change_*Font methods replace these as soon as a font dialog closes. The settings object
    ''' only sees the new fonts when OK is clicked.
    ''' </summary>
    Dim _fntTitleFont As Font
    Dim _fntHeadingFont As Font
    Dim _fntContentFont As Font

#Region " RESOURCE STRING LOADING"

    Private Tooltip As New ToolTip

    ''' <summary>
    ''' Field initializers run at construction, so the assembly named LocalizationResource must load
    ''' by that name before the form exists. Assembly.Load throws if it cannot be found.
    ''' </summary>
    Private _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Private _locStringResource As Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)


#End Region 'RESOURCE STRING LOADING

    ''' <summary>
    ''' Shows the form on whatever tab the designer has selected.
    ''' </summary>
    Public Sub New(ByRef pmainGALROREN As CMainGALROREN)
        MyBase.New()

        InitializeComponent()

        _mainGALRORENRef = pmainGALROREN

    End Sub

    Public Sub New(ByRef pmainGALROREN As CMainGALROREN, ByVal pTabIndex As Integer)
        MyBase.New()

        InitializeComponent()

        _mainGALRORENRef = pmainGALROREN

        ' This runs before Load, so the form opens on the given tab. A value outside the tab range
        ' makes SelectedIndex throw.
        TabControl1.SelectedIndex = pTabIndex

    End Sub
    ''' <summary>
    ''' Loading is deferred to Load, so the controls are filled only after both constructors have
    ''' stored the reference.
    ''' </summary>
    Private Sub frmSummaryOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        LoadData_To_FormControls()

    End Sub

    ''' <summary>
    ''' Works in two passes. First every value is copied from SummaryOptionsSettings into the
    ''' fields, then every field is copied into its control. The fonts go to the sample labels,
    ''' which the save step later reads back.
    ''' </summary>
    Private Sub LoadData_To_FormControls()

        _strReportTitle = _mainGALRORENRef.SummaryOptionsSettings.ReportTitle

        _strCompanyName = _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Name
        _strCompanyTel = _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Telephone
        _strCompanyFax = _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Fax
        _strCompanyEmail = _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_EMail
        _strCompanyWeb = _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_WebSite

        _strAddress1 = _mainGALRORENRef.SummaryOptionsSettings.Address_Line1
        _strAddress2 = _mainGALRORENRef.SummaryOptionsSettings.Address_Line2
        _strAddress3 = _mainGALRORENRef.SummaryOptionsSettings.Address_Line3
        _strAddress4 = _mainGALRORENRef.SummaryOptionsSettings.Address_Line4
        _strAddress5 = _mainGALRORENRef.SummaryOptionsSettings.Address_Line5

        _strLogoPath = _mainGALRORENRef.SummaryOptionsSettings.UserDefinedLogoImagePath

        _fntTitleFont = _mainGALRORENRef.SummaryOptionsSettings.Font_Title
        _fntHeadingFont = _mainGALRORENRef.SummaryOptionsSettings.Font_Heading
        _fntContentFont = _mainGALRORENRef.SummaryOptionsSettings.Font_Content

        _blnShowTestTimes = _mainGALRORENRef.SummaryOptionsSettings.ShowTestTimes

        _blnPassFailedBoardsMode = _mainGALRORENRef.SummaryOptionsSettings.PassFailedBoardsMode
        _blnShowUntestedBoards = _mainGALRORENRef.SummaryOptionsSettings.ShowUntestedBoards

        _blnLockSummaryDataTextPosition = _mainGALRORENRef.SummaryOptionsSettings.LockSummaryDataTextPosition

        txtReportTitle.Text = _strReportTitle

        txtCompanyName.Text = _strCompanyName
        txtCompanyTel.Text = _strCompanyTel
        txtCompanyFax.Text = _strCompanyFax
        txtCompanyEmail.Text = _strCompanyEmail
        txtCompanyWeb.Text = _strCompanyWeb

        txtAddress1.Text = _strAddress1
        txtAddress2.Text = _strAddress2
        txtAddress3.Text = _strAddress3
        txtAddress4.Text = _strAddress4
        txtAddress5.Text = _strAddress5

        txtLogoImageFilePath.Text = _strLogoPath

        ' The sample labels hold the current fonts. SaveDialogSettings_To_SummaryOptions takes its
        ' fonts from these labels, not from the dialogs.
        lblTitleSample.Font = _fntTitleFont
        lblHeadingSample.Font = _fntHeadingFont
        lblContentSample.Font = _fntContentFont

        CheckBox_ShowTest_Times.Checked = _blnShowTestTimes

        chkPassedFailedResultsToReflectResultsDisplaySettings.Checked = _blnPassFailedBoardsMode
        chkShowUntestedBoards.Checked = _blnShowUntestedBoards

        chkLockSummaryDataTextPosition.Checked = _blnLockSummaryDataTextPosition


    End Sub

    ''' <summary>
    ''' Mirrors LoadData_To_FormControls in reverse. The controls go into the fields, then the
    ''' fields go into SummaryOptionsSettings, one property per field.
    ''' </summary>
    Private Sub SaveDialogSettings_To_SummaryOptions()

        _strReportTitle = txtReportTitle.Text
        _strCompanyName = txtCompanyName.Text
        _strCompanyTel = txtCompanyTel.Text
        _strCompanyFax = txtCompanyFax.Text
        _strCompanyEmail = txtCompanyEmail.Text
        _strCompanyWeb = txtCompanyWeb.Text
        _strAddress1 = txtAddress1.Text
        _strAddress2 = txtAddress2.Text
        _strAddress3 = txtAddress3.Text
        _strAddress4 = txtAddress4.Text
        _strAddress5 = txtAddress5.Text
        _strLogoPath = txtLogoImageFilePath.Text
        ' The Change_*Font methods assign the same Font object to the label and to the field.
        ' Reading the label here therefore gives the latest choice.
        _fntTitleFont = lblTitleSample.Font
        _fntHeadingFont = lblHeadingSample.Font
        _fntContentFont = lblContentSample.Font
        _blnShowTestTimes = CheckBox_ShowTest_Times.Checked

        _blnPassFailedBoardsMode = chkPassedFailedResultsToReflectResultsDisplaySettings.Checked

        _blnShowUntestedBoards = chkShowUntestedBoards.Checked

        _blnLockSummaryDataTextPosition = chkLockSummaryDataTextPosition.Checked

        _mainGALRORENRef.SummaryOptionsSettings.ReportTitle = _strReportTitle
        _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Name = _strCompanyName
        _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Telephone = _strCompanyTel
        _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Fax = _strCompanyFax
        _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_EMail = _strCompanyEmail
        _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_WebSite = _strCompanyWeb
        _mainGALRORENRef.SummaryOptionsSettings.Address_Line1 = _strAddress1
        _mainGALRORENRef.SummaryOptionsSettings.Address_Line2 = _strAddress2
        _mainGALRORENRef.SummaryOptionsSettings.Address_Line3 = _strAddress3
        _mainGALRORENRef.SummaryOptionsSettings.Address_Line4 = _strAddress4
        _mainGALRORENRef.SummaryOptionsSettings.Address_Line5 = _strAddress5
        _mainGALRORENRef.SummaryOptionsSettings.UserDefinedLogoImagePath = _strLogoPath
        _mainGALRORENRef.SummaryOptionsSettings.Font_Title = _fntTitleFont
        _mainGALRORENRef.SummaryOptionsSettings.Font_Heading = _fntHeadingFont
        _mainGALRORENRef.SummaryOptionsSettings.Font_Content = _fntContentFont
        _mainGALRORENRef.SummaryOptionsSettings.ShowTestTimes = _blnShowTestTimes

        _mainGALRORENRef.SummaryOptionsSettings.PassFailedBoardsMode = _blnPassFailedBoardsMode
        _mainGALRORENRef.SummaryOptionsSettings.ShowUntestedBoards = _blnShowUntestedBoards

        _mainGALRORENRef.SummaryOptionsSettings.LockSummaryDataTextPosition = _blnLockSummaryDataTextPosition

    End Sub

    Private Sub Button_TitleFontChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_TitleFontChange.Click

        Change_TitleFont()

    End Sub
    Private Sub Button_HeadingFontChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_HeadingFontChange.Click

        Change_HeadingFont()

    End Sub

    Private Sub Button_ContentFontChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ContentFontChange.Click

        Change_ContentFont()

    End Sub

    ''' <summary>
    ''' The starting font is the current title font. The new font is rebuilt from the dialog's name,
    ''' point size and style, then shown on the sample label.
    ''' </summary>
    Private Sub Change_TitleFont()
        Dim Dialog As New FontDialog
        Dialog.Font = _fntTitleFont
        ' Limits the sizes offered to 12–28 points for the title. Headings and content use 10–20.
        Dialog.MinSize = 12
        Dialog.MaxSize = 28
        Dialog.ShowDialog()

        ' SizeInPoints is used so the rebuilt Font, whose constructor takes a size in points,
        ' keeps the same point size whatever unit the dialog's font uses.
        Dim NewFontName As String = Dialog.Font.Name
        Dim NewFontSize As Single = Dialog.Font.SizeInPoints
        Dim NewFontStyle As FontStyle = Dialog.Font.Style

        _fntTitleFont = New Font(NewFontName, NewFontSize, NewFontStyle)
        lblTitleSample.Font = _fntTitleFont
    End Sub

    Private Sub Change_HeadingFont()

        ' Works like Change_TitleFont, with the heading field, the heading sample label and the
        ' 10–20 point range.
        Dim Dialog As New FontDialog
        Dialog.Font = _fntHeadingFont
        Dialog.MinSize = 10
        Dialog.MaxSize = 20


        Dialog.ShowDialog()

        Dim NewFontName As String = Dialog.Font.Name
        Dim NewFontSize As Single = Dialog.Font.SizeInPoints
        Dim NewFontStyle As FontStyle = Dialog.Font.Style

        _fntHeadingFont = New Font(NewFontName, NewFontSize, NewFontStyle)
        lblHeadingSample.Font = _fntHeadingFont

    End Sub

    Private Sub Change_ContentFont()

        ' Works like Change_HeadingFont, but for the content font and its sample label.
        Dim Dialog As New FontDialog
        Dialog.Font = _fntContentFont
        Dialog.MinSize = 10
        Dialog.MaxSize = 20

        Dialog.ShowDialog()

        Dim NewFontName As String = Dialog.Font.Name
        Dim NewFontSize As Single = Dialog.Font.SizeInPoints
        Dim NewFontStyle As FontStyle = Dialog.Font.Style

        _fntContentFont = New Font(NewFontName, NewFontSize, NewFontStyle)
        lblContentSample.Font = _fntContentFont

    End Sub

    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click

        ' The copy into SummaryOptionsSettings comes first, so the save call that follows runs on
        ' the edited values.
        SaveDialogSettings_To_SummaryOptions()

        _mainGALRORENRef.SummaryOptionsSettings.SaveAllSummarySettingsToRegistry()

        Me.Close()

    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Cancel.Click

        ' Closes without calling the save step, so none of the fields or control values reach
        ' SummaryOptionsSettings.
        Me.Close()

    End Sub

    Private Sub Button_BrowseLogoImageFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_BrowseLogoImageFile.Click

        ' No filter is set, so any file can be picked. Only the text box changes here; the path
        ' reaches the settings object when OK is clicked.
        Dim ofd As New OpenFileDialog

        If ofd.ShowDialog() = DialogResult.OK Then
            txtLogoImageFilePath.Text = ofd.FileName
        End If

    End Sub

    Private Sub btninfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btninfo.Click
        Dim msg As String
        ' Fetches the message from the ResStrings resource by key. It is reformatted below before
        ' display.
        msg = _locStringResource.GetString("PASSED_FAILED_BOARDS_MESSAGE")

        Dim addmsg As String = ""

        ' Adds a blank line after every colon and full stop. For example, "Mode: A on. B off."
        ' becomes "Mode:", a blank line, " A on.", a blank line, " B off." and a blank line. Every
        ' full stop in the text is split, wherever it appears.
        msg = msg.Replace(":", ":" & vbNewLine & vbNewLine)
        msg = msg.Replace(".", "." & vbNewLine & vbNewLine)

        MsgBox(msg, MsgBoxStyle.OkOnly)

    End Sub

End Class
End Namespace
