
''' <summary>
''' Holds the print-layout options (margins, page orientation, manufacturer and user logo display,
''' logo path, margin guides) and persists each one as a separate value under one Printing registry
''' key through a CRegOps instance. The constructor loads every setting at once. For each setting,
''' the read step checks whether a value is present; if not, it writes the field's built-in default
''' and then reads the value back, so the registry is seeded on first use. Callers change the
''' properties in memory and must call SaveAllPrintSettingsToRegistry, or a single Save_ method, to
''' make the change persist.
''' </summary>
Public Class COptionsSettings_CITS_Printer
#Region " Properties "
    ' Page Margins
    ' /////////////////////////////////////
    Public Property InchMargins() As Drawing.Printing.Margins
        Get
            ' Returns the Margins object the class holds, not a copy, so editing its
            ' Left/Top/Right/Bottom changes what Save_RegistrySetting_InchMargins writes later.
            Return _inchMargins
        End Get
        Set(ByVal Value As Drawing.Printing.Margins)
            ' A Nothing value here would make both the margin save and the margin read fail when
            ' they access .Left.
            _inchMargins = Value
        End Set
    End Property
    ' Page Orientation
    ' /////////////////////////////////////
    Public Property PageOrientation() As Integer
        Get
            Return _intPageOrientation
        End Get
        Set(ByVal Value As Integer)
            ' Any Integer is accepted; nothing checks that it is one of the ePAGE_ORIENTATION
            ' values.
            _intPageOrientation = Value
        End Set
    End Property
    ' Show Manufacturer Logo
    ' /////////////////////////////////////
    Public Property ShowPolarLogo() As Boolean
        Get
            Return _blnShowPolarLogo
        End Get
        Set(ByVal Value As Boolean)
            _blnShowPolarLogo = Value
        End Set
    End Property
    ' Show User Logo
    ' /////////////////////////////////////
    Public Property ShowUserLogo() As Boolean
        Get
            Return _blnShowUserLogo
        End Get
        Set(ByVal Value As Boolean)
            _blnShowUserLogo = Value
        End Set
    End Property
    ' User Logo Path
    ' /////////////////////////////////////
    Public Property UserLogoPath() As String
        Get
            Return _strUserLogoPath
        End Get
        Set(ByVal Value As String)
            _strUserLogoPath = Value
        End Set
    End Property
    ' Show Margin Guides
    ' /////////////////////////////////////
    Public Property ShowMarginGuides() As Boolean
        Get
            Return _blnShowMarginGuides
        End Get
        Set(ByVal Value As Boolean)
            _blnShowMarginGuides = Value
        End Set
    End Property

#End Region
#Region " Method Declarations "

    ''' <summary>
    ''' Writes only what is held in memory and reads nothing back, so every stored print value is
    ''' overwritten with the current property values.
    ''' </summary>
    Public Sub SaveAllPrintSettingsToRegistry()
        Save_RegistrySetting_InchMargins()
        Save_RegistrySetting_PageOrientation()
        Save_RegistrySetting_ShowPolarLogo()
        Save_RegistrySetting_ShowUserLogo()
        Save_RegistrySetting_UserLogoPath()
        Save_RegistrySetting_ShowMarginGuides()
    End Sub

    Public Sub Save_RegistrySetting_InchMargins()
        ' Margins stores hundredths of an inch, so a one-inch margin is written as the DWord 100.
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginLeft, _inchMargins.Left, Microsoft.Win32.RegistryValueKind.DWord)
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginTop, _inchMargins.Top, Microsoft.Win32.RegistryValueKind.DWord)
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginRight, _inchMargins.Right, Microsoft.Win32.RegistryValueKind.DWord)
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginBottom, _inchMargins.Bottom, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub
    Public Sub Save_RegistrySetting_PageOrientation()
        ' The orientation is stored as its integer enum value, so it reads back directly without
        ' conversion.
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_PageOrientation, _intPageOrientation, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub
    Public Sub Save_RegistrySetting_ShowPolarLogo()
        ' The Boolean is handed to CRegOps with the DWord kind; turning it into a number is left
        ' to that call.
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowPolarLogo, _blnShowPolarLogo, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub
    Public Sub Save_RegistrySetting_ShowUserLogo()
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowUserLogo, _blnShowUserLogo, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub
    Public Sub Save_RegistrySetting_UserLogoPath()
        ' The path is the only print setting stored with the String kind; the other five use
        ' DWord.
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_UserLogoPath, _strUserLogoPath, Microsoft.Win32.RegistryValueKind.String)
    End Sub
    Public Sub Save_RegistrySetting_ShowMarginGuides()
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowMarginGuides, _blnShowMarginGuides, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    ''' <summary>
    ''' Each step touches only its own registry value and field, so the order here does not matter;
    ''' New calls this before any property can be read.
    ''' </summary>
    Public Sub ReadAllPrintSettingsFromRegistry()
        Read_RegistrySetting_InchMargins()
        Read_RegistrySetting_PageOrientation()
        Read_RegistrySetting_ShowPolarLogo()
        Read_RegistrySetting_ShowUserLogo()
        Read_RegistrySetting_UserLogoPath()
        Read_RegistrySetting_ShowMarginGuides()
    End Sub

    ''' <summary>
    ''' Each edge repeats one pattern: a reading of -1 counts as missing, the in-memory edge is
    ''' written, and the value is read again. On a first run Left is absent, the default Margins
    ''' value of 100 is written, and the second read sets Left to 100.
    ''' </summary>
    Private Sub Read_RegistrySetting_InchMargins()
        ' Left
        Dim intTempValueForCheckIsVale As Integer
        intTempValueForCheckIsVale = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginLeft)
        If intTempValueForCheckIsVale = -1 Then
            Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginLeft, _inchMargins.Left, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        ' The second read, rather than the first result, is assigned, so the field ends up equal
        ' to what is stored even right after a write-back.
        _inchMargins.Left = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginLeft)
        ' Top
        intTempValueForCheckIsVale = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginTop)
        If intTempValueForCheckIsVale = -1 Then
            Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginTop, _inchMargins.Top, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        ' The same seed-then-reread pattern as Left, applied to the top edge.
        _inchMargins.Top = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginTop)
        ' Right
        intTempValueForCheckIsVale = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginRight)
        If intTempValueForCheckIsVale = -1 Then
            Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginRight, _inchMargins.Right, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        _inchMargins.Right = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginRight)
        ' Bottom
        intTempValueForCheckIsVale = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginBottom)
        If intTempValueForCheckIsVale = -1 Then
            Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginBottom, _inchMargins.Bottom, Microsoft.Win32.RegistryValueKind.DWord)
        End If
        ' The bottom edge is the last one loaded; after this all four edges match the registry.
        _inchMargins.Bottom = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_InchMarginBottom)
    End Sub
    ''' <summary>
    ''' Seeds the registry with the Landscape default from the field initializer when no orientation
    ''' is stored yet.
    ''' </summary>
    Private Sub Read_RegistrySetting_PageOrientation()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_PageOrientation)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_PageOrientation()
        End If
        ' Value already exist in registry
        _intPageOrientation = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_PageOrientation)
    End Sub
    ''' <summary>
    ''' The value is stored as an integer, and CBool turns 0 into False and any other number into
    ''' True.
    ''' </summary>
    Private Sub Read_RegistrySetting_ShowPolarLogo()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowPolarLogo)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_ShowPolarLogo()
        End If
        ' Value already exist in registry
        _blnShowPolarLogo = CBool(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowPolarLogo))
    End Sub
    Private Sub Read_RegistrySetting_ShowUserLogo()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowUserLogo)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_ShowUserLogo()
        End If
        ' Value already exist in registry
        _blnShowUserLogo = CBool(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowUserLogo))
    End Sub
    ''' <summary>
    ''' Here an empty string, not -1, marks the value as missing. Because the default path is also
    ''' empty, an empty stored path is written back as empty on every load, which leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub Read_RegistrySetting_UserLogoPath()
        Dim strTempValueForCheckIsVale As String = ""
        strTempValueForCheckIsVale = _regOps.ReadRegistrySettingsValue_String(cRegistryKeyString_Settings_Printing, cRegistryValueString_UserLogoPath)
        If strTempValueForCheckIsVale = "" Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_UserLogoPath()
        End If
        ' Value already exist in registry
        _strUserLogoPath = _regOps.ReadRegistrySettingsValue_String(cRegistryKeyString_Settings_Printing, cRegistryValueString_UserLogoPath)
    End Sub
    ''' <summary>
    ''' Margin guides default to off, so on a first run 0 is written and the setting reads back
    ''' False.
    ''' </summary>
    Private Sub Read_RegistrySetting_ShowMarginGuides()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowMarginGuides)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_ShowMarginGuides()
        End If
        ' Value already exist in registry
        _blnShowMarginGuides = CBool(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Printing, cRegistryValueString_ShowMarginGuides))
    End Sub

#End Region
#Region " Constructor and Member Variable Declarations "
    ''' <summary>
    ''' VB runs field initializers before the body of New, so the defaults and the _regOps instance
    ''' already exist when missing values are written back.
    ''' </summary>
    Public Sub New()
        ' The registry is read while the object is being built, so a failing registry call
        ' surfaces as an exception from New.
        Call ReadAllPrintSettingsFromRegistry()
    End Sub
    ' Page Margins
    Private _inchMargins As New Drawing.Printing.Margins
    ' Page Orientation
    Private _intPageOrientation As Integer = CommonCE.MEnums.ePAGE_ORIENTATION.LANDSCAPE
    ' Show Manufacturer Logo
    Private _blnShowPolarLogo As Boolean = True
    ' Show User Logo
    Private _blnShowUserLogo As Boolean
    ' User Logo Path
    Private _strUserLogoPath As String = ""
    ' Show Margin Guides
    Private _blnShowMarginGuides As Boolean = False
    ' Registry operations object
    Private _regOps As New CRegOps

#End Region
#Region " Constants "

    ''' <summary>
    ''' All print values sit under this single subkey; the constants below name the values inside
    ''' it.
    ''' </summary>
    Private Const cRegistryKeyString_Settings_Printing As String = "Software\Polar\CITS GALROREN Pro\Settings\Printing"
    ' Page Margins
    Private Const cRegistryValueString_InchMarginLeft As String = "InchMarginLeft"
    ''' <summary>
    ''' The four margin value names match the four Margins edges one to one.
    ''' </summary>
    Private Const cRegistryValueString_InchMarginTop As String = "InchMarginTop"
    Private Const cRegistryValueString_InchMarginRight As String = "InchMarginRight"
    Private Const cRegistryValueString_InchMarginBottom As String = "InchMarginBottom"
    ' Page Orientation
    Private Const cRegistryValueString_PageOrientation As String = "PageOrientation"
    ' Show Manufacturer Logo
    Private Const cRegistryValueString_ShowPolarLogo As String = "ShowPolarLogo"
    ' Show User Logo
    Private Const cRegistryValueString_ShowUserLogo As String = "ShowUserLogo"
    ' User Logo Path
    Private Const cRegistryValueString_UserLogoPath As String = "UserLogoPath"
    ' Show Margin Guides
    Private Const cRegistryValueString_ShowMarginGuides As String = "ShowMarginGuides"

#End Region
End Class
