' Keeps three result-display options (a results filter and two Boolean flags) and persists each
' one as a separate value under one Results registry key through a CRegOps instance. New loads all
' of them. Each read treats -1 as missing: it writes the field's default, then reads the value
' again. SaveAllSettingsToRegistry is the only public way to persist changes, because the
' individual save methods are private.
Imports CommonCE.MEnums

''' <summary>
''' Each property only reads or writes its field; nothing reaches the registry until
''' SaveAllSettingsToRegistry is called.
''' </summary>
Public Class COptionsSettings_CITS_Results
#Region " Properties "
    Public Property ResultsFilter() As eRESULTS_FILTER
        Get
            Return _eResultsFilter
        End Get
        Set(ByVal Value As eRESULTS_FILTER)
            _eResultsFilter = Value
        End Set
    End Property

    Public Property Results_ShowMinMax() As Boolean
        Get
            Return _blnResults_ShowMinMax
        End Get
        Set(ByVal Value As Boolean)
            _blnResults_ShowMinMax = Value
        End Set
    End Property

    Public Property Results_ShowCp_Cpk() As Boolean
        Get
            Return _blnResults_ShowCp_Cpk
        End Get
        Set(ByVal Value As Boolean)
            _blnResults_ShowCp_Cpk = Value
        End Set
    End Property

#End Region
#Region " Constructor and Member Variable Declarations "
    ''' <summary>
    ''' Field initializers run before this body, so missing registry values are seeded with True,
    ''' True and SHOW_ALL_RESULTS.
    ''' </summary>
    Public Sub New()
        Call ReadAllSettingsFromRegistry()
    End Sub
    ' Results - Show Min and Max
    Private _blnResults_ShowMinMax As Boolean = True
    ' Results - Show Cp & Cpk
    Private _blnResults_ShowCp_Cpk As Boolean = True
    ' Results filter
    Private _eResultsFilter As eRESULTS_FILTER = eRESULTS_FILTER.SHOW_ALL_RESULTS
    ' registry operations object
    Private _regOps As New CRegOps()

#End Region
#Region " Constants "
    Private Const cRegistryKeyString_Settings_Results As String = "Software\Polar\CITS GALROREN Pro\Settings\Results"
    Private Const cRegistryValueString_Results_ShowMinMax As String = "Show_Z_Min_Max"
    Private Const cRegistryValueString_Results_ShowCp_Cpk As String = "Show_Cp_Cpk"
    Private Const cRegistryValueString_Results_Results_Filter As String = "Results_Filter"

#End Region
#Region " Method Declarations "

    ''' <summary>
    ''' Always writes all three values, even if only one property was changed.
    ''' </summary>
    Public Sub SaveAllSettingsToRegistry()
        Save_RegistrySetting_Results_ShowMinMax()
        Save_RegistrySetting_Results_ShowCp_Cpk()
        Save_RegistrySetting_ResultsFilter()
    End Sub

    ''' <summary>
    ''' Public, so callers can reload the stored values and discard unsaved property changes.
    ''' </summary>
    Public Sub ReadAllSettingsFromRegistry()
        Read_RegistrySetting_Results_ShowMinMax()
        Read_RegistrySetting_Results_ShowCp_Cpk()
        Read_RegistrySetting_ResultsFilter()
    End Sub

    ''' <summary>
    ''' CType performs no range check, so any stored integer becomes an eRESULTS_FILTER value,
    ''' including numbers outside the enum.
    ''' </summary>
    Private Sub Read_RegistrySetting_ResultsFilter()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_Results_Filter)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_ResultsFilter()
        End If
        ' Value already exist in registry
        _eResultsFilter = CType(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_Results_Filter), eRESULTS_FILTER)
    End Sub

    ''' <summary>
    ''' CBool turns a stored 0 into False and any other integer into True.
    ''' </summary>
    Private Sub Read_RegistrySetting_Results_ShowMinMax()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowMinMax)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_Results_ShowMinMax()
        End If
        ' Value already exist in registry
        _blnResults_ShowMinMax = CBool(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowMinMax))
    End Sub

    ''' <summary>
    ''' The same seed-then-reread pattern as the min/max flag.
    ''' </summary>
    Private Sub Read_RegistrySetting_Results_ShowCp_Cpk()
        Dim intTempValueForCheckIsVale As Integer = _regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowCp_Cpk)
        If intTempValueForCheckIsVale = -1 Then
            ' Value does not exist in registry, write default value back
            Call Save_RegistrySetting_Results_ShowCp_Cpk()
        End If
        ' Value already exist in registry
        _blnResults_ShowCp_Cpk = CBool(_regOps.ReadRegistrySettingsValue_Integer(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowCp_Cpk))
    End Sub

    Private Sub Save_RegistrySetting_Results_ShowMinMax()
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowMinMax, _blnResults_ShowMinMax, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_Results_ShowCp_Cpk()
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_ShowCp_Cpk, _blnResults_ShowCp_Cpk, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    Private Sub Save_RegistrySetting_ResultsFilter()
        ' The enum is passed as-is with the DWord kind, so its underlying integer is what gets
        ' stored.
        Call _regOps.WriteRegistrySettingsValue(cRegistryKeyString_Settings_Results, cRegistryValueString_Results_Results_Filter, _eResultsFilter, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub


#End Region

End Class
