Option Strict Off
Option Explicit On

Imports System.Resources 'for Res_Manager 
Imports System.Globalization 'for CultureInfo

Imports System.IO 'for file open 
Imports Microsoft.VisualBasic.ControlChars

Imports System.Xml ' XPathDocument
Imports System.Xml.XPath ' XPathDocument


Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region " Declarations"


    ' Data Values Should be contained in the Data class 
    ' ALL TDR Data is contained in the _citsData Class 

#End Region


#Region " DEPROCATED DataLog Code "

    ''' <summary>'1st Change in what is loaded into the datalog starts here - Also assumes the DataLog stores the values as STRINGS for each Column Name by its Field Name
    ''' 
    ''' Events that call this routine when the DataLog is updated 
    ''' CMainGALROREN.Update_DataLog_Instrument(Optional ByVal gen_new_datalog_header As Boolean = False)
    ''' CMainGALROREN.Update_DataLog_TestResults
    ''' 
    ''' Summary of change: DataLog is now stored internally as strings. Previously as numbers based on pre-defined Column positions that had both a name + data type for the outcome to the DataLog
    ''' 
    ''' Especially note the change to columns like Tol_Plus, Tol_Minus which were different even though both these were only set once and always.
    '''  We now use a value designaed as UserNumber1 and UserNumber2 for each column of the datalog which may differ based on the unique selection of columns. 
    '''  Before a specific fiedl like Max_Ohms or Min_Ohms stored as separate colums could vary so we only had 2 more spots in the main datalog. Now with Max-Ohms-Thresh and Min-Ohms-Thresh and Differential_Max_Ohms_Limit
    '''  
    '''  This routine is based on the assumuption that we have a fixed set of Column NAMES [Header Info] plus a fixed set of Values. Some are strings but contain info based on the page. We had FIELD 1 with Channgel and Field 2 with Group 
    '''  This is no longer needed as displayed. Description though contains part of Spread_Z [with or wihtout the switching resistors] etc...
    '''  
    ''' Note the ability to create different types of logs for a system based on user experience. 
    '''  
    ''' 
    ''' </summary>
    ''' <history>
    ''' 14.11 (Creation]     
    ''' 15.01 (Description) - Desciption is updated to include some full description of how the datalog columsn will appear when characterizing a specific instrument or step 
    ''' 
    ''' </history>
    ''' 
    Private Sub Generate_DataLog_DataTable_v14_11()
        ' Builds the datalog table: one String column per available field, then one row per tested
        ' location. Single-ended rows get their differential-only cells emptied. A structure
        ' counts as single-ended only when its cell holds the literal "No".
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v14_11()", True)
        Dim passed_DataFieldArrayList As New ArrayList 'Was Public Available_DataFieldsAvailable As New ArrayList

        passed_DataFieldArrayList = Me.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' Each available field becomes one String column, in list order, named by its FieldName.
        ' The rows below are filled by position, so the list must hold at least 63 fields in
        ' exactly the order of the assignments, starting with Station. A shorter list makes a row
        ' index throw IndexOutOfRangeException. A reordered list files values under the wrong
        ' headers.
        For i As Integer = 0 To passed_DataFieldArrayList.Count - 1
            Dim Data_Field_Header As CITS_Proc.CCITS_DataFieldHeader
            ' With Option Strict Off this is a late-bound conversion. An entry that is not a
            ' CCITS_DataFieldHeader throws InvalidCastException here.
            Data_Field_Header = passed_DataFieldArrayList.Item(i)
            Dim col As String = Data_Field_Header.FieldName
            ' Columns are appended to whatever the table already holds. A second call on the same
            ' table repeats every FieldName, and Columns.Add then throws DuplicateNameException. A
            ' name repeated within the list fails the same way.
            Me._citsData.DataLog_DataTable.Columns.Add(col.ToString, GetType(System.String)) 'String was Integer
        Next

        'Create Rows 
        Dim myRow As System.Data.DataRow
        Dim col_cc As System.Version

        '==========================================================
        col_cc = New System.Version(Me._citsData.CITS_DataLog_Version)


        ' An empty DataLog_ValuesRowColl leaves the table with headers only. Rows are added in
        ' collection order, one per location.
        For row_count As Integer = 0 To Me.CITS_Data.DataLog_ValuesRowColl.Count - 1

            ' NewRow must come after every column exists so the row has a slot for each field. The
            ' row is not part of the table until Rows.Add below.
            myRow = _citsData.DataLog_DataTable.NewRow

            ' Indexes 0 to 62 are fixed positions, not names. Each must match the column built
            ' from the same position in the field list. Index 9 is read back below to decide
            ' blanking.
            myRow.Item(0) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Station
            myRow.Item(1) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Description
            myRow.Item(2) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Nominal_Ohms
            myRow.Item(3) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Layer
            myRow.Item(4) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Plus
            myRow.Item(5) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Minus
            myRow.Item(6) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Vp
            myRow.Item(7) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp
            myRow.Item(8) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Method
            myRow.Item(9) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Differential_Structure
            myRow.Item(10) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Horizontal
            myRow.Item(11) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Range_Vertical
            myRow.Item(12) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Probe_Length
            myRow.Item(13) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_From
            myRow.Item(14) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_To
            myRow.Item(15) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Result
            myRow.Item(16) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Average
            myRow.Item(17) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).SD
            myRow.Item(18) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Max_Ohms
            myRow.Item(19) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Min_Ohms
            myRow.Item(20) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Odd_Mode
            myRow.Item(21) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Even_Mode
            myRow.Item(22) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Barcode
            myRow.Item(23) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Serial
            myRow.Item(24) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_Code
            myRow.Item(25) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Operator_Name
            myRow.Item(26) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Job_Number
            myRow.Item(27) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_d_m_y
            myRow.Item(28) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Time
            myRow.Item(29) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Customer
            myRow.Item(30) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Type
            myRow.Item(31) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Part_Number
            myRow.Item(32) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_1
            myRow.Item(33) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_2
            myRow.Item(34) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_3
            myRow.Item(35) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_4
            myRow.Item(36) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Revision_Number
            myRow.Item(37) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_CITS_Serial
            myRow.Item(38) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Channel
            myRow.Item(39) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Group
            myRow.Item(40) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Spread_Z
            myRow.Item(41) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Zs
            myRow.Item(42) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance_Limit
            myRow.Item(43) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance
            myRow.Item(44) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp_Start
            myRow.Item(45) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).XTalk

            myRow.Item(46) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Valid_Cal

            myRow.Item(47) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_TDRType
            myRow.Item(48) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Limit
            myRow.Item(49) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Test
            myRow.Item(50) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_Class

            myRow.Item(51) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1En  'Added for Version 13.10
            myRow.Item(52) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2En  'Added for Version 13.10
            myRow.Item(53) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1ZNom  'Added for Version 13.10
            myRow.Item(54) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2ZNom  'Added for Version 13.10
            myRow.Item(55) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1At  'Added for Version 13.10
            myRow.Item(56) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2At  'Added for Version 13.10
            myRow.Item(57) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ1  'Added for Version 13.10
            myRow.Item(58) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ2  'Added for Version 13.10
            myRow.Item(59) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolPlus  'Added for Version 13.10
            myRow.Item(60) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolMinus  'Added for Version 13.10
            myRow.Item(61) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolPlus  'Added for Version 13.10
            myRow.Item(62) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolMinus  'Added for Version 13.10

            ' This builder matches only the literal "No", while the later builders compare against
            ' the STRUCTURE_SINGLE_ENDED resource. Any other wording keeps every differential
            ' column filled. The test reads the cell just written from Differential_Structure.
            If myRow.Item(9) = "No" Then  '(UCase(.Differential_Structure) = "NO")
                ' The emptied indexes are Odd_Mode, Even_Mode, Unbalance_Limit, Unbalance, XTalk,
                ' Crosstalk_Limit and Crosstalk_Test. They are positions, so moving a field in the
                ' assignments above means changing these numbers too.
                myRow.Item(20) = ""
                myRow.Item(21) = ""
                myRow.Item(42) = ""
                myRow.Item(43) = ""
                'Remove 'Xtalk' (Pass/Fail) Entry for Single-ended
                myRow.Item(45) = ""
                myRow.Item(48) = ""   'Crosstalk_Limit   'Remove For Single-ended
                myRow.Item(49) = ""   'Crosstalk_Test    'Remove For Single-ended

            End If '-- END If (UCase(.Differential_Structure) = "NO") Then

            '================================================
            'ADD NEW items to the DataLog FOR EACH LOCATION 
            '================================================
            _citsData.DataLog_DataTable.Rows.Add(myRow)

        Next


    End Sub

#End Region


    ''' <summary>
    ''' Builds the same 63-column layout as the builder above. Single-ended rows are recognised by
    ''' the localized STRUCTURE_SINGLE_ENDED string instead of "No". Unlike the builders around it,
    ''' this one writes no debug-log entry.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v15_01()
        Dim passed_DataFieldArrayList As New ArrayList 'Was Public Available_DataFieldsAvailable As New ArrayList

        passed_DataFieldArrayList = Me.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' The field list must supply at least 63 fields in the order of the assignments below.
        ' Fewer fields make a row index throw IndexOutOfRangeException, and a different order puts
        ' values under the wrong headers.
        For i As Integer = 0 To passed_DataFieldArrayList.Count - 1
            Dim Data_Field_Header As CITS_Proc.CCITS_DataFieldHeader
            Data_Field_Header = passed_DataFieldArrayList.Item(i)
            Dim col As String = Data_Field_Header.FieldName
            ' A second call on a table that already has these columns throws
            ' DuplicateNameException on the first repeated FieldName.
            Me._citsData.DataLog_DataTable.Columns.Add(col.ToString, GetType(System.String)) 'String was Integer
        Next

        'Create Rows 
        Dim myRow As System.Data.DataRow
        Dim col_cc As System.Version

        '==========================================================
        col_cc = New System.Version(Me._citsData.CITS_DataLog_Version)


        For row_count As Integer = 0 To Me.CITS_Data.DataLog_ValuesRowColl.Count - 1

            ' Rows are created only after all columns exist so every field position is available.
            myRow = _citsData.DataLog_DataTable.NewRow

            myRow.Item(0) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Station
            myRow.Item(1) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Description
            myRow.Item(2) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Nominal_Ohms
            myRow.Item(3) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Layer
            myRow.Item(4) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Plus
            myRow.Item(5) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Minus
            myRow.Item(6) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Vp
            myRow.Item(7) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp
            myRow.Item(8) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Method
            myRow.Item(9) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Differential_Structure
            myRow.Item(10) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Horizontal
            myRow.Item(11) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Range_Vertical
            myRow.Item(12) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Probe_Length
            myRow.Item(13) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_From
            myRow.Item(14) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_To
            myRow.Item(15) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Result
            myRow.Item(16) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Average
            myRow.Item(17) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).SD
            myRow.Item(18) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Max_Ohms
            myRow.Item(19) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Min_Ohms
            myRow.Item(20) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Odd_Mode
            myRow.Item(21) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Even_Mode
            myRow.Item(22) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Barcode
            myRow.Item(23) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Serial
            myRow.Item(24) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_Code
            myRow.Item(25) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Operator_Name
            myRow.Item(26) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Job_Number
            myRow.Item(27) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_d_m_y
            myRow.Item(28) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Time
            myRow.Item(29) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Customer
            myRow.Item(30) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Type
            myRow.Item(31) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Part_Number
            myRow.Item(32) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_1
            myRow.Item(33) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_2
            myRow.Item(34) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_3
            myRow.Item(35) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_4
            myRow.Item(36) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Revision_Number
            myRow.Item(37) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_CITS_Serial
            myRow.Item(38) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Channel
            myRow.Item(39) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Group
            myRow.Item(40) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Spread_Z
            myRow.Item(41) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Zs
            myRow.Item(42) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance_Limit
            myRow.Item(43) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance
            myRow.Item(44) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp_Start
            myRow.Item(45) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).XTalk

            myRow.Item(46) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Valid_Cal

            myRow.Item(47) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_TDRType
            myRow.Item(48) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Limit
            myRow.Item(49) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Test
            myRow.Item(50) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_Class

            myRow.Item(51) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1En  'Added for Version 13.10
            myRow.Item(52) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2En  'Added for Version 13.10
            myRow.Item(53) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1ZNom  'Added for Version 13.10
            myRow.Item(54) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2ZNom  'Added for Version 13.10
            myRow.Item(55) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1At  'Added for Version 13.10
            myRow.Item(56) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2At  'Added for Version 13.10
            myRow.Item(57) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ1  'Added for Version 13.10
            myRow.Item(58) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ2  'Added for Version 13.10
            myRow.Item(59) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolPlus  'Added for Version 13.10
            myRow.Item(60) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolMinus  'Added for Version 13.10
            myRow.Item(61) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolPlus  'Added for Version 13.10
            myRow.Item(62) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolMinus  'Added for Version 13.10


            ' ResourceManager.GetString looks the label up for the current UI culture.
            ' Differential_Structure must therefore hold text from the same resource and culture,
            ' or single-ended rows keep their differential values.
            If myRow.Item(9) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then  '(UCase(.Differential_Structure) = "NO")
                ' Same seven positions as the other builders: Odd_Mode, Even_Mode,
                ' Unbalance_Limit, Unbalance, XTalk, Crosstalk_Limit and Crosstalk_Test. They must
                ' be renumbered if the assignment order above changes.
                myRow.Item(20) = ""
                myRow.Item(21) = ""
                myRow.Item(42) = ""
                myRow.Item(43) = ""
                'Remove 'Xtalk' (Pass/Fail) Entry for Single-ended
                myRow.Item(45) = ""
                myRow.Item(48) = ""   'Crosstalk_Limit   'Remove For Single-ended
                myRow.Item(49) = ""   'Crosstalk_Test    'Remove For Single-ended

            End If '-- END If (UCase(.Differential_Structure) = "NO") Then

            '================================================
            'ADD NEW items to the DataLog FOR EACH LOCATION 
            '================================================
            _citsData.DataLog_DataTable.Rows.Add(myRow)

        Next


    End Sub 'v15_01

#Region "CateData_Summary_Datalog"


    ''' <summary>
    ''' Builds the wider layout. Positions 0 to 62 keep the same order as the earlier builders.
    ''' Positions 63 to 71 add Loss_Method, StructNum and the Int_Tol and LPE_I_Tol pass/fail
    ''' fields. The field list must therefore supply at least 72 columns in this order.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v17_05()   'New Global_Diff_Tol Added - v16_03 OR Higher 
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v17_05()", True)

        Dim passed_DataFieldArrayList As New ArrayList 'Was Public Available_DataFieldsAvailable As New ArrayList
        passed_DataFieldArrayList = Me.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' Column order comes from the field list and must line up with the fixed indexes below. A
        ' list ending at position 62 throws at index 63 on the first row.
        For i As Integer = 0 To passed_DataFieldArrayList.Count - 1
            Dim Data_Field_Header As CITS_Proc.CCITS_DataFieldHeader
            Data_Field_Header = passed_DataFieldArrayList.Item(i)
            Dim col As String = Data_Field_Header.FieldName
            ' Every column is typed String, so each value is stored as text and an empty string is
            ' valid in all of them. That is what allows the blanking below.
            Me._citsData.DataLog_DataTable.Columns.Add(col.ToString, GetType(System.String)) 'String was Integer
        Next

        'Create Rows 
        Dim myRow As System.Data.DataRow
        Dim col_cc As System.Version

        '==========================================================
        col_cc = New System.Version(Me._citsData.CITS_DataLog_Version)
        ' An empty DataLog_ValuesRowColl leaves a header-only table.
        For row_count As Integer = 0 To Me.CITS_Data.DataLog_ValuesRowColl.Count - 1
            myRow = _citsData.DataLog_DataTable.NewRow


            myRow.Item(0) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Station
            myRow.Item(1) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Description
            myRow.Item(2) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Nominal_Ohms
            myRow.Item(3) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Layer
            myRow.Item(4) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Plus
            myRow.Item(5) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Tol_Minus
            myRow.Item(6) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Vp
            myRow.Item(7) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp
            myRow.Item(8) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Method
            myRow.Item(9) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Differential_Structure
            myRow.Item(10) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Horizontal
            myRow.Item(11) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Range_Vertical
            myRow.Item(12) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Probe_Length
            myRow.Item(13) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_From
            myRow.Item(14) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Test_To
            myRow.Item(15) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Result
            myRow.Item(16) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Average
            myRow.Item(17) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).SD
            myRow.Item(18) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Max_Ohms
            myRow.Item(19) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Min_Ohms
            myRow.Item(20) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Odd_Mode
            myRow.Item(21) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Even_Mode
            myRow.Item(22) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Barcode
            myRow.Item(23) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Serial
            myRow.Item(24) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_Code
            myRow.Item(25) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Operator_Name
            myRow.Item(26) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Job_Number
            myRow.Item(27) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Date_d_m_y
            myRow.Item(28) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Time
            myRow.Item(29) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Customer
            myRow.Item(30) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Board_Type
            myRow.Item(31) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Part_Number
            myRow.Item(32) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_1
            myRow.Item(33) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_2
            myRow.Item(34) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_3
            myRow.Item(35) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).User_Field_4
            myRow.Item(36) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Revision_Number
            myRow.Item(37) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_CITS_Serial
            myRow.Item(38) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Channel
            myRow.Item(39) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Group
            myRow.Item(40) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Spread_Z
            myRow.Item(41) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Zs
            myRow.Item(42) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance_Limit
            myRow.Item(43) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Unbalance
            myRow.Item(44) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Comp_Start
            myRow.Item(45) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).XTalk
            myRow.Item(46) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Valid_Cal
            myRow.Item(47) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_TDRType
            myRow.Item(48) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Limit
            myRow.Item(49) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Crosstalk_Test
            myRow.Item(50) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Instrument_Class
            myRow.Item(51) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1En
            myRow.Item(52) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2En
            myRow.Item(53) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1ZNom
            myRow.Item(54) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2ZNom
            myRow.Item(55) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1At
            myRow.Item(56) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2At
            myRow.Item(57) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ1
            myRow.Item(58) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPEZ2
            myRow.Item(59) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolPlus
            myRow.Item(60) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE1_TolMinus
            myRow.Item(61) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolPlus
            myRow.Item(62) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE2_TolMinus
            ' Indexes 63 to 71 exist only in this layout. Any field list shorter than 72 entries
            ' makes the first of these assignments throw IndexOutOfRangeException.
            myRow.Item(63) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Loss_Method
            myRow.Item(64) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).StructNum
            myRow.Item(65) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Int_Tol_En
            myRow.Item(66) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Int_Tol_Pass
            myRow.Item(67) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).Int_Tol_Fail
            myRow.Item(68) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE_I_Tol1Pass
            myRow.Item(69) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE_I_Tol1Fail
            myRow.Item(70) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE_I_Tol2Pass
            myRow.Item(71) = Me.CITS_Data.DataLog_ValuesRowColl.Item(row_count).LPE_I_Tol2Fail

            ' The comparison uses the localized STRUCTURE_SINGLE_ENDED label for the current UI
            ' culture, read through _locStringResource. That field must be set whenever there is
            ' at least one row. The cell tested is the Differential_Structure value written at
            ' index 9.
            If myRow.Item(9) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then  '(UCase(.Differential_Structure) = "NO")
                ' Only the seven differential-only positions are emptied: 20, 21, 42, 43, 45, 48
                ' and 49. The new positions 63 to 71 are kept for single-ended rows.
                myRow.Item(20) = ""
                myRow.Item(21) = ""
                myRow.Item(42) = ""
                myRow.Item(43) = ""
                'Remove 'Xtalk' (Pass/Fail) Entry for Single-ended
                myRow.Item(45) = ""
                myRow.Item(48) = ""   'Crosstalk_Limit   'Remove For Single-ended
                myRow.Item(49) = ""   'Crosstalk_Test    'Remove For Single-ended

            End If '-- END If (UCase(.Differential_Structure) = "NO") Then

            '================================================
            'ADD NEW items to the DataLog FOR EACH LOCATION 
            '================================================
            _citsData.DataLog_DataTable.Rows.Add(myRow)

        Next


    End Sub '(17.05) V14.07  17_05

#End Region 'CateData_Summary_Datalog

End Class
End Namespace
