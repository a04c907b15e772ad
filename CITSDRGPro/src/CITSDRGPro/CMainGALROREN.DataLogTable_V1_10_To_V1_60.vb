' Converts the in-memory datalog records held in CITS_Data.DataLog_ValuesRowColl into rows of
' _citsData.DataLog_DataTable, with one routine per datalog layout. Each routine first adds one
' String column per field header from
' TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion. It then
' copies each source record into a new row by fixed column position and appends that row to the
' table. The layouts grow only by appending positions: 38 at 1.10, 43 at 1.20, 46 at 1.40, 47 at
' 1.50 and 48 at 1.60. The field list must therefore name its columns in that same order and
' supply at least that many. When a record's Differential_Structure cell reads No, the routines
' blank the differential-only cells before the row is added.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports CITS_Proc

Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region "Variables declaration"

#End Region

#Region "DataLog"

    ''' <summary>
    ''' Builds the 38-position layout by adding columns from the current field list, then filling
    ''' positions 0 to 37 for each source record. Columns are added to whatever table _citsData
    ''' already holds, without clearing it. Running this a second time on the same table therefore
    ''' throws a DuplicateNameException at the first repeated name, and a field list that itself
    ''' repeats a name fails the same way.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_10()
        ' Writes the routine name to the debug log, so a trace shows which layout routine built
        ' the table.
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_10()", True)

        Dim AvailableFieldsArrayList As New ArrayList

        ' The order of this list decides the column order. Rows below are filled by index rather
        ' than by name, so position 0 must be the Station header, 1 Description and so on. If the
        ' list orders fields differently, values land under the wrong headers without any error.
        AvailableFieldsArrayList = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()

        For i As Integer = 0 To AvailableFieldsArrayList.Count - 1
            ' CType throws InvalidCastException if an entry is not a CCITS_DataFieldHeader, which
            ' stops the build before any row is written.
            Dim FieldInfo As CCITS_DataFieldHeader = CType(AvailableFieldsArrayList(i), CCITS_DataFieldHeader)
            Dim FieldName As String = FieldInfo.FieldName
            ' Every column is typed String, so source values are held as text, and the No test
            ' further down compares text.
            _citsData.DataLog_DataTable.Columns.Add(FieldName.ToString, GetType(System.String))
        Next i

        ' Add values to DataLog_DataTable
        ' ===============================
        Dim dr As DataRow
        ' System.Version parses the stored datalog version string and throws if it is not a valid
        ' dotted version such as 1.10. A malformed version therefore stops the routine after the
        ' columns are added but before any row is built.
        Dim DataLogVersion As New System.Version(_citsData.CITS_DataLog_Version)

        ' Produces one table row per entry in DataLog_ValuesRowColl, in collection order. An empty
        ' collection leaves the table with its new columns and no rows.
        For i As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            ' NewRow returns a detached row that already carries the table's full schema. It only
            ' joins the table at Rows.Add, so an exception while filling leaves no partial row
            ' behind.
            dr = _citsData.DataLog_DataTable.NewRow()

            ' Index 37 is the highest position written in this layout, so the field list must
            ' supply at least 38 columns or dr.Item raises IndexOutOfRangeException. Any columns
            ' beyond 37 stay DBNull in every row.
            dr.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(i).Station
            dr.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(i).Description
            dr.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
            dr.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
            dr.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
            dr.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus
            dr.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(i).Vp
            dr.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp
            dr.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(i).Method
            dr.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(i).Differential_Structure
            dr.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(i).Horizontal
            dr.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(i).Range_Vertical
            dr.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_Length
            dr.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_From
            dr.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_To
            dr.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(i).Result
            dr.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
            dr.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(i).SD
            dr.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(i).Max_Ohms
            dr.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(i).Min_Ohms
            dr.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(i).Odd_Mode
            dr.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(i).Even_Mode

            ' Positions 22 to 37 carry board, operator and job identification, copied as-is from
            ' the source record and never blanked below.
            dr.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(i).Barcode
            dr.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
            dr.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_Code
            dr.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(i).Operator_Name
            dr.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(i).Job_Number
            dr.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_d_m_y
            dr.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(i).Time
            dr.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(i).Customer
            dr.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Type
            dr.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(i).Part_Number
            dr.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_1
            dr.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_2
            dr.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_3
            dr.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_4
            dr.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(i).Revision_Number
            dr.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(i).Instrument_CITS_Serial

            ' The comparison is late-bound, which Option Strict Off allows: the cell is converted
            ' to String and matched against No. For example, a single-ended record with
            ' Differential_Structure No and Odd_Mode 50 ends up with an empty Odd_Mode cell. Any
            ' other text keeps both mode readings.
            If dr.Item(9) = "No" Then ' If differential is set to no, then
                ' Odd & even mode column cell is blank
                dr.Item(20) = ""
                dr.Item(21) = ""
            End If

            ' Appending only after the blanking step means the table never holds odd or even
            ' readings for a record marked No.
            _citsData.DataLog_DataTable.Rows.Add(dr)
        Next i

    End Sub

    ''' <summary>
    ''' Add columns @1.2
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_20()
        ' Same flow as the 1.10 routine but with five more positions, 38 to 42. The field list
        ' must yield at least 43 columns, or writing position 42 or lower throws.
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_20()", True)
        Dim AvailableFieldsArrayList As New ArrayList

        ' Every routine here reads this same current-version field list. Whichever routine runs,
        ' this list decides the column names, and only the row-filling code differs between
        ' layouts.
        AvailableFieldsArrayList = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()

        For i As Integer = 0 To AvailableFieldsArrayList.Count - 1
            Dim FieldInfo As CCITS_DataFieldHeader = CType(AvailableFieldsArrayList(i), CCITS_DataFieldHeader)
            Dim FieldName As String = FieldInfo.FieldName
            ' A field name already present in DataLog_DataTable makes Columns.Add throw
            ' DuplicateNameException. The columns already added by this loop stay in the table.
            _citsData.DataLog_DataTable.Columns.Add(FieldName.ToString, GetType(System.String))
        Next i

        ' Add values to DataLog_DataTable
        ' ===============================
        Dim dr As DataRow
        Dim DataLogVersion As New System.Version(_citsData.CITS_DataLog_Version)

        ' An empty source collection leaves the table with its new columns and no rows, as in the
        ' other layouts.
        For i As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            dr = _citsData.DataLog_DataTable.NewRow()

            dr.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(i).Station
            dr.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(i).Description
            dr.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
            dr.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
            dr.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
            dr.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus
            dr.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(i).Vp
            dr.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp
            dr.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(i).Method
            dr.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(i).Differential_Structure
            dr.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(i).Horizontal
            dr.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(i).Range_Vertical
            dr.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_Length
            dr.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_From
            dr.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_To
            dr.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(i).Result
            dr.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
            dr.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(i).SD
            dr.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(i).Max_Ohms
            dr.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(i).Min_Ohms
            dr.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(i).Odd_Mode
            dr.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(i).Even_Mode

            dr.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(i).Barcode
            dr.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
            dr.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_Code
            dr.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(i).Operator_Name
            dr.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(i).Job_Number
            dr.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_d_m_y
            dr.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(i).Time
            dr.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(i).Customer
            dr.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Type
            dr.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(i).Part_Number
            dr.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_1
            dr.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_2
            dr.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_3
            dr.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_4
            dr.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(i).Revision_Number
            dr.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(i).Instrument_CITS_Serial

            ' Added in v@1.2
            ' ===============================================
            dr.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(i).Channel
            ' Positions 38 to 42 exist only from this layout on. They are written for every
            ' record, including records marked non-differential.
            dr.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(i).Side
            dr.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(i).Group
            dr.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(i).Spread_Z
            dr.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(i).Zs

            ' In this layout only positions 20 and 21 are blanked for records marked No; the new
            ' positions 38 to 42 keep their values.
            If dr.Item(9) = "No" Then ' If differential is set to no, then
                ' Odd & even mode column cell is blank
                dr.Item(20) = ""
                dr.Item(21) = ""
            End If
            ' Rows are appended in source order, so row i of the newly added block matches entry i
            ' of DataLog_ValuesRowColl.
            _citsData.DataLog_DataTable.Rows.Add(dr)
        Next i

    End Sub

    ''' <summary>
    ''' Add columns @1.4
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_40()
        ' Adds positions 43 to 45, so at least 46 columns are needed from the field list. The
        ' single-ended blanking now also clears positions 43 and 44.
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_40()", True)
        Dim AvailableFieldsArrayList As New ArrayList

        AvailableFieldsArrayList = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()

        For i As Integer = 0 To AvailableFieldsArrayList.Count - 1
            Dim FieldInfo As CCITS_DataFieldHeader = CType(AvailableFieldsArrayList(i), CCITS_DataFieldHeader)
            Dim FieldName As String = FieldInfo.FieldName
            ' Column creation is identical across layouts; a shorter field list only shows up as
            ' an index error during row filling, not here.
            _citsData.DataLog_DataTable.Columns.Add(FieldName.ToString, GetType(System.String))
        Next i

        ' Add values to DataLog_DataTable
        ' ===============================
        Dim dr As DataRow
        Dim DataLogVersion As New System.Version(_citsData.CITS_DataLog_Version)

        ' Each pass writes 46 cells before the blanking check; a missing column at any of them
        ' aborts the whole routine on the first record.
        For i As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            dr = _citsData.DataLog_DataTable.NewRow()

            dr.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(i).Station
            dr.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(i).Description
            dr.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
            dr.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
            dr.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
            dr.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus
            dr.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(i).Vp
            dr.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp
            dr.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(i).Method
            dr.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(i).Differential_Structure
            dr.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(i).Horizontal
            dr.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(i).Range_Vertical
            dr.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_Length
            dr.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_From
            dr.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_To
            dr.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(i).Result
            dr.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
            dr.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(i).SD
            dr.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(i).Max_Ohms
            dr.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(i).Min_Ohms
            dr.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(i).Odd_Mode
            dr.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(i).Even_Mode

            dr.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(i).Barcode
            dr.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
            dr.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_Code
            dr.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(i).Operator_Name
            dr.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(i).Job_Number
            dr.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_d_m_y
            dr.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(i).Time
            dr.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(i).Customer
            dr.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Type
            dr.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(i).Part_Number
            dr.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_1
            dr.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_2
            dr.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_3
            dr.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_4
            dr.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(i).Revision_Number
            dr.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(i).Instrument_CITS_Serial

            ' Added in v@1.2
            ' ===============================================
            dr.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(i).Channel
            dr.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(i).Side
            dr.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(i).Group
            dr.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(i).Spread_Z
            dr.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(i).Zs

            ' Added in v@1.4
            ' ===============================================
            dr.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance_Limit
            dr.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance
            ' Probe_ID at position 45 is kept for every record, unlike the two unbalance cells
            ' beside it.
            dr.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_ID

            ' Example: a record with Differential_Structure No, Unbalance_Limit 5 and Probe_ID P1
            ' is stored with positions 20, 21, 43 and 44 empty and P1 left at position 45.
            If dr.Item(9) = "No" Then ' If differential is set to no, then
                ' Odd & even mode column cell is blank
                dr.Item(20) = ""
                dr.Item(21) = ""
                dr.Item(43) = ""
                dr.Item(44) = ""
            End If
            ' Adds the fully prepared row. Rows already in the table from earlier calls are kept,
            ' so repeated builds accumulate unless the table was emptied beforehand.
            _citsData.DataLog_DataTable.Rows.Add(dr)
        Next i

    End Sub

    ''' <summary>
    ''' Add columns @1.5
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_50()
        ' Adds a single position, 46 Loss_Comp_Start, so the field list must give at least 47
        ' columns. The blanking set is the same as in the 1.40 layout.
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_50()", True)
        Dim AvailableFieldsArrayList As New ArrayList

        AvailableFieldsArrayList = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()

        For i As Integer = 0 To AvailableFieldsArrayList.Count - 1
            Dim FieldInfo As CCITS_DataFieldHeader = CType(AvailableFieldsArrayList(i), CCITS_DataFieldHeader)
            Dim FieldName As String = FieldInfo.FieldName
            _citsData.DataLog_DataTable.Columns.Add(FieldName.ToString, GetType(System.String))
        Next i

        ' Add values to DataLog_DataTable
        ' ===============================
        Dim dr As DataRow
        ' Parsed exactly as in the other routines; an unparsable version string throws before the
        ' row loop starts.
        Dim DataLogVersion As New System.Version(_citsData.CITS_DataLog_Version)

        For i As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            ' A fresh row is needed on every pass, because a DataRow can belong to a table only
            ' once and Rows.Add on the same instance again would throw.
            dr = _citsData.DataLog_DataTable.NewRow()

            dr.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(i).Station
            dr.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(i).Description
            dr.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
            dr.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
            dr.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
            dr.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus
            dr.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(i).Vp
            dr.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp
            dr.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(i).Method
            dr.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(i).Differential_Structure
            dr.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(i).Horizontal
            dr.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(i).Range_Vertical
            dr.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_Length
            dr.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_From
            dr.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_To
            dr.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(i).Result
            dr.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
            dr.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(i).SD
            dr.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(i).Max_Ohms
            dr.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(i).Min_Ohms
            dr.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(i).Odd_Mode
            dr.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(i).Even_Mode

            dr.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(i).Barcode
            dr.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
            dr.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_Code
            dr.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(i).Operator_Name
            dr.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(i).Job_Number
            dr.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_d_m_y
            dr.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(i).Time
            dr.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(i).Customer
            dr.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Type
            dr.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(i).Part_Number
            dr.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_1
            dr.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_2
            dr.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_3
            dr.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_4
            dr.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(i).Revision_Number
            dr.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(i).Instrument_CITS_Serial

            ' Added in v@1.2
            ' ===============================================
            dr.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(i).Channel
            dr.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(i).Side
            dr.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(i).Group
            dr.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(i).Spread_Z
            dr.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(i).Zs

            ' Added in v@1.4
            ' ===============================================
            dr.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance_Limit
            dr.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance
            ' Positions 0 to 45 match the 1.40 layout exactly, so a table built here differs from
            ' a 1.40 table only by the extra column at the end.
            dr.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_ID

            ' Added in v@1.5
            ' ===============================================
            dr.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp_Start

            ' Loss_Comp_Start at position 46 is not in the blanked set, so it is kept for
            ' single-ended records, just like Loss_Comp at position 7.
            If dr.Item(9) = "No" Then ' If differential is set to no, then
                ' Odd & even mode column cell is blank
                dr.Item(20) = ""
                dr.Item(21) = ""
                dr.Item(43) = ""
                dr.Item(44) = ""
            End If
            ' The row is appended with the four differential-only cells already cleared when
            ' position 9 reads No.
            _citsData.DataLog_DataTable.Rows.Add(dr)
        Next i

    End Sub

    ''' <summary>
    ''' Add columns @1.6
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v1_60()
        ' Last layout in this group, adding position 47 XTalk, so at least 48 columns are needed.
        ' If the field list gives only 47, writing XTalk throws IndexOutOfRangeException after the
        ' first 47 cells of the first row are set. Nothing is added to the table in that case.
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v1_60()", True)
        Dim AvailableFieldsArrayList As New ArrayList

        AvailableFieldsArrayList = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion()

        For i As Integer = 0 To AvailableFieldsArrayList.Count - 1
            Dim FieldInfo As CCITS_DataFieldHeader = CType(AvailableFieldsArrayList(i), CCITS_DataFieldHeader)
            Dim FieldName As String = FieldInfo.FieldName
            ' Column names come from CCITS_DataFieldHeader.FieldName. Calling ToString on a
            ' FieldName that is Nothing throws NullReferenceException here, before any later
            ' column is added.
            _citsData.DataLog_DataTable.Columns.Add(FieldName.ToString, GetType(System.String))
        Next i

        ' Add values to DataLog_DataTable
        ' ===============================
        Dim dr As DataRow
        Dim DataLogVersion As New System.Version(_citsData.CITS_DataLog_Version)

        For i As Integer = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            ' Each row starts with every cell DBNull; positions 0 to 47 are then overwritten from
            ' the source record.
            dr = _citsData.DataLog_DataTable.NewRow()

            dr.Item(0) = CITS_Data.DataLog_ValuesRowColl.Item(i).Station
            dr.Item(1) = CITS_Data.DataLog_ValuesRowColl.Item(i).Description
            dr.Item(2) = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
            dr.Item(3) = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
            dr.Item(4) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
            dr.Item(5) = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus
            dr.Item(6) = CITS_Data.DataLog_ValuesRowColl.Item(i).Vp
            dr.Item(7) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp
            dr.Item(8) = CITS_Data.DataLog_ValuesRowColl.Item(i).Method
            dr.Item(9) = CITS_Data.DataLog_ValuesRowColl.Item(i).Differential_Structure
            dr.Item(10) = CITS_Data.DataLog_ValuesRowColl.Item(i).Horizontal
            dr.Item(11) = CITS_Data.DataLog_ValuesRowColl.Item(i).Range_Vertical
            dr.Item(12) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_Length
            dr.Item(13) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_From
            dr.Item(14) = CITS_Data.DataLog_ValuesRowColl.Item(i).Test_To
            dr.Item(15) = CITS_Data.DataLog_ValuesRowColl.Item(i).Result
            dr.Item(16) = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
            dr.Item(17) = CITS_Data.DataLog_ValuesRowColl.Item(i).SD
            dr.Item(18) = CITS_Data.DataLog_ValuesRowColl.Item(i).Max_Ohms
            dr.Item(19) = CITS_Data.DataLog_ValuesRowColl.Item(i).Min_Ohms
            dr.Item(20) = CITS_Data.DataLog_ValuesRowColl.Item(i).Odd_Mode
            dr.Item(21) = CITS_Data.DataLog_ValuesRowColl.Item(i).Even_Mode

            dr.Item(22) = CITS_Data.DataLog_ValuesRowColl.Item(i).Barcode
            dr.Item(23) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
            dr.Item(24) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_Code
            dr.Item(25) = CITS_Data.DataLog_ValuesRowColl.Item(i).Operator_Name
            dr.Item(26) = CITS_Data.DataLog_ValuesRowColl.Item(i).Job_Number
            dr.Item(27) = CITS_Data.DataLog_ValuesRowColl.Item(i).Date_d_m_y
            dr.Item(28) = CITS_Data.DataLog_ValuesRowColl.Item(i).Time
            dr.Item(29) = CITS_Data.DataLog_ValuesRowColl.Item(i).Customer
            dr.Item(30) = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Type
            dr.Item(31) = CITS_Data.DataLog_ValuesRowColl.Item(i).Part_Number
            dr.Item(32) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_1
            dr.Item(33) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_2
            dr.Item(34) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_3
            dr.Item(35) = CITS_Data.DataLog_ValuesRowColl.Item(i).User_Field_4
            dr.Item(36) = CITS_Data.DataLog_ValuesRowColl.Item(i).Revision_Number
            dr.Item(37) = CITS_Data.DataLog_ValuesRowColl.Item(i).Instrument_CITS_Serial

            ' Added in v@1.2
            ' ===============================================
            dr.Item(38) = CITS_Data.DataLog_ValuesRowColl.Item(i).Channel
            dr.Item(39) = CITS_Data.DataLog_ValuesRowColl.Item(i).Side
            dr.Item(40) = CITS_Data.DataLog_ValuesRowColl.Item(i).Group
            dr.Item(41) = CITS_Data.DataLog_ValuesRowColl.Item(i).Spread_Z
            dr.Item(42) = CITS_Data.DataLog_ValuesRowColl.Item(i).Zs

            ' Added in v@1.4
            ' ===============================================
            dr.Item(43) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance_Limit
            dr.Item(44) = CITS_Data.DataLog_ValuesRowColl.Item(i).Unbalance
            dr.Item(45) = CITS_Data.DataLog_ValuesRowColl.Item(i).Probe_ID

            ' Added in v@1.5
            ' ===============================================
            dr.Item(46) = CITS_Data.DataLog_ValuesRowColl.Item(i).Loss_Comp_Start

            ' Added in v@1.6
            dr.Item(47) = CITS_Data.DataLog_ValuesRowColl.Item(i).XTalk

            ' For records marked No, this layout clears five cells: positions 20, 21, 43, 44 and
            ' 47. Positions 38 to 42, 45 and 46 keep their values.
            If dr.Item(9) = "No" Then ' If differential is set to no, then
                ' Odd & even mode column cell is blank
                dr.Item(20) = ""
                dr.Item(21) = ""
                dr.Item(43) = ""
                dr.Item(44) = ""
                ' XTalk joins the blanked set only in this layout; the earlier routines have no
                ' position 47 to clear.
                dr.Item(47) = ""
            End If
            ' Adds the row after blanking, so each source record produces exactly one row with its
            ' differential-only cells already resolved.
            _citsData.DataLog_DataTable.Rows.Add(dr)
        Next i

    End Sub

#End Region

End Class
End Namespace
