' Builds the test-list DataTable from a CITS datalog, with one method for each datalog field
' layout. Each method works in two steps. First it adds one String column for each field returned
' by TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion. Then
' it copies the leading rows of CITS_Data.DataLog_ValuesRowColl into that table by column index,
' blanking the differential-only columns when a row is single-ended. Because values are written by
' index, the field list's order must match the index map of whichever method runs. The methods
' differ only in that map and in how a single-ended row is recognised. Option Strict Off lets
' ArrayList items and row cells be assigned and compared without explicit casts.
Option Strict Off
Option Explicit On


Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region " CITS DataLog Related "

    ''' <summary>
    ''' Fills the table for the v1.90/v1.91 layout, which writes 35 fields to indices 0 to 34.
    ''' Unlike the later layouts it includes Side at 25 and Probe_ID at 30, so Group through
    ''' Crosstalk_Test sit one index higher than in v2.00. The field list must supply at least 35
    ''' columns in this order, or the first index past the end throws.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_90__v1_91()
        ' Logs the method name on entry, so the debug log shows which layout was applied to this
        ' datalog.
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_90__v1_91()", True)

        ' Reassigned for each copied row; each instance is handed to the table by Rows.Add before
        ' the next one is created.
        Dim NewRow As DataRow
        Dim First_Board_Serial As String
        Dim Row_Board_Serial As String

        Dim AvailableFields As ArrayList = New ArrayList
        ' The list returned here decides both the number and the order of the columns that the
        ' index assignments below rely on.
        AvailableFields = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

        '---- first, setup the columns ----
        For FieldNumber As Integer = 0 To AvailableFields.Count - 1
            ' With Option Strict Off the Object taken from the ArrayList is cast here at run time,
            ' so an item of another type throws InvalidCastException.
            Dim tmpFieldDef As CITS_Proc.CCITS_DataFieldHeader = AvailableFields.Item(FieldNumber)
            Dim FieldNameToAdd As String = tmpFieldDef.FieldName
            ' Every column is typed String, so each copied value is stored as a string.
            ' Columns.Add throws DuplicateNameException if a column with this name already exists,
            ' so the table must not hold these columns before the call.
            _citsData.TestList_DataTable.Columns.Add(FieldNameToAdd.ToString, GetType(System.String))
        Next

        '---- now, populate the rows ----
        First_Board_Serial = ""
        ' With an empty row collection the loop below never runs, and the table ends with its
        ' columns but no rows.
        Row_Board_Serial = ""

        ' The Version constructor throws if CITS_DataLog_Version is not a dotted version string of
        ' two to four parts. That would stop the method after the columns are added but before any
        ' row is.
        Dim TestCitsDataLogVersion As Version = New Version(_citsData.CITS_DataLog_Version)

        ' Only the leading run of rows sharing row 0's board serial is copied. With serials A, A,
        ' B, A, rows 0 and 1 are added and the loop stops at row 2, so row 3 is never read even
        ' though its serial matches.
        For CITSRowIndex As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            If CITSRowIndex = 0 Then
                ' First_Board_Serial stays fixed at row 0's serial, while Row_Board_Serial
                ' holds the serial of the row being read.
                First_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            End If
            Row_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            ' The first serial that differs ends the scan. The ElseIf test is always true when
            ' reached, since it is the negation of this one.
            If Row_Board_Serial <> First_Board_Serial Then
                Exit For
            ElseIf Row_Board_Serial = First_Board_Serial Then
                ' NewRow creates a detached row with the table's current columns; it joins the
                ' table only when Rows.Add runs at the end of this branch.
                NewRow = _citsData.TestList_DataTable.NewRow
                ' Each value goes to a fixed column index, so index n must be the nth field of the
                ' list that built the columns. Reordering either side moves data into the wrong
                ' column without any error.
                NewRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Description
                NewRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Nominal_Ohms
                NewRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Layer
                NewRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Plus
                NewRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Minus
                NewRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Vp
                NewRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp
                NewRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Method
                NewRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Differential_Structure
                NewRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Horizontal
                NewRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Range_Vertical
                NewRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Probe_Length
                NewRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_From
                NewRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_To
                NewRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Average
                NewRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).SD
                NewRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Max_Ohms
                NewRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Min_Ohms
                NewRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Odd_Mode
                NewRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Even_Mode
                NewRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_1
                NewRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_2
                NewRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_3
                NewRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_4
                NewRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Channel
                ' Side occupies index 25 only in this layout, which is why Group is at 26 here but
                ' at 25 in the later methods.
                NewRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Side
                NewRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Group
                NewRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Spread_Z
                NewRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance_Limit
                NewRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance
                ' Probe_ID at 30 exists only in this layout and pushes Loss_Comp_Start to 31 and
                ' the three crosstalk fields to 32 to 34.
                NewRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Probe_ID
                NewRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp_Start
                NewRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).XTalk
                NewRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Limit
                NewRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Test

                '---- STUFF FOR SINGLE-ENDED STRUCTURE test ----
                If NewRow.Item(8) = "No" Then ' not a differential pair, so clear some fields appropriately
                    ' Column 8 holds Differential_Structure, and only the exact text "No" triggers
                    ' the blanking; any other value keeps every column. In this layout the cleared
                    ' indices are 18, 19, 28, 29, 32, 33 and 34, while Group, Spread_Z, Probe_ID
                    ' and Loss_Comp_Start are left as read.
                    NewRow.Item(18) = "" 'Odd_Mode
                    NewRow.Item(19) = "" 'Even_Mode
                    NewRow.Item(28) = "" 'Unbalance_Limit
                    NewRow.Item(29) = "" 'Unbalance
                    NewRow.Item(32) = "" 'XTalk
                    NewRow.Item(33) = "" 'Crosstalk_Limit
                    NewRow.Item(34) = "" 'Crosstalk_Test
                End If

                ' The row is added only after the blanking step, so single-ended rows enter the
                ' table with those columns already empty.
                _citsData.TestList_DataTable.Rows.Add(NewRow)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the table for the v2.00 layout, which writes 41 fields to indices 0 to 40. Side and
    ''' Probe_ID are not written, so Group drops to 25 and the later fields shift down, and eight
    ''' LPE fields follow at 33 to 40. The field list must supply at least 41 columns in this order.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v2_00()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v2_00()", True)

        Dim NewRow As DataRow
        Dim First_Board_Serial As String
        Dim Row_Board_Serial As String

        Dim AvailableFields As ArrayList = New ArrayList
        ' Column count and order come from this list, so it must match the v2.00 index map below,
        ' not the v1.90 one.
        AvailableFields = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

        '---- first, setup the columns ----
        For FieldNumber As Integer = 0 To AvailableFields.Count - 1
            Dim tmpFieldDef As CITS_Proc.CCITS_DataFieldHeader = AvailableFields.Item(FieldNumber)
            Dim FieldNameToAdd As String = tmpFieldDef.FieldName
            ' The same String-column and duplicate-name rules as the v1.90 method apply; calling
            ' two of these methods on one table throws on the first repeated name.
            _citsData.TestList_DataTable.Columns.Add(FieldNameToAdd.ToString, GetType(System.String))
        Next

        '---- now, populate the rows ----
        First_Board_Serial = ""
        Row_Board_Serial = ""

        Dim TestCitsDataLogVersion As Version = New Version(_citsData.CITS_DataLog_Version)

        ' Same leading-run rule as the v1.90 method: copying stops at the first row whose board
        ' serial differs from row 0's.
        For CITSRowIndex As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            If CITSRowIndex = 0 Then
                First_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            End If
            Row_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            If Row_Board_Serial <> First_Board_Serial Then
                Exit For
            ElseIf Row_Board_Serial = First_Board_Serial Then
                NewRow = _citsData.TestList_DataTable.NewRow
                NewRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Description
                NewRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Nominal_Ohms
                NewRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Layer
                NewRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Plus
                NewRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Minus
                NewRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Vp
                NewRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp
                NewRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Method
                NewRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Differential_Structure
                NewRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Horizontal
                NewRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Range_Vertical
                NewRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Probe_Length
                NewRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_From
                NewRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_To
                NewRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Average
                NewRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).SD
                NewRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Max_Ohms
                NewRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Min_Ohms
                NewRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Odd_Mode
                NewRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Even_Mode
                NewRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_1
                NewRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_2
                NewRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_3
                NewRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_4
                NewRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Channel
                ' From Group onward the indices are one lower than in the v1.90 map because Side
                ' is not written. Loss_Comp_Start therefore lands on 29 instead of 31.
                NewRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Group
                NewRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Spread_Z
                NewRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance_Limit
                NewRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance
                NewRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp_Start
                NewRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).XTalk
                NewRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Limit
                NewRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Test
                ' The LPE fields start at 33, directly after Crosstalk_Test at 32, and run to 40.
                NewRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1En
                NewRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2En
                NewRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1ZNom
                NewRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2ZNom
                NewRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1At
                NewRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2At
                NewRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ1
                NewRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ2

                '---- STUFF FOR SINGLE-ENDED STRUCTURE test ----
                If NewRow.Item(8) = "No" Then ' not a differential pair, so clear some fields appropriately
                    ' The cleared indices follow the shifted map (18, 19, 27, 28, 30, 31 and 32)
                    ' and still require the exact text "No" in column 8. Loss_Comp_Start at 29 and
                    ' the LPE fields at 33 to 40 keep their values for single-ended rows.
                    NewRow.Item(18) = "" 'Odd_Mode
                    NewRow.Item(19) = "" 'Even_Mode
                    NewRow.Item(27) = "" 'Unbalance_Limit
                    NewRow.Item(28) = "" 'Unbalance
                    NewRow.Item(30) = "" 'XTalk
                    NewRow.Item(31) = "" 'Crosstalk_Limit
                    NewRow.Item(32) = "" 'Crosstalk_Test
                End If

                ' Rows are appended in datalog order, so the table's row order matches the order
                ' of the tests for the first board.
                _citsData.TestList_DataTable.Rows.Add(NewRow)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the table for the v14.11 layout. It matches v2.00 through index 40 and adds four LPE
    ''' tolerance fields at 41 to 44, so the field list must supply at least 45 columns in this
    ''' order.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v14_11()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v14_11()", True)

        Dim NewRow As DataRow
        Dim First_Board_Serial As String
        Dim Row_Board_Serial As String

        Dim AvailableFields As ArrayList = New ArrayList
        ' A list built for the v2.00 layout has only 41 columns, so running this method with it
        ' would throw at index 41.
        AvailableFields = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

        '---- first, setup the columns ----
        For FieldNumber As Integer = 0 To AvailableFields.Count - 1
            Dim tmpFieldDef As CITS_Proc.CCITS_DataFieldHeader = AvailableFields.Item(FieldNumber)
            Dim FieldNameToAdd As String = tmpFieldDef.FieldName
            _citsData.TestList_DataTable.Columns.Add(FieldNameToAdd.ToString, GetType(System.String))
        Next

        '---- now, populate the rows ----
        First_Board_Serial = ""
        Row_Board_Serial = ""

        Dim TestCitsDataLogVersion As Version = New Version(_citsData.CITS_DataLog_Version)

        ' Same leading-run rule: only rows up to the first change of board serial are copied.
        For CITSRowIndex As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            If CITSRowIndex = 0 Then
                First_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            End If
            Row_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            If Row_Board_Serial <> First_Board_Serial Then
                Exit For
            ElseIf Row_Board_Serial = First_Board_Serial Then
                NewRow = _citsData.TestList_DataTable.NewRow
                NewRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Description
                NewRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Nominal_Ohms
                NewRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Layer
                NewRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Plus
                NewRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Minus
                NewRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Vp
                NewRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp
                NewRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Method
                NewRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Differential_Structure
                NewRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Horizontal
                NewRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Range_Vertical
                NewRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Probe_Length
                NewRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_From
                NewRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_To
                NewRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Average
                NewRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).SD
                NewRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Max_Ohms
                NewRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Min_Ohms
                NewRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Odd_Mode
                NewRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Even_Mode
                NewRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_1
                NewRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_2
                NewRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_3
                NewRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_4
                NewRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Channel
                NewRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Group
                NewRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Spread_Z
                NewRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance_Limit
                NewRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance
                NewRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp_Start
                NewRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).XTalk
                NewRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Limit
                NewRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Test
                NewRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1En
                NewRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2En
                NewRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1ZNom
                NewRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2ZNom
                NewRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1At
                NewRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2At
                NewRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ1
                NewRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ2
                ' The four tolerance fields at 41 to 44 are the only change from the v2.00 map;
                ' every earlier index is written the same way.
                NewRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1_TolPlus
                NewRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1_TolMinus
                NewRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2_TolPlus
                NewRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2_TolMinus

                '---- STUFF FOR SINGLE-ENDED STRUCTURE test ----
                If NewRow.Item(8) = "No" Then ' not a differential pair, so clear some fields appropriately
                    ' Blanking is the same as in v2.00: the same seven indices, the same exact
                    ' "No" test on column 8. The new tolerance fields at 41 to 44 are never
                    ' cleared.
                    NewRow.Item(18) = "" 'Odd_Mode
                    NewRow.Item(19) = "" 'Even_Mode
                    NewRow.Item(27) = "" 'Unbalance_Limit
                    NewRow.Item(28) = "" 'Unbalance
                    NewRow.Item(30) = "" 'XTalk
                    NewRow.Item(31) = "" 'Crosstalk_Limit
                    NewRow.Item(32) = "" 'Crosstalk_Test
                End If

                ' Each copied row is appended only after any blanking.
                _citsData.TestList_DataTable.Rows.Add(NewRow)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the table for the v15.01 layout. It uses the same 45-field index map as v14.11 and
    ''' differs only in how a single-ended structure is detected.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v15_01()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v15_01()", True)

        Dim NewRow As DataRow
        Dim First_Board_Serial As String
        Dim Row_Board_Serial As String

        Dim AvailableFields As ArrayList = New ArrayList
        ' As in v14.11, the list must supply at least 45 columns in the order of the index map
        ' below.
        AvailableFields = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

        '---- first, setup the columns ----
        For FieldNumber As Integer = 0 To AvailableFields.Count - 1
            Dim tmpFieldDef As CITS_Proc.CCITS_DataFieldHeader = AvailableFields.Item(FieldNumber)
            Dim FieldNameToAdd As String = tmpFieldDef.FieldName
            _citsData.TestList_DataTable.Columns.Add(FieldNameToAdd.ToString, GetType(System.String))
        Next

        '---- now, populate the rows ----
        First_Board_Serial = ""
        Row_Board_Serial = ""

        ' An unparseable CITS_DataLog_Version throws here after the columns are already added,
        ' leaving the table with columns and no rows.
        Dim TestCitsDataLogVersion As Version = New Version(_citsData.CITS_DataLog_Version)

        ' Same leading-run rule: the scan ends at the first row whose board serial differs from
        ' row 0's.
        For CITSRowIndex As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            If CITSRowIndex = 0 Then
                First_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            End If
            Row_Board_Serial = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Board_Serial
            If Row_Board_Serial <> First_Board_Serial Then
                Exit For
            ElseIf Row_Board_Serial = First_Board_Serial Then
                NewRow = _citsData.TestList_DataTable.NewRow
                ' Indices 0 to 44 are written exactly as in the v14.11 method, so the two layouts
                ' share one column order.
                NewRow.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Description
                NewRow.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Nominal_Ohms
                NewRow.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Layer
                NewRow.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Plus
                NewRow.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Tol_Minus
                NewRow.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Vp
                NewRow.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp
                NewRow.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Method
                NewRow.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Differential_Structure
                NewRow.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Horizontal
                NewRow.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Range_Vertical
                NewRow.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Probe_Length
                NewRow.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_From
                NewRow.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Test_To
                NewRow.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Average
                NewRow.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).SD
                NewRow.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Max_Ohms
                NewRow.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Min_Ohms
                NewRow.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Odd_Mode
                NewRow.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Even_Mode
                NewRow.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_1
                NewRow.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_2
                NewRow.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_3
                NewRow.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).User_Field_4
                NewRow.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Channel
                NewRow.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Group
                NewRow.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Spread_Z
                NewRow.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance_Limit
                NewRow.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Unbalance
                NewRow.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Loss_Comp_Start
                NewRow.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).XTalk
                NewRow.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Limit
                NewRow.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).Crosstalk_Test
                NewRow.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1En
                NewRow.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2En
                NewRow.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1ZNom
                NewRow.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2ZNom
                NewRow.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1At
                NewRow.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2At
                NewRow.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ1
                NewRow.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPEZ2
                NewRow.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1_TolPlus
                NewRow.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE1_TolMinus
                NewRow.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2_TolPlus
                NewRow.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(CITSRowIndex).LPE2_TolMinus

                '---- STUFF FOR SINGLE-ENDED STRUCTURE test ----
                If NewRow.Item(8) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then ' not a differential pair, so clear some fields appropriately
                    ' Column 8 is compared with the STRUCTURE_SINGLE_ENDED text from
                    ' _locStringResource rather than with a fixed "No". A row is blanked only if
                    ' its Differential_Structure value equals that resource text exactly; a row
                    ' holding any other text keeps its differential columns.
                    NewRow.Item(18) = "" 'Odd_Mode
                    NewRow.Item(19) = "" 'Even_Mode
                    NewRow.Item(27) = "" 'Unbalance_Limit
                    NewRow.Item(28) = "" 'Unbalance
                    NewRow.Item(30) = "" 'XTalk
                    NewRow.Item(31) = "" 'Crosstalk_Limit
                    NewRow.Item(32) = "" 'Crosstalk_Test
                End If

                ' The row joins the table after the resource-based blanking, so the stored values
                ' depend on the resource text available when this runs.
                _citsData.TestList_DataTable.Rows.Add(NewRow)
            End If
        Next
    End Sub


#End Region

End Class
End Namespace
