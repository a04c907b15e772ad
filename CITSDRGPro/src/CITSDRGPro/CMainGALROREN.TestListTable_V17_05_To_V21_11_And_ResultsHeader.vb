Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Bitmap
Imports Microsoft.VisualBasic
Imports SolroVo
Imports CITS_Proc
Imports System.Runtime.InteropServices

Namespace CITSDRGPro
Partial Public Class CMainGALROREN

  ' ====================
  ' === DECLARATIONS ===
  ' ====================

  ' ============================
  ' === REGION: CITS TestList ===
  ' ============================
#Region "CITS TestList"

  ' ===============================================
  ' === REGION: CITS TestList_DataTable Creation ===
  ' ===============================================
#Region "CITS TestList_DataTable Creation"

  ''' <summary>
  ''' Builds the test list for a 17.05 datalog. Columns come from the current version's field list,
  ''' and rows come only from the first board's rows, one row per test.
  ''' </summary>
  Private Sub Generate_TestList_DataTable_v17_05()

    ' ====================================================================
    ' PURPOSE: Loop Through CITS8 DataLog and Load Into DataTable
    '          for a Version 17.05 CITS8 DataLog file
    ' ====================================================================

    AppendToDebugLogFile("  Generate_TestList_DataTable_v17_05()", True)

    ' === DECLARATIONS ===
    Dim drNewRow As DataRow
    Dim strRowBoardSerial As String
    Dim strFirstBoardSerial As String

    Dim CITS_DataLog_Ver As System.Version


    ' ===============================================================
    ' === CREATE TestList_DatATable COLUMNS USING TestListFieldIDs ===
    ' ===============================================================

    ' === DECLARATIONS ===
    Dim clsFieldDef_ArrLst As New ArrayList
    Dim clsFieldDef As CCITS_DataFieldHeader
    Dim loopIdx As Integer
    Dim strFieldName As String

    ' ====================================
    ' === GET FIELD DEFINITION ARRAYLIST ===
    ' ====================================
    clsFieldDef_ArrLst = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

    ' ============================
    ' === BUILD DATA TABLE COLS ===
    ' ============================
    For loopIdx = 0 To clsFieldDef_ArrLst.Count - 1
      ' ArrayList items are Object. With Option Strict Off the cast happens at run time, so an
      ' item of another type throws InvalidCastException here.
      clsFieldDef = clsFieldDef_ArrLst.Item(loopIdx)
      strFieldName = clsFieldDef.FieldName

      ' Every column is typed String, whatever the source field holds. Columns.Add throws if the
      ' table already has a column of that name, so the table must have none of these columns on
      ' entry, and the field list must not name the same field twice.
      _citsData.TestList_DataTable.Columns.Add(strFieldName.ToString, GetType(System.String))

    Next


    strFirstBoardSerial = ""
    strRowBoardSerial = ""
    ' The version string is parsed before the row loop, so a string System.Version cannot read
    ' throws here, after the columns are already added. It needs two to four numeric parts;
    ' "17.05" becomes major 17, minor 5.
    CITS_DataLog_Ver = New System.Version(_citsData.CITS_DataLog_Version)

    ' For an empty collection the body never runs, and the table is left with columns but no rows.
    For I = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

      ' The first row's serial is the reference for the whole pass.
      If I = 0 Then strFirstBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      strRowBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      ' Reading stops at the first row with a different serial. Only the leading run of rows for
      ' the first board is used, and the test list is whatever tests that board has, in datalog
      ' order.
      If strRowBoardSerial <> strFirstBoardSerial Then
        Exit For        ' ==== Only Running this Sub to Get TestLst for First Board.
      End If

      ' ====================================
      ' === IF FIRST BOARD ADD ROWS TO DT ===
      ' ====================================
      If strRowBoardSerial = strFirstBoardSerial Then

        ' Values are written by position, not by column name, so the field list for the current
        ' version must list its columns in exactly this order. This layout writes up to index 53,
        ' so that list needs at least 54 entries or the row indexer throws.
        drNewRow = _citsData.TestList_DataTable.NewRow
        drNewRow(0) = CITS_Data.DataLog_ValuesRowColl.Item(I).Description             ' AKA Test Name or Net Name
        drNewRow(1) = CITS_Data.DataLog_ValuesRowColl.Item(I).Nominal_Ohms           ' Nominal
        drNewRow(2) = CITS_Data.DataLog_ValuesRowColl.Item(I).Layer                   ' Layer
        drNewRow(3) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Plus                ' Tolerance Plus
        drNewRow(4) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Minus               ' Tolerance Minus
        drNewRow(5) = CITS_Data.DataLog_ValuesRowColl.Item(I).Vp                      ' Vp
        drNewRow(6) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp               ' Loss Comp
        drNewRow(7) = CITS_Data.DataLog_ValuesRowColl.Item(I).Method                  ' Method
        drNewRow(8) = CITS_Data.DataLog_ValuesRowColl.Item(I).Differential_Structure  ' Structure
        drNewRow(9) = CITS_Data.DataLog_ValuesRowColl.Item(I).Horizontal              ' Sweep
        drNewRow(10) = CITS_Data.DataLog_ValuesRowColl.Item(I).Range_Vertical          ' Range (Vert)
        drNewRow(11) = CITS_Data.DataLog_ValuesRowColl.Item(I).Probe_Length           ' Probe L
        drNewRow(12) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_From              ' TFrom
        drNewRow(13) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_To                ' TTo
        drNewRow(14) = CITS_Data.DataLog_ValuesRowColl.Item(I).Average                ' Average
        drNewRow(15) = CITS_Data.DataLog_ValuesRowColl.Item(I).SD                     ' S.D.
        drNewRow(16) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Ohms               ' Max Ohms
        drNewRow(17) = CITS_Data.DataLog_ValuesRowColl.Item(I).Min_Ohms               ' Min Ohms
        drNewRow(18) = CITS_Data.DataLog_ValuesRowColl.Item(I).Odd_Mode               ' Odd Mode
        drNewRow(19) = CITS_Data.DataLog_ValuesRowColl.Item(I).Even_Mode               ' Even Mode
        drNewRow(20) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_1           ' User Field 1
        drNewRow(21) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_2           ' User Field 2
        drNewRow(22) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_3           ' User Field 3
        drNewRow(23) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_4           ' User Field 4
        drNewRow(24) = CITS_Data.DataLog_ValuesRowColl.Item(I).Channel                ' Crosstalk Slot
        drNewRow(25) = CITS_Data.DataLog_ValuesRowColl.Item(I).Group                  ' Grouping
        drNewRow(26) = CITS_Data.DataLog_ValuesRowColl.Item(I).Spread_Z               ' Z - Spread
        drNewRow(27) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance_Limit        ' Unbalance Limit
        drNewRow(28) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance              ' Unbalance
        drNewRow(29) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp_Start        ' Start Loss Comp
        drNewRow(30) = CITS_Data.DataLog_ValuesRowColl.Item(I).XTalk                  ' Gross Crosstalk (Bool)
        drNewRow(31) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Limit        ' Crosstalk Limit in Ohms
        drNewRow(32) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Test         ' Crosstalk Test in % of Fab Voltage or Current
        drNewRow(33) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1En                 ' LPE 1 Enable
        drNewRow(34) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2En                 ' LPE 2 Enable
        drNewRow(35) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1ZNom               ' LPE 1 Z Nominal Field
        drNewRow(36) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2ZNom               ' LPE 2 Z Nominal Field
        drNewRow(37) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1At                 ' LPE 1 At: Distance
        drNewRow(38) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2At                 ' LPE 2 At: Distance
        drNewRow(39) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ1                  ' LPE 1 Loss Comp. Reference Z
        drNewRow(40) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ2                  ' LPE 2 Loss Comp. Reference Z
        drNewRow(41) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolPlus           ' TOLERANCE 1: (+) Value
        drNewRow(42) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolMinus          ' TOLERANCE 1: (-) Value
        drNewRow(43) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolPlus           ' TOLERANCE 2: (+) Value
        drNewRow(44) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolMinus          ' TOLERANCE 2: (-) Value
        drNewRow(45) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Method            ' LOSS METHOD: (X/Y Fit) OR (Loss Per Inch)
        drNewRow(46) = CITS_Data.DataLog_ValuesRowColl.Item(I).StructNum              ' STRUCTURE: Ring, Serpentine 1 - Serpentine 8
        drNewRow(47) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_En             ' INTERNAL TOLERANCE
        drNewRow(48) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Pass           ' ITOL PASS: Green
        drNewRow(49) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Fail           ' ITOL FAIL: Red
        drNewRow(50) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Pass         ' ITOL LPE 1 PASS: White
        drNewRow(51) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Fail         ' ITOL LPE 1 FAIL: White
        drNewRow(52) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Pass         ' ITOL LPE 2 PASS: White
        drNewRow(53) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Fail         ' ITOL LPE 2 FAIL: White

        ' This compares against localized text, so the structure value in the datalog must equal
        ' the STRUCTURE_SINGLE_ENDED resource for the current UI culture. When it does not match,
        ' the differential-only fields below are kept.
        If drNewRow(8) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then

          drNewRow(18) = "" ' ODD MODE is only stored in CITS8
          drNewRow(19) = "" ' EVEN MODE is only stored in CITS8
          drNewRow(27) = "" ' UNBALANCE LIMIT
          drNewRow(28) = "" ' UNBALANCE
          drNewRow(30) = "" ' Cross Talk
          drNewRow(31) = "" ' Cross Talk Limit
          drNewRow(32) = "" ' Cross Talk Test

        End If

        ' A row from NewRow stays detached until this call, so the blanks set above are what gets
        ' stored.
        _citsData.TestList_DataTable.Rows.Add(drNewRow)

      End If    ' === END OF: "If strRowBoardSerial = strFirstBoardSerial Then" ===

    Next

  End Sub

  ''' <summary>
  ''' Builds the test list for a 17.10 datalog. The row mapping is index for index the same as the
  ''' 17.05 routine, so a layout change in one needs checking in the other.
  ''' </summary>
  Private Sub Generate_TestList_DataTable_v17_10()

    ' ====================================================================
    ' PURPOSE: Loop Through CITS8 DataLog and Load Into DataTable
    '          for a Version 17.10 CITS8 DataLog file
    ' ====================================================================

    AppendToDebugLogFile("  Generate_TestList_DataTable_v17_10()", True)

    ' === DECLARATIONS ===
    Dim drNewRow As DataRow
    Dim strRowBoardSerial As String
    Dim strFirstBoardSerial As String

    Dim CITS_DataLog_Ver As System.Version


    ' ===============================================================
    ' === CREATE TestList_DatATable COLUMNS USING TestListFieldIDs ===
    ' ===============================================================

    ' === DECLARATIONS ===
    Dim clsFieldDef_ArrLst As New ArrayList
    Dim clsFieldDef As CCITS_DataFieldHeader
    Dim loopIdx As Integer
    Dim strFieldName As String

    ' ====================================
    ' === GET FIELD DEFINITION ARRAYLIST ===
    ' ====================================
    clsFieldDef_ArrLst = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

    ' ============================
    ' === BUILD DATA TABLE COLS ===
    ' ============================
    For loopIdx = 0 To clsFieldDef_ArrLst.Count - 1
      ' With Option Strict Off this cast happens at run time, so an item of another type throws
      ' InvalidCastException.
      clsFieldDef = clsFieldDef_ArrLst.Item(loopIdx)
      strFieldName = clsFieldDef.FieldName

      ' Columns.Add throws on a name the table already has, so the table must start without these
      ' columns.
      _citsData.TestList_DataTable.Columns.Add(strFieldName.ToString, GetType(System.String))

    Next


    strFirstBoardSerial = ""
    strRowBoardSerial = ""
    CITS_DataLog_Ver = New System.Version(_citsData.CITS_DataLog_Version)

    For I = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

      ' The first row's serial is the reference for the whole pass.
      If I = 0 Then strFirstBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      strRowBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      ' Stops at the first change of serial, so only the leading run of rows for the first board
      ' is read.
      If strRowBoardSerial <> strFirstBoardSerial Then
        Exit For        ' ==== Only Running this Sub to Get TestLst for First Board.
      End If

      ' ====================================
      ' === IF FIRST BOARD ADD ROWS TO DT ===
      ' ====================================
      If strRowBoardSerial = strFirstBoardSerial Then

        ' Written by position, up to index 53, so the current version's field list must follow
        ' this order and hold at least 54 entries.
        drNewRow = _citsData.TestList_DataTable.NewRow
        drNewRow(0) = CITS_Data.DataLog_ValuesRowColl.Item(I).Description             ' AKA Test Name or Net Name
        drNewRow(1) = CITS_Data.DataLog_ValuesRowColl.Item(I).Nominal_Ohms           ' Nominal
        drNewRow(2) = CITS_Data.DataLog_ValuesRowColl.Item(I).Layer                   ' Layer
        drNewRow(3) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Plus                ' Tolerance Plus
        drNewRow(4) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Minus               ' Tolerance Minus
        drNewRow(5) = CITS_Data.DataLog_ValuesRowColl.Item(I).Vp                      ' Vp
        drNewRow(6) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp               ' Loss Comp
        drNewRow(7) = CITS_Data.DataLog_ValuesRowColl.Item(I).Method                  ' Method
        drNewRow(8) = CITS_Data.DataLog_ValuesRowColl.Item(I).Differential_Structure  ' Structure
        drNewRow(9) = CITS_Data.DataLog_ValuesRowColl.Item(I).Horizontal              ' Sweep
        drNewRow(10) = CITS_Data.DataLog_ValuesRowColl.Item(I).Range_Vertical          ' Range (Vert)
        drNewRow(11) = CITS_Data.DataLog_ValuesRowColl.Item(I).Probe_Length           ' Probe L
        drNewRow(12) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_From              ' TFrom
        drNewRow(13) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_To                ' TTo
        drNewRow(14) = CITS_Data.DataLog_ValuesRowColl.Item(I).Average                ' Average
        drNewRow(15) = CITS_Data.DataLog_ValuesRowColl.Item(I).SD                     ' S.D.
        drNewRow(16) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Ohms               ' Max Ohms
        drNewRow(17) = CITS_Data.DataLog_ValuesRowColl.Item(I).Min_Ohms               ' Min Ohms
        drNewRow(18) = CITS_Data.DataLog_ValuesRowColl.Item(I).Odd_Mode               ' Odd Mode
        drNewRow(19) = CITS_Data.DataLog_ValuesRowColl.Item(I).Even_Mode               ' Even Mode
        drNewRow(20) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_1           ' User Field 1
        drNewRow(21) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_2           ' User Field 2
        drNewRow(22) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_3           ' User Field 3
        drNewRow(23) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_4           ' User Field 4
        drNewRow(24) = CITS_Data.DataLog_ValuesRowColl.Item(I).Channel                ' Crosstalk Slot
        drNewRow(25) = CITS_Data.DataLog_ValuesRowColl.Item(I).Group                  ' Grouping
        drNewRow(26) = CITS_Data.DataLog_ValuesRowColl.Item(I).Spread_Z               ' Z - Spread
        drNewRow(27) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance_Limit        ' Unbalance Limit
        drNewRow(28) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance              ' Unbalance
        drNewRow(29) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp_Start        ' Start Loss Comp
        drNewRow(30) = CITS_Data.DataLog_ValuesRowColl.Item(I).XTalk                  ' Gross Crosstalk (Bool)
        drNewRow(31) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Limit        ' Crosstalk Limit in Ohms
        drNewRow(32) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Test         ' Crosstalk Test in % of Fab Voltage or Current
        drNewRow(33) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1En                 ' LPE 1 Enable
        drNewRow(34) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2En                 ' LPE 2 Enable
        drNewRow(35) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1ZNom               ' LPE 1 Z Nominal Field
        drNewRow(36) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2ZNom               ' LPE 2 Z Nominal Field
        drNewRow(37) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1At                 ' LPE 1 At: Distance
        drNewRow(38) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2At                 ' LPE 2 At: Distance
        drNewRow(39) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ1                  ' LPE 1 Loss Comp. Reference Z
        drNewRow(40) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ2                  ' LPE 2 Loss Comp. Reference Z
        drNewRow(41) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolPlus           ' TOLERANCE 1: (+) Value
        drNewRow(42) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolMinus          ' TOLERANCE 1: (-) Value
        drNewRow(43) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolPlus           ' TOLERANCE 2: (+) Value
        drNewRow(44) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolMinus          ' TOLERANCE 2: (-) Value
        drNewRow(45) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Method            ' LOSS METHOD: (X/Y Fit) OR (Loss Per Inch)
        drNewRow(46) = CITS_Data.DataLog_ValuesRowColl.Item(I).StructNum              ' STRUCTURE: Ring, Serpentine 1 - Serpentine 8
        drNewRow(47) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_En             ' INTERNAL TOLERANCE
        drNewRow(48) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Pass           ' ITOL PASS: Green
        drNewRow(49) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Fail           ' ITOL FAIL: Red
        drNewRow(50) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Pass         ' ITOL LPE 1 PASS: White
        drNewRow(51) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Fail         ' ITOL LPE 1 FAIL: White
        drNewRow(52) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Pass         ' ITOL LPE 2 PASS: White
        drNewRow(53) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Fail         ' ITOL LPE 2 FAIL: White

        ' The match is against the localized STRUCTURE_SINGLE_ENDED text for the current UI
        ' culture; a value that does not match keeps the differential fields.
        If drNewRow(8) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then

          drNewRow(18) = "" ' ODD MODE is only stored in CITS8
          drNewRow(19) = "" ' EVEN MODE is only stored in CITS8
          drNewRow(27) = "" ' UNBALANCE LIMIT
          drNewRow(28) = "" ' UNBALANCE
          drNewRow(30) = "" ' Cross Talk
          drNewRow(31) = "" ' Cross Talk Limit
          drNewRow(32) = "" ' Cross Talk Test

        End If

        _citsData.TestList_DataTable.Rows.Add(drNewRow)

      End If    ' === END OF: "If strRowBoardSerial = strFirstBoardSerial Then" ===

    Next

  End Sub

  ''' <summary>
  ''' Builds the test list for an 18.05 datalog. It is the 17.x mapping plus Max_Min_Tol and Max_Min
  ''' at 54 and 55.
  ''' </summary>
  Private Sub Generate_TestList_DataTable_v18_05()

    ' ====================================================================
    ' PURPOSE: Loop Through CITS8 DataLog and Load Into DataTable
    '          for a Version 18.05 CITS8 DataLog file
    ' ====================================================================

    AppendToDebugLogFile("  Generate_TestList_DataTable_v18_05()", True)

    ' === DECLARATIONS ===
    Dim drNewRow As DataRow
    Dim strRowBoardSerial As String
    Dim strFirstBoardSerial As String

    Dim CITS_DataLog_Ver As System.Version


    ' ===============================================================
    ' === CREATE TestList_DatATable COLUMNS USING TestListFieldIDs ===
    ' ===============================================================

    ' === DECLARATIONS ===
    Dim clsFieldDef_ArrLst As New ArrayList
    Dim clsFieldDef As CCITS_DataFieldHeader
    Dim loopIdx As Integer
    Dim strFieldName As String

    ' ====================================
    ' === GET FIELD DEFINITION ARRAYLIST ===
    ' ====================================
    clsFieldDef_ArrLst = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

    ' ============================
    ' === BUILD DATA TABLE COLS ===
    ' ============================
    For loopIdx = 0 To clsFieldDef_ArrLst.Count - 1
      clsFieldDef = clsFieldDef_ArrLst.Item(loopIdx)
      strFieldName = clsFieldDef.FieldName

      ' Needs a field list of at least 56 entries, since this layout writes up to index 55.
      _citsData.TestList_DataTable.Columns.Add(strFieldName.ToString, GetType(System.String))

    Next


    strFirstBoardSerial = ""
    strRowBoardSerial = ""
    CITS_DataLog_Ver = New System.Version(_citsData.CITS_DataLog_Version)

    For I = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

      If I = 0 Then strFirstBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      strRowBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      ' Stops at the first change of serial, so only the leading run of rows for the first board
      ' is read.
      If strRowBoardSerial <> strFirstBoardSerial Then
        Exit For        ' ==== Only Running this Sub to Get TestLst for First Board.
      End If

      ' ====================================
      ' === IF FIRST BOARD ADD ROWS TO DT ===
      ' ====================================
      If strRowBoardSerial = strFirstBoardSerial Then

        ' Written by position, up to index 55, so the field list order must match this mapping.
        drNewRow = _citsData.TestList_DataTable.NewRow
        drNewRow(0) = CITS_Data.DataLog_ValuesRowColl.Item(I).Description             ' AKA Test Name or Net Name
        drNewRow(1) = CITS_Data.DataLog_ValuesRowColl.Item(I).Nominal_Ohms           ' Nominal
        drNewRow(2) = CITS_Data.DataLog_ValuesRowColl.Item(I).Layer                   ' Layer
        drNewRow(3) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Plus                ' Tolerance Plus
        drNewRow(4) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Minus               ' Tolerance Minus
        drNewRow(5) = CITS_Data.DataLog_ValuesRowColl.Item(I).Vp                      ' Vp
        drNewRow(6) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp               ' Loss Comp
        drNewRow(7) = CITS_Data.DataLog_ValuesRowColl.Item(I).Method                  ' Method
        drNewRow(8) = CITS_Data.DataLog_ValuesRowColl.Item(I).Differential_Structure  ' Structure
        drNewRow(9) = CITS_Data.DataLog_ValuesRowColl.Item(I).Horizontal              ' Sweep
        drNewRow(10) = CITS_Data.DataLog_ValuesRowColl.Item(I).Range_Vertical          ' Range (Vert)
        drNewRow(11) = CITS_Data.DataLog_ValuesRowColl.Item(I).Probe_Length           ' Probe L
        drNewRow(12) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_From              ' TFrom
        drNewRow(13) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_To                ' TTo
        drNewRow(14) = CITS_Data.DataLog_ValuesRowColl.Item(I).Average                ' Average
        drNewRow(15) = CITS_Data.DataLog_ValuesRowColl.Item(I).SD                     ' S.D.
        drNewRow(16) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Ohms               ' Max Ohms
        drNewRow(17) = CITS_Data.DataLog_ValuesRowColl.Item(I).Min_Ohms               ' Min Ohms
        drNewRow(18) = CITS_Data.DataLog_ValuesRowColl.Item(I).Odd_Mode               ' Odd Mode
        drNewRow(19) = CITS_Data.DataLog_ValuesRowColl.Item(I).Even_Mode               ' Even Mode
        drNewRow(20) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_1           ' User Field 1
        drNewRow(21) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_2           ' User Field 2
        drNewRow(22) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_3           ' User Field 3
        drNewRow(23) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_4           ' User Field 4
        drNewRow(24) = CITS_Data.DataLog_ValuesRowColl.Item(I).Channel                ' Crosstalk Slot
        drNewRow(25) = CITS_Data.DataLog_ValuesRowColl.Item(I).Group                  ' Grouping
        drNewRow(26) = CITS_Data.DataLog_ValuesRowColl.Item(I).Spread_Z               ' Z - Spread
        drNewRow(27) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance_Limit        ' Unbalance Limit
        drNewRow(28) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance              ' Unbalance
        drNewRow(29) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp_Start        ' Start Loss Comp
        drNewRow(30) = CITS_Data.DataLog_ValuesRowColl.Item(I).XTalk                  ' Gross Crosstalk (Bool)
        drNewRow(31) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Limit        ' Crosstalk Limit in Ohms
        drNewRow(32) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Test         ' Crosstalk Test in % of Fab Voltage or Current
        drNewRow(33) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1En                 ' LPE 1 Enable
        drNewRow(34) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2En                 ' LPE 2 Enable
        drNewRow(35) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1ZNom               ' LPE 1 Z Nominal Field
        drNewRow(36) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2ZNom               ' LPE 2 Z Nominal Field
        drNewRow(37) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1At                 ' LPE 1 At: Distance
        drNewRow(38) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2At                 ' LPE 2 At: Distance
        drNewRow(39) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ1                  ' LPE 1 Loss Comp. Reference Z
        drNewRow(40) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ2                  ' LPE 2 Loss Comp. Reference Z
        drNewRow(41) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolPlus           ' TOLERANCE 1: (+) Value
        drNewRow(42) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1_TolMinus          ' TOLERANCE 1: (-) Value
        drNewRow(43) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolPlus           ' TOLERANCE 2: (+) Value
        drNewRow(44) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2_TolMinus          ' TOLERANCE 2: (-) Value
        drNewRow(45) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Method            ' LOSS METHOD: (X/Y Fit) OR (Loss Per Inch)
        drNewRow(46) = CITS_Data.DataLog_ValuesRowColl.Item(I).StructNum              ' STRUCTURE: Ring, Serpentine 1 - Serpentine 8
        drNewRow(47) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_En             ' INTERNAL TOLERANCE
        drNewRow(48) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Pass           ' ITOL PASS: Green
        drNewRow(49) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Fail           ' ITOL FAIL: Red
        drNewRow(50) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Pass         ' ITOL LPE 1 PASS: White
        drNewRow(51) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol1Fail         ' ITOL LPE 1 FAIL: White
        drNewRow(52) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Pass         ' ITOL LPE 2 PASS: White
        drNewRow(53) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_I_Tol2Fail         ' ITOL LPE 2 FAIL: White
        ' Of the layouts handled here, only 18.05 and 21.11 carry Max_Min_Tol and Max_Min. Here
        ' they follow the ITOL LPE fields at 54 and 55, so the field list needs at least 56
        ' entries.
        drNewRow(54) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Min_Tol
        drNewRow(55) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Min

        ' The match is against the localized STRUCTURE_SINGLE_ENDED text for the current UI
        ' culture.
        If drNewRow(8) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then

          drNewRow(18) = "" ' ODD MODE is only stored in CITS8
          drNewRow(19) = "" ' EVEN MODE is only stored in CITS8
          drNewRow(27) = "" ' UNBALANCE LIMIT
          drNewRow(28) = "" ' UNBALANCE
          drNewRow(30) = "" ' Cross Talk
          drNewRow(31) = "" ' Cross Talk Limit
          drNewRow(32) = "" ' Cross Talk Test

        End If

        _citsData.TestList_DataTable.Rows.Add(drNewRow)

      End If    ' === END OF: "If strRowBoardSerial = strFirstBoardSerial Then" ===

    Next

  End Sub

  ''' <summary>
  ''' Builds the test list for a 21.11 datalog. Up to index 32 the layout matches the older ones;
  ''' from 33 on the fields shift, and the last written index is 47.
  ''' </summary>
  Private Sub Generate_TestList_DataTable_v21_11()

    ' ====================================================================
    ' PURPOSE: Loop Through CITS8 DataLog and Load Into DataTable
    '          for a Version 21.11 CITS8 DataLog file
    ' ====================================================================

    AppendToDebugLogFile("  Generate_TestList_DataTable_v21_11()", True)

    ' === DECLARATIONS ===
    Dim drNewRow As DataRow
    Dim strRowBoardSerial As String
    Dim strFirstBoardSerial As String

    Dim CITS_DataLog_Ver As System.Version


    ' ===============================================================
    ' === CREATE TestList_DatATable COLUMNS USING TestListFieldIDs ===
    ' ===============================================================

    ' === DECLARATIONS ===
    Dim clsFieldDef_ArrLst As New ArrayList
    Dim clsFieldDef As CCITS_DataFieldHeader
    Dim loopIdx As Integer
    Dim strFieldName As String

    ' ====================================
    ' === GET FIELD DEFINITION ARRAYLIST ===
    ' ====================================
    clsFieldDef_ArrLst = TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion

    ' ============================
    ' === BUILD DATA TABLE COLS ===
    ' ============================
    For loopIdx = 0 To clsFieldDef_ArrLst.Count - 1
      clsFieldDef = clsFieldDef_ArrLst.Item(loopIdx)
      strFieldName = clsFieldDef.FieldName

      ' This layout writes up to index 47, so the field list needs at least 48 entries. Any column
      ' past 47 is left at its default value in every row.
      _citsData.TestList_DataTable.Columns.Add(strFieldName.ToString, GetType(System.String))

    Next


    strFirstBoardSerial = ""
    strRowBoardSerial = ""
    CITS_DataLog_Ver = New System.Version(_citsData.CITS_DataLog_Version)

    For I = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

      If I = 0 Then strFirstBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      strRowBoardSerial = CITS_Data.DataLog_ValuesRowColl.Item(I).Board_Serial

      ' Stops at the first change of serial, so only the leading run of rows for the first board
      ' is read.
      If strRowBoardSerial <> strFirstBoardSerial Then
        Exit For        ' ==== Only Running this Sub to Get TestLst for First Board.
      End If

      ' ====================================
      ' === IF FIRST BOARD ADD ROWS TO DT ===
      ' ====================================
      If strRowBoardSerial = strFirstBoardSerial Then

        ' Written by position, so the 21.11 field list must name its columns in this shifted
        ' order.
        drNewRow = _citsData.TestList_DataTable.NewRow
        drNewRow(0) = CITS_Data.DataLog_ValuesRowColl.Item(I).Description             ' AKA Test Name or Net Name
        drNewRow(1) = CITS_Data.DataLog_ValuesRowColl.Item(I).Nominal_Ohms           ' Nominal
        drNewRow(2) = CITS_Data.DataLog_ValuesRowColl.Item(I).Layer                   ' Layer
        drNewRow(3) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Plus                ' Tolerance Plus
        drNewRow(4) = CITS_Data.DataLog_ValuesRowColl.Item(I).Tol_Minus               ' Tolerance Minus
        drNewRow(5) = CITS_Data.DataLog_ValuesRowColl.Item(I).Vp               ' VP
        drNewRow(6) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp               ' Loss Comp
        drNewRow(7) = CITS_Data.DataLog_ValuesRowColl.Item(I).Method                  ' Method
        drNewRow(8) = CITS_Data.DataLog_ValuesRowColl.Item(I).Differential_Structure  ' Structure
        drNewRow(9) = CITS_Data.DataLog_ValuesRowColl.Item(I).Horizontal              ' Sweep
        drNewRow(10) = CITS_Data.DataLog_ValuesRowColl.Item(I).Range_Vertical          ' Range (Vert)
        drNewRow(11) = CITS_Data.DataLog_ValuesRowColl.Item(I).Probe_Length           ' Probe L
        drNewRow(12) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_From              ' TFrom
        drNewRow(13) = CITS_Data.DataLog_ValuesRowColl.Item(I).Test_To                ' TTo
        drNewRow(14) = CITS_Data.DataLog_ValuesRowColl.Item(I).Average                ' Average
        drNewRow(15) = CITS_Data.DataLog_ValuesRowColl.Item(I).SD                     ' S.D.
        drNewRow(16) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Ohms               ' Max Ohms
        drNewRow(17) = CITS_Data.DataLog_ValuesRowColl.Item(I).Min_Ohms               ' Min Ohms
        drNewRow(18) = CITS_Data.DataLog_ValuesRowColl.Item(I).Odd_Mode               ' Odd Mode
        drNewRow(19) = CITS_Data.DataLog_ValuesRowColl.Item(I).Even_Mode               ' Even Mode
        drNewRow(20) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_1           ' User Field 1
        drNewRow(21) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_2           ' User Field 2
        drNewRow(22) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_3           ' User Field 3
        drNewRow(23) = CITS_Data.DataLog_ValuesRowColl.Item(I).User_Field_4           ' User Field 4
        drNewRow(24) = CITS_Data.DataLog_ValuesRowColl.Item(I).Channel                ' Crosstalk Slot
        drNewRow(25) = CITS_Data.DataLog_ValuesRowColl.Item(I).Group                  ' Grouping
        drNewRow(26) = CITS_Data.DataLog_ValuesRowColl.Item(I).Spread_Z               ' Z - Spread
        drNewRow(27) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance_Limit        ' Unbalance Limit
        drNewRow(28) = CITS_Data.DataLog_ValuesRowColl.Item(I).Unbalance              ' Unbalance
        drNewRow(29) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Comp_Start        ' Start Loss Comp
        drNewRow(30) = CITS_Data.DataLog_ValuesRowColl.Item(I).XTalk                  ' Gross Crosstalk (Bool)
        drNewRow(31) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Limit        ' Crosstalk Limit in Ohms
        drNewRow(32) = CITS_Data.DataLog_ValuesRowColl.Item(I).Crosstalk_Test         ' Crosstalk Test in % of Fab Voltage or Current

        ' ==========================================================
        ' LPE REGRESSION START AND LPE REGRESSION END STARTING @ 34
        drNewRow(33) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2En                 ' LPE 2 Enable
        drNewRow(34) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_Regression_Start     ' Regression Start
        drNewRow(35) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE_Regression_End       ' Regression End
        ' LPE2ZNom stays at 36 as in the older layouts. LPE1ZNom, the LPE tolerance values and the
        ' ITOL LPE pass/fail fields are not read in this layout.
        drNewRow(36) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2ZNom               ' LPE 2 Z Nominal Field
        drNewRow(37) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE1At                 ' LPE 1 At: Distance
        drNewRow(38) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPE2At                 ' LPE 2 At: Distance
        drNewRow(39) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ1                  ' LPE 1 Loss Comp. Reference Z
        drNewRow(40) = CITS_Data.DataLog_ValuesRowColl.Item(I).LPEZ2                  ' LPE 2 Loss Comp. Reference Z
        ' Loss_Method sits at 41 here, not 45, because the four LPE tolerance values are not
        ' written in this layout.
        drNewRow(41) = CITS_Data.DataLog_ValuesRowColl.Item(I).Loss_Method            ' LOSS METHOD: (X/Y Fit) OR (Loss Per Inch)
        drNewRow(42) = CITS_Data.DataLog_ValuesRowColl.Item(I).StructNum              ' STRUCTURE: Ring, Serpentine 1 - Serpentine 8
        drNewRow(43) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_En             ' INTERNAL TOLERANCE
        drNewRow(44) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Pass           ' ITOL PASS: Green
        drNewRow(45) = CITS_Data.DataLog_ValuesRowColl.Item(I).Int_Tol_Fail           ' ITOL FAIL: Red

        ' Max_Min_Tol and Max_Min sit at 46 and 47 here, where the 18.05 layout has them at 54 and
        ' 55.
        drNewRow(46) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Min_Tol
        drNewRow(47) = CITS_Data.DataLog_ValuesRowColl.Item(I).Max_Min

        ' Every index cleared below is 32 or lower, where this layout still matches the older
        ' ones, so the same set of blanks applies.
        If drNewRow(8) = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED") Then

          drNewRow(18) = "" ' ODD MODE is only stored in CITS8
          drNewRow(19) = "" ' EVEN MODE is only stored in CITS8
          drNewRow(27) = "" ' UNBALANCE LIMIT
          drNewRow(28) = "" ' UNBALANCE
          drNewRow(30) = "" ' Cross Talk
          drNewRow(31) = "" ' Cross Talk Limit
          drNewRow(32) = "" ' Cross Talk Test

        End If

        _citsData.TestList_DataTable.Rows.Add(drNewRow)

      End If    ' === END OF: "If strRowBoardSerial = strFirstBoardSerial Then" ===

    Next

  End Sub

#End Region   ' === /REGION

  ' =================================================
  ' === REGION: TestList_DataTable Utility Methods ===
  ' =================================================
#Region "TestList_DataTable Utility Methods"

#End Region   ' === /REGION

  ' ===============================================
  ' === REGION: CITS Results_DataTable Creation  ===
  ' ===============================================
#Region "CITS Results_DataTable"
  ''' <summary>
  ''' Rebuilds Results_DataTable from scratch on every call. Any rows or columns it held before are
  ''' discarded.
  ''' </summary>
  Public Sub Generate_Results_DataTable()

    ' ====================================================================
    ' PURPOSE: Builds The Results_DataTable From The CITS DataLog:
    '          Header Columns, Sub-Header Rows, Data Rows And Stats Rows,
    '          Using The TestInfo ArrayList Built By BuildTestInfoArrayList.
    ' ====================================================================

    AppendToDebugLogFile("  Generate_Results_DataTable()", True)

    ' === DECLARATIONS ===
    Dim TestInfo_ArrLst As ArrayList
    Dim Results_SubHdr_ArrLst As ArrayList    ' For Board Serial and Date Tested Columns
    Dim NumSubHeaderDataRows As Integer

    ' ====================================================================
    ' NOTE: NEED TO CLEAR COLUMN COLLECTION BECAUSE RESULTS CREATES NEW
    '       COLUMN COLLECTION.
    ' ====================================================================
    _citsData.Results_DataTable.Clear()
    _citsData.Results_DataTable.Rows.Clear()
    ' BuildResultsTableHeader adds columns by name, and Columns.Add rejects a name that already
    ' exists. Without this line a second run on the same table would fail.
    _citsData.Results_DataTable.Columns.Clear()
    ' ====================================================================
    ' === BUILD TESTINFO ARRAYLIST & POPULATE W/PRIMARY TESTLIST DATA  ===
    ' ====================================================================
    TestInfo_ArrLst = Me.BuildTestInfoArrayList
    ' Starts empty. The same instance goes to both the data-row step and the stats step, so
    ' anything BuildResults_DataRows puts into it is seen by the stats step.
    Results_SubHdr_ArrLst = New ArrayList


    ' Order matters: columns must exist before any row is built, and the sub-header rows must be
    ' in place before the data rows.
    BuildResultsTableHeader(TestInfo_ArrLst)
    BuildResults_SubHeaderDataRows(TestInfo_ArrLst)
    ' Counts only the sub-header rows, because the table was emptied above and data rows are added
    ' after this line. Moving it below BuildResults_DataRows would count the data rows too.
    NumSubHeaderDataRows = _citsData.Results_DataTable.Rows.Count
    BuildResults_DataRows(Results_SubHdr_ArrLst)
    BuildResults_StatsDataRows(TestInfo_ArrLst, Results_SubHdr_ArrLst, NumSubHeaderDataRows)
  End Sub

  ''' <summary>
  ''' Lays out the results columns: board serial first, date-time second, then one column per entry
  ''' in the TestInfo list, in list order.
  ''' </summary>
  Private Sub BuildResultsTableHeader(ByRef TestInfoArrLst As ArrayList)

    ' =============================================================
    ' PURPOSE: Builds Results_DataTable Header Column Collection
    '          Using The TestInfo ArrayList.
    '          First Part Of Header is Board Serial, Date Time.
    ' =============================================================

    ' === DECLARATIONS ===
    Dim loopIndex As Integer
    Dim strTestNumber As String           ' TestList Test Number
    Dim strColHdr As String
    Dim objTestInfo As CommonCE.MStructs.UDTTestInfo

    Dim tmpFieldDef As CCITS_DataFieldHeader

    Dim BrdSerFieldDef As CCITS_DataFieldHeader = CITS_Data.GetFieldObj_ByID(124) ' Board Serial

    tmpFieldDef = CITS_Data.GetFieldObj_ByID(116) ' Date Time
    Dim DateTimeFieldDef As CCITS_DataFieldHeader = tmpFieldDef

    _citsData.Results_DataTable.Columns.Add(BrdSerFieldDef.FieldName.ToString, GetType(System.String)) ' Must Be First Column!
    _citsData.Results_DataTable.Columns.Add(DateTimeFieldDef.FieldName.ToString, GetType(System.String))    ' Must Be Second Column!

    ' Test columns start at index 2, after the two fixed columns, so column index equals list
    ' index plus 2.
    For loopIndex = 0 To TestInfoArrLst.Count - 1

      objTestInfo = TestInfoArrLst.Item(loopIndex)
      strTestNumber = objTestInfo._strTestNumber
      ' The name is the localized HEADER_TEST text, a space, then the test number. A missing
      ' resource leaves just the space and the number, since & treats Nothing as empty. Two
      ' entries with the same test number give the same name, and Columns.Add rejects the second.
      strColHdr = _locStringResource.GetString("HEADER_TEST") & " " & strTestNumber
      _citsData.Results_DataTable.Columns.Add(strColHdr.ToString, GetType(System.String))

    Next loopIndex

  End Sub

#End Region   ' === /REGION ===

#End Region   ' === /REGION ===

End Class
End Namespace
