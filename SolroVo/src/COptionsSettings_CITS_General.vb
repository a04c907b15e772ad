' Loads each general display setting from the registry as soon as an instance is built, and writes
' them all back on request. Every setting follows the same pattern: a private field with its
' default, a public property over it, a private Read_ method, and a private Save_ method that
' writes the field. Each Read_ method first checks whether the value is stored. If it is not, it
' writes the field and then reads the value again. Flags and integers are stored as DWord values,
' the directory as a string and the font size as the raw bytes of a Single. The Read_ and Save_
' methods for one setting must use the same value name and kind, because each reader relies on a
' matching write for its first-run default.
Imports Microsoft.Win32

''' <summary>
''' Holds the general display settings in memory and mirrors them to values under one registry key,
''' Software\Polar\CITS GALROREN Pro\Settings\General. Property setters change only the fields, so
''' nothing reaches the registry until SaveAllGeneralSettingsToRegistry runs.
''' </summary>
Public Class COptionsSettings_CITS_General

    ''' <summary>
    ''' These flag defaults only survive construction when the registry has no stored value; in that
    ''' case the reader writes them there first. Each flag is stored as a DWord and turned back into
    ''' a Boolean with CBool, so 0 reads as False and any other number reads as True.
    ''' </summary>
    Private _blnShow_Summary As Boolean = True
    Private _blnShow_Tests As Boolean = True
    Private _blnShow_Results As Boolean = True
    Private _blnShow_Datalog As Boolean = True
    ''' <summary>
    ''' Stored under the value name LastUsedImportDir rather than a name that matches the property,
    ''' so renaming either side would stop finding paths saved earlier.
    ''' </summary>
    Private _strLastUsedDirectory As String = ""

    ''' <summary>
    ''' The window bounds all start at 0, so a first run stores zeros. They are kept as plain
    ''' numbers with no range or screen checks, and the caller decides how to apply them.
    ''' </summary>
    Private _intApplication_Form_Left As Integer = 0
    Private _intApplication_Form_Top As Integer = 0
    Private _intApplication_Form_Width As Integer = 0
    Private _intApplication_Form_Height As Integer = 0
    ''' <summary>
    ''' Kept as a plain integer; this class attaches no meaning to its values and only stores and
    ''' returns them.
    ''' </summary>
    Private _intApplication_Form_State As Integer = 0

    ''' <summary>
    ''' The default of 8 is what gets written on a first run. Unlike the other numeric settings, it
    ''' is stored not as a DWord but as the four bytes from BitConverter.GetBytes, which are read
    ''' back with BitConverter.ToSingle.
    ''' </summary>
    Private _sngDataFontSize As Single = 8
    ''' <summary>
    ''' Starts at 0, which is the value seeded into the registry when Number_Precision is not yet
    ''' stored.
    ''' </summary>
    Private _intNumberPrecision As Integer = 0

    ''' <summary>
    ''' Off by default. Two separate Save_ methods write it as a DWord under Debug_Logger_On: one is
    ''' used by the reader for seeding and the other by the full save.
    ''' </summary>
    Private _blnDebugLoggerOn As Boolean = False

    ''' <summary>
    ''' Created by a field initializer, which runs before the body of Sub New, so it already exists
    ''' when the constructor calls ReadAllGeneralSettingsFromRegistry. Every registry read and write
    ''' in this class goes through it.
    ''' </summary>
    Private _regOps As New CRegOps()

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the font size used for the data
    ''' </summary>
    Public Property FontSize() As Single
        Get
            Return _sngDataFontSize
        End Get
        Set(ByVal value As Single)
            ' No range check is made: any Single, including zero or a negative value, is kept and
            ' later saved as its raw bytes.
            _sngDataFontSize = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets Number of decimals to show
    ''' </summary>
    Public Property NumberPrecision() As Integer
        Get
            Return _intNumberPrecision
        End Get
        Set(ByVal value As Integer)
            ' Accepted as given, negative values included; nothing here limits it to a sensible
            ' count of decimals.
            _intNumberPrecision = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets whether the debug logger is on
    ''' </summary>
    Public Property DebugLoggerOn() As Boolean
        Get
            Return _blnDebugLoggerOn
        End Get
        Set(ByVal value As Boolean)
            _blnDebugLoggerOn = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets whether the datalog is shown
    ''' </summary>
    Public Property Show_Datalog() As Boolean
        Get
            Return _blnShow_Datalog
        End Get
        Set(ByVal value As Boolean)
            _blnShow_Datalog = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets whether the results are shown
    ''' </summary>
    Public Property Show_Results() As Boolean
        Get
            Return _blnShow_Results
        End Get
        Set(ByVal value As Boolean)
            _blnShow_Results = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets whether the tests are shown
    ''' </summary>
    Public Property Show_Tests() As Boolean
        Get
            Return _blnShow_Tests
        End Get
        Set(ByVal value As Boolean)
            _blnShow_Tests = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets whether the summary is shown
    ''' </summary>
    Public Property Show_Summary() As Boolean
        Get
            Return _blnShow_Summary
        End Get
        Set(ByVal value As Boolean)
            _blnShow_Summary = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the last used directory
    ''' </summary>
    Public Property LastUsedDirectory() As String
        Get
            Return _strLastUsedDirectory
        End Get
        Set(ByVal value As String)
            ' Not checked or normalized. An empty string is accepted here, but on the next
            ' construction an empty stored value is treated as absent, so the reader writes the
            ' field again.
            _strLastUsedDirectory = value
        End Set
    End Property

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the left position of the application form
    ''' </summary>
    Public Property Application_Form_Left() As Integer
        Get
            Return _intApplication_Form_Left
        End Get
        Set(ByVal value As Integer)
            _intApplication_Form_Left = value
        End Set
    End Property

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the height of the application form
    ''' </summary>
    Public Property Application_Form_Height() As Integer
        Get
            Return _intApplication_Form_Height
        End Get
        Set(ByVal value As Integer)
            _intApplication_Form_Height = value
        End Set
    End Property

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the window state of the application form
    ''' </summary>
    Public Property Application_Form_State() As Integer
        Get
            Return _intApplication_Form_State
        End Get
        Set(ByVal value As Integer)
            ' Any integer is accepted and later stored unchanged as a DWord.
            _intApplication_Form_State = value
        End Set
    End Property
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the top position of the application form
    ''' </summary>
    Public Property Application_Form_Top() As Integer
        Get
            Return _intApplication_Form_Top
        End Get
        Set(ByVal value As Integer)
            _intApplication_Form_Top = value
        End Set
    End Property

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Sets/Gets the width of the application form
    ''' </summary>
    Public Property Application_Form_Width() As Integer
        Get
            Return _intApplication_Form_Width
        End Get
        Set(ByVal value As Integer)
            _intApplication_Form_Width = value
        End Set
    End Property

    ''' <summary>
    ''' Loading in the constructor means every new instance reflects the registry at that moment.
    ''' Because missing values get their defaults written, merely creating an instance can change
    ''' the registry.
    ''' </summary>
    Public Sub New()
        ReadAllGeneralSettingsFromRegistry()
    End Sub

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves all general settings to the registry
    ''' </summary>
    Public Sub SaveAllGeneralSettingsToRegistry()
        ' Writes every setting from its current field, whether or not it was changed. The order
        ' has no effect because each call writes its own value name. The debug flag goes through
        ' Save_RegistrySetting_DebugLoggerOn here, not the underscored method the reader uses for
        ' seeding.
        Save_RegistrySetting_Show_Summary()
        Save_RegistrySetting_Show_Tests()
        Save_RegistrySetting_Show_Results()
        Save_RegistrySetting_Show_Datalog()
        Save_RegistrySetting_DebugLoggerOn()
        Save_RegistrySetting_LastUsedDirectory()
        Save_RegistrySetting_DataFontSize()
        Save_RegistrySetting_NumberPrecision()
        Save_RegistrySetting_Application_Form_Left()
        Save_RegistrySetting_Application_Form_Top()
        Save_RegistrySetting_Application_Form_Width()
        Save_RegistrySetting_Application_Form_Height()
        Save_RegistrySetting_Application_Form_State()
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads all general settings from the registry
    ''' </summary>
    Public Sub ReadAllGeneralSettingsFromRegistry()
        ' Calling this again after construction discards unsaved property changes for values
        ' already in the registry, because their fields are overwritten. For any value that is
        ' missing, it first writes the current, possibly changed, field and then reads that back.
        Read_RegistrySetting_Show_Summary()
        Read_RegistrySetting_Show_Tests()
        Read_RegistrySetting_Show_Results()
        Read_RegistrySetting_Show_Datalog()
        Read_RegistrySetting_DebugLoggerOn()
        Read_RegistrySetting_DataFontSize()
        Read_RegistrySetting_NumberPrecision()
        Read_RegistrySetting_LastUsedDirectory()
        Read_RegistrySetting_Application_Form_Left()
        Read_RegistrySetting_Application_Form_Top()
        Read_RegistrySetting_Application_Form_Width()
        Read_RegistrySetting_Application_Form_Height()
        Read_RegistrySetting_Application_Form_State()
    End Sub
    '-------------------------------------------------------------------------
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Show_Summary()
        ' The first read only decides whether the value exists, with -1 treated as the absent
        ' marker. The field is then loaded from a second read, so after seeding it comes back as
        ' what was just written; on a first run that is True, since the field starts True.
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Summary")

        ' Seeding writes the field's current value. A value actually stored as -1 takes this path
        ' too, and is replaced by the field before the reread.
        If varTemp = -1 Then Save_RegistrySetting_Show_Summary()

        ' CBool maps the stored integer: 0 gives False, and any other value, such as 1, gives
        ' True.
        _blnShow_Summary = CBool(_regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Summary"))
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Show_Tests()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Tests")

        ' Same check, seed and reread sequence as Show_Summary, keyed on the value name
        ' Show_Tests.
        If varTemp = -1 Then Save_RegistrySetting_Show_Tests()

        _blnShow_Tests = CBool(_regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Tests"))
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Show_Results()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Results")

        ' Same sequence for Show_Results; a first run stores the default True and reads it back.
        If varTemp = -1 Then Save_RegistrySetting_Show_Results()

        _blnShow_Results = CBool(_regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_Results"))
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Show_Datalog()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_DataLog")

        ' The value name is spelled Show_DataLog, and Save_RegistrySetting_Show_Datalog uses the
        ' same spelling, so the seed lands where this read looks.
        If varTemp = -1 Then Save_RegistrySetting_Show_Datalog()

        _blnShow_Datalog = CBool(_regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Show_DataLog"))
    End Sub

    Private Sub Read_RegistrySetting_DebugLoggerOn()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Debug_Logger_On")

        ' Seeds through Save_RegistrySetting_Debug_Logger_On, which writes the same name and kind
        ' as Save_RegistrySetting_DebugLoggerOn, the method used by the full save.
        If varTemp = -1 Then Save_RegistrySetting_Debug_Logger_On()

        ' With the default False, a first run stores the flag and reads it back, so it comes out
        ' False.
        _blnDebugLoggerOn = CBool(_regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Debug_Logger_On"))
    End Sub

    Private Sub Read_RegistrySetting_DataFontSize()
        Dim varTemp As Byte()

        ' Binary values are read as a byte array, and the absence check here is Nothing rather
        ' than -1.
        varTemp = _regOps.ReadRegistrySettingsValue_ByteArray(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Data_Font_Size")

        ' Seeding writes BitConverter.GetBytes of the current field, the same four-byte form
        ' Save_RegistrySetting_DataFontSize uses. With the default 8, the reread gives 8 back.
        If varTemp Is Nothing Then _
             _regOps.WriteRegistrySettingsValue(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Data_Font_Size", BitConverter.GetBytes(_sngDataFontSize), RegistryValueKind.Binary)

        ' ToSingle reads four bytes from index 0 in the machine's byte order. A stored array
        ' shorter than four bytes makes it throw, and any bytes after the first four are ignored.
        _sngDataFontSize = BitConverter.ToSingle(_regOps.ReadRegistrySettingsValue_ByteArray(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Data_Font_Size"), 0)
    End Sub

    Private Sub Read_RegistrySetting_NumberPrecision()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Number_Precision")

        ' A -1 here is treated as missing; with the default 0, a first run stores 0 and reads it
        ' back.
        If varTemp = -1 Then Save_RegistrySetting_NumberPrecision()

        ' The integer goes straight into the field with no conversion, unlike the flags, which
        ' pass through CBool.
        _intNumberPrecision = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Number_Precision")
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_LastUsedDirectory()
        Dim varTemp As String

        varTemp = _regOps.ReadRegistrySettingsValue_String(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "LastUsedImportDir")

        ' For strings the absent marker is the empty string. Seeding then writes the current
        ' field, which on first construction is also empty, so the reread returns an empty string
        ' as well.
        If varTemp = "" Then Save_RegistrySetting_LastUsedDirectory()

        _strLastUsedDirectory = _regOps.ReadRegistrySettingsValue_String(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "LastUsedImportDir")
    End Sub

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Application_Form_Left()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Left")

        ' Positions go through the same -1 check as the flags, so the value seeded on a first run
        ' is the field's 0.
        If varTemp = -1 Then Save_RegistrySetting_Application_Form_Left()

        _intApplication_Form_Left = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Left")
    End Sub

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Application_Form_Top()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Top")

        ' Same sequence for the top edge; the field keeps whatever the reread returns.
        If varTemp = -1 Then Save_RegistrySetting_Application_Form_Top()

        _intApplication_Form_Top = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Top")
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Application_Form_Width()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Width")

        ' Same sequence for the width; a stored -1 is rewritten with the current field before the
        ' reread.
        If varTemp = -1 Then Save_RegistrySetting_Application_Form_Width()

        _intApplication_Form_Width = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Width")
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Application_Form_Height()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Height")

        ' Same sequence for the height, seeded with 0 on a first run.
        If varTemp = -1 Then Save_RegistrySetting_Application_Form_Height()

        _intApplication_Form_Height = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_Height")
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the setting from the registry
    ''' </summary>
    Private Sub Read_RegistrySetting_Application_Form_State()
        Dim varTemp As Integer

        varTemp = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_State")

        ' The state is seeded with 0 on a first run and then returned unchanged as an integer.
        If varTemp = -1 Then Save_RegistrySetting_Application_Form_State()

        _intApplication_Form_State = _regOps.ReadRegistrySettingsValue_Integer(
                                      "Software\Polar\CITS GALROREN Pro\Settings\General", "Application_Form_State")
    End Sub

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Show_Summary()
        ' The Boolean field is passed as it is, with DWord kind, and CRegOps turns it into the
        ' stored number. The readers map 0 back to False and anything else to True.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Show_Summary", _blnShow_Summary, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Show_Tests()
        ' Writes Show_Tests in the same form the reader expects for CBool.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Show_Tests", _blnShow_Tests, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Show_Results()
        ' Writes Show_Results; used both for seeding and by the full save.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Show_Results", _blnShow_Results, RegistryValueKind.DWord)


    End Sub

    Private Sub Save_RegistrySetting_Debug_Logger_On()
        ' Called only from Read_RegistrySetting_DebugLoggerOn to seed a missing value, and it
        ' writes exactly what Save_RegistrySetting_DebugLoggerOn writes.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Debug_Logger_On", _blnDebugLoggerOn, RegistryValueKind.DWord)
    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_DebugLoggerOn()
        ' Used by SaveAllGeneralSettingsToRegistry. Keep its value name and kind in step with the
        ' seeding method above and with the reader.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Debug_Logger_On", _blnDebugLoggerOn, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Show_Datalog()
        ' Writes under Show_DataLog to match the reader's spelling.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Show_DataLog", _blnShow_Datalog, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_LastUsedDirectory()
        ' Written as a string value even when empty, and the reader will then treat that empty
        ' value as absent.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "LastUsedImportDir", _strLastUsedDirectory, RegistryValueKind.String)


    End Sub

    Private Sub Save_RegistrySetting_DataFontSize()
        ' Converts the Single to its four raw bytes, so the registry holds a binary value rather
        ' than a readable number. Read_RegistrySetting_DataFontSize expects exactly this form.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Data_Font_Size", BitConverter.GetBytes(_sngDataFontSize), RegistryValueKind.Binary)


    End Sub
    Private Sub Save_RegistrySetting_NumberPrecision()
        ' Any integer, negatives included, is written unchanged as a DWord.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Number_Precision", _intNumberPrecision, RegistryValueKind.DWord)


    End Sub

    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Application_Form_Left()
        ' Writes the left position as a DWord; saving -1 here would make the next construction
        ' treat it as missing.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Application_Form_Left", _intApplication_Form_Left, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Application_Form_Top()
        ' Writes the top position as a DWord under the name its reader uses.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Application_Form_Top", _intApplication_Form_Top, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Application_Form_Width()
        ' Writes the width exactly as held in the field, with no check against zero or negatives.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Application_Form_Width", _intApplication_Form_Width, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Application_Form_Height()
        ' Writes the height as a DWord, mirroring the width.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Application_Form_Height", _intApplication_Form_Height, RegistryValueKind.DWord)


    End Sub
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Saves the setting to the registry
    ''' </summary>
    Private Sub Save_RegistrySetting_Application_Form_State()
        ' Writes the state integer unchanged as a DWord; it is the last call in
        ' SaveAllGeneralSettingsToRegistry.
        _regOps.WriteRegistrySettingsValue("Software\Polar\CITS GALROREN Pro\Settings\General",
                                           "Application_Form_State", _intApplication_Form_State, RegistryValueKind.DWord)


    End Sub


End Class
