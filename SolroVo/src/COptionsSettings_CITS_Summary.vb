' Holds the settings for a summary report (title, company contact details, a five-line address, a
' logo path, four fonts and four display flags) and keeps most of them in the Windows registry
' under one key path. The constructor calls ReadAllSummarySettingsFromRegistry, so every instance
' loads its stored values as soon as it is created. Each read helper uses the same pattern: read a
' value; if it comes back as an absent marker, write the field's current value; then read again
' and store that result in the field. Because construction runs this before any property is set,
' the field initializers below are the defaults seeded into a fresh registry. Property setters
' only change memory until SaveAllSummarySettingsToRegistry writes everything back.
Imports System.Drawing
Imports Microsoft.Win32   'Required for Registry settings for font saving
Imports System.Reflection
Imports System.Resources

''' <summary>
''' Settings object for the summary report: private fields carry defaults, properties expose them,
''' and paired Save_/Read_ helpers move them to and from registry values under the same key path.
''' </summary>
Public Class COptionsSettings_CITS_Summary


    ''' <summary>
    ''' These initial values are not only display defaults: on first run, each Read_ helper finds
    ''' its registry value missing and writes the field's current value, which at that point is
    ''' still the initializer value.
    ''' </summary>
    Private _strReportTitle As String = "CITS Datalog Report"
    Private _strCompanyInfo_Name As String = "Sample Test Systems Ltd"
    Private _strCompanyInfo_Telephone As String = "01234567890"
    Private _strCompanyInfo_Fax As String = "01234567890"
    Private _strCompanyInfo_EMail As String = "info@sampletest.example"
    Private _strCompanyInfo_WebSite As String = "www.sampletest.example"
    Private _strAddress_Line1 As String = "1 Example Road"
    Private _strAddress_Line2 As String = "Sampletown"
    Private _strAddress_Line3 As String = "Example County"
    Private _strAddress_Line4 As String = "AB1 2CD"
    Private _strAddress_Line5 As String = "UK"

    ''' <summary>
    ''' The four flags below are persisted as DWord values and restored with CBool, so any nonzero
    ''' stored integer reads back as True and zero as False.
    ''' </summary>
    Private _blnShowTestTimes As Boolean = False

    Private _blnPassFailedBoardMode As Boolean = True
    Private _blnShowUntestedBoards As Boolean = True

    Private _blnLockSummaryDataTextPosition As Boolean = False

    ''' <summary>
    ''' An empty path is the default, so on every load Read_RegistrySetting_Logo sees an empty
    ''' value, writes the field back and reads it again.
    ''' </summary>
    Private _strUserDefinedLogoImagePath As String = ""

    'Fonts
    Private fntTitleFont As New Font("Arial", 18, FontStyle.Bold)
    ''' <summary>
    ''' Together with the title font above, these fonts are the defaults the font read helpers write
    ''' when a stored name, size or style is missing; each read then replaces the field with a new
    ''' Font built from the stored parts.
    ''' </summary>
    Private fntHeadingFont As New Font("Arial", 12, FontStyle.Bold)
    Private fntContentFont As New Font("Arial", 10, FontStyle.Regular)
    ''' <summary>
    ''' The bold content font has no Save_ or Read_ helper in this class, so it keeps this value or
    ''' whatever is assigned through Font_Content_Bold, and it is never restored from the registry.
    ''' </summary>
    Private fntContentFontBold As New Font("Arial", 10, FontStyle.Bold)

    'Registry Operations Class (A class created to do all my registry tinkering).
    Private _regOps As New CRegOps()

    'Multilanguage Variables
    Private _myResources As [Assembly] = [Assembly].Load("LocalizationResource")
    ''' <summary>
    ''' Both resource fields are initialized along with the other fields before the constructor body
    ''' runs, so if the named assembly cannot be loaded, construction fails before any registry read
    ''' happens.
    ''' </summary>
    Private _locStringResource As ResourceManager = New ResourceManager("LocalizationResource.ResStrings", _myResources)

    'Public Variables
    Public Property ReportTitle() As String
        Get
            Return _strReportTitle
        End Get
        Set(ByVal Value As String)
            _strReportTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting any of these properties changes only the field; the registry keeps the old value
    ''' until SaveAllSummarySettingsToRegistry runs.
    ''' </summary>
    Public Property ShowTestTimes() As Boolean
        Get
            Return _blnShowTestTimes
        End Get
        Set(ByVal Value As Boolean)
            _blnShowTestTimes = Value
        End Set
    End Property

    Public Property PassFailedBoardsMode() As Boolean
        Get
            Return _blnPassFailedBoardMode
        End Get
        Set(ByVal Value As Boolean)
            _blnPassFailedBoardMode = Value
        End Set
    End Property

    Public Property ShowUntestedBoards() As Boolean
        Get
            Return _blnShowUntestedBoards
        End Get
        Set(ByVal Value As Boolean)
            _blnShowUntestedBoards = Value
        End Set
    End Property

    Public Property LockSummaryDataTextPosition() As Boolean
        Get
            Return _blnLockSummaryDataTextPosition
        End Get
        Set(ByVal Value As Boolean)
            _blnLockSummaryDataTextPosition = Value
        End Set
    End Property

    Public Property CompanyInfo_Name() As String
        Get
            Return _strCompanyInfo_Name
        End Get
        Set(ByVal Value As String)
            _strCompanyInfo_Name = Value
        End Set
    End Property

    Public Property CompanyInfo_Telephone() As String
        Get
            Return _strCompanyInfo_Telephone
        End Get
        Set(ByVal Value As String)
            _strCompanyInfo_Telephone = Value
        End Set
    End Property

    Public Property CompanyInfo_Fax() As String
        Get
            Return _strCompanyInfo_Fax
        End Get
        Set(ByVal Value As String)
            _strCompanyInfo_Fax = Value
        End Set
    End Property


    Public Property CompanyInfo_EMail() As String
        Get
            Return _strCompanyInfo_EMail
        End Get
        Set(ByVal Value As String)
            _strCompanyInfo_EMail = Value
        End Set
    End Property

    Public Property CompanyInfo_WebSite() As String
        Get
            Return _strCompanyInfo_WebSite
        End Get
        Set(ByVal Value As String)
            _strCompanyInfo_WebSite = Value
        End Set
    End Property

    Public Property Address_Line1() As String
        Get
            Return _strAddress_Line1
        End Get
        Set(ByVal Value As String)
            _strAddress_Line1 = Value
        End Set
    End Property

    Public Property Address_Line2() As String
        Get
            Return _strAddress_Line2
        End Get
        Set(ByVal Value As String)
            _strAddress_Line2 = Value
        End Set
    End Property

    Public Property Address_Line3() As String
        Get
            Return _strAddress_Line3
        End Get
        Set(ByVal Value As String)
            _strAddress_Line3 = Value
        End Set
    End Property

    Public Property Address_Line4() As String
        Get
            Return _strAddress_Line4
        End Get
        Set(ByVal Value As String)
            _strAddress_Line4 = Value
        End Set
    End Property

    Public Property Address_Line5() As String
        Get
            Return _strAddress_Line5
        End Get
        Set(ByVal Value As String)
            _strAddress_Line5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Whatever string is assigned here is stored and returned as is; this class does not check
    ''' that the path exists or points to an image.
    ''' </summary>
    Public Property UserDefinedLogoImagePath() As String
        Get
            Return _strUserDefinedLogoImagePath
        End Get
        Set(ByVal Value As String)
            _strUserDefinedLogoImagePath = Value
        End Set
    End Property

    ''' <summary>
    ''' The title, heading and content fonts set through these properties are split into name, size
    ''' and style when saved, so other Font details are not carried over to the next load.
    ''' </summary>
    Public Property Font_Title() As Font
        Get
            Return fntTitleFont
        End Get
        Set(ByVal Value As Font)
            fntTitleFont = Value
        End Set
    End Property

    Public Property Font_Heading() As Font
        Get
            Return fntHeadingFont
        End Get
        Set(ByVal Value As Font)
            fntHeadingFont = Value
        End Set
    End Property

    Public Property Font_Content() As Font
        Get
            Return fntContentFont
        End Get
        Set(ByVal Value As Font)
            fntContentFont = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the three fonts above, this value is not included in the save or read routines.
    ''' </summary>
    Public Property Font_Content_Bold() As Font
        Get
            Return fntContentFontBold
        End Get
        Set(ByVal Value As Font)
            fntContentFontBold = Value
        End Set
    End Property


    'The New routine to initalise the class.
    Public Sub New()

        'IMPORTANT - Set all the defaults add a call here to READ the data
        'from the registry to OVERRIDE with the saved settings.

        'Registry Check to ensure that the values exist.
        'This should be run when the Options Print screen is loaded.
        Call ReadAllSummarySettingsFromRegistry()

    End Sub

    ''' <summary>
    ''' Writes every persisted field to its own value name under the same key path. The calls do not
    ''' depend on one another, so their order does not matter. The bold content font is the only
    ''' field that is not written.
    ''' </summary>
    Public Sub SaveAllSummarySettingsToRegistry()

        ' Save information to the Registry
        Call Save_RegistrySetting_ReportTitle()

        ' The value names written here must match those used by the matching Read_ helpers
        ' exactly, or a load will see the value as missing and replace it with the in-memory
        ' field.
        Call Save_RegistrySetting_CompanyInfo()
        Call Save_RegistrySetting_Address()
        Call Save_RegistrySetting_Logo()

        ' Each font becomes three values: the family name as a string, the size as the four bytes
        ' of a Single in binary form, and the style flags as a DWord.
        Call Save_RegistrySetting_TitleFont()
        Call Save_RegistrySetting_HeadingFont()
        Call Save_RegistrySetting_ContentFont()

        ' Flags go last here and in ReadAllSummarySettingsFromRegistry.
        Call Save_RegistrySetting_ShowTestTimes()
        Call Save_RegistrySetting_PassFailedBoardsMode()
        Call Save_RegistrySetting_ShowUntestedBoards()
        Call Save_RegistrySetting_LockSummaryDataTextPosition()

    End Sub

    ''' <summary>
    ''' Called from the constructor and also public, so it can be called again to throw away unsaved
    ''' property changes. Each helper seeds a missing value from the current field before reading,
    ''' so a later call seeds from whatever the properties now hold rather than from the
    ''' initializers.
    ''' </summary>
    Public Sub ReadAllSummarySettingsFromRegistry()

        ' Read information from the Registry
        Call Read_RegistrySetting_ReportTitle()

        Call Read_RegistrySetting_CompanyInfo()
        Call Read_RegistrySetting_Address()

        ' The logo path is read like the other strings, so an empty stored path counts as missing.
        Call Read_RegistrySetting_Logo()

        ' Each font helper builds a new Font from three separately stored parts, seeding each part
        ' on its own if it is missing.
        Call Read_RegistrySetting_TitleFont()
        Call Read_RegistrySetting_HeadingFont()
        Call Read_RegistrySetting_ContentFont()

        ' Integer reads use -1 to mean absent, so a stored -1 is also treated as missing and
        ' overwritten.
        Call Read_RegistrySetting_ShowTestTimes()
        Call Read_RegistrySetting_PassFailedBoardsMode()
        Call Read_RegistrySetting_ShowUntestedBoards()
        Call Read_RegistrySetting_LockSummaryDataTextPosition()

    End Sub


    Private Sub Save_RegistrySetting_ReportTitle()

        ' Calling ToString on a String returns the same value.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Report_Title", _strReportTitle.ToString, RegistryValueKind.[String])

    End Sub

    Private Sub Save_RegistrySetting_PassFailedBoardsMode()

        ' The Boolean is passed as is with DWord kind; the read side turns the stored integer back
        ' into a flag with CBool.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Pass_Failed_Board_Mode", _blnPassFailedBoardMode, RegistryValueKind.DWord)

    End Sub


    Private Sub Save_RegistrySetting_ShowUntestedBoards()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Untested_Boards", _blnShowUntestedBoards, RegistryValueKind.DWord)

    End Sub

    Private Sub Save_RegistrySetting_LockSummaryDataTextPosition()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Lock_Summary_Data_Text_Position", _blnLockSummaryDataTextPosition, RegistryValueKind.DWord)

    End Sub

    Private Sub Save_RegistrySetting_ShowTestTimes()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Test_Times", _blnShowTestTimes, RegistryValueKind.DWord)

    End Sub

    Private Sub Save_RegistrySetting_CompanyInfo()

        ' Five separate string values; Read_RegistrySetting_CompanyInfo writes the same five names
        ' inline instead of calling this helper.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Name", _strCompanyInfo_Name, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Telephone", _strCompanyInfo_Telephone, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Fax", _strCompanyInfo_Fax, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Email", _strCompanyInfo_EMail, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Web", _strCompanyInfo_WebSite, RegistryValueKind.[String])

    End Sub

    Private Sub Save_RegistrySetting_Address()

        ' Address lines are stored as Address1 to Address5, matching the order of the
        ' _strAddress_Line fields.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address1", _strAddress_Line1, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address2", _strAddress_Line2, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address3", _strAddress_Line3, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address4", _strAddress_Line4, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address5", _strAddress_Line5, RegistryValueKind.[String])

    End Sub

    Private Sub Save_RegistrySetting_Logo()

        ' Also used by the read helper's logic in inline form, with the same value name and kind.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Logo_Path", _strUserDefinedLogoImagePath.ToString, RegistryValueKind.[String])

    End Sub

    Private Sub Save_RegistrySetting_TitleFont()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Name", fntTitleFont.Name, RegistryValueKind.[String])
        ' BitConverter.GetBytes on a Single gives four bytes in the machine's byte order; for
        ' example, the default heading size 12 becomes four bytes that BitConverter.ToSingle at
        ' offset 0 turns back into 12.0.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Size", BitConverter.GetBytes(fntTitleFont.Size), RegistryValueKind.Binary)
        ' FontStyle is a flags enum stored as its integer value: Regular is 0 and Bold is 1, so
        ' the default title style is saved as 1, and Bold plus Italic would be saved as 3.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Style", fntTitleFont.Style, RegistryValueKind.DWord)

    End Sub

    Private Sub Save_RegistrySetting_HeadingFont()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Name", fntHeadingFont.Name, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Size", BitConverter.GetBytes(fntHeadingFont.Size), RegistryValueKind.Binary)
        ' Same three-value layout as the title font, under Heading value names.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Style", fntHeadingFont.Style, RegistryValueKind.DWord)

    End Sub

    Private Sub Save_RegistrySetting_ContentFont()

        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Name", fntContentFont.Name, RegistryValueKind.[String])
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Size", BitConverter.GetBytes(fntContentFont.Size), RegistryValueKind.Binary)
        ' Same three-value layout as the title font, under Content value names.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Style", fntContentFont.Style, RegistryValueKind.DWord)

    End Sub

    Private Sub Read_RegistrySetting_ShowTestTimes()

        Dim intTempReadValue As Integer  'Read in and Set the variable

        ' The first read only checks for presence; its result is not used to set the field.
        intTempReadValue = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Test_Times")
        ' A result of -1 means the value is absent, so the current field value is written to seed
        ' it.
        If intTempReadValue = -1 Then
            Call Save_RegistrySetting_ShowTestTimes()
        End If

        ' The field is always taken from a second read, so it shows what the registry holds after
        ' seeding. CBool maps 0 to False and any other integer to True; if -1 came back again, the
        ' flag would become True.
        _blnShowTestTimes = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Test_Times"))

    End Sub

    Private Sub Read_RegistrySetting_PassFailedBoardsMode()

        Dim intTempReadValue As Integer  'Read in and Set the variable

        intTempReadValue = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Pass_Failed_Board_Mode")
        ' Same seed-then-reread pattern, defaulting to True from the field initializer.
        If intTempReadValue = -1 Then
            Call Save_RegistrySetting_PassFailedBoardsMode()
        End If

        _blnPassFailedBoardMode = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Pass_Failed_Board_Mode"))

    End Sub

    Private Sub Read_RegistrySetting_ShowUntestedBoards()

        Dim intTempReadValue As Integer  'Read in and Set the variable

        intTempReadValue = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Untested_Boards")
        ' Same seed-then-reread pattern, defaulting to True from the field initializer.
        If intTempReadValue = -1 Then
            Call Save_RegistrySetting_ShowUntestedBoards()
        End If

        _blnShowUntestedBoards = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Show_Untested_Boards"))

    End Sub

    Private Sub Read_RegistrySetting_LockSummaryDataTextPosition()

        Dim intTempReadValue As Integer  'Read in and Set the variable

        intTempReadValue = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Lock_Summary_Data_Text_Position")
        ' Same seed-then-reread pattern, defaulting to False from the field initializer.
        If intTempReadValue = -1 Then
            Call Save_RegistrySetting_LockSummaryDataTextPosition()
        End If

        _blnLockSummaryDataTextPosition = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Lock_Summary_Data_Text_Position"))

    End Sub

    Private Sub Read_RegistrySetting_ReportTitle()

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        Dim strTempReadValue As String = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Report_Title")
        ' An empty string stands for missing, so a title stored as empty is replaced on load by
        ' the current field value.
        If strTempReadValue = "" Then
            Call Save_RegistrySetting_ReportTitle()
        End If

        ' Read again so the field holds the stored value, whether it was already there or has just
        ' been seeded.
        _strReportTitle = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Report_Title")

    End Sub

    Private Sub Read_RegistrySetting_CompanyInfo()

        Dim strTempReadValue As String

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Name")
        ' Same rule as the report title, with the write inline rather than through
        ' Save_RegistrySetting_CompanyInfo; each of the five values is seeded and reread on its
        ' own.
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Name", _strCompanyInfo_Name, RegistryValueKind.[String])
        End If

        ' This reread replaces the in-memory name with what the registry returns.
        _strCompanyInfo_Name = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Name")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Telephone")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Telephone", _strCompanyInfo_Telephone, RegistryValueKind.[String])
        End If

        _strCompanyInfo_Telephone = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Telephone")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Fax")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Fax", _strCompanyInfo_Fax, RegistryValueKind.[String])
        End If

        _strCompanyInfo_Fax = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Fax")


        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Email")
        ' The value name is Company_Email, although the field and property use EMail; the read and
        ' save sides must keep the same spelling.
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Email", _strCompanyInfo_EMail, RegistryValueKind.[String])
        End If

        _strCompanyInfo_EMail = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Email")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Web")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Web", _strCompanyInfo_WebSite, RegistryValueKind.[String])
        End If

        _strCompanyInfo_WebSite = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Company_Web")


    End Sub



    Private Sub Read_RegistrySetting_Address()

        Dim strTempReadValue As String

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address1")
        ' Each address line is checked separately, so one empty stored line is refilled from its
        ' own field while the other lines are left unchanged.
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address1", _strAddress_Line1, RegistryValueKind.[String])
        End If

        _strAddress_Line1 = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address1")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address2")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address2", _strAddress_Line2, RegistryValueKind.[String])
        End If

        _strAddress_Line2 = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address2")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address3")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address3", _strAddress_Line3, RegistryValueKind.[String])
        End If

        _strAddress_Line3 = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address3")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address4")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address4", _strAddress_Line4, RegistryValueKind.[String])
        End If

        _strAddress_Line4 = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address4")

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address5")
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address5", _strAddress_Line5, RegistryValueKind.[String])
        End If

        ' After this point all five address fields reflect the registry rather than the
        ' initializers.
        _strAddress_Line5 = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Address5")

    End Sub


    Private Sub Read_RegistrySetting_Logo()

        Dim strTempReadValue As String

        'Check to see if the value exists and is not empty.
        'Read in and Set the variable
        strTempReadValue = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Logo_Path")
        ' With the default empty path, this check succeeds on every load and the empty field value
        ' is written again.
        If strTempReadValue = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Logo_Path", _strUserDefinedLogoImagePath.ToString, RegistryValueKind.[String])
        End If

        ' Whatever the registry returns becomes the logo path, with no check that the file exists.
        _strUserDefinedLogoImagePath = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Logo_Path")

    End Sub

    Private Sub Read_RegistrySetting_TitleFont()

        Dim strTempFontNameString As String
        Dim btArray_TempFontSizeRead As Byte()
        Dim sngTempFontSizeRead As Single

        Dim intTempFontStyleRead As Integer
        Dim tstyleFontStyleRead As FontStyle

        ' The family name is seeded when the read returns an empty string, then read again for the
        ' new Font.
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Name")
        If strTempFontNameString = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Name", fntTitleFont.Name, RegistryValueKind.[String])
        End If
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Name")


        ' Nothing from the byte-array read means the size value is absent.
        btArray_TempFontSizeRead = _regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Size")
        ' Only a missing array triggers seeding; an array that exists is not checked for length
        ' here.
        If btArray_TempFontSizeRead Is Nothing Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Size", BitConverter.GetBytes(fntTitleFont.Size), RegistryValueKind.Binary)
        End If

        ' ToSingle reads four bytes from offset 0: an array shorter than four bytes raises
        ' ArgumentException, and Nothing raises ArgumentNullException, either of which would end
        ' the constructor.
        sngTempFontSizeRead = BitConverter.ToSingle(_regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Size"), 0)

        ' Style follows the integer rule: -1 means absent and triggers a write of the current
        ' style flags.
        intTempFontStyleRead = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Style")
        If intTempFontStyleRead = -1 Then 'Value does NOT exist.
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Style", fntTitleFont.Style, RegistryValueKind.DWord)
        End If
        ' CType to FontStyle does not check the integer, so any stored number becomes a FontStyle
        ' value with those bits.
        tstyleFontStyleRead = CType(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Title_Style"), FontStyle)

        ' The old Font object is replaced by a new one built from the three stored parts; a size
        ' of zero or less makes the Font constructor throw ArgumentException.
        fntTitleFont = New Font(strTempFontNameString, sngTempFontSizeRead, tstyleFontStyleRead)

    End Sub

    Private Sub Read_RegistrySetting_HeadingFont()

        Dim strTempFontNameString As String
        Dim btArray_TempFontSizeRead As Byte()
        Dim sngTempFontSizeRead As Single

        Dim intTempFontStyleRead As Integer
        Dim tstyleFontStyleRead As FontStyle

        ' Heading font: same name, size and style steps as the title font, using the Font_Heading
        ' value names and fntHeadingFont as the seed.
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Name")
        If strTempFontNameString = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Name", fntHeadingFont.Name, RegistryValueKind.[String])
        End If
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Name")


        btArray_TempFontSizeRead = _regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Size")
        If btArray_TempFontSizeRead Is Nothing Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Size", BitConverter.GetBytes(fntHeadingFont.Size), RegistryValueKind.Binary)
        End If

        ' Four bytes at offset 0, as for the title size; the default 12 round-trips as 12.0.
        sngTempFontSizeRead = BitConverter.ToSingle(_regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Size"), 0)

        intTempFontStyleRead = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Style")
        If intTempFontStyleRead = -1 Then 'Value does NOT exist.
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Style", fntHeadingFont.Style, RegistryValueKind.DWord)
        End If
        tstyleFontStyleRead = CType(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Heading_Style"), FontStyle)

        ' Replaces the heading font held in memory; Font_Heading returns this new object from now
        ' on.
        fntHeadingFont = New Font(strTempFontNameString, sngTempFontSizeRead, tstyleFontStyleRead)

    End Sub

    Private Sub Read_RegistrySetting_ContentFont()

        Dim strTempFontNameString As String
        Dim btArray_TempFontSizeRead As Byte()
        Dim sngTempFontSizeRead As Single

        Dim intTempFontStyleRead As Integer
        Dim tstyleFontStyleRead As FontStyle

        ' Content font: same three steps as the title font, seeded from fntContentFont under the
        ' Font_Content value names.
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Name")
        If strTempFontNameString = "" Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Name", fntContentFont.Name, RegistryValueKind.[String])
        End If
        strTempFontNameString = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Name")


        btArray_TempFontSizeRead = _regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Size")
        If btArray_TempFontSizeRead Is Nothing Then
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Size", BitConverter.GetBytes(fntContentFont.Size), RegistryValueKind.Binary)
        End If

        ' The same length and Nothing rules as the title size apply to this array.
        sngTempFontSizeRead = BitConverter.ToSingle(_regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Size"), 0)

        intTempFontStyleRead = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Style")
        If intTempFontStyleRead = -1 Then 'Value does NOT exist.
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Style", fntContentFont.Style, RegistryValueKind.DWord)
        End If
        tstyleFontStyleRead = CType(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Summary", "Font_Content_Style"), FontStyle)

        ' Only the regular content font is rebuilt here; fntContentFontBold is left unchanged by
        ' the read routines.
        fntContentFont = New Font(strTempFontNameString, sngTempFontSizeRead, tstyleFontStyleRead)

    End Sub

End Class
