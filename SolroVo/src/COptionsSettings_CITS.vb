' Keeps user options in memory and persists them to the Windows registry through a CRegOps helper:
' the header data stamp, the import behaviour and the UI language. Each class reads every value in
' its constructor. If a value is absent, the current field value is written first and then read
' back, so the field initialisers act as first-run defaults. Property setters change only the
' in-memory copy. Nothing reaches the registry until a Save method runs, and a Read method reloads
' the stored values over any unsaved changes.
Imports System.Drawing
Imports Microsoft.Win32
Imports CommonCE.MEnums
''************************************************************************************************
'''	<summary>
''' This class handles the settings values for all of the functional areas of the
''' CITS GALROREN Pro application
''' </summary>
'''*************************************************************************************************
Public Class COptionsSettings_CITS_HeaderDataStamp

    ''' <summary>
    ''' Defaults to off. On first run this value is what gets written under EnableDataStamp, because
    ''' the constructor's read finds the value absent and saves the field.
    ''' </summary>
    Private _blnEnableDataStamp As Boolean = False
    ''' <summary>
    ''' The three document strings default to empty. Their readers treat an empty or missing
    ''' registry value the same way, so an empty value is written back again on every read.
    ''' </summary>
    Private _strDocClass_Value As String = ""
    Private _strDocType_Value As String = ""
    Private _strDocName_Value As String = ""
    ''' <summary>
    ''' All seven field-selection flags start as True. That True becomes the stored value the first
    ''' time each registry entry is found missing.
    ''' </summary>
    Private _blnSelect_JobNumber As Boolean = True
    Private _blnSelect_BoardType As Boolean = True
    Private _blnSelect_PartNumber As Boolean = True
    Private _blnSelect_DateCode As Boolean = True
    Private _blnSelect_Operator As Boolean = True
    Private _blnSelect_TestFrom As Boolean = True
    Private _blnSelect_TestTo As Boolean = True
    ''' <summary>
    ''' Stored as raw binary rather than as a number. Save_RegistrySetting_FontSize and
    ''' Read_RegistrySetting_FontSize convert it with BitConverter.
    ''' </summary>
    Private _sngFontSize As Single = 3
    ''' <summary>
    ''' Persisted as the decimal text of its ARGB integer, not as a colour name.
    ''' </summary>
    Private _clrFontColor As Color = Color.Black

    ''' <summary>
    ''' One CRegOps instance serves every read and write in this class. All of them address the same
    ''' HeaderDataStamp key path.
    ''' </summary>
    Private _regOps As New CRegOps

    ''' <summary>
    ''' None of the setters in this class touch the registry. A caller must call
    ''' SaveAllSettingsToRegistry to keep a change, or it is lost when ReadAllSettingsFromRegistry
    ''' next runs.
    ''' </summary>
    Public Shadows Property EnableDataStamp() As Boolean
        Get
            Return _blnEnableDataStamp
        End Get
        Set(ByVal Value As Boolean)
            _blnEnableDataStamp = Value
        End Set
    End Property

    Public Shadows Property DocClass_Value() As String
        Get
            Return _strDocClass_Value
        End Get
        Set(ByVal Value As String)
            _strDocClass_Value = Value
        End Set
    End Property

    Public Shadows Property DocType_Value() As String
        Get
            Return _strDocType_Value
        End Get
        Set(ByVal Value As String)
            _strDocType_Value = Value
        End Set
    End Property

    Public Shadows Property DocName_Value() As String
        Get
            Return _strDocName_Value
        End Get
        Set(ByVal Value As String)
            _strDocName_Value = Value
        End Set
    End Property

    Public Shadows Property Select_JobNumber() As Boolean
        Get
            Return _blnSelect_JobNumber
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_JobNumber = Value
        End Set
    End Property

    Public Shadows Property Select_BoardType() As Boolean
        Get
            Return _blnSelect_BoardType
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_BoardType = Value
        End Set
    End Property

    Public Shadows Property Select_PartNumber() As Boolean
        Get
            Return _blnSelect_PartNumber
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_PartNumber = Value
        End Set
    End Property

    Public Shadows Property Select_DateCode() As Boolean
        Get
            Return _blnSelect_DateCode
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_DateCode = Value
        End Set
    End Property

    Public Shadows Property Select_Operator() As Boolean
        Get
            Return _blnSelect_Operator
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_Operator = Value
        End Set
    End Property

    Public Shadows Property Select_TestFrom() As Boolean
        Get
            Return _blnSelect_TestFrom
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_TestFrom = Value
        End Set
    End Property

    Public Shadows Property Select_TestTo() As Boolean
        Get
            Return _blnSelect_TestTo
        End Get
        Set(ByVal Value As Boolean)
            _blnSelect_TestTo = Value
        End Set
    End Property

    Public Shadows Property FontSize() As Single
        Get
            Return _sngFontSize
        End Get
        Set(ByVal Value As Single)
            _sngFontSize = Value
        End Set
    End Property

    ''' <summary>
    ''' After a registry round trip this holds a colour built by Color.FromArgb. It carries the same
    ''' ARGB value as Color.Black but is not the named colour, so comparing it to Color.Black with
    ''' Equals gives False.
    ''' </summary>
    Public Shadows Property FontColor() As Color
        Get
            Return _clrFontColor
        End Get
        Set(ByVal Value As Color)
            _clrFontColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Visual Basic runs the field initialisers before this body. Any value missing from the
    ''' registry is therefore created from those initial values, not from uninitialised state.
    ''' </summary>
    Public Sub New()
        ' init settings
        ReadAllSettingsFromRegistry()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Save / Read all settings to and from Registry
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Sub SaveAllSettingsToRegistry()
        'DataStamp Settings
        Save_RegistrySetting_EnableHeaderDataStamp()
        ' Each setting is written under its own value name, so the writes are independent and
        ' their order has no effect on the result.
        Save_RegistrySetting_DocClass_Value()
        Save_RegistrySetting_DocType_Value()
        Save_RegistrySetting_DocName_Value()

        Save_RegistrySetting_JobNumber()
        Save_RegistrySetting_BoardType()
        Save_RegistrySetting_PartNumber()
        Save_RegistrySetting_DateCode()
        Save_RegistrySetting_Operator()
        Save_RegistrySetting_TestFrom()
        Save_RegistrySetting_TestTo()

        ' Font settings use different storage kinds from the flags: FontSize is Binary and
        ' FontColor is String. Their readers depend on those kinds.
        Save_RegistrySetting_FontSize()
        Save_RegistrySetting_FontColor()
    End Sub

    ''' <summary>
    ''' Public so that a caller can discard unsaved property changes by reloading. Every reader also
    ''' creates its value when absent, so this can write to the registry as well as read from it.
    ''' </summary>
    Public Sub ReadAllSettingsFromRegistry()
        ' DataStamp Settings
        Read_RegistrySetting_EnableHeaderDataStamp()
        Read_RegistrySetting_DocClass_Value()
        Read_RegistrySetting_DocType_Value()
        Read_RegistrySetting_DocName_Value()

        Read_RegistrySetting_JobNumber()
        Read_RegistrySetting_BoardType()
        Read_RegistrySetting_PartNumber()
        Read_RegistrySetting_DateCode()
        Read_RegistrySetting_Operator()
        Read_RegistrySetting_TestFrom()
        Read_RegistrySetting_TestTo()

        Read_RegistrySetting_FontSize()
        Read_RegistrySetting_FontColor()
    End Sub

    ' ****************************************************************************
    ' * Get / Set functions for Registry Settings are done irectly from here
    ' * and not handled via the ini file.
    ' ****************************************************************************

    ' ************** DataStamp Settings *****************
    Private Sub Read_RegistrySetting_EnableHeaderDataStamp()
        ' Same pattern as every integer setting here. A read result of -1 is taken to mean the
        ' value is missing, and the current field is saved before the real read.
        Dim lngDummy As Integer
        ' This first read only detects absence. Its result is discarded and the value is read
        ' again after the possible save.
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "EnableDataStamp")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_EnableHeaderDataStamp()
        End If
        ' CBool maps 0 to False and any other integer to True. For example, a stored 0 disables
        ' the stamp, while 1 or -1 enables it.
        _blnEnableDataStamp = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "EnableDataStamp"))
    End Sub

    Private Sub Read_RegistrySetting_DocClass_Value()
        Dim strDocClassVal As String = ""
        ' A missing value and an empty stored string are not told apart here. Both lead to the
        ' empty default being saved.
        strDocClassVal = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocClassVal")
        If String.IsNullOrEmpty(strDocClassVal) Then
            ' The field is reset to empty before saving, so the registry receives an empty string
            ' rather than any value a setter may have placed in the field earlier.
            _strDocClass_Value = ""
            Save_RegistrySetting_DocClass_Value()
        Else
            _strDocClass_Value = strDocClassVal
        End If
    End Sub

    Private Sub Read_RegistrySetting_DocType_Value()
        Dim strDocTypeVal As String = ""
        strDocTypeVal = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocTypeVal")
        If String.IsNullOrEmpty(strDocTypeVal) Then
            _strDocType_Value = ""
            Save_RegistrySetting_DocType_Value()
        Else
            _strDocType_Value = strDocTypeVal
        End If
    End Sub

    Private Sub Read_RegistrySetting_DocName_Value()
        Dim strDocNameVal As String = ""
        strDocNameVal = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocNameVal")
        If String.IsNullOrEmpty(strDocNameVal) Then
            _strDocName_Value = ""
            Save_RegistrySetting_DocName_Value()
        Else
            _strDocName_Value = strDocNameVal
        End If
    End Sub

    ''' <summary>
    ''' Works like Read_RegistrySetting_EnableHeaderDataStamp. The value saved when absent is the
    ''' field's initial True, so a new install selects the job number.
    ''' </summary>
    Private Sub Read_RegistrySetting_JobNumber()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectJobNumber")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_JobNumber()
        End If
        ' The field is always assigned from the second read, so an existing registry value
        ' overrides the True initialiser.
        _blnSelect_JobNumber = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectJobNumber"))
    End Sub

    Private Sub Read_RegistrySetting_BoardType()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectBoardType")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_BoardType()
        End If
        _blnSelect_BoardType = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectBoardType"))
    End Sub

    ''' <summary>
    ''' The part number, date code, operator, test-from and test-to readers below repeat this
    ''' absent-then-save-then-read sequence, each with its own value name.
    ''' </summary>
    Private Sub Read_RegistrySetting_PartNumber()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectPartNumber")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_PartNumber()
        End If
        _blnSelect_PartNumber = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectPartNumber"))
    End Sub

    Private Sub Read_RegistrySetting_DateCode()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectDateCode")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_DateCode()
        End If
        _blnSelect_DateCode = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectDateCode"))
    End Sub

    Private Sub Read_RegistrySetting_Operator()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectOperator")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_Operator()
        End If
        _blnSelect_Operator = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectOperator"))
    End Sub

    Private Sub Read_RegistrySetting_TestFrom()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestFrom")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_TestFrom()
        End If
        _blnSelect_TestFrom = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestFrom"))
    End Sub

    Private Sub Read_RegistrySetting_TestTo()
        Dim lngDummy As Integer
        lngDummy = _regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestTo")
        If (lngDummy = -1) Then
            ' setting does not exist = create the registry setting
            Call Save_RegistrySetting_TestTo()
        End If
        _blnSelect_TestTo = CBool(_regOps.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestTo"))
    End Sub

    Private Sub Read_RegistrySetting_FontSize()
        Dim bytBuff() As Byte
        ' A Nothing result is treated as a missing value. An empty array is not covered by this
        ' check.
        bytBuff = _regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontSize")
        If (bytBuff Is Nothing) Then
            'The key does not exist
            'create it first 
            _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontSize", BitConverter.GetBytes(_sngFontSize), RegistryValueKind.Binary)
        End If
        ' ToSingle decodes four bytes from offset 0. For example, the default 3 is written as the
        ' four bytes of GetBytes(3.0F) and read back as 3.0, provided the stored array has at
        ' least four bytes.
        _sngFontSize = BitConverter.ToSingle((_regOps.ReadRegistrySettingsValue_ByteArray("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontSize")), 0)
    End Sub

    Private Sub Read_RegistrySetting_FontColor()
        Dim strDummy As String = ""
        ' The colour is stored as text, so a missing value comes back as an empty string or
        ' Nothing and takes the first branch.
        strDummy = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontColor")
        If (String.IsNullOrEmpty(strDummy)) Then
            'The key does not exist
            'use the defaults and write them to the registry
            _clrFontColor = Color.Black
            Save_RegistrySetting_FontColor()
        Else
            ' CInt parses the stored decimal text, and FromArgb rebuilds the colour. For example,
            ' the text written for Color.Black, whose ARGB is &HFF000000, is "-16777216", which
            ' parses back to that same ARGB.
            _clrFontColor = Color.FromArgb(CInt(strDummy))
        End If
    End Sub

    ' ************ DataStamp Settings **************
    Private Sub Save_RegistrySetting_EnableHeaderDataStamp()
        ' The Boolean field is passed with the DWord kind. The matching reader retrieves it as an
        ' integer and applies CBool, so these two methods must keep using the same value name.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "EnableDataStamp", _blnEnableDataStamp, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_DocClass_Value()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocClassVal", _strDocClass_Value, RegistryValueKind.String)
    End Sub

    Private Sub Save_RegistrySetting_DocType_Value()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocTypeVal", _strDocType_Value, RegistryValueKind.String)
    End Sub

    Private Sub Save_RegistrySetting_DocName_Value()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "DocNameVal", _strDocName_Value, RegistryValueKind.String)
    End Sub

    Private Sub Save_RegistrySetting_JobNumber()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectJobNumber", _blnSelect_JobNumber, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_BoardType()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectBoardType", _blnSelect_BoardType, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_PartNumber()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectPartNumber", _blnSelect_PartNumber, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_DateCode()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectDateCode", _blnSelect_DateCode, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Operator()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectOperator", _blnSelect_Operator, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_TestFrom()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestFrom", _blnSelect_TestFrom, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_TestTo()
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "SelectTestTo", _blnSelect_TestTo, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_FontSize()
        ' BitConverter.GetBytes on a Single yields four bytes in the machine's byte order, and the
        ' reader decodes them with BitConverter.ToSingle in the same way.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontSize", BitConverter.GetBytes(_sngFontSize), RegistryValueKind.Binary)
    End Sub

    Private Sub Save_RegistrySetting_FontColor()
        ' ToArgb packs alpha, red, green and blue into one signed Integer, so opaque colours give
        ' negative text such as "-16777216" for black.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp", "FontColor", _clrFontColor.ToArgb.ToString(), RegistryValueKind.String)
    End Sub

End Class


''************************************************************************************************
'''	<summary>
''' This class handles the settings values for all of the functional areas of the
''' CITS GALROREN Pro application
''' </summary>
'''*************************************************************************************************
Public Class COptionsSettings_CITS_Import
    ''' <summary>
    ''' The Defaults fields are the persisted import options. Only they, plus the two prompt flags,
    ''' are written to the registry.
    ''' </summary>
    Private _blnImport_DefaultsReadOnlyNewData As Boolean = False
    Private _blnImport_DefaultsMarkReadDataAsOld As Boolean = False
    Private _blnImport_DefaultsClearLogFile As Boolean = False
    ''' <summary>
    ''' The CurrentSession fields are never written to the registry. Each read of a default also
    ''' copies it here, so a session starts from the saved defaults.
    ''' </summary>
    Private _blnImport_CurrentSessionReadOnlyNewData As Boolean = False
    Private _blnImport_CurrentSessionMarkReadDataAsOld As Boolean = False
    Private _blnImport_CurrentSessionClearLogFile As Boolean = False
    ''' <summary>
    ''' Neither this flag nor AskEveryTime has a session copy. Setting it sets AskEveryTime to its
    ''' opposite, so the saved choice decides whether the import popup shows.
    ''' </summary>
    Private _blnImport_UseImportDefaults As Boolean = False
    ''' <summary>
    ''' True by default, so on first run the import options are asked for. This matches
    ''' UseImportDefaults starting False.
    ''' </summary>
    Private _blnImport_AskEveryTime As Boolean = True
    ''''''''''''''''''''''''''''''''''''''''
    'Misc
    ''''''''''''''''''''''''''''''''''''''''
    Private _regOpsImportSettings As New CRegOps

    ''' <summary>
    ''' Changing a session flag affects only this in-memory session copy.
    ''' SaveAllImportSettingsToRegistry ignores it.
    ''' </summary>
    Public Property Import_CurrentSessionClearLogFile() As Boolean
        Get
            Return _blnImport_CurrentSessionClearLogFile
        End Get
        Set(ByVal Value As Boolean)
            _blnImport_CurrentSessionClearLogFile = Value
        End Set
    End Property
    Public Property Import_CurrentSessionMarkReadDataAsOld() As Boolean
        Get
            Return _blnImport_CurrentSessionMarkReadDataAsOld
        End Get
        Set(ByVal Value As Boolean)
            _blnImport_CurrentSessionMarkReadDataAsOld = Value
        End Set
    End Property
    Public Property Import_CurrentSessionReadOnlyNewData() As Boolean
        Get
            Return _blnImport_CurrentSessionReadOnlyNewData
        End Get
        Set(ByVal Value As Boolean)
            _blnImport_CurrentSessionReadOnlyNewData = Value
        End Set
    End Property
    ''' <summary>
    ''' Changes to a Defaults property reach the registry only through
    ''' SaveAllImportSettingsToRegistry. They reach the session flags only through
    ''' Load_DefaultsIntoCurrentSessionVariables or a fresh read.
    ''' </summary>
    Public Property Import_DefaultsReadOnlyNewData() As Boolean
        Get
            Return _blnImport_DefaultsReadOnlyNewData
        End Get
        Set(ByVal value As Boolean)
            _blnImport_DefaultsReadOnlyNewData = value
        End Set
    End Property
    Public Property Import_DefaultsMarkReadDataAsOld() As Boolean
        Get
            Return _blnImport_DefaultsMarkReadDataAsOld
        End Get
        Set(ByVal value As Boolean)
            _blnImport_DefaultsMarkReadDataAsOld = value
        End Set
    End Property
    Public Property Import_DefaultsClearLogFile() As Boolean
        Get
            Return _blnImport_DefaultsClearLogFile
        End Get
        Set(ByVal value As Boolean)
            _blnImport_DefaultsClearLogFile = value
        End Set
    End Property

    Public Property Import_UseImportDefaults() As Boolean
        Get
            Return _blnImport_UseImportDefaults
        End Get
        Set(ByVal Value As Boolean)
            ' The pair is kept opposite only when set through this property. Reading from the
            ' registry assigns both fields independently.
            _blnImport_UseImportDefaults = Value
            _blnImport_AskEveryTime = Not Value
        End Set
    End Property
    ''' <summary>
    ''' This setter leaves UseImportDefaults untouched, so setting it directly can leave both flags
    ''' True or both False.
    ''' </summary>
    Public Property Import_AskEveryTime() As Boolean
        Get
            Return _blnImport_AskEveryTime
        End Get
        Set(ByVal Value As Boolean)
            _blnImport_AskEveryTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads defaults and prompt flags and seeds the session copies from the defaults, creating any
    ''' missing registry values along the way.
    ''' </summary>
    Public Sub New()
        ' init settings
        ReadAllImportSettingsFromRegistry()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Save / Read all settings to and from Registry
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub SaveAllImportSettingsToRegistry()
        ' General Settings
        Save_RegistrySetting_Import_ReadNewDataOnly()
        ' Only the three default flags and the two prompt flags are written. Session choices do
        ' not survive a restart.
        Save_RegistrySetting_Import_MarkReadDataOld()
        Save_RegistrySetting_Import_ClearLogFile()
        Save_RegistrySetting_Import_UseDefaults()
        Save_RegistrySetting_Import_AskEveryTime()
    End Sub

    ''' <summary>
    ''' Also overwrites all three session flags with the freshly read defaults, so calling it
    ''' mid-session discards session changes.
    ''' </summary>
    Public Sub ReadAllImportSettingsFromRegistry()
        'General Settings
        Read_RegistrySetting_Import_ReadNewDataOnly()
        ' The reads are independent, but UseDefaults is read before AskEveryTime. On first run
        ' that writes False and then True, matching the opposite pairing of their initial values.
        Read_RegistrySetting_Import_MarkReadDataOld()
        Read_RegistrySetting_Import_ClearLogFile()
        Read_RegistrySetting_Import_UseDefaults()
        Read_RegistrySetting_Import_AskEveryTime()
    End Sub

    ''' <summary>
    ''' Resets the session flags to the current in-memory defaults without touching the registry.
    ''' For example, after a session set ClearLogFile to True while the default is False, this
    ''' restores False.
    ''' </summary>
    Public Sub Load_DefaultsIntoCurrentSessionVariables()
        _blnImport_CurrentSessionReadOnlyNewData = _blnImport_DefaultsReadOnlyNewData
        _blnImport_CurrentSessionMarkReadDataAsOld = _blnImport_DefaultsMarkReadDataAsOld
        _blnImport_CurrentSessionClearLogFile = _blnImport_DefaultsClearLogFile
    End Sub

    ' ****************************************************************************
    ' * Get / Set functions for Registry Settings are done irectly from here
    ' * and not handled via the ini file.
    ' ****************************************************************************

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Import Settings
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Read_RegistrySetting_Import_ReadNewDataOnly()
        Dim lngDummy As Integer
        ' The stored value is read once to check whether it is absent, then read again after any
        ' save.
        lngDummy = _regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Read_New_Data_Only")
        ' lngDummy = -1 if the registry value does not exist
        If (lngDummy = -1) Then
            'The key does not exist
            'create it here using the defaults
            Call Save_RegistrySetting_Import_ReadNewDataOnly()
        End If
        ' Nonzero becomes True. The session copy on the next line takes the same value, so both
        ' start equal after every read.
        _blnImport_DefaultsReadOnlyNewData = CBool(_regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Read_New_Data_Only"))
        _blnImport_CurrentSessionReadOnlyNewData = _blnImport_DefaultsReadOnlyNewData
    End Sub

    Private Sub Read_RegistrySetting_Import_MarkReadDataOld()
        Dim lngDummy As Integer
        lngDummy = _regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Mark_Read_Data_As_Old")
        ' lngDummy = -1 if the registry value does not exist
        If (lngDummy = -1) Then
            'The key does not exist
            'create it here using the defaults
            Call Save_RegistrySetting_Import_MarkReadDataOld()
        End If
        _blnImport_DefaultsMarkReadDataAsOld = CBool(_regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Mark_Read_Data_As_Old"))
        _blnImport_CurrentSessionMarkReadDataAsOld = _blnImport_DefaultsMarkReadDataAsOld
    End Sub

    Private Sub Read_RegistrySetting_Import_ClearLogFile()
        Dim lngDummy As Integer
        lngDummy = _regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Clear_Log_File")
        ' lngDummy = -1 if the registry value does not exist
        If (lngDummy = -1) Then
            'The key does not exist
            'create it here using the defaults
            Call Save_RegistrySetting_Import_ClearLogFile()
        End If
        _blnImport_DefaultsClearLogFile = CBool(_regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Clear_Log_File"))
        _blnImport_CurrentSessionClearLogFile = _blnImport_DefaultsClearLogFile
    End Sub

    Private Sub Read_RegistrySetting_Import_UseDefaults()
        Dim lngDummy As Integer
        lngDummy = _regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Use_Import_Defaults")
        ' lngDummy = -1 if the registry value does not exist
        If (lngDummy = -1) Then
            'The key does not exist
            'create it here using the defaults
            Call Save_RegistrySetting_Import_UseDefaults()
        End If
        ' The field is assigned directly rather than through Import_UseImportDefaults, so
        ' AskEveryTime is not flipped here. Its own stored value is read in the next method.
        _blnImport_UseImportDefaults = CBool(_regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Use_Import_Defaults"))
    End Sub

    Private Sub Read_RegistrySetting_Import_AskEveryTime()
        Dim lngDummy As Integer
        lngDummy = _regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Ask_Import_Options_Every_Time")
        ' lngDummy = -1 if the registry value does not exist
        If (lngDummy = -1) Then
            'The key does not exist
            'create it here using the defaults
            Call Save_RegistrySetting_Import_AskEveryTime()
        End If
        ' After this read the two prompt flags hold whatever was stored. If the registry holds 1
        ' for both, both are True in memory.
        _blnImport_AskEveryTime = CBool(_regOpsImportSettings.ReadRegistrySettingsValue_Integer("Software\Polar\CITS GALROREN Pro\Settings\Import", "Ask_Import_Options_Every_Time"))
    End Sub

    Private Sub Save_RegistrySetting_Import_ReadNewDataOnly()
        ' Writes the Defaults field, never the session copy, so the value created on first run is
        ' the default initialiser False.
        _regOpsImportSettings.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Import", "Read_New_Data_Only", _blnImport_DefaultsReadOnlyNewData, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Import_MarkReadDataOld()
        _regOpsImportSettings.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Import", "Mark_Read_Data_As_Old", _blnImport_DefaultsMarkReadDataAsOld, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Import_ClearLogFile()
        _regOpsImportSettings.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Import", "Clear_Log_File", _blnImport_DefaultsClearLogFile, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Import_UseDefaults()
        ' Writes the in-memory flag as it stands, whether it was set through the pairing property
        ' or loaded from the registry.
        _regOpsImportSettings.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Import", "Use_Import_Defaults", _blnImport_UseImportDefaults, RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Import_AskEveryTime()
        _regOpsImportSettings.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Import", "Ask_Import_Options_Every_Time", _blnImport_AskEveryTime, RegistryValueKind.DWord)
    End Sub

End Class


''' <summary>
''' Stores the UI language as a culture name under the Settings\Language key. It writes English when
''' nothing is stored yet.
''' </summary>
Public Class COptionsSettings_CITS_Language
    Private _regOps As New CRegOps

    ''' <summary>
    ''' The returned culture string is discarded. The call is made so that a missing language value
    ''' is created as soon as the object exists.
    ''' </summary>
    Public Sub New()
        Read_UI_LanguageSetting()
    End Sub

#Region " ***** Language Registry Settings ***** "
    ' ***************************************************************************
    ' * Get / Set functions for language Settings are
    ' * done directly from here and not handled via the ini file.
    ' ***************************************************************************
    Public Function Read_UI_LanguageSetting() As String
        ' In Visual Basic, a Nothing string compares equal to "" with the = operator, so a missing
        ' value and an empty one both take the save branch.
        Dim strUICulture As String = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Language", "CurrentUILanguage")
        If (strUICulture = "") Then
            ' Writes "en" through the same mapping used by callers, so the re-read below never
            ' sees the missing value again unless the write fails.
            Call Save_UI_LanguageSetting(CommonCE.MEnums.eLANGUAGE.ENGLISH)
        End If
        ' Returns the stored culture text as-is, for example "en" after a first run, rather than
        ' converting it back to an eLANGUAGE value.
        Read_UI_LanguageSetting = _regOps.ReadRegistrySettingsValue_String("Software\Polar\CITS GALROREN Pro\Settings\Language", "CurrentUILanguage")
    End Function

    ''' <summary>
    ''' Translates the language enum into the culture name that is persisted.
    ''' Read_UI_LanguageSetting later returns that same text.
    ''' </summary>
    Public Sub Save_UI_LanguageSetting(ByVal peLang As CommonCE.MEnums.eLANGUAGE)
        Dim strCultureString As String
        Select Case peLang
            Case CommonCE.MEnums.eLANGUAGE.ENGLISH
                strCultureString = "en"
            Case CommonCE.MEnums.eLANGUAGE.GERMAN
                strCultureString = "de"
            Case CommonCE.MEnums.eLANGUAGE.SWISS
                strCultureString = "de-ch"
            Case CommonCE.MEnums.eLANGUAGE.JAPANESE
                strCultureString = "ja-jp"
            Case CommonCE.MEnums.eLANGUAGE.KOREAN
                strCultureString = "ko"
            Case CommonCE.MEnums.eLANGUAGE.CHINESE
                strCultureString = "zh-sg"
            Case CommonCE.MEnums.eLANGUAGE.CHINESE2
                strCultureString = "zh-tw"
            ' Any enum value not listed above is stored as "en", so unmapped languages silently
            ' become English.
            Case Else
                strCultureString = "en"
        End Select
        ' Always writes a String kind, matching the string read used by Read_UI_LanguageSetting.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\Language", "CurrentUILanguage", strCultureString, Microsoft.Win32.RegistryValueKind.String)
    End Sub
#End Region

End Class
