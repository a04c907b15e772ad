''' <summary>
''' One column header, pairing a numeric field code with a display name. The one-argument
''' constructor leaves FieldName as an empty string.
''' </summary>
Public Class CCITS_DataFieldHeader
    ''' <summary>
    ''' Stays 0 until a constructor runs, but both constructors assign it, so every instance holds
    ''' the code it was built with.
    ''' </summary>
    Private _intFieldID As Integer = 0
    Private _strFieldName As String = ""

    Public Property FieldName() As String
        Get
            Return _strFieldName
        End Get
        Set(ByVal Value As String)
            _strFieldName = Value
        End Set
    End Property

    Public Property FieldID() As Integer
        Get
            Return _intFieldID
        End Get
        Set(ByVal Value As Integer)
            _intFieldID = Value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is stored: nothing checks pintID against the eFieldNumber members, so zero,
    ''' negative or unlisted codes are accepted.
    ''' </summary>
    Public Sub New(ByVal pintID As Integer)
        FieldID = pintID
    End Sub
    ''' <summary>
    ''' The name is stored as given, with no trimming or check for an empty value.
    ''' </summary>
    Public Sub New(ByVal pintID As Integer, ByVal pstrName As String)
        FieldID = pintID
        FieldName = pstrName
    End Sub

    ''' <summary>
    ''' Field codes of the v2.00 and v14.11 test-list and data-log field choices. Code 137 has no
    ''' name and 201, 207 and 304 are unused here.
    ''' </summary>
    Public Enum eFieldNumber As Integer
        ''' <summary>
        ''' Every member has an explicit value, so reordering these lines changes nothing. Changing
        ''' a value changes the code that code using the member name passes or compares.
        ''' </summary>
        Current_Range = 101
        Injected_Mass_mg = 102
        Sample_Thickness_mm = 103
        OD_Rejection_Threshold_Volt = 104
        Rejection_State_Bitmap = 105
        TestAgentDetection_Speed_Integration_Level_ID = 106
        TestAgentDetection_Speed_Integration_Level = 107
        Sample_Integration_Time_Second = 108
        TestAgentDetection_Acceptance_Threshold_Volt = 109
        Temperature_Correction_Coefficient = 110
        Detect_Range = 111
        Ion_Trap_Temperature = 112
        Ion_Trap_Bake = 113
        Ion_Trap_Voltage_1 = 114
        Ion_Trap_Voltage_2 = 115
        CycleTime_ms = 116
        Middle_Electrode = 117
        Between_Ring_Electrode = 118
        Reclaim_Mode_Duration = 119
        Reclaim_Mode_Repetition = 120
        Reclaim_Mode_Delay = 121
        EHV = 122
        EHV_Monitor = 123
        Resonance_Frequency = 124
        Resonance_Ratio = 125
        Calibration_Ratio = 126
        Calibrant = 127
        Laser_Temperature = 128
        Laser_Bias_Setpoint = 129
        Laser_Bias_Monitor = 130
        Ionizing_Mode = 131
        Scanning_Direction = 132
        Pump_Speed_Setting = 133
        Pump_Speed_Monitor = 134
        Stage = 135
        Rf_Repetition = 136
        Reagent_Flow = 138
        ''' <summary>
        ''' The next block starts at 200, so 139 to 199 have no member. Casting one of those numbers
        ''' to this enum still succeeds but yields an unnamed value.
        ''' </summary>
        Next_He_Stroke = 200
        Next_H2O_Dose = 202
        H2O_Supply_Pressure = 203
        DOS_Dose_Duration = 204
        Next_Dopant_Dose = 205
        Dopant_Supply_Pressure = 206
        Is_Dopant_Injection = 208
        Ion_Spray_Current = 209
        Discharge_Current = 300
        More_Discharge_Clean_Than_required = 301
        Charge_Repetition = 302
        Sdilog = 303
        InletCurrentRange = 305
        Substance_Name = 400
        Ms_range = 401
        Retention_Time = 402
        Real_Threshold = 403
        Resolving_Wavelength = 404
        Expanded_Wavelength = 405
        Resolving_Power = 406
        Relative_Resolution = 407
        Acquisition_Voltage = 408
        Main_Log = 409
        Start_To_Stop = 410
        Interval = 411
    End Enum
End Class
''' <summary>
''' Typed list of headers over CollectionBase. Nothing is rejected with ArgumentNullException.
''' Remove matches by reference because Equals is not overridden.
''' </summary>
Public NotInheritable Class CCITSDataFieldHeaderCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal Index As Integer) As CCITS_DataFieldHeader
        Get
            ' CType raises InvalidCastException if an object of another type was stored through
            ' the untyped IList interface that CollectionBase exposes.
            Return CType(List(Index), CCITS_DataFieldHeader)
        End Get
        Set(ByVal Value As CCITS_DataFieldHeader)
            List(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the zero-based position of the new header, which equals Count before the call.
    ''' </summary>
    Public Function Add(ByVal Item As CCITS_DataFieldHeader) As Integer
        Return List.Add(Item)
    End Function

    ''' <summary>
    ''' Index may equal Count, which appends. Headers from Index onward each move up one place, so
    ''' saved positions become stale.
    ''' </summary>
    Public Sub Insert(ByVal Index As Integer, ByVal Item As CCITS_DataFieldHeader)
        List.Insert(Index, Item)
    End Sub

    Public Sub Remove(ByVal Item As CCITS_DataFieldHeader)
        ' Raises ArgumentException when this exact instance is not in the list. A different header
        ' with the same ID and name is not matched.
        List.Remove(Item)
    End Sub

End Class
