' Fills _citsData.DataLog_DataTable with one of four datalog layouts, one private method per
' layout. Each method first adds a String column for every header returned by the datalog
' settings. It then builds one row for each entry of CITS_Data.DataLog_ValuesRowColl, writing
' every value to a fixed column ordinal. Finally it blanks the differential-only cells when
' Differential_Structure is "No". The layouts differ only in column count and in where fields sit,
' so a method works only when the header list has the same order and at least as many entries. The
' methods share no state except the table, the settings call and the values collection.
Imports SolroVo
Imports CITS_Proc
Imports System.Math
Imports System.Security


Namespace CITSDRGPro
Partial Public Class CMainGALROREN


#Region "Declarations"
#End Region

#Region "Functions"
    ''' <summary>
    ''' Builds the 50-column layout, ordinals 0 to 49. Values are placed by position, not by column
    ''' name, so every row relies on the header list below supplying these fields in exactly this
    ''' order.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_61()
        'This Version is used with CITS v5.4
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_61()", True)
        Dim arr_List As New ArrayList


        ' All four methods use this same settings call, so the list it returns alone decides the
        ' column names and how many columns exist. Nothing here checks that its length reaches the
        ' highest ordinal written below.
        arr_List = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' Columns are added in list order, which is why ordinal N below means the Nth header. Each
        ' column is typed String whatever the field holds. Adding a name the table already has
        ' raises DuplicateNameException, so running this twice on one table without first removing
        ' its columns fails in this loop.
        For i As Integer = 0 To arr_List.Count - 1
            ' CType raises InvalidCastException if an item of the list is not a
            ' CCITS_DataFieldHeader, and ToString on a Nothing FieldName raises
            ' NullReferenceException.
            Dim fieldHeader As CCITS_DataFieldHeader = CType(arr_List.Item(i), CCITS_DataFieldHeader)
            Dim columnHeaderName As String = fieldHeader.FieldName
            _citsData.DataLog_DataTable.Columns.Add(columnHeaderName.ToString, GetType(System.String))

        Next
        'try converting string to a version object
        Dim DataLogVersion As New Version(_citsData.CITS_DataLog_Version)

        ' The Version constructor above has already parsed CITS_DataLog_Version. A string it
        ' cannot parse throws before any row is built, leaving the columns in place. An empty
        ' values collection skips this loop and leaves a table with columns and no rows.
        For bn As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            ' NewRow gives a row with the table's schema that is not yet in Rows. The blanking
            ' after the copy therefore changes it before it ever appears in the table.
            Dim newDataRow As DataRow = _citsData.DataLog_DataTable.NewRow()

            ' If the header list is shorter than 50, the first assignment to a missing ordinal
            ' raises IndexOutOfRangeException. Every row before it has already been added to the
            ' table.
            newDataRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Station

            newDataRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Description

            newDataRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Nominal_Ohms

            newDataRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Layer

            newDataRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Plus

            newDataRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Minus

            newDataRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Vp

            newDataRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp

            newDataRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Method

            ' Ordinal 9 is read back by the "No" test after the copy, so moving
            ' Differential_Structure means changing that test too.
            newDataRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Differential_Structure

            newDataRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Horizontal

            newDataRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Range_Vertical

            newDataRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_Length

            newDataRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_From

            newDataRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_To

            newDataRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Result

            newDataRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Average

            newDataRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(bn).SD

            newDataRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Max_Ohms

            newDataRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Min_Ohms

            ' Odd_Mode at 20 and Even_Mode at 21 are two of the cells emptied for rows that are
            ' not differential.
            newDataRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Odd_Mode

            newDataRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Even_Mode

            newDataRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Barcode

            newDataRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Serial

            newDataRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_Code

            newDataRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Operator_Name

            newDataRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Job_Number

            newDataRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_d_m_y

            newDataRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Time

            newDataRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Customer

            newDataRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Type

            newDataRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Part_Number

            newDataRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_1

            newDataRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_2

            newDataRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_3

            newDataRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_4

            newDataRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Revision_Number

            newDataRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_CITS_Serial

            newDataRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Channel

            newDataRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Side

            newDataRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Group

            newDataRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Spread_Z

            newDataRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Zs

            ' Unbalance_Limit at 43 and Unbalance at 44 are also emptied for non-differential
            ' rows.
            newDataRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance_Limit

            newDataRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance

            newDataRow.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_ID

            newDataRow.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp_Start

            ' XTalk at 47 is the last cell emptied in this layout.
            newDataRow.Item(47) = CITS_Data.DataLog_ValuesRowColl.Item(bn).XTalk

            newDataRow.Item(48) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Valid_Cal
            ' Ordinal 49 is the highest written here, so this layout needs at least 50 headers.
            newDataRow.Item(49) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_TDRType

            ' When column 9 reads "No", the five cells 20, 21, 43, 44 and 47 are overwritten with
            ' empty strings, and any other text leaves them as supplied. For example, a row with
            ' "No" and an Odd_Mode of "50.2" ends with "" in column 20.
            If newDataRow.Item(9) = "No" Then
                newDataRow.Item(20) = ""
                newDataRow.Item(21) = ""
                newDataRow.Item(43) = ""
                newDataRow.Item(44) = ""
                newDataRow.Item(47) = ""
            End If


            ' Rows are added one by one, so table order follows collection order.
            _citsData.DataLog_DataTable.Rows.Add(newDataRow)

        Next

    End Sub
    'Version 1.80
    Private Sub Generate_DataLog_DataTable_v1_80()
        'This Version is used with CITS v6.0
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_80()", True)
        ' Same steps as the 50-column layout, extended to 52 columns. Crosstalk_Limit and
        ' Crosstalk_Test are appended at 50 and 51, and every field before them keeps its ordinal.
        Dim arr_List As New ArrayList


        arr_List = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' The same duplicate-name and ordering rules hold. Here the header list must reach at
        ' least 52 entries.
        For i As Integer = 0 To arr_List.Count - 1
            Dim fieldHeader As CCITS_DataFieldHeader = CType(arr_List.Item(i), CCITS_DataFieldHeader)
            Dim columnHeaderName As String = fieldHeader.FieldName
            _citsData.DataLog_DataTable.Columns.Add(columnHeaderName.ToString, GetType(System.String))

        Next
        'try converting string to a version object
        Dim DataLogVersion As New Version(_citsData.CITS_DataLog_Version)

        ' A malformed CITS_DataLog_Version string has already thrown at this point, before any row
        ' is built.
        For bn As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            ' The row stays detached until the blanking below has run.
            Dim newDataRow As DataRow = _citsData.DataLog_DataTable.NewRow()

            newDataRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Station

            newDataRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Description

            newDataRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Nominal_Ohms

            newDataRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Layer

            newDataRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Plus

            newDataRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Minus

            newDataRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Vp

            newDataRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp

            newDataRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Method

            ' Ordinal 9 again carries the flag tested after the copy.
            newDataRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Differential_Structure

            newDataRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Horizontal

            newDataRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Range_Vertical

            newDataRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_Length

            newDataRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_From

            newDataRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_To

            newDataRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Result

            newDataRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Average

            newDataRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(bn).SD

            newDataRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Max_Ohms

            newDataRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Min_Ohms

            newDataRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Odd_Mode

            newDataRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Even_Mode

            newDataRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Barcode

            newDataRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Serial

            newDataRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_Code

            newDataRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Operator_Name

            newDataRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Job_Number

            newDataRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_d_m_y

            newDataRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Time

            newDataRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Customer

            newDataRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Type

            newDataRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Part_Number

            newDataRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_1

            newDataRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_2

            newDataRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_3

            newDataRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_4

            newDataRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Revision_Number

            newDataRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_CITS_Serial

            newDataRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Channel

            newDataRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Side

            newDataRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Group

            newDataRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Spread_Z

            newDataRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Zs

            newDataRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance_Limit

            newDataRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance

            newDataRow.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_ID

            newDataRow.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp_Start

            newDataRow.Item(47) = CITS_Data.DataLog_ValuesRowColl.Item(bn).XTalk

            newDataRow.Item(48) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Valid_Cal
            newDataRow.Item(49) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_TDRType
            ' Both crosstalk values are treated as differential-only and are cleared by the check
            ' below.
            newDataRow.Item(50) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Limit
            newDataRow.Item(51) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Test

            ' The blank set grows from five cells to seven by adding 50 and 51. For a row with
            ' "No", Crosstalk_Limit and Crosstalk_Test end up "" whatever the collection held.
            If newDataRow.Item(9) = "No" Then
                newDataRow.Item(20) = ""
                newDataRow.Item(21) = ""
                newDataRow.Item(43) = ""
                newDataRow.Item(44) = ""
                newDataRow.Item(47) = ""
                newDataRow.Item(50) = ""
                newDataRow.Item(51) = ""
            End If


            ' Rows are appended in collection order, as in the other layouts.
            _citsData.DataLog_DataTable.Rows.Add(newDataRow)

        Next

    End Sub
    'Version 1.90
    Private Sub Generate_DataLog_DataTable_v1_90__v1_91()
        'This Version is used with CITS v6.03
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_90__v1_91()", True)
        ' Builds the 54-column layout. Coupon_Length and Instrument_Class are appended at 52 and
        ' 53, and ordinals 0 to 51 match the 52-column layout.
        Dim arr_List As New ArrayList


        arr_List = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        For i As Integer = 0 To arr_List.Count - 1
            Dim fieldHeader As CCITS_DataFieldHeader = CType(arr_List.Item(i), CCITS_DataFieldHeader)
            Dim columnHeaderName As String = fieldHeader.FieldName
            ' Every column is again String, and the headers must number at least 54.
            _citsData.DataLog_DataTable.Columns.Add(columnHeaderName.ToString, GetType(System.String))

        Next
        'try converting string to a version object
        Dim DataLogVersion As New Version(_citsData.CITS_DataLog_Version)

        ' With zero entries in the values collection, this layout also produces columns and no
        ' rows.
        For bn As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            Dim newDataRow As DataRow = _citsData.DataLog_DataTable.NewRow()

            newDataRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Station

            newDataRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Description

            newDataRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Nominal_Ohms

            newDataRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Layer

            newDataRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Plus

            newDataRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Minus

            newDataRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Vp

            newDataRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp

            newDataRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Method

            ' Ordinal 9 still holds Differential_Structure in this layout.
            newDataRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Differential_Structure

            newDataRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Horizontal

            newDataRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Range_Vertical

            newDataRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_Length

            newDataRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_From

            newDataRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_To

            newDataRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Result

            newDataRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Average

            newDataRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(bn).SD

            newDataRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Max_Ohms

            newDataRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Min_Ohms

            newDataRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Odd_Mode

            newDataRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Even_Mode

            newDataRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Barcode

            newDataRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Serial

            newDataRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_Code

            newDataRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Operator_Name

            newDataRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Job_Number

            newDataRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_d_m_y

            newDataRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Time

            newDataRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Customer

            newDataRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Type

            newDataRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Part_Number

            newDataRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_1

            newDataRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_2

            newDataRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_3

            newDataRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_4

            newDataRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Revision_Number

            newDataRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_CITS_Serial

            newDataRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Channel

            newDataRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Side

            newDataRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Group

            newDataRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Spread_Z

            newDataRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Zs

            newDataRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance_Limit

            newDataRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance

            newDataRow.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_ID

            newDataRow.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp_Start

            newDataRow.Item(47) = CITS_Data.DataLog_ValuesRowColl.Item(bn).XTalk

            newDataRow.Item(48) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Valid_Cal
            newDataRow.Item(49) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_TDRType
            newDataRow.Item(50) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Limit
            newDataRow.Item(51) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Test
            ' Coupon_Length and Instrument_Class are not in the blank set, so they keep their
            ' values even when Differential_Structure is "No".
            newDataRow.Item(52) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Coupon_Length
            newDataRow.Item(53) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_Class


            ' The blank set is unchanged from the 52-column layout: 20, 21, 43, 44, 47, 50 and 51.
            If newDataRow.Item(9) = "No" Then
                newDataRow.Item(20) = ""
                newDataRow.Item(21) = ""
                newDataRow.Item(43) = ""
                newDataRow.Item(44) = ""
                newDataRow.Item(47) = ""
                newDataRow.Item(50) = ""
                newDataRow.Item(51) = ""
            End If


            ' The row joins the table only after blanking, as before.
            _citsData.DataLog_DataTable.Rows.Add(newDataRow)

        Next

    End Sub

    ''' <summary>
    ''' Builds the 59-column layout, ordinals 0 to 58. Side, Probe_ID and Coupon_Length are not
    ''' written, so later fields move down. Group goes from 40 to 39, Unbalance from 44 to 43, XTalk
    ''' from 47 to 45 and Crosstalk_Test from 51 to 49. Eight LPE fields fill 51 to 58.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v2_00()
        'This Version is used with CITS v7.00
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v2_00()", True)
        Dim arr_List As New ArrayList


        ' The header list must follow this shifted order. A list in an older order would still
        ' load, but values would land under the wrong names.
        arr_List = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        For i As Integer = 0 To arr_List.Count - 1
            Dim fieldHeader As CCITS_DataFieldHeader = CType(arr_List.Item(i), CCITS_DataFieldHeader)
            Dim columnHeaderName As String = fieldHeader.FieldName
            ' At least 59 headers are needed, and duplicate names raise DuplicateNameException as
            ' in the other layouts.
            _citsData.DataLog_DataTable.Columns.Add(columnHeaderName.ToString, GetType(System.String))

        Next
        'try converting string to a version object
        Dim DataLogVersion As New Version(_citsData.CITS_DataLog_Version)

        ' The version string is parsed before this loop, so a malformed one throws before any row
        ' exists.
        For bn As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            Dim newDataRow As DataRow = _citsData.DataLog_DataTable.NewRow()

            newDataRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Station

            newDataRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Description

            newDataRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Nominal_Ohms

            newDataRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Layer

            newDataRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Plus

            newDataRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Tol_Minus

            newDataRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Vp

            newDataRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp

            newDataRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Method

            ' Ordinal 9 is unchanged and still drives the blanking check.
            newDataRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Differential_Structure

            newDataRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Horizontal

            newDataRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Range_Vertical

            newDataRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Probe_Length

            newDataRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_From

            newDataRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Test_To

            newDataRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Result

            newDataRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Average

            newDataRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(bn).SD

            newDataRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Max_Ohms

            newDataRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Min_Ohms

            newDataRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Odd_Mode

            newDataRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Even_Mode

            newDataRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Barcode

            newDataRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Serial

            newDataRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_Code

            newDataRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Operator_Name

            newDataRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Job_Number

            newDataRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Date_d_m_y

            newDataRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Time

            newDataRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Customer

            newDataRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Board_Type

            newDataRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Part_Number

            newDataRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_1

            newDataRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_2

            newDataRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_3

            newDataRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(bn).User_Field_4

            newDataRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Revision_Number

            newDataRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_CITS_Serial

            ' Channel stays at 38, but with no Side column, Group follows directly at 39.
            newDataRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Channel

            newDataRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Group

            newDataRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Spread_Z

            newDataRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Zs

            newDataRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance_Limit

            newDataRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Unbalance

            ' With Probe_ID absent, Loss_Comp_Start sits at 44 instead of 46.
            newDataRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Loss_Comp_Start

            newDataRow.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(bn).XTalk

            newDataRow.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Valid_Cal
            newDataRow.Item(47) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_TDRType
            ' Crosstalk_Limit at 48 and Crosstalk_Test at 49 are among the cells cleared below.
            newDataRow.Item(48) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Limit
            newDataRow.Item(49) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Crosstalk_Test
            ' With no Coupon_Length column, Instrument_Class moves from 53 to 50.
            newDataRow.Item(50) = CITS_Data.DataLog_ValuesRowColl.Item(bn).Instrument_Class
            ' The eight LPE values at 51 to 58 are never blanked, whatever Differential_Structure
            ' holds.
            newDataRow.Item(51) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE1En
            newDataRow.Item(52) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE2En
            newDataRow.Item(53) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE1ZNom
            newDataRow.Item(54) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE2ZNom
            newDataRow.Item(55) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE1At
            newDataRow.Item(56) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPE2At
            newDataRow.Item(57) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPEZ1
            newDataRow.Item(58) = CITS_Data.DataLog_ValuesRowColl.Item(bn).LPEZ2


            ' Same seven fields as the 52-column and 54-column layouts, at their shifted ordinals.
            ' Odd_Mode and Even_Mode stay at 20 and 21, Unbalance_Limit moves to 42, Unbalance to
            ' 43, XTalk to 45, and the two crosstalk fields to 48 and 49.
            If newDataRow.Item(9) = "No" Then
                newDataRow.Item(20) = ""
                newDataRow.Item(21) = ""
                newDataRow.Item(42) = ""
                newDataRow.Item(43) = ""
                newDataRow.Item(45) = ""
                newDataRow.Item(48) = ""
                newDataRow.Item(49) = ""
            End If


            ' Each finished row is added in collection order, ending the layout.
            _citsData.DataLog_DataTable.Rows.Add(newDataRow)

        Next

    End Sub
#End Region

End Class
End Namespace
