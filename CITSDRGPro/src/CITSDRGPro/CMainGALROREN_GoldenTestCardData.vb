Imports System.Collections.CollectionBase
Imports System.Globalization
Imports CITS_Proc
Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region " CMainGALROREN - membervars"
#End Region

  Private Function GetStats_Cp_CpkV2(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, intFirstDataRowIndex As Integer, intLastDataRowIndex As Integer, pintMode As Integer) As DataRow

    Dim newrow As DataRow

    newrow = _citsData.Results_DataTable.NewRow

    ' pintMode 0 labels the row Cp, and any other value labels it Cpk. The same mode is passed to
    ' Calculate_Cp_Cpk.
    If pintMode = 0 Then
      newrow.Item(0) = _locStringResource.GetString("STATS_CP")
    Else
      newrow.Item(0) = _locStringResource.GetString("STATS_CPK")
    End If

    'initialise read-only column's contents to nothing
    newrow.Item(1) = ""

    Dim k As Integer

    Dim fltCp As Single
    Dim pstrCp As String
    Dim j As Integer
    Dim strCp As String
    Dim tempArrayList As Object
    Dim testDataArrLst_forLayer As ArrayList = New ArrayList()
    strCp = ""
    pstrCp = ""

    'for each layer included...
    k = 2 'index for column 1 = sarting data column
    ' Output column k (starting at 2) is filled from table column k, so TestInfoArrlst order must
    ' match the table's layer columns.
    For j = 0 To TestInfoArrlst.Count - 1 'this includes all 5 Impedance columns 

      testDataArrLst_forLayer.Clear()
      Dim u As CommonCE.MStructs.UDTTestInfo
      u = CType(TestInfoArrlst(j), CommonCE.MStructs.UDTTestInfo)


      'for each of values in the specified data row... 
      Dim i As Integer
      Dim includeValueFromDatatable As Boolean
      ' Row i maps to ResultsArrlst(i - intFirstDataRowIndex), so ResultsArrlst must hold one
      ' result per data row, starting at the first one. A filter other than the three listed
      ' includes no values.
      For i = intFirstDataRowIndex To intLastDataRowIndex

        'check if need to skip/include value based on Results-Filter option
        includeValueFromDatatable = False
        If ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS Then
          includeValueFromDatatable = True
        ElseIf ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
          If ResultsArrlst(i - intFirstDataRowIndex).ToString() = _locStringResource.GetString("RESULT_PASS") Then
            includeValueFromDatatable = True
          End If
        ElseIf ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
          If ResultsArrlst(i - intFirstDataRowIndex).ToString() = _locStringResource.GetString("RESULT_FAIL") Then
            includeValueFromDatatable = True
          End If
        End If

        If includeValueFromDatatable = True Then

          'check that value has an actual numeric value (not simply an empty string: "")
          tempArrayList = Me._citsData.Results_DataTable.Rows(i)

          If tempArrayList(k) IsNot DBNull.Value Then
            If tempArrayList(k) <> "" Then 'Then add the data to the data array for calculations

              Dim val As String = Trim$(tempArrayList(k).ToString)
              If InStr(val, "    ") Then
                val = Replace(val, "    ", " ") 'replace extra spaces "    " with a single space " "
              End If
              If InStr(val, "   ") Then
                val = Replace(val, "   ", " ") 'replace extra spaces "    " with a single space " "
              End If
              If InStr(val, "  ") Then
                val = Replace(val, "  ", " ") 'replace extra spaces "    " with a single space " "
              End If
              ' Only the first space-separated token of a cell is used. For example, "  50.12
              ' +0.3" gives "50.12".
              Dim SplitArrayString() As String = Split(val, " ")
              Dim pstrData As String
              pstrData = Trim$(SplitArrayString(0).ToString)
              testDataArrLst_forLayer.Add(pstrData.ToString)

            End If
          End If
        End If 'each value
      Next i

      'determine impedance limits based on impedance layer and nominal impedance value
      Dim fltZ_Nominal As Single = ToSingle_Fixed_Decimal(u._strZ_Nominal)
      Dim fltZ_MinusTol As Single = ToSingle_Fixed_Decimal(u._strZ_Tol_Minus) / 100.0! 'convert percentage value o a factor: 0.07 for 7.0%
      Dim fltZ_PlusTol As Single = ToSingle_Fixed_Decimal(u._strZ_Tol_Plus) / 100.0! 'convert percentage value o a factor: 0.07 for 7.0%
      ' The tolerances are percentages of nominal. For example, nominal 50 with minus 7 and plus
      ' 10 gives limits 46.5 and 55.0.
      Dim LimitLower As Single = fltZ_Nominal - (fltZ_Nominal * fltZ_MinusTol)
      Dim LimitUpper As Single = fltZ_Nominal + (fltZ_Nominal * fltZ_PlusTol)

      'calculate Cp or Cpk value for current layer's test data
      fltCp = CITS_Proc.CStatsCalc.Calculate_Cp_Cpk(pintMode, testDataArrLst_forLayer, LimitLower, LimitUpper)

      'format resulting Cp or Cpk value
      strCp = formatValueToString_ImpedanceField(fltCp)
      If ResultsOptionsSettings.Results_ShowMinMax Then strCp += Space(16)
      newrow.Item(k) = strCp

      k = k + 1
    Next

    Return newrow

  End Function

#Region " Misc Functions"


  ''' <summary>
  ''' Pads to a right-aligned six-character field: 123.4 gives "123.40", 45.678 gives " 45.68", 5.3
  ''' gives "  5.30", -5 gives " -5.00", -45 gives "-45.00". Values of 1000 and above come out
  ''' wider. Values at or below -100, and NaN (which fails every comparison), fall to the last
  ''' branch and show "  0.00".
  ''' </summary>
  Private Function formatValueToString_ImpedanceField(val As Single) As String

    Dim strVal As String = ""

    'format numeric value as string in GUI table column
    If IsNumeric(val) Then
      If val >= 100.0! Then
        strVal = Format(val, "##0.00")
      ElseIf val < 100.0! AndAlso val >= 10.0! Then
        strVal = " " + Format(val, "##0.00")
      ElseIf val < 10.0! AndAlso val > 0.0! Then
        strVal = "  " + Format(val, "##0.00")
      ElseIf val = 0.0! Then
        strVal = "  " + Format(val, "##0.00")
      ElseIf val < 0.0! AndAlso val > -10.0! Then
        strVal = " " + Format(val, "##0.00")
      ElseIf val < 10.0! AndAlso val > -100.0! Then
        strVal = Format(val, "##0.00")
      Else
        strVal = "  " + Format((0.0), "##0.00")
      End If
    End If

    ' Format follows the current culture, so a comma decimal separator is turned into a dot here.
    strVal = ForceToDotDecimalSeparator(strVal)

    Return strVal

  End Function

  ''' <summary>
  ''' Every comma is replaced, including any group separator in the input. A culture whose separator
  ''' is neither "." nor "," passes through unchanged.
  ''' </summary>
  Private Function ForceToDotDecimalSeparator(pstrNumber As String) As String

    Dim pstrFormatted As String = ""

    If CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator <> "." Then
      'current culture uses , -> convert to .
      pstrFormatted = pstrNumber.Replace(",", ".")

    Else
      'current culture uses . -> use current string pstrData
      pstrFormatted = pstrNumber
    End If


    Return pstrFormatted

  End Function

  ''' <summary>
  ''' Splits on each single space, so consecutive spaces yield empty entries.
  ''' </summary>
  Private Function SplitLossData(ByVal pstrData As String) As String()

    Dim SplitArray As String() = Split(pstrData, " ")
    Return SplitArray

  End Function
#End Region

#Region " Common Functions to Golden Card data and detail tab"

#Region " Results Table"

  ''' <summary>
  ''' Counts last - first + 1, and returns 0 when last is below first. Both index lookups fall back
  ''' to 0, so a table with no average row gives 1.
  ''' </summary>
  Public Function GetTotalRecordsInResults_DataTable() As Integer

    Dim total As Integer
    Dim intFirstRowIndex As Integer = GetResultsFirstDataRowIndex()
    Dim intLstRowIndex As Integer = GetResultsLastDataRowIndex()

    total = 0

    Dim rowindex As Integer
    For rowindex = intFirstRowIndex To intLstRowIndex

      total = total + 1

    Next

    Return total

  End Function

  ''' <summary>
  ''' Returns 0 when no row qualifies, the same value as when row 0 is the first data row.
  ''' </summary>
  Public Function GetResultsFirstDataRowIndex() As Integer
    Dim tempindex As Integer = 0
    Dim i As Integer
    For i = 0 To CITS_Data.Results_DataTable.Rows.Count - 1
      Dim row As DataRow
      row = CITS_Data.Results_DataTable.Rows(i)
      If row.Item(0).ToString IsNot "" Then 'index column
        tempindex = i
        Exit For
      End If
    Next
    Return tempindex

  End Function

  ''' <summary>
  ''' The last data row sits two rows above the average row. An average row at index 0 or 1 gives a
  ''' negative index, and no average row gives 0.
  ''' </summary>
  Public Function GetResultsLastDataRowIndex() As Integer
    Dim tempindex As Integer = 0
    Dim i As Integer
    For i = 0 To CITS_Data.Results_DataTable.Rows.Count - 1
      Dim row As DataRow
      row = CITS_Data.Results_DataTable.Rows(i) 'STATS_AVERAGE AV I want two rows before, i.e. ";max-avg ;min-avg
      If row.Item(0).ToString = _locStringResource.GetString("STATS_AVERAGE") Then
        tempindex = i - 2
        Exit For
      End If
    Next
    Return tempindex

  End Function

  ''' <summary>
  ''' Builds one entry per row of the first board serial and stops at the first row with another
  ''' serial. It assumes rows are grouped by board and every board is tested on the same layers in
  ''' the same order. An empty datalog gives an empty list.
  ''' </summary>
  Private Function BuildTestInfoArrayList() As ArrayList

    Dim TestInfoArrlst As ArrayList = New ArrayList()
    Dim FirstBSN As String = ""
    Dim RowBSN As String = ""
    Dim Layer As String = ""
    Dim Average As String = ""
    Dim Nominal As String = ""
    Dim TolPlus As String = ""
    Dim TolMinus As String = ""
    Dim i As Integer
    For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

      If i = 0 Then
        FirstBSN = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
      End If
      RowBSN = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
      Layer = CITS_Data.DataLog_ValuesRowColl.Item(i).Layer
      Average = CITS_Data.DataLog_ValuesRowColl.Item(i).Average
      Nominal = CITS_Data.DataLog_ValuesRowColl.Item(i).Nominal_Ohms
      TolPlus = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Plus
      TolMinus = CITS_Data.DataLog_ValuesRowColl.Item(i).Tol_Minus

      If RowBSN = FirstBSN Then
        Dim Info As CommonCE.MStructs.UDTTestInfo
        ' The test number is the 1-based row position within the first board.
        Info._strTestNumber = CStr(i + 1)
        Info._strTestLayer = Layer
        Info._strAverages = Average
        Info._strZ_Nominal = Nominal
        Info._strZ_Tol_Minus = TolMinus
        Info._strZ_Tol_Plus = TolPlus

        TestInfoArrlst.Add(Info)

      Else
        Exit For
      End If

    Next
    Return TestInfoArrlst

  End Function

  ''' <summary>
  ''' Overall result per section of test result values according to separate TestArrayList of type UDTTestInfo per layer. 
  ''' Evaluations: Untested, Fail, Intermediate, Pass
  ''' Note:If all results are pass then returns general Pass
  '''      If all results are incomplete or pass, then return Incomplete_pass
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GetSummaryOfTestResults_V2() As ArrayList
    ' An index is recorded each time it differs from the previous row's, not once per distinct
    ' value. An index that recurs after another one is evaluated again as a separate series.
    Dim BoardInstancesIndexArrayList As ArrayList = BuildTestIndexArray()

    Dim totalcount As Integer
    Dim presult As Integer
    Dim failresult As Integer
    Dim incomplete As Integer
    Dim passdelta As Integer

    'determining the total number of test for a specific index and board serial number pair
    Dim NumTestsPerIndex As Integer = GetNumberOfTestsPerIndex(BoardInstancesIndexArrayList)

    totalcount = 0
    incomplete = 0
    presult = 0
    passdelta = 0
    failresult = 0

    Dim strIndex As String = ""

    Dim i As Integer
    For i = 0 To BoardInstancesIndexArrayList.Count - 1
      totalcount = totalcount + 1
      strIndex = BoardInstancesIndexArrayList(i) 'could be either 1..3 or 1..5 , depending on second-quality option selected 
      ' Position i doubles as the block number, so series must follow one another in blocks of
      ' NumTestsPerIndex rows.
      Dim strResult As String = GetOverallResultForTestSeries(strIndex, i, NumTestsPerIndex)

      ' A result matching no case, including an empty overall result, adds only to totalcount. If
      ' two resource strings are equal, the first case wins.
      Select Case strResult
        Case _locStringResource.GetString("RESULT_INCOMPLETE_UNTESTED")
          incomplete = incomplete + 1
        Case _locStringResource.GetString("RESULT_UNTESTED")
          incomplete = incomplete + 1
        Case _locStringResource.GetString("RESULT_PASS")
          presult = presult + 1
        Case (_locStringResource.GetString("RESULT_PASS") + "**")
          passdelta = passdelta + 1
        Case _locStringResource.GetString("RESULT_FAIL")
          failresult = failresult + 1
      End Select
    Next

    ' Callers read the counts by position: total, pass, fail, incomplete, then pass with
    ' intermediate ("**").
    Dim StatsArraylist As ArrayList = New ArrayList()
    StatsArraylist.Add(totalcount)
    StatsArraylist.Add(presult)
    StatsArraylist.Add(failresult)
    StatsArraylist.Add(incomplete)
    StatsArraylist.Add(passdelta)

    Return StatsArraylist

  End Function

  ''' <summary>
  ''' A serial is added each time it differs from the previous row's, so a serial that recurs later
  ''' appears twice.
  ''' </summary>
  Private Function BuildSerialNumberArray() As ArrayList
    Dim BoardSerialArrayList As ArrayList = New ArrayList()
    Dim boardserialnumber As String
    Dim LastBoardSerialNum As String = ""
    boardserialnumber = ""
    Dim i As Integer
    For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
      boardserialnumber = CITS_Data.DataLog_ValuesRowColl.Item(i).Board_Serial
      If boardserialnumber <> LastBoardSerialNum Then
        BoardSerialArrayList.Add(boardserialnumber)
        LastBoardSerialNum = boardserialnumber
      End If
    Next i
    Return BoardSerialArrayList
  End Function
  Private Function BuildTestIndexArray() As ArrayList
    Dim IndexArrayList As ArrayList = New ArrayList()
    Dim strIndex As String
    Dim LastIndex As String = ""
    strIndex = ""
    Dim i As Integer
    For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
      strIndex = CITS_Data.DataLog_ValuesRowColl.Item(i).Index
      If strIndex <> LastIndex Then
        IndexArrayList.Add(strIndex)
        LastIndex = strIndex
      End If
    Next i
    Return IndexArrayList
  End Function
  ''' <summary>
  ''' Calculates number of tests done for first index and board serial number
  ''' because same number of tests are done for each index in addition to each board serial
  ''' </summary>
  ''' <param name="IndexNumberArrLst"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function GetNumberOfTestsPerIndex(ByRef IndexNumberArrLst As ArrayList) As Integer

    ' Counts the leading run of rows sharing the first row's index. The result is 0 for an empty
    ' datalog, and then no series is evaluated.
    Dim TestNumIndex As Integer
    Dim LastIndex As String

    TestNumIndex = 0

    If CITS_Data.DataLog_ValuesRowColl.Count > 0 Then

      LastIndex = CITS_Data.DataLog_ValuesRowColl.Item(0).Index

      Dim i As Integer
      For i = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1

        If CITS_Data.DataLog_ValuesRowColl.Item(i).Index <> LastIndex Then
          Exit For
        End If

        TestNumIndex = TestNumIndex + 1

      Next i

    End If

    Return TestNumIndex

  End Function
  Private Function GetOverallResultForTestSeries(ByVal pstrIndex As String, pintSerialNumIndex As Integer, pintNumberOfTestsPerIndex As Integer) As String

    'returns one of the following values: Fail, Pass, Untested, Incomplete-Pass, Intermediate
    'changed function so it gets ALL overall results and counts the number of each result type
    'then if all 5 results are 'Pass' if OK = 5Pass then overall result would be 'Pass' 
    'if OK=4Pass and it shows RD then overall result would be Incomplete = 'Incomplete-Pass'
    'If there is none or Tedst just bad data (not a bad board) then overal result Empty
    'if any failure then result is Fail...

    Dim strOverallResult As String = ""
    Dim TestResultsArrayList As ArrayList = New ArrayList()
    Dim FirstIndexRow As Integer
    Dim LastIndexRow As Integer

    ' Rows are read in fixed blocks: block i covers rows i*N to i*N+N-1. For example, i=2 and N=5
    ' gives rows 10 to 14. This holds only while every index owns exactly N consecutive rows in
    ' the datalog collection. A block running past the end of the collection throws on Item.
    FirstIndexRow = (pintSerialNumIndex * pintNumberOfTestsPerIndex)
    LastIndexRow = (pintSerialNumIndex * pintNumberOfTestsPerIndex) + pintNumberOfTestsPerIndex - 1

    Dim i As Integer
    For i = FirstIndexRow To LastIndexRow 'to find if a board failed a test
      ' Rows in the block whose index differs from pstrIndex are left out rather than counted as
      ' failures.
      If CITS_Data.DataLog_ValuesRowColl.Item(i).Index = pstrIndex Then
        TestResultsArrayList.Add(CITS_Data.DataLog_ValuesRowColl.Item(i).Result)
      End If
    Next i

    ' Results matching none of the four resource strings are counted nowhere. A series with only
    ' such results, or with passes mixed with them, falls through every branch and returns an
    ' empty string.
    Dim numpasses As Integer = 0
    Dim numfails As Integer = 0
    Dim numinters As Integer = 0
    Dim numempties As Integer = 0

    Dim k As Integer
    For k = 0 To TestResultsArrayList.Count - 1
      If TestResultsArrayList(k) = _locStringResource.GetString("RESULT_UNTESTED") Then
        numempties = numempties + 1

      ElseIf TestResultsArrayList(k) = _locStringResource.GetString("RESULT_FAIL") Then
        numfails = numfails + 1

      ElseIf TestResultsArrayList(k) = _locStringResource.GetString("RESULT_INTERMEDIATE") Then
        numinters = numinters + 1

      ElseIf TestResultsArrayList(k) = _locStringResource.GetString("RESULT_PASS") Then
        numpasses = numpasses + 1
      End If
    Next k

    ' The checks run in this order, so any untested result turns a failing series into Incomplete
    ' rather than Fail. With no matching rows, Count is 0 and equals numpasses, so an empty series
    ' counts as Pass.
    If numpasses = TestResultsArrayList.Count Then
      'if all are pass then all tests were pass
      strOverallResult = _locStringResource.GetString("RESULT_PASS")

    ElseIf numfails > 0 AndAlso numempties = 0 Then
      'if one or fail but non empty then FAIL
      strOverallResult = _locStringResource.GetString("RESULT_FAIL")

    ElseIf numfails = 0 AndAlso numinters > 0 AndAlso numempties = 0 Then
      'if no failure but at least one intermediate then it is Incomplete-Pass
      strOverallResult = _locStringResource.GetString("RESULT_PASS") + "**"

    ElseIf numempties > 0 Then
      strOverallResult = _locStringResource.GetString("RESULT_INCOMPLETE_UNTESTED")

    End If

    Return strOverallResult
  End Function


#End Region

#End Region

#Region " CITS3 Data Methods "
  ''' <summary>
  ''' Updates the FieldName properties of the CITS_DataField() object for each one of the specified
  ''' Available/Selected fields 
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub UpdateSelectedFieldNames_ForTest_And_DataLog_ArrayLists_For_CurrentVersion()

    AppendToDebugLogFile(" UpdateSelectedFieldNames_ForTest_And_DataLog_ArrayLists_For_CurrentVersion()", True)

    'note: it should not be necessary to call this function every time.


    'initialise the available field collections
    _testList_DatalogOptionsSettings.Init_Test_AvailableFieldsCollection_For_CurrentVersion()
    _testList_DatalogOptionsSettings.Init_DataLog_AvailableFieldsCollection_For_CurrentVersion()


    'assign fieldnames to Test Available Fields
    Dim tmpCITSField_ForAvailableFields As CCITS_DataFieldHeader
    Dim k As Integer
    Dim tmpCITSField_ForAvailableFields_FieldName As String
    Dim tmp_ForAvailableFields_For_FieldName As CCITS_DataFieldHeader
    ' Runs after the Init calls, which rebuild the available lists, so names are looked up again
    ' from each FieldID on every call.
    For k = 0 To _testList_DatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion.Count - 1


      tmpCITSField_ForAvailableFields = CType(_testList_DatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion.Item(k), CCITS_DataFieldHeader)
      'get corresponding field name
      tmpCITSField_ForAvailableFields_FieldName = CITS_Data.GetFieldName_ByID(tmpCITSField_ForAvailableFields.FieldID)
      'update the COptionsSettings_CITS_TestList_And_Datalog object that holds both Available and Selected fields
      'ie update the In memory options settings object for current CITS version 
      tmp_ForAvailableFields_For_FieldName = CType(_testList_DatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion.Item(k), CCITS_DataFieldHeader)
      tmp_ForAvailableFields_For_FieldName.FieldName = tmpCITSField_ForAvailableFields_FieldName
    Next

    'Assign fieldnames to Test Selected_Fields
    Dim tmpCITSField_ForSelectedFields As CCITS_DataFieldHeader
    Dim l As Integer
    Dim tmpCITSField_ForSelectedFields_FieldName As String
    Dim tmp_ForSelectedFields_For_FieldName As CCITS_DataFieldHeader
    ' The selected lists are not reinitialised above; their existing entries are renamed by
    ' FieldID.
    For l = 0 To _testList_DatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion.Count - 1

      'get selected field
      tmpCITSField_ForSelectedFields = CType(_testList_DatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion.Item(l), CCITS_DataFieldHeader)
      'get corresponding field name
      tmpCITSField_ForSelectedFields_FieldName = CITS_Data.GetFieldName_ByID(tmpCITSField_ForSelectedFields.FieldID)
      'update the COptionsSettings_CITS_TestList_And_Datalog object that holds both Available and Selected fields
      'ie update the In memory options settings object for current CITS version 
      tmp_ForSelectedFields_For_FieldName = CType(_testList_DatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion.Item(l), CCITS_DataFieldHeader)
      tmp_ForSelectedFields_For_FieldName.FieldName = tmpCITSField_ForSelectedFields_FieldName

    Next


    'assign fieldnames to DataLog Available Fields
    Dim tmpCITSField_ForAvailableDataLogFields As CCITS_DataFieldHeader
    Dim m As Integer
    Dim tmpCITSField_ForAvailableDataLogFields_FieldName As String
    Dim tmp_ForAvailableDataLogFields_For_FieldName As CCITS_DataFieldHeader
    For m = 0 To _testList_DatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion.Count - 1

      'get available Datalog field
      tmpCITSField_ForAvailableDataLogFields = CType(_testList_DatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion.Item(m), CCITS_DataFieldHeader)
      'get corresponding field name
      tmpCITSField_ForAvailableDataLogFields_FieldName = CITS_Data.GetFieldName_ByID(tmpCITSField_ForAvailableDataLogFields.FieldID)
      'update the COptionsSettings_CITS_TestList_And_Datalog object that holds both Available and Selected fields
      'ie update the In memory options settings object for current CITS version 
      tmp_ForAvailableDataLogFields_For_FieldName = CType(_testList_DatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion.Item(m), CCITS_DataFieldHeader)
      tmp_ForAvailableDataLogFields_For_FieldName.FieldName = tmpCITSField_ForAvailableDataLogFields_FieldName
    Next

    'Assign fieldnames to Datalog_Selected_Fields
    Dim tmpCITSField_ForSelectedDatalogFields As CCITS_DataFieldHeader
    Dim n As Integer
    Dim tmpCITSField_ForSelectedDatalogFields_FieldName As String
    Dim tmp_ForSelectedDatalogFields_For_FieldName As CCITS_DataFieldHeader
    For n = 0 To _testList_DatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion.Count - 1

      'get selected Datalog field
      tmpCITSField_ForSelectedDatalogFields = CType(_testList_DatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion.Item(n), CCITS_DataFieldHeader)
      'get corresponding field name
      tmpCITSField_ForSelectedDatalogFields_FieldName = CITS_Data.GetFieldName_ByID(tmpCITSField_ForSelectedDatalogFields.FieldID)
      'update the COptionsSettings_CITS_TestList_And_Datalog object that holds both Available and Selected fields
      'ie update the In memory options settings object for current CITS version 
      tmp_ForSelectedDatalogFields_For_FieldName = CType(_testList_DatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion.Item(n), CCITS_DataFieldHeader)
      tmp_ForSelectedDatalogFields_For_FieldName.FieldName = tmpCITSField_ForSelectedDatalogFields_FieldName

    Next


  End Sub
#End Region

#Region " CITS3 Version-Specific Process Import of CITS3 text files Methods"

  Private Function Process_CITS_Version_HeaderRow(ByVal pSplitArray As String()) As Integer
    AppendToDebugLogFile("  Process_CITS_Version_HeaderRow()", True)
    ' The version is trimmed because every later dispatch compares it to exact strings such as
    ' "17.10". This header row must be processed before any data row, and token 1 must exist.
    Me._citsData.CITS_DataLog_Version = Trim(pSplitArray(1).ToString)

  End Function

  Private Function Process_CITS_Field_Header_Names(ByVal pSplitArray As String()) As Integer
    AppendToDebugLogFile("  Process_CITS_Field_Header_Names()", True)
    Dim i As Integer
    Dim str As String

    ' Token i names field header i, so DataLog_FieldHeaderColl must be at least as long and in the
    ' same column order as the file. Blank tokens leave the existing name unchanged.
    For i = 0 To pSplitArray.Length - 1
      If Trim(pSplitArray(i).ToString) <> "" Then
        str = Trim(pSplitArray(i).ToString)
        'add % symbol
        If _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.Tol_plus Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.Tol_minus Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.LPE1TolPlus Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.LPE1TolMinus Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.LPE2TolPlus Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.LPE2TolMinus _
           Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.IntTolEnabled_En Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.IntTolPass Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.IntTolFail Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.COND_LowFreq_ImpTol1Pass Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.COND_LowFreq_ImpTol1Fail Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.COND_HighFreq_ImpTol2Pass Or _citsData.DataLog_FieldHeaderColl(i).FieldID = CommonCE.MEnums.eCOLUMN_LABEL.COND_HighFreq_ImpTol2Fail Then
          _citsData.DataLog_FieldHeaderColl(i).FieldName = str + " %"
        Else
          _citsData.DataLog_FieldHeaderColl(i).FieldName = str
        End If
      End If
    Next
  End Function

  Private Function Process_CITS_DataValueRow_Import_CLF_Mode(ByVal SplitArray As String()) As Boolean
    AppendToDebugLogFile("  Process_CITS_DataValueRow_Import_CLF_Mode()", True)
    Dim blnRowAdded As Boolean = False
    Dim blnImportRow As Boolean = False

    'check if only new data of current session needs to be imported
    If Me.ImportOptionsSettings.Import_CurrentSessionReadOnlyNewData = True Then

      ' Stays "0" when the version is not recognised, which is not "0001", so such a row is
      ' imported.
      Dim strReadMarker As String = CStr(0)

      'if data is from the current session and importing of current session data is disabled: skip this board's info
      If _citsData.CITS_DataLog_Version = "21.11" Then
        ' The session counter sits in a different column for each log version. The row must have
        ' more columns than that index. A new version needs an entry here and in the parser ladder
        ' below.
        strReadMarker = SplitArray(67).ToString
      ElseIf _citsData.CITS_DataLog_Version = "18.05" Then
        strReadMarker = SplitArray(76).ToString
      ElseIf _citsData.CITS_DataLog_Version = "17.10" Then
        strReadMarker = SplitArray(74).ToString
      ElseIf _citsData.CITS_DataLog_Version = "17.05" Then
        strReadMarker = SplitArray(73).ToString
      ElseIf _citsData.CITS_DataLog_Version = "15.01" Then
        strReadMarker = SplitArray(64).ToString
      ElseIf _citsData.CITS_DataLog_Version = "14.11" Then
        strReadMarker = SplitArray(64).ToString
      ElseIf _citsData.CITS_DataLog_Version = "2.00" Then
        strReadMarker = SplitArray(60).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.91" Or _citsData.CITS_DataLog_Version = "1.90" Then
        strReadMarker = SplitArray(55).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.80" Then
        strReadMarker = SplitArray(53).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.61" Then
        strReadMarker = SplitArray(51).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.60" Then
        strReadMarker = SplitArray(49).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.50" Then
        strReadMarker = SplitArray(48).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.40" Then
        strReadMarker = SplitArray(47).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.20" Then
        strReadMarker = SplitArray(44).ToString
      ElseIf _citsData.CITS_DataLog_Version = "1.10" Then
        strReadMarker = SplitArray(39).ToString
      Else
        MsgBox("Log version not recognised")
      End If

      ' An empty counter becomes "0000" and is imported. Only the exact text "0001" skips the row,
      ' so "1" or " 0001" is imported.
      If String.IsNullOrEmpty(strReadMarker) Then
        strReadMarker = CommonCE.MConstants._strLOGFILE_DATA_NOT_READ
      End If

      'The DIFF file is created every time CITSroot is opened and if you have normally two sessions operating at the same time (because they share the same CITS-data)
      'the both write together the new data to the DIFF file. This causes old data written to the DIFF file from previous sessions
      'So, this is a hack to skip reading data from previous sessions from the DIFF file: only read the new boards tested during the actual session with 'Serial file read out


      If strReadMarker = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ Then
        'skip reading this board's info
        blnImportRow = False
      Else
        'read this board's info from the ClF files
        blnImportRow = True
      End If

    Else
      blnImportRow = True
    End If

    If blnImportRow = True Then

      Dim values As CCITS_DataLog_FieldValuesRow = New CCITS_DataLog_FieldValuesRow()
      ' Uses the same version strings as the counter ladder above. Versions "1.90" and "1.91"
      ' share one parser.
      If _citsData.CITS_DataLog_Version = "21.11" Then

        Process_CITS_FieldValues_V21_11(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "18.05" Then

        Process_CITS_FieldValues_V18_05(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "17.10" Then

        Process_CITS_FieldValues_V17_10(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "17.05" Then

        Process_CITS_FieldValues_V17_05(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "15.01" Then

        Process_CITS_FieldValues_V15_01(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "14.11" Then

        Process_CITS_FieldValues_V14_11(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "2.00" Then

        Process_CITS_FieldValues_V2_00(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.91" Or _citsData.CITS_DataLog_Version = "1.90" Then

        Process_CITS_FieldValues_V1_90__V1_91(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.80" Then

        Process_CITS_FieldValues_V1_80(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.61" Then

        Process_CITS_FieldValues_V1_61(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.60" Then

        Process_CITS_FieldValues_V1_60(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.50" Then

        Process_CITS_FieldValues_V1_50(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.40" Then

        Process_CITS_FieldValues_V1_40(values, SplitArray)

      ElseIf _citsData.CITS_DataLog_Version = "1.20" Then

        Process_CITS_FieldValues_V1_20(values, SplitArray)
      ElseIf _citsData.CITS_DataLog_Version = "1.10" Then

        Process_CITS_FieldValues_V1_10(values, SplitArray)
      Else
        Static strLastUnrecognisedVersion As String = Nothing
        If _citsData.CITS_DataLog_Version <> strLastUnrecognisedVersion Then
          strLastUnrecognisedVersion = _citsData.CITS_DataLog_Version
          MsgBox("Log version not recognised")
        End If
        Return False
      End If

      ' The row is added after whichever recognised version branch ran.
      _citsData.DataLog_ValuesRowColl.Add(values)

      'continue processing data from the file
      blnRowAdded = True

    End If

    ' Returns True only when a row was added to DataLog_ValuesRowColl, and False when the session
    ' filter skipped it.
    Return blnRowAdded

  End Function

#End Region

End Class
End Namespace
