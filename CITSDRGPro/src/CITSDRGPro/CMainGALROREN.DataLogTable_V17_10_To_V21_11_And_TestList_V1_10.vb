' Builds the two string-typed tables behind the data log and the test list from the collection of
' measured datalog rows. Each generator first adds one String column per field header returned by
' TestListDatalogOptionsSettings for the current version. It then walks
' CITS_Data.DataLog_ValuesRowColl and fills each new row by column position, so the order of the
' header list and the hard-coded indexes must agree. The three DataLog generators differ only in
' which row property lands at which index. The test-list generator copies a smaller set of fields
' and keeps only the leading run of rows that share the first row's Board_Serial.
Option Strict Off
Imports VB = Microsoft.VisualBasic






Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region " +++++++++++++++++++++++++ Objects +++++++++++++++++++++++++++++++++++++++++++++++++++ "

#End Region

#Region " DataLog_DataTable: "
    ''' <summary>
    ''' Fills _citsData.DataLog_DataTable in the layout with 73 positional columns (indexes 0 to
    ''' 72), ending with the Int_Tol, LPE_I_Tol and CommonZ fields. Columns are appended to whatever
    ''' the table already holds, and DataColumnCollection.Add throws a DuplicateNameException when a
    ''' name is already present. The table must therefore arrive without these column names, and
    ''' running this or a sibling generator twice on the same table fails at the first column.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v17_10()
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v17_10()", True)

        Dim v_lstof_datalogfields As ArrayList
        Dim i As Integer
        ' The header list decides both the column names and, through its order, what each
        ' positional index below refers to. It must supply at least 73 entries, because writing
        ' dataRowDataLog(72) into a shorter row throws IndexOutOfRangeException. Any columns
        ' beyond index 72 are left as DBNull.
        v_lstof_datalogfields = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        ' Every column is typed String, whatever the field holds, and FieldName is taken verbatim
        ' as the column name.
        For i = 0 To v_lstof_datalogfields.Count - 1
            Dim dfh As CITS_Proc.CCITS_DataFieldHeader = v_lstof_datalogfields(i)

            Dim ss As String = dfh.FieldName
            _citsData.DataLog_DataTable.Columns.Add(ss.ToString, GetType(System.String))
        Next

        Dim dataRowDataLog As DataRow

        Dim LocalV As New System.Version(_citsData.CITS_DataLog_Version)

        ' One output row per entry in the collection, in the same order, with no filtering by
        ' board; an empty collection leaves the table with columns but no rows.
        For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            ' NewRow returns a detached row matching the current schema. It joins the table only
            ' at Rows.Add at the end of the pass, so a row that throws part-way through filling is
            ' never added.
            dataRowDataLog = _citsData.DataLog_DataTable.NewRow

            ' Mapping is purely positional: index 0 is whatever header came first, and the
            ' property written here lands under that header's name. Reordering either this block
            ' or the header list puts values under the wrong column names without any error, since
            ' names are never checked.
            dataRowDataLog(0) = CITS_Data.DataLog_ValuesRowColl(i).Station
            dataRowDataLog(1) = CITS_Data.DataLog_ValuesRowColl(i).Description
            dataRowDataLog(2) = CITS_Data.DataLog_ValuesRowColl(i).Nominal_Ohms
            dataRowDataLog(3) = CITS_Data.DataLog_ValuesRowColl(i).Layer
            dataRowDataLog(4) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Plus
            dataRowDataLog(5) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Minus
            dataRowDataLog(6) = CITS_Data.DataLog_ValuesRowColl(i).Vp
            dataRowDataLog(7) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp
            dataRowDataLog(8) = CITS_Data.DataLog_ValuesRowColl(i).Method
            dataRowDataLog(9) = CITS_Data.DataLog_ValuesRowColl(i).Differential_Structure
            dataRowDataLog(10) = CITS_Data.DataLog_ValuesRowColl(i).Horizontal
            dataRowDataLog(11) = CITS_Data.DataLog_ValuesRowColl(i).Range_Vertical
            dataRowDataLog(12) = CITS_Data.DataLog_ValuesRowColl(i).Probe_Length
            dataRowDataLog(13) = CITS_Data.DataLog_ValuesRowColl(i).Test_From
            dataRowDataLog(14) = CITS_Data.DataLog_ValuesRowColl(i).Test_To
            dataRowDataLog(15) = CITS_Data.DataLog_ValuesRowColl(i).Result
            dataRowDataLog(16) = CITS_Data.DataLog_ValuesRowColl(i).Average
            dataRowDataLog(17) = CITS_Data.DataLog_ValuesRowColl(i).SD
            dataRowDataLog(18) = CITS_Data.DataLog_ValuesRowColl(i).Max_Ohms
            dataRowDataLog(19) = CITS_Data.DataLog_ValuesRowColl(i).Min_Ohms
            dataRowDataLog(20) = CITS_Data.DataLog_ValuesRowColl(i).Odd_Mode
            dataRowDataLog(21) = CITS_Data.DataLog_ValuesRowColl(i).Even_Mode
            dataRowDataLog(22) = CITS_Data.DataLog_ValuesRowColl(i).Barcode
            dataRowDataLog(23) = CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            dataRowDataLog(24) = CITS_Data.DataLog_ValuesRowColl(i).Date_Code
            ' Indexes 65 to 72 close out this layout. v18_05 keeps them at the same positions and
            ' appends two more, while v21_11 drops or moves them.
            dataRowDataLog(25) = CITS_Data.DataLog_ValuesRowColl(i).Operator_Name
            dataRowDataLog(26) = CITS_Data.DataLog_ValuesRowColl(i).Job_Number
            dataRowDataLog(27) = CITS_Data.DataLog_ValuesRowColl(i).Date_d_m_y
            dataRowDataLog(28) = CITS_Data.DataLog_ValuesRowColl(i).Time
            dataRowDataLog(29) = CITS_Data.DataLog_ValuesRowColl(i).Customer
            dataRowDataLog(30) = CITS_Data.DataLog_ValuesRowColl(i).Board_Type
            dataRowDataLog(31) = CITS_Data.DataLog_ValuesRowColl(i).Part_Number
            dataRowDataLog(32) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_1
            dataRowDataLog(33) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_2
            dataRowDataLog(34) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_3
            dataRowDataLog(35) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_4
            dataRowDataLog(36) = CITS_Data.DataLog_ValuesRowColl(i).Revision_Number
            dataRowDataLog(37) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_CITS_Serial
            dataRowDataLog(38) = CITS_Data.DataLog_ValuesRowColl(i).Channel
            dataRowDataLog(39) = CITS_Data.DataLog_ValuesRowColl(i).Group
            dataRowDataLog(40) = CITS_Data.DataLog_ValuesRowColl(i).Spread_Z
            dataRowDataLog(41) = CITS_Data.DataLog_ValuesRowColl(i).Zs
            dataRowDataLog(42) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance_Limit
            dataRowDataLog(43) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance
            dataRowDataLog(44) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp_Start
            dataRowDataLog(45) = CITS_Data.DataLog_ValuesRowColl(i).XTalk
            dataRowDataLog(46) = CITS_Data.DataLog_ValuesRowColl(i).Valid_Cal
            dataRowDataLog(47) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_TDRType
            dataRowDataLog(48) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Limit
            dataRowDataLog(49) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Test
            dataRowDataLog(50) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_Class
            dataRowDataLog(51) = CITS_Data.DataLog_ValuesRowColl(i).LPE1En
            dataRowDataLog(52) = CITS_Data.DataLog_ValuesRowColl(i).LPE2En
            dataRowDataLog(53) = CITS_Data.DataLog_ValuesRowColl(i).LPE1ZNom
            dataRowDataLog(54) = CITS_Data.DataLog_ValuesRowColl(i).LPE2ZNom
            dataRowDataLog(55) = CITS_Data.DataLog_ValuesRowColl(i).LPE1At
            dataRowDataLog(56) = CITS_Data.DataLog_ValuesRowColl(i).LPE2At
            dataRowDataLog(57) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ1
            dataRowDataLog(58) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ2
            dataRowDataLog(59) = CITS_Data.DataLog_ValuesRowColl(i).LPE1_TolPlus
            dataRowDataLog(60) = CITS_Data.DataLog_ValuesRowColl(i).LPE1_TolMinus
            dataRowDataLog(61) = CITS_Data.DataLog_ValuesRowColl(i).LPE2_TolPlus
            dataRowDataLog(62) = CITS_Data.DataLog_ValuesRowColl(i).LPE2_TolMinus
            dataRowDataLog(63) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Method
            dataRowDataLog(64) = CITS_Data.DataLog_ValuesRowColl(i).StructNum

            dataRowDataLog(65) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_En
            dataRowDataLog(66) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Pass
            dataRowDataLog(67) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Fail

            dataRowDataLog(68) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol1Pass
            dataRowDataLog(69) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol1Fail

            dataRowDataLog(70) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol2Pass
            dataRowDataLog(71) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol2Fail

            dataRowDataLog(72) = CITS_Data.DataLog_ValuesRowColl(i).CommonZ

            ' With Option Strict Off, the Object in column 9 (Differential_Structure) is compared
            ' to the localized resource text as a string, and it must equal that text exactly.
            ' When it matches the single-ended label, the seven pair-only cells are overwritten
            ' with empty strings. These are odd and even mode at 20 and 21, unbalance limit and
            ' value at 42 and 43, XTalk at 45, and crosstalk limit and test at 48 and 49. A
            ' single-ended row therefore shows blanks there rather than whatever the source entry
            ' held.
            If dataRowDataLog(9) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then
                dataRowDataLog(20) = ""
                dataRowDataLog(21) = ""
                dataRowDataLog(42) = ""
                dataRowDataLog(43) = ""
                dataRowDataLog(45) = ""
                dataRowDataLog(48) = ""
                dataRowDataLog(49) = ""
            End If


            ' A fresh row is created on every pass, so Rows.Add never sees a row that already
            ' belongs to a table.
            _citsData.DataLog_DataTable.Rows.Add(dataRowDataLog)
        Next

    End Sub

    ''' <summary>
    ''' Same column-creation and row-filling sequence as Generate_DataLog_DataTable_v17_10. Indexes
    ''' 0 to 72 hold the same properties, and two more sit at 73 and 74, so the header list must now
    ''' supply at least 75 columns.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v18_05()
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v18_05()", True)

        Dim v_lstof_datalogfields As ArrayList
        Dim i As Integer
        v_lstof_datalogfields = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        For i = 0 To v_lstof_datalogfields.Count - 1
            Dim dfh As CITS_Proc.CCITS_DataFieldHeader = v_lstof_datalogfields(i)

            Dim ss As String = dfh.FieldName
            _citsData.DataLog_DataTable.Columns.Add(ss.ToString, GetType(System.String))
        Next

        Dim dataRowDataLog As DataRow

        Dim LocalV As New System.Version(_citsData.CITS_DataLog_Version)

        For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            dataRowDataLog = _citsData.DataLog_DataTable.NewRow

            dataRowDataLog(0) = CITS_Data.DataLog_ValuesRowColl(i).Station
            dataRowDataLog(1) = CITS_Data.DataLog_ValuesRowColl(i).Description
            dataRowDataLog(2) = CITS_Data.DataLog_ValuesRowColl(i).Nominal_Ohms
            dataRowDataLog(3) = CITS_Data.DataLog_ValuesRowColl(i).Layer
            dataRowDataLog(4) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Plus
            dataRowDataLog(5) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Minus
            dataRowDataLog(6) = CITS_Data.DataLog_ValuesRowColl(i).Vp
            dataRowDataLog(7) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp
            dataRowDataLog(8) = CITS_Data.DataLog_ValuesRowColl(i).Method
            dataRowDataLog(9) = CITS_Data.DataLog_ValuesRowColl(i).Differential_Structure
            dataRowDataLog(10) = CITS_Data.DataLog_ValuesRowColl(i).Horizontal
            dataRowDataLog(11) = CITS_Data.DataLog_ValuesRowColl(i).Range_Vertical
            dataRowDataLog(12) = CITS_Data.DataLog_ValuesRowColl(i).Probe_Length
            dataRowDataLog(13) = CITS_Data.DataLog_ValuesRowColl(i).Test_From
            dataRowDataLog(14) = CITS_Data.DataLog_ValuesRowColl(i).Test_To
            dataRowDataLog(15) = CITS_Data.DataLog_ValuesRowColl(i).Result
            dataRowDataLog(16) = CITS_Data.DataLog_ValuesRowColl(i).Average
            dataRowDataLog(17) = CITS_Data.DataLog_ValuesRowColl(i).SD
            dataRowDataLog(18) = CITS_Data.DataLog_ValuesRowColl(i).Max_Ohms
            dataRowDataLog(19) = CITS_Data.DataLog_ValuesRowColl(i).Min_Ohms
            dataRowDataLog(20) = CITS_Data.DataLog_ValuesRowColl(i).Odd_Mode
            dataRowDataLog(21) = CITS_Data.DataLog_ValuesRowColl(i).Even_Mode
            dataRowDataLog(22) = CITS_Data.DataLog_ValuesRowColl(i).Barcode
            dataRowDataLog(23) = CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            dataRowDataLog(24) = CITS_Data.DataLog_ValuesRowColl(i).Date_Code
            dataRowDataLog(25) = CITS_Data.DataLog_ValuesRowColl(i).Operator_Name
            dataRowDataLog(26) = CITS_Data.DataLog_ValuesRowColl(i).Job_Number
            dataRowDataLog(27) = CITS_Data.DataLog_ValuesRowColl(i).Date_d_m_y
            dataRowDataLog(28) = CITS_Data.DataLog_ValuesRowColl(i).Time
            dataRowDataLog(29) = CITS_Data.DataLog_ValuesRowColl(i).Customer
            dataRowDataLog(30) = CITS_Data.DataLog_ValuesRowColl(i).Board_Type
            dataRowDataLog(31) = CITS_Data.DataLog_ValuesRowColl(i).Part_Number
            dataRowDataLog(32) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_1
            dataRowDataLog(33) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_2
            dataRowDataLog(34) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_3
            dataRowDataLog(35) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_4
            dataRowDataLog(36) = CITS_Data.DataLog_ValuesRowColl(i).Revision_Number
            dataRowDataLog(37) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_CITS_Serial
            dataRowDataLog(38) = CITS_Data.DataLog_ValuesRowColl(i).Channel
            dataRowDataLog(39) = CITS_Data.DataLog_ValuesRowColl(i).Group
            dataRowDataLog(40) = CITS_Data.DataLog_ValuesRowColl(i).Spread_Z
            dataRowDataLog(41) = CITS_Data.DataLog_ValuesRowColl(i).Zs
            dataRowDataLog(42) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance_Limit
            dataRowDataLog(43) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance
            dataRowDataLog(44) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp_Start
            dataRowDataLog(45) = CITS_Data.DataLog_ValuesRowColl(i).XTalk
            dataRowDataLog(46) = CITS_Data.DataLog_ValuesRowColl(i).Valid_Cal
            dataRowDataLog(47) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_TDRType
            dataRowDataLog(48) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Limit
            dataRowDataLog(49) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Test
            dataRowDataLog(50) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_Class
            dataRowDataLog(51) = CITS_Data.DataLog_ValuesRowColl(i).LPE1En
            dataRowDataLog(52) = CITS_Data.DataLog_ValuesRowColl(i).LPE2En
            dataRowDataLog(53) = CITS_Data.DataLog_ValuesRowColl(i).LPE1ZNom
            dataRowDataLog(54) = CITS_Data.DataLog_ValuesRowColl(i).LPE2ZNom
            dataRowDataLog(55) = CITS_Data.DataLog_ValuesRowColl(i).LPE1At
            dataRowDataLog(56) = CITS_Data.DataLog_ValuesRowColl(i).LPE2At
            dataRowDataLog(57) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ1
            dataRowDataLog(58) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ2
            dataRowDataLog(59) = CITS_Data.DataLog_ValuesRowColl(i).LPE1_TolPlus
            dataRowDataLog(60) = CITS_Data.DataLog_ValuesRowColl(i).LPE1_TolMinus
            dataRowDataLog(61) = CITS_Data.DataLog_ValuesRowColl(i).LPE2_TolPlus
            dataRowDataLog(62) = CITS_Data.DataLog_ValuesRowColl(i).LPE2_TolMinus
            dataRowDataLog(63) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Method
            dataRowDataLog(64) = CITS_Data.DataLog_ValuesRowColl(i).StructNum
            'Added for CITS ver 17.20
            dataRowDataLog(65) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_En
            dataRowDataLog(66) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Pass
            dataRowDataLog(67) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Fail
            'Added for CITS ver 17.20
            dataRowDataLog(68) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol1Pass
            dataRowDataLog(69) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol1Fail
            dataRowDataLog(70) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol2Pass
            dataRowDataLog(71) = CITS_Data.DataLog_ValuesRowColl(i).LPE_I_Tol2Fail
            'Added for CITS ver 17.20
            dataRowDataLog(72) = CITS_Data.DataLog_ValuesRowColl(i).CommonZ
            'Added for CITS ver 18.05
            dataRowDataLog(73) = CITS_Data.DataLog_ValuesRowColl(i).Max_Min_Tol
            ' Index 74 is the highest written, so a header list shorter than 75 makes this
            ' assignment throw before the row is added.
            dataRowDataLog(74) = CITS_Data.DataLog_ValuesRowColl(i).Max_Min

            ' Same single-ended blanking as the 73-column layout, since positions 0 to 72 are
            ' unchanged; Max_Min_Tol and Max_Min are left as copied.
            If dataRowDataLog(9) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then
                dataRowDataLog(20) = ""
                dataRowDataLog(21) = ""
                dataRowDataLog(42) = ""
                dataRowDataLog(43) = ""
                dataRowDataLog(45) = ""
                dataRowDataLog(48) = ""
                dataRowDataLog(49) = ""
            End If


            _citsData.DataLog_DataTable.Rows.Add(dataRowDataLog)
        Next
    End Sub

    ''' <summary>
    ''' Builds the 66-column layout (indexes 0 to 65). Positions 0 to 49 match the older layouts,
    ''' but from 50 on the layout is reorganized. Instrument_Class, LPE1En, LPE1ZNom, the four LPE
    ''' tolerance fields and the LPE_I_Tol pass/fail fields are not written, LPE_Regression_Start
    ''' and LPE_Regression_End are added, and the remaining fields move down. A header list ordered
    ''' for the 73- or 75-column layout would therefore show these values under the wrong names.
    ''' </summary>
    Private Sub Generate_DataLog_DataTable_v21_11()
        AppendToDebugLogFile("  Generate_DataLog_DataTable_v21_11()", True)

        Dim v_lstof_datalogfields As ArrayList
        Dim i As Integer
        v_lstof_datalogfields = TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        For i = 0 To v_lstof_datalogfields.Count - 1
            Dim dfh As CITS_Proc.CCITS_DataFieldHeader = v_lstof_datalogfields(i)

            Dim ss As String = dfh.FieldName
            _citsData.DataLog_DataTable.Columns.Add(ss.ToString, GetType(System.String))
        Next

        Dim dataRowDataLog As DataRow

        Dim LocalV As New System.Version(_citsData.CITS_DataLog_Version)

        ' As in the older layouts, each datalog entry yields exactly one row, in collection order.
        For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            dataRowDataLog = _citsData.DataLog_DataTable.NewRow

            dataRowDataLog(0) = CITS_Data.DataLog_ValuesRowColl(i).Station
            dataRowDataLog(1) = CITS_Data.DataLog_ValuesRowColl(i).Description
            dataRowDataLog(2) = CITS_Data.DataLog_ValuesRowColl(i).Nominal_Ohms
            dataRowDataLog(3) = CITS_Data.DataLog_ValuesRowColl(i).Layer
            dataRowDataLog(4) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Plus
            dataRowDataLog(5) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Minus
            dataRowDataLog(6) = CITS_Data.DataLog_ValuesRowColl(i).Vp
            dataRowDataLog(7) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp
            dataRowDataLog(8) = CITS_Data.DataLog_ValuesRowColl(i).Method
            dataRowDataLog(9) = CITS_Data.DataLog_ValuesRowColl(i).Differential_Structure
            dataRowDataLog(10) = CITS_Data.DataLog_ValuesRowColl(i).Horizontal
            dataRowDataLog(11) = CITS_Data.DataLog_ValuesRowColl(i).Range_Vertical
            dataRowDataLog(12) = CITS_Data.DataLog_ValuesRowColl(i).Probe_Length
            dataRowDataLog(13) = CITS_Data.DataLog_ValuesRowColl(i).Test_From
            dataRowDataLog(14) = CITS_Data.DataLog_ValuesRowColl(i).Test_To
            dataRowDataLog(15) = CITS_Data.DataLog_ValuesRowColl(i).Result
            dataRowDataLog(16) = CITS_Data.DataLog_ValuesRowColl(i).Average
            dataRowDataLog(17) = CITS_Data.DataLog_ValuesRowColl(i).SD
            dataRowDataLog(18) = CITS_Data.DataLog_ValuesRowColl(i).Max_Ohms
            dataRowDataLog(19) = CITS_Data.DataLog_ValuesRowColl(i).Min_Ohms
            dataRowDataLog(20) = CITS_Data.DataLog_ValuesRowColl(i).Odd_Mode
            dataRowDataLog(21) = CITS_Data.DataLog_ValuesRowColl(i).Even_Mode
            dataRowDataLog(22) = CITS_Data.DataLog_ValuesRowColl(i).Barcode
            dataRowDataLog(23) = CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            dataRowDataLog(24) = CITS_Data.DataLog_ValuesRowColl(i).Date_Code
            dataRowDataLog(25) = CITS_Data.DataLog_ValuesRowColl(i).Operator_Name
            dataRowDataLog(26) = CITS_Data.DataLog_ValuesRowColl(i).Job_Number
            dataRowDataLog(27) = CITS_Data.DataLog_ValuesRowColl(i).Date_d_m_y
            dataRowDataLog(28) = CITS_Data.DataLog_ValuesRowColl(i).Time
            dataRowDataLog(29) = CITS_Data.DataLog_ValuesRowColl(i).Customer
            dataRowDataLog(30) = CITS_Data.DataLog_ValuesRowColl(i).Board_Type
            dataRowDataLog(31) = CITS_Data.DataLog_ValuesRowColl(i).Part_Number
            dataRowDataLog(32) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_1
            dataRowDataLog(33) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_2
            dataRowDataLog(34) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_3
            dataRowDataLog(35) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_4
            dataRowDataLog(36) = CITS_Data.DataLog_ValuesRowColl(i).Revision_Number
            dataRowDataLog(37) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_CITS_Serial
            dataRowDataLog(38) = CITS_Data.DataLog_ValuesRowColl(i).Channel
            dataRowDataLog(39) = CITS_Data.DataLog_ValuesRowColl(i).Group
            dataRowDataLog(40) = CITS_Data.DataLog_ValuesRowColl(i).Spread_Z
            dataRowDataLog(41) = CITS_Data.DataLog_ValuesRowColl(i).Zs
            dataRowDataLog(42) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance_Limit
            dataRowDataLog(43) = CITS_Data.DataLog_ValuesRowColl(i).Unbalance
            dataRowDataLog(44) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp_Start
            dataRowDataLog(45) = CITS_Data.DataLog_ValuesRowColl(i).XTalk
            dataRowDataLog(46) = CITS_Data.DataLog_ValuesRowColl(i).Valid_Cal
            dataRowDataLog(47) = CITS_Data.DataLog_ValuesRowColl(i).Instrument_TDRType
            dataRowDataLog(48) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Limit
            dataRowDataLog(49) = CITS_Data.DataLog_ValuesRowColl(i).Crosstalk_Test

            ' Index 50 now holds LPE2En, where the older layouts put Instrument_Class, so every
            ' index from here on differs from theirs.
            dataRowDataLog(50) = CITS_Data.DataLog_ValuesRowColl(i).LPE2En

            ' The two regression bounds take positions 51 and 52, between LPE2En and LPE2ZNom.
            dataRowDataLog(51) = CITS_Data.DataLog_ValuesRowColl(i).LPE_Regression_Start
            dataRowDataLog(52) = CITS_Data.DataLog_ValuesRowColl(i).LPE_Regression_End

            dataRowDataLog(53) = CITS_Data.DataLog_ValuesRowColl(i).LPE2ZNom

            dataRowDataLog(54) = CITS_Data.DataLog_ValuesRowColl(i).LPE1At
            dataRowDataLog(55) = CITS_Data.DataLog_ValuesRowColl(i).LPE2At
            dataRowDataLog(56) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ1
            dataRowDataLog(57) = CITS_Data.DataLog_ValuesRowColl(i).LPEZ2

            ' Loss_Method and StructNum sit at 58 and 59 here, against 63 and 64 in the older
            ' layouts.
            dataRowDataLog(58) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Method
            dataRowDataLog(59) = CITS_Data.DataLog_ValuesRowColl(i).StructNum

            'Added for CITS ver 17.20
            dataRowDataLog(60) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_En
            dataRowDataLog(61) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Pass
            dataRowDataLog(62) = CITS_Data.DataLog_ValuesRowColl(i).Int_Tol_Fail

            'Added for CITS ver 17.20
            dataRowDataLog(63) = CITS_Data.DataLog_ValuesRowColl(i).CommonZ

            ' Index 65 is the highest written, so the header list needs at least 66 entries.
            ' CommonZ at 63 follows the Int_Tol group directly, with no LPE_I_Tol fields between
            ' them.
            dataRowDataLog(64) = CITS_Data.DataLog_ValuesRowColl(i).Max_Min_Tol
            dataRowDataLog(65) = CITS_Data.DataLog_ValuesRowColl(i).Max_Min

            ' Indexes 42, 43, 45, 48 and 49 still point at the unbalance and crosstalk fields,
            ' because positions below 50 did not move. The blanking therefore matches the older
            ' layouts cell for cell.
            If dataRowDataLog(9) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then
                dataRowDataLog(20) = ""
                dataRowDataLog(21) = ""
                dataRowDataLog(42) = ""
                dataRowDataLog(43) = ""
                dataRowDataLog(45) = ""
                dataRowDataLog(48) = ""
                dataRowDataLog(49) = ""
            End If


            _citsData.DataLog_DataTable.Rows.Add(dataRowDataLog)
        Next

    End Sub

#End Region

#Region " TestList_DataTable: "

    ''' <summary>
    ''' Builds _citsData.TestList_DataTable from the datalog rows of the first board only. Column
    ''' names come from the test-list header list, and 24 values (indexes 0 to 23) are copied per
    ''' row. These are the definition, tolerance, setup and statistics fields plus the four user
    ''' fields, but not Station, Result, Barcode, the serial, operator or date and time. Columns are
    ''' appended, so the same duplicate-name rule as the DataLog generators applies.
    ''' </summary>
    Private Sub Generate_TestList_DataTable_v1_10()
        AppendToDebugLogFile("  Generate_TestList_DataTable_v1_10()", True)

        Dim dataRowTestList As DataRow

        Dim v_lstof_testlistfields As ArrayList
        Dim i As Integer
        ' The header list must give at least 24 columns, in the order of the positional writes
        ' below; writing index 23 into a shorter row throws IndexOutOfRangeException.
        v_lstof_testlistfields = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

        For i = 0 To v_lstof_testlistfields.Count - 1
            Dim dfh As CITS_Proc.CCITS_DataFieldHeader = v_lstof_testlistfields(i)

            Dim ss As String = dfh.FieldName
            _citsData.TestList_DataTable.Columns.Add(ss.ToString, GetType(System.String))
        Next

        ' Both serials start empty; FirstBoardSerial is set on the first pass and keeps that value
        ' for the rest of the loop.
        Dim FirstBoardSerial As String = ""
        Dim CurrBoardSerial As String = ""


        Dim version_current As New System.Version(_citsData.CITS_DataLog_Version)

        ' The walk stops at the first row whose Board_Serial differs from row 0's, so the test
        ' list is the leading run of rows for the first board. For serials A, A, A, B, A it yields
        ' three rows: the fourth row exits the loop and the later A is never reached. An empty
        ' collection gives a table with columns and no rows.
        For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

            If i = 0 Then
                FirstBoardSerial = CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
                'read first Board Serial
            End If

            CurrBoardSerial = CITS_Data.DataLog_ValuesRowColl(i).Board_Serial

            ' Any difference in the serial text ends the list, including an empty serial against a
            ' filled one.
            If CurrBoardSerial <> FirstBoardSerial Then
                Exit For
            End If


            If CurrBoardSerial = FirstBoardSerial Then
                dataRowTestList = _citsData.TestList_DataTable.NewRow

                ' Indexes here are one lower than the DataLog layout up to Test_To, because
                ' Station is not copied. Result is then skipped between Test_To and Average. So
                ' Differential_Structure lands at 8 rather than 9, and Odd_Mode at 18 rather than
                ' 20.
                dataRowTestList(0) = CITS_Data.DataLog_ValuesRowColl(i).Description
                dataRowTestList(1) = CITS_Data.DataLog_ValuesRowColl(i).Nominal_Ohms
                dataRowTestList(2) = CITS_Data.DataLog_ValuesRowColl(i).Layer
                dataRowTestList(3) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Plus
                dataRowTestList(4) = CITS_Data.DataLog_ValuesRowColl(i).Tol_Minus
                dataRowTestList(5) = CITS_Data.DataLog_ValuesRowColl(i).Vp
                dataRowTestList(6) = CITS_Data.DataLog_ValuesRowColl(i).Loss_Comp
                dataRowTestList(7) = CITS_Data.DataLog_ValuesRowColl(i).Method
                dataRowTestList(8) = CITS_Data.DataLog_ValuesRowColl(i).Differential_Structure
                dataRowTestList(9) = CITS_Data.DataLog_ValuesRowColl(i).Horizontal
                dataRowTestList(10) = CITS_Data.DataLog_ValuesRowColl(i).Range_Vertical
                dataRowTestList(11) = CITS_Data.DataLog_ValuesRowColl(i).Probe_Length
                dataRowTestList(12) = CITS_Data.DataLog_ValuesRowColl(i).Test_From
                dataRowTestList(13) = CITS_Data.DataLog_ValuesRowColl(i).Test_To
                dataRowTestList(14) = CITS_Data.DataLog_ValuesRowColl(i).Average
                dataRowTestList(15) = CITS_Data.DataLog_ValuesRowColl(i).SD
                dataRowTestList(16) = CITS_Data.DataLog_ValuesRowColl(i).Max_Ohms
                dataRowTestList(17) = CITS_Data.DataLog_ValuesRowColl(i).Min_Ohms
                dataRowTestList(18) = CITS_Data.DataLog_ValuesRowColl(i).Odd_Mode
                dataRowTestList(19) = CITS_Data.DataLog_ValuesRowColl(i).Even_Mode
                dataRowTestList(20) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_1
                dataRowTestList(21) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_2
                dataRowTestList(22) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_3
                dataRowTestList(23) = CITS_Data.DataLog_ValuesRowColl(i).User_Field_4

                ' Unlike the DataLog generators, which compare against the localized single-ended
                ' label, this check compares Differential_Structure with the literal "No". Only an
                ' exact match blanks Odd_Mode and Even_Mode at 18 and 19; unbalance and crosstalk
                ' are not part of this table.
                If dataRowTestList(8) = "No" Then
                    dataRowTestList(18) = ""
                    dataRowTestList(19) = ""
                End If

                ' Rows are added in collection order, one per datalog entry of the first board.
                _citsData.TestList_DataTable.Rows.Add(dataRowTestList)
            End If
        Next

    End Sub

#End Region


End Class

End Namespace
