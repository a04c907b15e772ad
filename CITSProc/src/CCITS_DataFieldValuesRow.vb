''' <summary>
''' Holds one data-log row as 83 text values, each reachable through a named property and through a
''' numeric field code in GetFieldValue_ByFieldID. ToString writes the same 83 values as one
''' pipe-separated line in ascending field-code order. That order is not the order the fields are
''' declared in, so the two must be kept in step by hand when a field is added.
''' CCITSDataLogFieldValuesRowCollection below is a typed list of these rows built on
''' CollectionBase. No value is parsed or checked anywhere, so numbers, dates and flags stay as
''' whatever text the caller stored.
''' </summary>
Public Class CCITS_DataLog_FieldValuesRow
    ''' <summary>
    ''' Every field starts as an empty string, so a fresh row returns "" for every known code and
    ''' its ToString is just 83 "|" characters.
    ''' </summary>
    Private _strIndex As String = ""
    Private _strStation As String = ""
    Private _strDescription As String = ""
    Private _strNominal_Ohms As String = ""
    Private _strLayer As String = ""
    Private _strTol_Plus As String = ""
    Private _strTol_Minus As String = ""
    Private _strVp As String = ""
    Private _strLoss_Comp As String = ""
    Private _strMethod As String = ""
    Private _strDifferential_Structure As String = ""
    Private _strHorizontal As String = ""
    Private _strRange_Vertical As String = ""
    Private _strProbe_Length As String = ""
    Private _strTest_From As String = ""
    Private _strTest_To As String = ""
    Private _strResult As String = ""
    Private _strAverage As String = ""
    Private _strSD As String = ""
    Private _strMax_Ohms As String = ""
    Private _strMin_Ohms As String = ""
    Private _strOdd_Mode As String = ""
    Private _strEven_Mode As String = ""
    Private _strBarcode As String = ""
    Private _strBoard_Serial As String = ""
    Private _strDate_Code As String = ""
    Private _strOperator_Name As String = ""
    Private _strJob_Number As String = ""
    ''' <summary>
    ''' Kept as raw text in whatever form the caller supplied; nothing here splits or converts it.
    ''' </summary>
    Private _strDate_d_m_y As String = ""
    Private _strTime As String = ""
    Private _strCustomer As String = ""
    Private _strBoard_Type As String = ""
    Private _strPart_Number As String = ""
    Private _strUser_Field_1 As String = ""
    Private _strUser_Field_2 As String = ""
    Private _strUser_Field_3 As String = ""
    Private _strUser_Field_4 As String = ""
    Private _strRevision_Number As String = ""
    ''' <summary>
    ''' Exposed through the property Instrument_CITS_Serial, not one named after this field, and
    ''' reached by field code 138.
    ''' </summary>
    Private _strInstrument_Serial As String = ""
    Private _strChannel As String = ""
    Private _strSide As String = ""
    Private _strGroup As String = ""
    Private _strSpread_Z As String = ""
    Private _strZs As String = ""
    Private _strUnbalance_Limit As String = ""
    Private _strUnbalance As String = ""
    Private _strProbe_ID As String = ""
    Private _strLoss_Comp_Start As String = ""
    Private _strXTalk As String = ""
    Private _strValid_Cal As String = ""
    Private _strInstrument_TDRType As String = ""
    Private _strCrosstalk_Limit As String = ""
    Private _strCrosstalk_Test As String = ""
    Private _strCoupon_Length As String = ""
    Private _strInstrument_Class As String = ""
    Private _strLPE1En As String = ""
    Private _strLPE2En As String = ""
    Private _strLPE1ZNom As String = ""
    Private _strLPE2ZNom As String = ""
    Private _strLPE1At As String = ""
    Private _strLPE2At As String = ""
    Private _strLPEZ1 As String = ""
    Private _strLPEZ2 As String = ""
    Private _strLPE1_TolPlus As String = ""
    Private _strLPE1_TolMinus As String = ""
    Private _strLPE2_TolPlus As String = ""
    Private _strLPE2_TolMinus As String = ""
    Private _strLoss_Method As String = ""
    Private _strStructNum As String = ""
    Private _strInt_Tol_En As String = ""
    Private _strInt_Tol_Pass As String = ""
    Private _strInt_Tol_Fail As String = ""
    Private _strLPE_I_Tol1Pass As String = ""
    Private _strLPE_I_Tol1Fail As String = ""
    Private _strLPE_I_Tol2Pass As String = ""
    Private _strLPE_I_Tol2Fail As String = ""
    ''' <summary>
    ''' Declared before _strCommonZ, but it has codes 600 and 601 and so is written after
    ''' _strMax_Min in ToString.
    ''' </summary>
    Private _strLPE_Regression_Start As String = ""
    Private _strLPE_Regression_End As String = ""
    Private _strCommonZ As String = ""
    Private _strMax_Min_Tol As String = ""
    Private _strMax_Min As String = ""
    ''' <summary>
    ''' The SPC pair has codes 10000 and 10001, the highest codes, so they are the last two values
    ''' ToString writes.
    ''' </summary>
    Private _strSPC1 As String = ""
    Private _strSPC2 As String = ""

    ''' <summary>
    ''' Each property below simply reads or writes its field, with no trimming, range check or null
    ''' check. Index is field code 100 and the first value (part 0) in ToString.
    ''' </summary>
    Public Property Index() As String
        Get
            Return _strIndex
        End Get
        Set(ByVal Value As String)
            _strIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 101, part 1 of the ToString line.
    ''' </summary>
    Public Property Station() As String
        Get
            Return _strStation
        End Get
        Set(ByVal Value As String)
            _strStation = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 102, part 2.
    ''' </summary>
    Public Property Description() As String
        Get
            Return _strDescription
        End Get
        Set(ByVal Value As String)
            _strDescription = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 103, part 3; the value is text even though it is a resistance, so callers must convert
    ''' it themselves.
    ''' </summary>
    Public Property Nominal_Ohms() As String
        Get
            Return _strNominal_Ohms
        End Get
        Set(ByVal Value As String)
            _strNominal_Ohms = Value
        End Set
    End Property
    Public Property Layer() As String
        Get
            Return _strLayer
        End Get
        Set(ByVal Value As String)
            _strLayer = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 105, part 5; the minus tolerance that follows is a separate code, 106.
    ''' </summary>
    Public Property Tol_Plus() As String
        Get
            Return _strTol_Plus
        End Get
        Set(ByVal Value As String)
            _strTol_Plus = Value
        End Set
    End Property
    Public Property Tol_Minus() As String
        Get
            Return _strTol_Minus
        End Get
        Set(ByVal Value As String)
            _strTol_Minus = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 107, part 7.
    ''' </summary>
    Public Property Vp() As String
        Get
            Return _strVp
        End Get
        Set(ByVal Value As String)
            _strVp = Value
        End Set
    End Property
    Public Property Loss_Comp() As String
        Get
            Return _strLoss_Comp
        End Get
        Set(ByVal Value As String)
            _strLoss_Comp = Value
        End Set
    End Property
    Public Property Method() As String
        Get
            Return _strMethod
        End Get
        Set(ByVal Value As String)
            _strMethod = Value
        End Set
    End Property
    Public Property Differential_Structure() As String
        Get
            Return _strDifferential_Structure
        End Get
        Set(ByVal Value As String)
            _strDifferential_Structure = Value
        End Set
    End Property
    Public Property Horizontal() As String
        Get
            Return _strHorizontal
        End Get
        Set(ByVal Value As String)
            _strHorizontal = Value
        End Set
    End Property
    Public Property Range_Vertical() As String
        Get
            Return _strRange_Vertical
        End Get
        Set(ByVal Value As String)
            _strRange_Vertical = Value
        End Set
    End Property
    Public Property Probe_Length() As String
        Get
            Return _strProbe_Length
        End Get
        Set(ByVal Value As String)
            _strProbe_Length = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 114, part 14; Test_To follows as code 115, part 15.
    ''' </summary>
    Public Property Test_From() As String
        Get
            Return _strTest_From
        End Get
        Set(ByVal Value As String)
            _strTest_From = Value
        End Set
    End Property
    Public Property Test_To() As String
        Get
            Return _strTest_To
        End Get
        Set(ByVal Value As String)
            _strTest_To = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 116, part 16. Result is text, so any pass or fail meaning is decided by the caller.
    ''' </summary>
    Public Property Result() As String
        Get
            Return _strResult
        End Get
        Set(ByVal Value As String)
            _strResult = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 117, part 17; SD, Max_Ohms and Min_Ohms follow as codes 118 to 120.
    ''' </summary>
    Public Property Average() As String
        Get
            Return _strAverage
        End Get
        Set(ByVal Value As String)
            _strAverage = Value
        End Set
    End Property
    Public Property SD() As String
        Get
            Return _strSD
        End Get
        Set(ByVal Value As String)
            _strSD = Value
        End Set
    End Property
    Public Property Max_Ohms() As String
        Get
            Return _strMax_Ohms
        End Get
        Set(ByVal Value As String)
            _strMax_Ohms = Value
        End Set
    End Property
    Public Property Min_Ohms() As String
        Get
            Return _strMin_Ohms
        End Get
        Set(ByVal Value As String)
            _strMin_Ohms = Value
        End Set
    End Property
    Public Property Odd_Mode() As String
        Get
            Return _strOdd_Mode
        End Get
        Set(ByVal Value As String)
            _strOdd_Mode = Value
        End Set
    End Property
    Public Property Even_Mode() As String
        Get
            Return _strEven_Mode
        End Get
        Set(ByVal Value As String)
            _strEven_Mode = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 123, part 23: Barcode comes after Even_Mode (122), even though its Case is listed
    ''' earlier in GetFieldValue_ByFieldID.
    ''' </summary>
    Public Property Barcode() As String
        Get
            Return _strBarcode
        End Get
        Set(ByVal Value As String)
            _strBarcode = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 124, part 24.
    ''' </summary>
    Public Property Board_Serial() As String
        Get
            Return _strBoard_Serial
        End Get
        Set(ByVal Value As String)
            _strBoard_Serial = Value
        End Set
    End Property
    Public Property Date_Code() As String
        Get
            Return _strDate_Code
        End Get
        Set(ByVal Value As String)
            _strDate_Code = Value
        End Set
    End Property
    Public Property Operator_Name() As String
        Get
            Return _strOperator_Name
        End Get
        Set(ByVal Value As String)
            _strOperator_Name = Value
        End Set
    End Property
    Public Property Job_Number() As String
        Get
            Return _strJob_Number
        End Get
        Set(ByVal Value As String)
            _strJob_Number = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 128, part 28; Time is stored separately as code 129.
    ''' </summary>
    Public Property Date_d_m_y() As String
        Get
            Return _strDate_d_m_y
        End Get
        Set(ByVal Value As String)
            _strDate_d_m_y = Value
        End Set
    End Property
    Public Property Time() As String
        Get
            Return _strTime
        End Get
        Set(ByVal Value As String)
            _strTime = Value
        End Set
    End Property
    Public Property Customer() As String
        Get
            Return _strCustomer
        End Get
        Set(ByVal Value As String)
            _strCustomer = Value
        End Set
    End Property
    Public Property Board_Type() As String
        Get
            Return _strBoard_Type
        End Get
        Set(ByVal Value As String)
            _strBoard_Type = Value
        End Set
    End Property
    Public Property Part_Number() As String
        Get
            Return _strPart_Number
        End Get
        Set(ByVal Value As String)
            _strPart_Number = Value
        End Set
    End Property
    ''' <summary>
    ''' The four user fields are codes 133 to 136, parts 33 to 36.
    ''' </summary>
    Public Property User_Field_1() As String
        Get
            Return _strUser_Field_1
        End Get
        Set(ByVal Value As String)
            _strUser_Field_1 = Value
        End Set
    End Property
    Public Property User_Field_2() As String
        Get
            Return _strUser_Field_2
        End Get
        Set(ByVal Value As String)
            _strUser_Field_2 = Value
        End Set
    End Property
    Public Property User_Field_3() As String
        Get
            Return _strUser_Field_3
        End Get
        Set(ByVal Value As String)
            _strUser_Field_3 = Value
        End Set
    End Property
    Public Property User_Field_4() As String
        Get
            Return _strUser_Field_4
        End Get
        Set(ByVal Value As String)
            _strUser_Field_4 = Value
        End Set
    End Property
    Public Property Revision_Number() As String
        Get
            Return _strRevision_Number
        End Get
        Set(ByVal Value As String)
            _strRevision_Number = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes _strInstrument_Serial; code 138, part 38, the last of the 100 block.
    ''' </summary>
    Public Property Instrument_CITS_Serial() As String
        Get
            Return _strInstrument_Serial
        End Get
        Set(ByVal Value As String)
            _strInstrument_Serial = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 200, the first of the 200 block, part 39; the block's parts are the code minus 161, so
    ''' XTalk (209) is part 48.
    ''' </summary>
    Public Property Channel() As String
        Get
            Return _strChannel
        End Get
        Set(ByVal Value As String)
            _strChannel = Value
        End Set
    End Property
    Public Property Side() As String
        Get
            Return _strSide
        End Get
        Set(ByVal Value As String)
            _strSide = Value
        End Set
    End Property
    Public Property Group() As String
        Get
            Return _strGroup
        End Get
        Set(ByVal Value As String)
            _strGroup = Value
        End Set
    End Property
    Public Property Spread_Z() As String
        Get
            Return _strSpread_Z
        End Get
        Set(ByVal Value As String)
            _strSpread_Z = Value
        End Set
    End Property
    Public Property Zs() As String
        Get
            Return _strZs
        End Get
        Set(ByVal Value As String)
            _strZs = Value
        End Set
    End Property
    Public Property Unbalance_Limit() As String
        Get
            Return _strUnbalance_Limit
        End Get
        Set(ByVal Value As String)
            _strUnbalance_Limit = Value
        End Set
    End Property
    Public Property Unbalance() As String
        Get
            Return _strUnbalance
        End Get
        Set(ByVal Value As String)
            _strUnbalance = Value
        End Set
    End Property
    Public Property Probe_ID() As String
        Get
            Return _strProbe_ID
        End Get
        Set(ByVal Value As String)
            _strProbe_ID = Value
        End Set
    End Property
    Public Property Loss_Comp_Start() As String
        Get
            Return _strLoss_Comp_Start
        End Get
        Set(ByVal Value As String)
            _strLoss_Comp_Start = Value
        End Set
    End Property
    Public Property XTalk() As String
        Get
            Return _strXTalk
        End Get
        Set(ByVal Value As String)
            _strXTalk = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 300, part 49; the 300 block runs to 305, part 54.
    ''' </summary>
    Public Property Valid_Cal() As String
        Get
            Return _strValid_Cal
        End Get
        Set(ByVal Value As String)
            _strValid_Cal = Value
        End Set
    End Property
    ''' <summary>
    ''' This property is backed by _strInstrument_TDRType, which is field code 301, not by the serial field.
    ''' </summary>
    Public Property Instrument_TDRType() As String
        Get
            Return _strInstrument_TDRType
        End Get
        Set(ByVal Value As String)
            _strInstrument_TDRType = Value
        End Set
    End Property
    Public Property Crosstalk_Limit() As String
        Get
            Return _strCrosstalk_Limit
        End Get
        Set(ByVal Value As String)
            _strCrosstalk_Limit = Value
        End Set
    End Property
    Public Property Crosstalk_Test() As String
        Get
            Return _strCrosstalk_Test
        End Get
        Set(ByVal Value As String)
            _strCrosstalk_Test = Value
        End Set
    End Property
    Public Property Coupon_Length() As String
        Get
            Return _strCoupon_Length
        End Get
        Set(ByVal Value As String)
            _strCoupon_Length = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 305, part 54, the last of the 300 block.
    ''' </summary>
    Public Property Instrument_Class() As String
        Get
            Return _strInstrument_Class
        End Get
        Set(ByVal Value As String)
            _strInstrument_Class = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 400, part 55; for the 400 block, part = code - 345, so LPE2_TolMinus (411) is part 66.
    ''' </summary>
    Public Property LPE1En() As String
        Get
            Return _strLPE1En
        End Get
        Set(ByVal Value As String)
            _strLPE1En = Value
        End Set
    End Property
    Public Property LPE2En() As String
        Get
            Return _strLPE2En
        End Get
        Set(ByVal Value As String)
            _strLPE2En = Value
        End Set
    End Property
    Public Property LPE1ZNom() As String
        Get
            Return _strLPE1ZNom
        End Get
        Set(ByVal Value As String)
            _strLPE1ZNom = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 403. GetFieldValue_ByFieldID and ToString both read this property instead of its field,
    ''' which gives the same text because the getter returns the field.
    ''' </summary>
    Public Property LPE2ZNom() As String
        Get
            Return _strLPE2ZNom
        End Get
        Set(ByVal Value As String)
            _strLPE2ZNom = Value
        End Set
    End Property
    Public Property LPE1At() As String
        Get
            Return _strLPE1At
        End Get
        Set(ByVal Value As String)
            _strLPE1At = Value
        End Set
    End Property
    Public Property LPE2At() As String
        Get
            Return _strLPE2At
        End Get
        Set(ByVal Value As String)
            _strLPE2At = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 406 and 407 for LPEZ1 and LPEZ2, parts 61 and 62.
    ''' </summary>
    Public Property LPEZ1() As String
        Get
            Return _strLPEZ1
        End Get
        Set(ByVal Value As String)
            _strLPEZ1 = Value
        End Set
    End Property
    Public Property LPEZ2() As String
        Get
            Return _strLPEZ2
        End Get
        Set(ByVal Value As String)
            _strLPEZ2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 408 to 411 hold the plus and minus tolerances for LPE1 and LPE2, parts 63 to 66.
    ''' </summary>
    Public Property LPE1_TolPlus() As String
        Get
            Return _strLPE1_TolPlus
        End Get
        Set(ByVal Value As String)
            _strLPE1_TolPlus = Value
        End Set
    End Property
    Public Property LPE1_TolMinus() As String
        Get
            Return _strLPE1_TolMinus
        End Get
        Set(ByVal Value As String)
            _strLPE1_TolMinus = Value
        End Set
    End Property
    Public Property LPE2_TolPlus() As String
        Get
            Return _strLPE2_TolPlus
        End Get
        Set(ByVal Value As String)
            _strLPE2_TolPlus = Value
        End Set
    End Property
    Public Property LPE2_TolMinus() As String
        Get
            Return _strLPE2_TolMinus
        End Get
        Set(ByVal Value As String)
            _strLPE2_TolMinus = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 500, part 67; for the 500 to 508 block, part = code - 433.
    ''' </summary>
    Public Property Loss_Method() As String
        Get
            Return _strLoss_Method
        End Get
        Set(ByVal Value As String)
            _strLoss_Method = Value
        End Set
    End Property
    Public Property StructNum() As String
        Get
            Return _strStructNum
        End Get
        Set(ByVal Value As String)
            _strStructNum = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 502 to 504, parts 69 to 71.
    ''' </summary>
    Public Property Int_Tol_En() As String
        Get
            Return _strInt_Tol_En
        End Get
        Set(ByVal Value As String)
            _strInt_Tol_En = Value
        End Set
    End Property
    Public Property Int_Tol_Pass() As String
        Get
            Return _strInt_Tol_Pass
        End Get
        Set(ByVal Value As String)
            _strInt_Tol_Pass = Value
        End Set
    End Property
    Public Property Int_Tol_Fail() As String
        Get
            Return _strInt_Tol_Fail
        End Get
        Set(ByVal Value As String)
            _strInt_Tol_Fail = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 505 to 508, parts 72 to 75.
    ''' </summary>
    Public Property LPE_I_Tol1Pass() As String
        Get
            Return _strLPE_I_Tol1Pass
        End Get
        Set(ByVal Value As String)
            _strLPE_I_Tol1Pass = Value
        End Set
    End Property
    Public Property LPE_I_Tol1Fail() As String
        Get
            Return _strLPE_I_Tol1Fail
        End Get
        Set(ByVal Value As String)
            _strLPE_I_Tol1Fail = Value
        End Set
    End Property
    Public Property LPE_I_Tol2Pass() As String
        Get
            Return _strLPE_I_Tol2Pass
        End Get
        Set(ByVal Value As String)
            _strLPE_I_Tol2Pass = Value
        End Set
    End Property
    Public Property LPE_I_Tol2Fail() As String
        Get
            Return _strLPE_I_Tol2Fail
        End Get
        Set(ByVal Value As String)
            _strLPE_I_Tol2Fail = Value
        End Set
    End Property
    ''' <summary>
    ''' Code 525, part 76, the only code between 508 and 550.
    ''' </summary>
    Public Property CommonZ() As String
        Get
            Return _strCommonZ
        End Get
        Set(ByVal Value As String)
            _strCommonZ = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 550 and 551 for Max_Min_Tol and Max_Min, parts 77 and 78.
    ''' </summary>
    Public Property Max_Min_Tol() As String
        Get
            Return _strMax_Min_Tol
        End Get
        Set(ByVal Value As String)
            _strMax_Min_Tol = Value
        End Set
    End Property
    Public Property Max_Min() As String
        Get
            Return _strMax_Min
        End Get
        Set(ByVal Value As String)
            _strMax_Min = Value
        End Set
    End Property
    ''' <summary>
    ''' Codes 600 and 601, parts 79 and 80, even though these properties come after Max_Min here and
    ''' the fields are declared earlier.
    ''' </summary>
    Public Property LPE_Regression_Start() As String
        Get
            Return _strLPE_Regression_Start
        End Get
        Set(ByVal Value As String)
            _strLPE_Regression_Start = Value
        End Set
    End Property
    Public Property LPE_Regression_End() As String
        Get
            Return _strLPE_Regression_End
        End Get
        Set(ByVal Value As String)
            _strLPE_Regression_End = Value
        End Set
    End Property

    ''' <summary>
    ''' Codes 10000 and 10001, parts 81 and 82, the last values in the ToString line.
    ''' </summary>
    Public Property SPC1() As String
        Get
            Return _strSPC1
        End Get
        Set(ByVal Value As String)
            _strSPC1 = Value
        End Set
    End Property
    Public Property SPC2() As String
        Get
            Return _strSPC2
        End Get
        Set(ByVal Value As String)
            _strSPC2 = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the value for a numeric field code. The codes come in blocks: 100–138, 200–209,
    ''' 300–305, 400–411 and 500–508, then 525, 550, 551, 600, 601, 10000 and 10001. Each code maps
    ''' to exactly one of the 83 fields. Example: 128 returns the Date_d_m_y text, while 139 or 210
    ''' matches no Case and returns "".
    ''' </summary>
    Public Function GetFieldValue_ByFieldID(ByVal pintFieldID As Integer) As String
        ' The preset return value is what any unmatched code ends up with, because no Case assigns
        ' anything for it.
        GetFieldValue_ByFieldID = ""
        ' Select Case compares by value, so the order of the Case lines does not change which
        ' field a code reaches.
        Select Case pintFieldID
            Case 100
                GetFieldValue_ByFieldID = _strIndex
            Case 101
                GetFieldValue_ByFieldID = _strStation
            Case 102
                GetFieldValue_ByFieldID = _strDescription
            Case 103
                GetFieldValue_ByFieldID = _strNominal_Ohms
            Case 104
                GetFieldValue_ByFieldID = _strLayer
            Case 105
                GetFieldValue_ByFieldID = _strTol_Plus
            Case 106
                GetFieldValue_ByFieldID = _strTol_Minus
            Case 107
                GetFieldValue_ByFieldID = _strVp
            Case 108
                GetFieldValue_ByFieldID = _strLoss_Comp
            Case 109
                GetFieldValue_ByFieldID = _strMethod
            Case 110
                GetFieldValue_ByFieldID = _strDifferential_Structure
            Case 111
                GetFieldValue_ByFieldID = _strHorizontal
            Case 112
                GetFieldValue_ByFieldID = _strRange_Vertical
            Case 113
                GetFieldValue_ByFieldID = _strProbe_Length
            Case 114
                GetFieldValue_ByFieldID = _strTest_From
            ' Listed out of numeric order; code 123 still reaches only Barcode.
            Case 123
                GetFieldValue_ByFieldID = _strBarcode
            Case 115
                GetFieldValue_ByFieldID = _strTest_To
            Case 116
                GetFieldValue_ByFieldID = _strResult
            Case 117
                GetFieldValue_ByFieldID = _strAverage
            Case 118
                GetFieldValue_ByFieldID = _strSD
            Case 119
                GetFieldValue_ByFieldID = _strMax_Ohms
            Case 120
                GetFieldValue_ByFieldID = _strMin_Ohms
            Case 121
                GetFieldValue_ByFieldID = _strOdd_Mode
            Case 122
                GetFieldValue_ByFieldID = _strEven_Mode
            Case 124
                GetFieldValue_ByFieldID = _strBoard_Serial
            Case 125
                GetFieldValue_ByFieldID = _strDate_Code
            Case 126
                GetFieldValue_ByFieldID = _strOperator_Name
            Case 127
                GetFieldValue_ByFieldID = _strJob_Number
            Case 128
                GetFieldValue_ByFieldID = _strDate_d_m_y
            Case 129
                GetFieldValue_ByFieldID = _strTime
            Case 130
                GetFieldValue_ByFieldID = _strCustomer
            Case 131
                GetFieldValue_ByFieldID = _strBoard_Type
            Case 132
                GetFieldValue_ByFieldID = _strPart_Number
            Case 133
                GetFieldValue_ByFieldID = _strUser_Field_1
            Case 134
                GetFieldValue_ByFieldID = _strUser_Field_2
            Case 135
                GetFieldValue_ByFieldID = _strUser_Field_3
            Case 136
                GetFieldValue_ByFieldID = _strUser_Field_4
            Case 137
                GetFieldValue_ByFieldID = _strRevision_Number
            Case 138
                GetFieldValue_ByFieldID = _strInstrument_Serial
            ' Code 138 reads the field behind the Instrument_CITS_Serial property.
            Case 200
                GetFieldValue_ByFieldID = _strChannel
            Case 201
                GetFieldValue_ByFieldID = _strSide
            Case 202
                GetFieldValue_ByFieldID = _strGroup
            Case 203
                GetFieldValue_ByFieldID = _strSpread_Z
            Case 204
                GetFieldValue_ByFieldID = _strZs
            Case 205
                GetFieldValue_ByFieldID = _strUnbalance_Limit
            Case 206
                GetFieldValue_ByFieldID = _strUnbalance
            Case 207
                GetFieldValue_ByFieldID = _strProbe_ID
            Case 208
                GetFieldValue_ByFieldID = _strLoss_Comp_Start
            Case 209
                GetFieldValue_ByFieldID = _strXTalk
            Case 300
                GetFieldValue_ByFieldID = _strValid_Cal
            ' Code 301 reads the TDR type; the instrument serial is code 138, so they do not
            ' overlap.
            Case 301
                GetFieldValue_ByFieldID = _strInstrument_TDRType
            Case 302
                GetFieldValue_ByFieldID = _strCrosstalk_Limit
            Case 303
                GetFieldValue_ByFieldID = _strCrosstalk_Test
            Case 304
                GetFieldValue_ByFieldID = _strCoupon_Length
            Case 305
                GetFieldValue_ByFieldID = _strInstrument_Class
            Case 400
                GetFieldValue_ByFieldID = _strLPE1En
            Case 401
                GetFieldValue_ByFieldID = _strLPE2En
            Case 402
                GetFieldValue_ByFieldID = _strLPE1ZNom
            Case 403
                ' Goes through the LPE2ZNom getter, which returns _strLPE2ZNom, so code 403 gives
                ' the same value as the field.
                GetFieldValue_ByFieldID = LPE2ZNom
            Case 404
                GetFieldValue_ByFieldID = _strLPE1At
            Case 405
                GetFieldValue_ByFieldID = _strLPE2At
            Case 406
                GetFieldValue_ByFieldID = _strLPEZ1
            Case 407
                GetFieldValue_ByFieldID = _strLPEZ2
            Case 408
                GetFieldValue_ByFieldID = _strLPE1_TolPlus
            Case 409
                GetFieldValue_ByFieldID = _strLPE1_TolMinus
            Case 410
                GetFieldValue_ByFieldID = _strLPE2_TolPlus
            Case 411
                GetFieldValue_ByFieldID = _strLPE2_TolMinus
            Case 500
                GetFieldValue_ByFieldID = _strLoss_Method
            Case 501
                GetFieldValue_ByFieldID = _strStructNum
            Case 502
                GetFieldValue_ByFieldID = _strInt_Tol_En
            Case 503
                GetFieldValue_ByFieldID = _strInt_Tol_Pass
            Case 504
                GetFieldValue_ByFieldID = _strInt_Tol_Fail
            Case 505
                GetFieldValue_ByFieldID = _strLPE_I_Tol1Pass
            Case 506
                GetFieldValue_ByFieldID = _strLPE_I_Tol1Fail
            Case 507
                GetFieldValue_ByFieldID = _strLPE_I_Tol2Pass
            Case 508
                GetFieldValue_ByFieldID = _strLPE_I_Tol2Fail
            Case 525
                GetFieldValue_ByFieldID = _strCommonZ
            Case 550
                GetFieldValue_ByFieldID = _strMax_Min_Tol
            Case 551
                GetFieldValue_ByFieldID = _strMax_Min
            Case 600
                GetFieldValue_ByFieldID = _strLPE_Regression_Start
            Case 601
                GetFieldValue_ByFieldID = _strLPE_Regression_End
            Case 10000
                GetFieldValue_ByFieldID = _strSPC1
            Case 10001
                GetFieldValue_ByFieldID = _strSPC2
            ' Any code not listed lands here; nothing is assigned and nothing is thrown, so the
            ' caller gets the preset "".
            Case Else
                Dim sTrace As New System.Diagnostics.StackTrace
                Dim sFrame As StackFrame = sTrace.GetFrame(0)

        End Select
    End Function

    ''' <summary>
    ''' Builds one line of all 83 values in ascending field-code order, each followed by "|". The
    ''' line therefore always ends with a separator, and Split("|"c) gives 84 parts, the last one
    ''' empty. Example: a fresh row with only Index set to "7" gives "7" followed by 83 pipes. A
    ''' value that itself contains "|" shifts every later part when the line is split.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' The function name works as the accumulator, and each line below appends one value and
        ' its separator.
        ToString = ""
        ' Most lines call .ToString on a field, so a property set to Nothing makes this method
        ' throw NullReferenceException at that line.
        ToString = ToString & _strIndex.ToString & "|"
        ToString = ToString & _strStation.ToString & "|"
        ToString = ToString & _strDescription.ToString & "|"
        ToString = ToString & _strNominal_Ohms.ToString & "|"
        ToString = ToString & _strLayer.ToString & "|"
        ToString = ToString & _strTol_Plus.ToString & "|"
        ToString = ToString & _strTol_Minus.ToString & "|"
        ToString = ToString & _strVp.ToString & "|"
        ToString = ToString & _strLoss_Comp.ToString & "|"
        ToString = ToString & _strMethod.ToString & "|"
        ToString = ToString & _strDifferential_Structure.ToString & "|"
        ToString = ToString & _strHorizontal.ToString & "|"
        ToString = ToString & _strRange_Vertical.ToString & "|"
        ToString = ToString & _strProbe_Length.ToString & "|"
        ToString = ToString & _strTest_From.ToString & "|"
        ToString = ToString & _strTest_To.ToString & "|"
        ToString = ToString & _strResult.ToString & "|"
        ToString = ToString & _strAverage.ToString & "|"
        ToString = ToString & _strSD.ToString & "|"
        ToString = ToString & _strMax_Ohms.ToString & "|"
        ToString = ToString & _strMin_Ohms.ToString & "|"
        ToString = ToString & _strOdd_Mode.ToString & "|"
        ToString = ToString & _strEven_Mode.ToString & "|"
        ' Barcode (code 123) is written here, after Even_Mode (122), which keeps the line in code
        ' order.
        ToString = ToString & _strBarcode.ToString & "|"
        ToString = ToString & _strBoard_Serial.ToString & "|"
        ToString = ToString & _strDate_Code.ToString & "|"
        ToString = ToString & _strOperator_Name.ToString & "|"
        ToString = ToString & _strJob_Number.ToString & "|"
        ToString = ToString & _strDate_d_m_y.ToString & "|"
        ToString = ToString & _strTime.ToString & "|"
        ToString = ToString & _strCustomer.ToString & "|"
        ToString = ToString & _strBoard_Type.ToString & "|"
        ToString = ToString & _strPart_Number.ToString & "|"
        ToString = ToString & _strUser_Field_1.ToString & "|"
        ToString = ToString & _strUser_Field_2.ToString & "|"
        ToString = ToString & _strUser_Field_3.ToString & "|"
        ToString = ToString & _strUser_Field_4.ToString & "|"
        ToString = ToString & _strRevision_Number.ToString & "|"
        ToString = ToString & _strInstrument_Serial.ToString & "|"
        ToString = ToString & _strChannel.ToString & "|"
        ToString = ToString & _strSide.ToString & "|"
        ToString = ToString & _strGroup.ToString & "|"
        ToString = ToString & _strSpread_Z.ToString & "|"
        ToString = ToString & _strZs.ToString & "|"
        ToString = ToString & _strUnbalance_Limit.ToString & "|"
        ToString = ToString & _strUnbalance.ToString & "|"
        ToString = ToString & _strProbe_ID.ToString & "|"
        ToString = ToString & _strLoss_Comp_Start.ToString & "|"
        ToString = ToString & _strXTalk.ToString & "|"
        ToString = ToString & _strValid_Cal.ToString & "|"
        ToString = ToString & _strInstrument_TDRType.ToString & "|"
        ToString = ToString & _strCrosstalk_Limit.ToString & "|"
        ToString = ToString & _strCrosstalk_Test.ToString & "|"
        ToString = ToString & _strCoupon_Length.ToString & "|"
        ToString = ToString & _strInstrument_Class.ToString & "|"
        ' These eight values are read through their properties, which return the same fields.
        ToString = ToString & LPE1En.ToString & "|"
        ToString = ToString & LPE2En.ToString & "|"
        ToString = ToString & LPE1ZNom.ToString & "|"
        ToString = ToString & LPE2ZNom.ToString & "|"
        ToString = ToString & LPE1At.ToString & "|"
        ToString = ToString & LPE2At.ToString & "|"
        ToString = ToString & LPEZ1.ToString & "|"
        ToString = ToString & LPEZ2.ToString & "|"
        ' These lines append without .ToString, so a Nothing value here adds empty text instead of
        ' throwing.
        ToString = ToString & _strLPE1_TolPlus & "|"
        ToString = ToString & _strLPE1_TolMinus & "|"
        ToString = ToString & _strLPE2_TolPlus & "|"
        ToString = ToString & _strLPE2_TolMinus & "|"
        ToString = ToString & _strLoss_Method.ToString & "|"
        ToString = ToString & _strStructNum.ToString & "|"
        ToString = ToString & _strInt_Tol_En.ToString & "|"
        ToString = ToString & _strInt_Tol_Pass.ToString & "|"
        ToString = ToString & _strInt_Tol_Fail.ToString & "|"
        ToString = ToString & _strLPE_I_Tol1Pass.ToString & "|"
        ToString = ToString & _strLPE_I_Tol1Fail.ToString & "|"
        ToString = ToString & _strLPE_I_Tol2Pass.ToString & "|"
        ToString = ToString & _strLPE_I_Tol2Fail.ToString & "|"
        ToString = ToString & _strCommonZ & "|"
        ToString = ToString & _strMax_Min_Tol & "|"
        ToString = ToString & _strMax_Min & "|"
        ' Written after Max_Min (551) because their codes are 600 and 601, even though their
        ' fields are declared before _strCommonZ.
        ToString = ToString & _strLPE_Regression_Start & "|"
        ToString = ToString & _strLPE_Regression_End & "|"
        ToString = ToString & _strSPC1.ToString & "|"
        ' Even the last value gets a separator, which is why the line always ends in "|".
        ToString = ToString & _strSPC2.ToString & "|"
    End Function

End Class

''' <summary>
''' Typed list of data-log rows. Every member passes straight through to CollectionBase's List, so
''' Count, Clear and RemoveAt come from the base class. The class cannot be inherited.
''' </summary>
Public NotInheritable Class CCITSDataLogFieldValuesRowCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Reads the row at a zero-based index, and throws ArgumentOutOfRangeException when the index
    ''' is outside 0 to Count - 1. The cast works for rows added through this class's typed members.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As CCITS_DataLog_FieldValuesRow
        Get
            Return CType(List(Index), CCITS_DataLog_FieldValuesRow)
        End Get
        Set(ByVal Value As CCITS_DataLog_FieldValuesRow)
            List(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the zero-based position of the new row, for example 0 for the first Add on an empty
    ''' list. CollectionBase's default validation rejects Nothing with ArgumentNullException.
    ''' </summary>
    Public Function Add(ByVal Item As CCITS_DataLog_FieldValuesRow) As Integer
        Return List.Add(Item)
    End Function

    ''' <summary>
    ''' Index may equal Count, in which case the row is appended; later rows move up by one.
    ''' </summary>
    Public Sub Insert(ByVal Index As Integer, ByVal Item As CCITS_DataLog_FieldValuesRow)
        List.Insert(Index, Item)
    End Sub

    ''' <summary>
    ''' Matches by Equals, which for this row type is reference identity. CollectionBase throws
    ''' ArgumentException if the row is not in the list.
    ''' </summary>
    Public Sub Remove(ByVal Item As CCITS_DataLog_FieldValuesRow)
        List.Remove(Item)
    End Sub

End Class
