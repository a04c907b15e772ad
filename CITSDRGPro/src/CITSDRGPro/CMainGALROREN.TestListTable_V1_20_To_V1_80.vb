' Builds the test-list DataTable from parsed datalog value rows, with one builder for each datalog
' layout from 1.20 through 1.80. Each builder first adds one String column per field header from
' TestListDatalogOptionsSettings, then copies values from CITS_Data.DataLog_ValuesRowColl into
' those columns by index, so the header list and the index writes must line up. Only the leading
' run of rows that share the first row's Board_Serial becomes table rows. Rows whose differential
' flag is "No" get their differential-only columns blanked. Every builder adds columns to
' _citsData.TestList_DataTable, so running any of them twice on the same table throws on the
' duplicate column names.
Option Explicit On




Imports CITS_Proc


Namespace CITSDRGPro
Partial Public Class CMainGALROREN


#Region "Build DataGrid(s) - Generate Pivot Table Code"

#Region "  CITS TestList"

    ''' <summary>
    ''' Builds the 28-column layout, indexes 0 to 27, ending with Spread_Z. The header list must
    ''' hold at least 28 fields or the index writes below throw IndexOutOfRangeException; any extra
    ''' header columns stay DBNull in every row, because NewRow fills unwritten columns with their
    ''' default value.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_20()
        ' Logs the builder name before any work, so the debug log shows which layout ran even when
        ' a later step throws.
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_20()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        ' The ArrayList created on the line above is replaced by this call's result. The header
        ' loop then casts each element with CType, which throws if an element is not a
        ' CCITS_DataFieldHeader.
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' Each header becomes a String-typed column in list order, so the header at position x
        ' names the column that dr(x) fills below. Columns.Add throws DuplicateNameException if a
        ' name already exists, whether from a repeated header or from an earlier build on the same
        ' table.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        ' System.Version parsing throws for null or malformed text, such as a value with fewer
        ' than two numeric parts. That would end the method after the columns exist but before any
        ' row is added.
        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        ' Walks the value rows in stored order. With an empty collection the body never runs, and
        ' the table keeps its columns but has no rows.
        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            ' The first row's serial is the reference for the whole pass. It is set only when x is
            ' 0 and never changes afterwards.
            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            ' Stops at the first serial change instead of skipping that row, so only the leading
            ' block for the first board is kept. Example: serials A, A, B, A produce table rows
            ' from indexes 0 and 1; the loop ends at index 2, and the final A is never read.
            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                ' Writes go by column index, not by name: index n lands in whichever column the
                ' nth header created, so reordering the header list shifts every value.
                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z

                ' Index 8 holds Differential_Structure. When it equals "No", the odd-mode and
                ' even-mode cells are overwritten with empty strings, so rows without a
                ' differential structure show blanks there. dr(8) is typed Object, so this is a
                ' late-bound comparison against the string.
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""
                End If

                ' NewRow only creates a detached row that follows the table's schema; the row
                ' joins the table only through Rows.Add.
                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Extends the 1.20 layout to 31 columns by writing Unbalance_Limit, Unbalance and Probe_ID at
    ''' indexes 28 to 30. The header list must therefore supply at least 31 fields.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_40()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_40()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' Same column creation as the 1.20 builder: list order fixes the column indexes, and a
        ' name already in the table throws.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        ' A version string that is not valid throws here, after the columns are added but before
        ' any row exists.
        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            ' Ends the pass at the first row whose serial differs from row 0's, so rows for later
            ' boards, and any later return to the first board, are left out.
            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z
                ' Indexes 28 and 29 are the unbalance pair that the differential check below can
                ' clear.
                dr(28) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance_Limit
                dr(29) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance
                dr(30) = CITS_Data.DataLog_ValuesRowColl(x).Probe_ID

                ' A non-differential row loses four values: odd mode, even mode and both unbalance
                ' columns. Probe_ID at index 30 is kept.
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""

                    dr(28) = ""
                    dr(29) = ""
                End If

                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Matches the 1.40 builder and adds Loss_Comp_Start at index 31, giving 32 index-based columns
    ''' and requiring at least 32 header fields.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_50()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_50()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' Column order comes straight from the header list, so index 31 must be the position where
        ' that list places the Loss_Comp_Start field.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        ' An empty value collection leaves a table with columns and no rows; otherwise the pass
        ' covers only the leading block for the first board.
        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            ' Example: serials P, P, P, Q produce three rows, and the loop stops at index 3.
            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z
                dr(28) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance_Limit
                dr(29) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance
                dr(30) = CITS_Data.DataLog_ValuesRowColl(x).Probe_ID
                ' Loss_Comp_Start is written for every row and is not among the cells cleared for
                ' non-differential rows.
                dr(31) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp_Start

                ' Clears the same four cells as the 1.40 builder when the flag is "No"; indexes 30
                ' and 31 keep their copied values.
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""

                    dr(28) = ""
                    dr(29) = ""
                End If

                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Adds XTalk at index 32 for a 33-column layout. A header list shorter than 33 fields makes
    ''' the last write throw.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_60()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_60()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' As in the earlier builders, the header at position x becomes column x, and a duplicate
        ' name throws before any row is built.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        ' Reads rows until the first serial change or the end of the collection, whichever comes
        ' first.
        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z
                dr(28) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance_Limit
                dr(29) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance
                dr(30) = CITS_Data.DataLog_ValuesRowColl(x).Probe_ID
                dr(31) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp_Start
                ' XTalk is the last column written; any header beyond index 32 stays DBNull.
                dr(32) = CITS_Data.DataLog_ValuesRowColl(x).XTalk


                ' XTalk joins the cleared set, so a "No" row loses five values, at indexes 18, 19,
                ' 28, 29 and 32.
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""

                    dr(28) = ""
                    dr(29) = ""

                    dr(32) = ""
                End If

                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Fills and clears the same 33 columns as the 1.60 builder; only the debug log text differs,
    ''' so the log shows which layout was chosen.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_61()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_61()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' Needs at least 33 header fields, the same count as the 1.60 builder, or the index writes
        ' throw.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            ' Only the leading run of rows for the first Board_Serial is kept, as in every builder
            ' here.
            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z
                dr(28) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance_Limit
                dr(29) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance
                dr(30) = CITS_Data.DataLog_ValuesRowColl(x).Probe_ID
                dr(31) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp_Start
                dr(32) = CITS_Data.DataLog_ValuesRowColl(x).XTalk


                ' Clears odd mode, even mode, both unbalance values and XTalk when the
                ' differential flag is "No".
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""

                    dr(28) = ""
                    dr(29) = ""

                    dr(32) = ""
                End If

                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Adds Crosstalk_Limit and Crosstalk_Test at indexes 33 and 34, making 35 index-based columns.
    ''' The header list must hold at least 35 fields.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_80()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_80()", True)

        Dim dr As DataRow
        Dim currBoardSerial As String
        Dim checkBoardSerial As String

        Dim TestList_FileHeaderArr As New ArrayList
        TestList_FileHeaderArr = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion()
        Dim currHeaderField As CCITS_DataFieldHeader

        'Populate Table Headers
        Dim x As Integer
        ' Column creation is unchanged from the earlier builders, so the header order decides
        ' where every value below ends up.
        For x = 0 To TestList_FileHeaderArr.Count - 1
            currHeaderField = CType(TestList_FileHeaderArr(x), CCITS_DataFieldHeader)
            Dim DataCol_Name As String = currHeaderField.FieldName
            _citsData.TestList_DataTable.Columns.Add(DataCol_Name.ToString, GetType(System.String))
        Next

        checkBoardSerial = ""
        currBoardSerial = ""

        ' Version parsing can throw here, before the first row is created.
        Dim Version As New Version(_citsData.CITS_DataLog_Version)

        For x = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If x = 0 Then checkBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial
            currBoardSerial = CITS_Data.DataLog_ValuesRowColl(x).Board_Serial

            ' Example: serials X, Y produce one row; the loop exits at index 1.
            If currBoardSerial <> checkBoardSerial Then
                Exit For
            End If

            'Start building the datatable
            If currBoardSerial = checkBoardSerial Then
                dr = _citsData.TestList_DataTable.NewRow

                dr(0) = CITS_Data.DataLog_ValuesRowColl(x).Description
                dr(1) = CITS_Data.DataLog_ValuesRowColl(x).Nominal_Ohms
                dr(2) = CITS_Data.DataLog_ValuesRowColl(x).Layer
                dr(3) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Plus
                dr(4) = CITS_Data.DataLog_ValuesRowColl(x).Tol_Minus
                dr(5) = CITS_Data.DataLog_ValuesRowColl(x).Vp
                dr(6) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp
                dr(7) = CITS_Data.DataLog_ValuesRowColl(x).Method
                dr(8) = CITS_Data.DataLog_ValuesRowColl(x).Differential_Structure
                dr(9) = CITS_Data.DataLog_ValuesRowColl(x).Horizontal
                dr(10) = CITS_Data.DataLog_ValuesRowColl(x).Range_Vertical
                dr(11) = CITS_Data.DataLog_ValuesRowColl(x).Probe_Length
                dr(12) = CITS_Data.DataLog_ValuesRowColl(x).Test_From
                dr(13) = CITS_Data.DataLog_ValuesRowColl(x).Test_To
                dr(14) = CITS_Data.DataLog_ValuesRowColl(x).Average
                dr(15) = CITS_Data.DataLog_ValuesRowColl(x).SD
                dr(16) = CITS_Data.DataLog_ValuesRowColl(x).Max_Ohms
                dr(17) = CITS_Data.DataLog_ValuesRowColl(x).Min_Ohms
                dr(18) = CITS_Data.DataLog_ValuesRowColl(x).Odd_Mode
                dr(19) = CITS_Data.DataLog_ValuesRowColl(x).Even_Mode
                dr(20) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_1
                dr(21) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_2
                dr(22) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_3
                dr(23) = CITS_Data.DataLog_ValuesRowColl(x).User_Field_4
                dr(24) = CITS_Data.DataLog_ValuesRowColl(x).Channel
                dr(25) = CITS_Data.DataLog_ValuesRowColl(x).Side
                dr(26) = CITS_Data.DataLog_ValuesRowColl(x).Group
                dr(27) = CITS_Data.DataLog_ValuesRowColl(x).Spread_Z
                dr(28) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance_Limit
                dr(29) = CITS_Data.DataLog_ValuesRowColl(x).Unbalance
                dr(30) = CITS_Data.DataLog_ValuesRowColl(x).Probe_ID
                dr(31) = CITS_Data.DataLog_ValuesRowColl(x).Loss_Comp_Start
                dr(32) = CITS_Data.DataLog_ValuesRowColl(x).XTalk
                ' The two crosstalk fields follow XTalk; together, indexes 32 to 34 form the
                ' crosstalk group that the check below clears.
                dr(33) = CITS_Data.DataLog_ValuesRowColl(x).Crosstalk_Limit
                dr(34) = CITS_Data.DataLog_ValuesRowColl(x).Crosstalk_Test

                ' A "No" row loses seven values: odd mode, even mode, both unbalance values and
                ' all three crosstalk columns. The other 28 cells keep their copied values.
                If dr(8) = "No" Then
                    dr(18) = ""
                    dr(19) = ""

                    dr(28) = ""
                    dr(29) = ""

                    dr(32) = ""
                    dr(33) = ""
                    dr(34) = ""
                End If

                ' Each kept row is attached right after its cells are written. If an earlier write
                ' throws, that row is never added, and rows added before it stay in the table.
                _citsData.TestList_DataTable.Rows.Add(dr)

            End If

        Next
    End Sub

#End Region


#End Region


End Class
End Namespace
