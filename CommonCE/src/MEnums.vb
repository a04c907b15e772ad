Option Strict On

''' <summary>
''' Enumerations shared by the program, the settings and the report engine. A Module, so the enums
''' can be named bare wherever CommonCE or CommonCE.MEnums is imported.
''' </summary>
Public Module MEnums

    ''' <summary>
    ''' Which boards the results views, statistics and printout include. Stored in the registry as
    ''' its Integer value, so the numbers must not change.
    ''' </summary>
    Public Enum eRESULTS_FILTER As Integer
        SHOW_ALL_RESULTS = 0
        SHOW_PASSED_RESULTS = 1
        SHOW_FAILED_RESULTS = 2
    End Enum

    ''' <summary>
    ''' UI languages. Save_UI_LanguageSetting stores each as its own culture name: en, de, de-ch,
    ''' ja-jp, ko, zh-sg and zh-tw.
    ''' </summary>
    Public Enum eLANGUAGE As Integer
        ENGLISH = 0
        GERMAN = 1
        ''' <summary>English/German multi language, culture "de-ch".</summary>
        SWISS = 2
        JAPANESE = 3
        KOREAN = 4
        ''' <summary>Chinese simplified, culture "zh-sg".</summary>
        CHINESE = 5
        ''' <summary>Chinese traditional, culture "zh-tw".</summary>
        CHINESE2 = 6
    End Enum

    ''' <summary>
    ''' Report sections, in the order they are printed.
    ''' </summary>
    Public Enum eDATA_SECTION As Integer
        SUMMARY = 0
        TESTLIST = 1
        RESULTS = 2
        DATALOG = 3
    End Enum

    ''' <summary>
    ''' Stored as an Integer print setting; the report engine reads 0 as portrait.
    ''' </summary>
    Public Enum ePAGE_ORIENTATION As Integer
        PORTRAIT = 0
        LANDSCAPE = 1
    End Enum

    ''' <summary>
    ''' Data log columns by field ID, the same IDs that CCITS_DataLog_FieldValuesRow.GetFieldValue_ByFieldID
    ''' and CCITS_DataFieldHeader.FieldID use.
    ''' </summary>
    Public Enum eCOLUMN_LABEL As Integer
        Index = 100
        Station = 101
        Description = 102
        Z_Nominal = 103
        Layer = 104
        Tol_plus = 105
        Tol_minus = 106
        Vp = 107
        Loss_Comp = 108
        Method = 109
        Differential_Structure = 110
        Horizontal = 111
        Range_Vertical = 112
        Probe_Length = 113
        Test_From = 114
        Test_To = 115
        Result = 116
        Average = 117
        SD = 118
        Max_Ohms = 119
        Min_Ohms = 120
        Odd_Mode = 121
        Even_Mode = 122
        Barcode = 123
        Board_Serial = 124
        Date_Code = 125
        Operator_Name = 126
        Job_Number = 127
        Date_d_m_y = 128
        Time = 129
        Customer = 130
        Board_Type = 131
        Part_Number = 132
        User_Field_1 = 133
        User_Field_2 = 134
        User_Field_3 = 135
        User_Field_4 = 136
        Revision_Number = 137
        Instrument_CITS_Serial = 138
        Channel = 200
        Side = 201
        Group = 202
        Spread_Z = 203
        Zs = 204
        Unbalance_Limit = 205
        Unbalance = 206
        Probe_ID = 207
        Loss_Comp_Start = 208
        XTalk = 209
        Valid_Cal = 300
        Instrument_TDRType = 301
        Crosstalk_Limit = 302
        Crosstalk_Test = 303
        Coupon_Length = 304
        Instrument_Class = 305
        LPE1En = 400
        LPE2En = 401
        LPE1ZNom = 402
        LPE2ZNom = 403
        LPE1At = 404
        LPE2At = 405
        LPEZ1 = 406
        LPEZ2 = 407
        LPE1TolPlus = 408
        LPE1TolMinus = 409
        LPE2TolPlus = 410
        LPE2TolMinus = 411
        LossMethod = 500
        SpringStructNumber = 501
        IntTolEnabled_En = 502
        IntTolPass = 503
        IntTolFail = 504
        COND_LowFreq_ImpTol1Pass = 505
        COND_LowFreq_ImpTol1Fail = 506
        COND_HighFreq_ImpTol2Pass = 507
        COND_HighFreq_ImpTol2Fail = 508
        CommonZ = 525
        Max_Min_Tol = 550
        Max_Min = 551
        SPC1 = 10000
        SPC2 = 10001
    End Enum

End Module
