' Fills _citsData.Results_DataTable with the results report, working from the datalog rows in
' CITS_Data.DataLog_ValuesRowColl and the options in ResultsOptionsSettings. The report has two
' sub-header rows, then one row per board, then statistics rows. Columns 0 and 1 hold the serial
' and the overall result, and each later column holds one test, in TestInfoArrlst order. A value
' cell is the average, optionally followed by minimum and maximum, separated by spaces. The
' statistics builders re-read that cell text from the table, so the text format and the column
' order must match across every builder. The statistics step also needs the board rows already in
' the table, plus a list of overall results with one entry per board row.
Option Explicit On
Option Infer Off
Imports CITS_Proc
Imports CommonCE.MEnums
Imports CommonCE.MStructs
Imports System.Math
Imports CommonCE

Namespace CITSDRGPro
Partial Public Class CMainGALROREN
    ''' <summary>
    ''' Adds the two sub-header rows to the results table, with one cell per entry of TestInfoArrlst
    ''' starting at column 2. The first row names each test's layer. The second row labels what the
    ''' value cells under it hold: the average alone, or average, minimum and maximum when
    ''' Results_ShowMinMax is on.
    ''' </summary>
    Private Sub BuildResults_SubHeaderDataRows(ByRef TestInfoArrlst As ArrayList)       '9.10.14
        'Subroutine Purpose: to build the results Subheader columns and add them to citsdata.results_datatable
        '                    CHANGE: Layer numbers will now be added
        'Revision History
        '           2.13.08         Added to allow off-line spreadsheet building subroutine to write to a file a dump of the session data
        '           7.26.13         The new logic allows for multiple averages, minumums, and maximums.  If Results Options
        '                           settings specifies to only show averages and not also minimums and maximums, it will remove
        '                           the Min and Max titles and the extra colums will not be allocated.
        '           9.22.13         Always show min/max in titles - this way if min/max is turned on and off, its easier not to 
        '           9.10.14         Adding "layer" to headers
        '                           We now show min/max/avg for tests
        Dim datarowCurrent As DataRow
        Dim datarowMultiLayer As DataRow
        Dim intIndex As Integer
        Dim intMultilayerCTR, intCTR As Integer
        Dim strTemp2 As String
        Dim UDTTestInfotemp As UDTTestInfo
        'first write the subheaders for Tx 
        'second load the rows into the datatable
        'We now show min/max/avg for tests

        datarowCurrent = _citsData.Results_DataTable.NewRow
        ' Columns 0 and 1 stay blank in the header rows because the board rows use them for the
        ' serial and the overall result.
        datarowCurrent.Item(0) = ""
        datarowCurrent.Item(1) = ""
        intIndex = 2
        '9.10.14
        For intCTR = 0 To TestInfoArrlst.Count - 1
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intCTR), UDTTestInfo)
            ' Any "L" in the layer text is replaced by a space. A layer of "L2" becomes " 2", so
            ' the cell is the HEADER_LAYER text, a space, then " 2".
            strTemp2 = Me._locStringResource.GetString("HEADER_LAYER") & " " & Replace(UDTTestInfotemp._strTestLayer, "L", " ")
            datarowCurrent.Item(intIndex) = strTemp2
            intIndex += 1
        Next intCTR
        'Always show min/max in titles - this way if min/max is turned on and off, its easier not to lose the titles
        _citsData.Results_DataTable.Rows.Add(datarowCurrent)

        datarowMultiLayer = _citsData.Results_DataTable.NewRow
        datarowMultiLayer.Item(0) = ""
        datarowMultiLayer.Item(1) = ""
        intIndex = 2

        '2.13.08 this was pulled from the next for each loop so the spreadsheet file writer functions could call it
        datarowCurrent = _citsData.Results_DataTable.NewRow
        datarowCurrent.Item(0) = ""
        datarowCurrent.Item(1) = ""
        intIndex = 2

        'Start 8.31.16
        'Impedance, Average, Minimum, Maximum  
        For intMultilayerCTR = 0 To TestInfoArrlst.Count - 1
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intMultilayerCTR), UDTTestInfo)
            strTemp2 = ""

            ' The label layout follows the value-cell layout built in BuildResults_DataRows, so
            ' toggling Results_ShowMinMax changes both the labels and the data.
            If Not ResultsOptionsSettings.Results_ShowMinMax Then
                strTemp2 = Me._locStringResource.GetString("RESULT_Z_AVG")
            ElseIf ResultsOptionsSettings.Results_ShowMinMax Then
                ' Because strTemp2 starts empty, the min/max label text begins with three spaces
                ' before the average label.
                strTemp2 = strTemp2 & "   " & Me._locStringResource.GetString("RESULT_Z_AVG")
                strTemp2 = strTemp2 & "     " & Me._locStringResource.GetString("RESULT_Z_MIN")
                strTemp2 = strTemp2 & "     " & Me._locStringResource.GetString("RESULT_Z_MAX")
            End If

            datarowCurrent.Item(intIndex) = strTemp2
            intIndex += 1
        Next intMultilayerCTR
        'End 8.31.16
        _citsData.Results_DataTable.Rows.Add(datarowCurrent)
    End Sub
    ''' <summary>
    ''' Builds one CCITS_ResultsRow per test index number, then writes each as a table row: the
    ''' serial, the overall result, and one value cell per matching datalog row. Each board's
    ''' overall result is also appended to OverallResultPerSerialArrlst, which the caller passes on
    ''' to the statistics builders. It assumes the datalog rows are grouped by index number in the
    ''' same order as BuildTestIndexArray returns them, with NumberOfTestsPerIndexNumber rows per
    ''' group.
    ''' </summary>
    Private Sub BuildResults_DataRows(ByRef OverallResultPerSerialArrlst As ArrayList)      '9.10.14
        'UPDATE FOR TEST DELIMITER CHANGE 11.2.06
        Dim SerialNumberArrlst As ArrayList
        Dim IndexNumberArrlst As ArrayList
        Dim ResultsRowArrlst As ArrayList
        Dim temprow As CCITS_ResultsRow
        Dim tempSinglefdmTest_Row As CTest  '1.2.07
        Dim ResultsDataRowCurrent As DataRow
        SerialNumberArrlst = BuildSerialNumberArray()
        IndexNumberArrlst = BuildTestIndexArray()

        '1.2.07 preserves the existing logic instead of rewriting it
        Dim NumberOfTestsPerIndexNumber As Integer
        ' Group size used below to find where each index number's rows sit in
        ' DataLog_ValuesRowColl.
        NumberOfTestsPerIndexNumber = GetNumberOfTestsPerIndex(IndexNumberArrlst)
        ResultsRowArrlst = New ArrayList()
        Dim intCTR, intSubCTR As Integer
        Dim tempresults, tempresults_minimum, tempresults_maximum As String
        Dim intindexmin, intIndexmax As Integer
        For intCTR = 0 To IndexNumberArrlst.Count - 1
            temprow = New CCITS_ResultsRow()
            temprow.IndexNumber = CType(IndexNumberArrlst.Item(intCTR), String)
            ' Takes the serial from the first datalog row carrying this index number, or "" if
            ' none does.
            temprow.BoardSerial = GetSerialForCurrentIndexNumber(CType(IndexNumberArrlst.Item(intCTR), String))

            'start 4.25.07
            temprow.Result = Me.GetOverallResultForTestSeries(temprow.IndexNumber, intCTR, NumberOfTestsPerIndexNumber)
            ' Appended in the same order as the rows are added to the table, so entry k matches
            ' the k-th board row.
            OverallResultPerSerialArrlst.Add(temprow.Result)
            'end 4.25.07
            intindexmin = intCTR * NumberOfTestsPerIndexNumber
            intIndexmax = (intCTR * NumberOfTestsPerIndexNumber) + NumberOfTestsPerIndexNumber - 1
            For intSubCTR = intindexmin To intIndexmax
                ' Rows in the slice whose Index differs from this board's index number are skipped
                ' and produce no value cell.
                If CITS_Data.DataLog_ValuesRowColl(intSubCTR).Index = temprow.IndexNumber Then
                    tempSinglefdmTest_Row = New CTest
                    tempresults = CITS_Data.DataLog_ValuesRowColl(intSubCTR).Average
                    ' An empty value becomes "0" before parsing, because Single.Parse in
                    ' ToSingle_Fixed_Decimal throws on an empty string.
                    If tempresults = "" Then tempresults = "0"
                    tempresults = formatValueToString_ImpedanceField(ToSingle_Fixed_Decimal(tempresults))
                    tempresults_minimum = tempresults
                    If ResultsOptionsSettings.Results_ShowMinMax Then      '8.18.16
                        tempresults_minimum = CITS_Data.DataLog_ValuesRowColl(intSubCTR).Min_Ohms
                        tempresults_maximum = CITS_Data.DataLog_ValuesRowColl(intSubCTR).Max_Ohms
                        If tempresults_minimum = "" Then tempresults_minimum = "0"
                        If tempresults_maximum = "" Then tempresults_maximum = "0"
                        tempresults_minimum = formatValueToString_ImpedanceField(ToSingle_Fixed_Decimal(tempresults_minimum))
                        tempresults_maximum = formatValueToString_ImpedanceField(ToSingle_Fixed_Decimal(tempresults_maximum))
                        ' Joined with two spaces, giving "avg  min  max".
                        ' GetStats_AverageDataRowV2 splits on exactly that pair, and the other
                        ' statistics builders split on single spaces and drop the empty pieces.
                        tempresults = tempresults & "  " & tempresults_minimum & "  " & tempresults_maximum
                    End If
                    tempSinglefdmTest_Row.ResultsArrayList.Add(tempresults)
                    ' Each CTest gets exactly one ResultsArrayList entry, so TestColl order
                    ' decides the column order for this board.
                    temprow.TestColl.Add(tempSinglefdmTest_Row)
                End If
            Next intSubCTR
            ResultsRowArrlst.Add(temprow)
        Next

        Dim intResultsDepth As Integer
        Dim intsubctr2 As Integer
        ' A fresh row is made after every Rows.Add below, because a DataRow already added to a
        ' table cannot be added again.
        ResultsDataRowCurrent = _citsData.Results_DataTable.NewRow

        For intCTR = 0 To ResultsRowArrlst.Count - 1
            temprow = CType(ResultsRowArrlst.Item(intCTR), CCITS_ResultsRow)
            ResultsDataRowCurrent.Item(0) = temprow.BoardSerial
            ResultsDataRowCurrent.Item(1) = temprow.Result 'overall result
            ' Each CTest holds exactly one entry, so the depth is 1 and each board yields one
            ' table row. That keeps table rows aligned with OverallResultPerSerialArrlst, which
            ' the statistics pass reads by position. A board with no tests still gets one row,
            ' with empty value cells.
            intResultsDepth = Max(GetResultsArrayDepth(temprow), 1)
            'I added another for loop, looping through the results row and adding the first index value (count returned by GetResultsArrayDepth)
            'NOTE: Adding the board_serial vs temprow.IndexNumber to the 0 and 1 columns...
            For intSubCTR = 0 To intResultsDepth - 1
                ' The column cursor restarts at 2, just after the serial and overall-result
                ' columns, for every output row.
                intindexmin = 2  'reset index min to the top
                For intsubctr2 = 0 To temprow.TestColl.Count - 1  'default 2 column display to overall result
                    'only write serial once for now - may change later 11.2.06
                    If intSubCTR > 0 Then
                        ResultsDataRowCurrent.Item(0) = ""
                        ResultsDataRowCurrent.Item(1) = ""
                    End If
                    ' This guard blanks the cell when a test has fewer entries than the depth
                    ' being written. Columns past this board's test count are never assigned and
                    ' stay DBNull, which the statistics builders check for.
                    If intSubCTR <= temprow.TestColl.Item(intsubctr2).ResultsArrayList.Count - 1 Then
                        ResultsDataRowCurrent.Item(intindexmin) = temprow.TestColl.Item(intsubctr2).ResultsArrayList.Item(intSubCTR).ToString
                    Else
                        ResultsDataRowCurrent.Item(intindexmin) = ""
                    End If
                    intindexmin = intindexmin + 1
                Next intsubctr2
                _citsData.Results_DataTable.Rows.Add(ResultsDataRowCurrent)
                ResultsDataRowCurrent = _citsData.Results_DataTable.NewRow
                'and write this serial bd to the table
            Next intSubCTR
        Next intCTR
    End Sub
    ''' <summary>
    ''' Linear search of the datalog for the first row with this index. It returns "" when there is
    ''' no match, so duplicate index rows after the first are ignored.
    ''' </summary>
    Private Function GetSerialForCurrentIndexNumber(ByVal strIndexIn As String) As String
        Dim intCTR As Integer
        Dim strSerialOut As String
        strSerialOut = ""
        For intCTR = 0 To CITS_Data.DataLog_ValuesRowColl.Count - 1
            If strIndexIn = CITS_Data.DataLog_ValuesRowColl.Item(intCTR).Index Then
                strSerialOut = CITS_Data.DataLog_ValuesRowColl.Item(intCTR).Board_Serial
                Exit For
            End If
        Next intCTR
        Return strSerialOut
    End Function
    ''' <summary>
    ''' Parses a number that may use ".", ",", ";" or ":" as its decimal mark by rewriting each of
    ''' them to "." before calling Single.Parse. The format object ends up with "." as the number
    ''' decimal separator and non-matching placeholder text for the group and currency separators.
    ''' As a result, no ordinary character is accepted as a thousands separator.
    ''' </summary>
    Private Function ToSingle_Fixed_Decimal(ByVal stringNum As String) As Single
        Dim strSeparators() As String
        Dim numberFormat As New Globalization.NumberFormatInfo()
        Dim sngResult As Single
        Dim intCTR, intUpper As Integer
        strSeparators = New String() {".", ",", ";", ":"}
        If strSeparators.Length = 0 Then
            numberFormat = New Globalization.NumberFormatInfo()
        Else
            numberFormat.NumberDecimalSeparator = strSeparators(0)
            intUpper = UBound(strSeparators, 1)
            ' Trace starting from a new NumberFormatInfo (group ",", currency decimal "."). For
            ' "." the group separators become "N/A1" and "N/A2", and the currency decimal stays
            ' ".". For "," the currency decimal becomes "N/A3". Later passes leave these values
            ' unchanged.
            For intCTR = 0 To intUpper
                If numberFormat.NumberGroupSeparator = strSeparators(intCTR) Then
                    numberFormat.NumberGroupSeparator = strSeparators(intCTR)
                Else
                    numberFormat.NumberGroupSeparator = "N/A1"
                End If
                If numberFormat.CurrencyGroupSeparator = strSeparators(intCTR) Then
                    numberFormat.CurrencyGroupSeparator = strSeparators(intCTR)
                Else
                    numberFormat.CurrencyGroupSeparator = "N/A2"
                End If
                If numberFormat.CurrencyDecimalSeparator = strSeparators(intCTR) Then
                    numberFormat.CurrencyDecimalSeparator = strSeparators(intCTR)
                Else
                    numberFormat.CurrencyDecimalSeparator = "N/A3"
                End If
                If intCTR > 0 Then
                    ' Every separator after the first is rewritten to ".". So "12,5" parses as
                    ' 12.5. An input with two marks, such as "1,234.5", becomes "1.234.5", and
                    ' Single.Parse throws a FormatException.
                    stringNum = stringNum.Replace(strSeparators(intCTR), strSeparators(0))
                End If
            Next intCTR
        End If
        sngResult = Single.Parse(stringNum, numberFormat)
        Return sngResult
    End Function
    ''' <summary>
    ''' Appends a blank row, then the average, minimum, maximum and standard-deviation rows, plus Cp
    ''' and Cpk rows when Results_ShowCp_Cpk is set. intFirstDataRowIndex must be the table index of
    ''' the first board row. ResultsArrlst must hold one overall result per board row, in table
    ''' order, because each builder reads it at position row minus intFirstDataRowIndex.
    ''' </summary>
    Private Sub BuildResults_StatsDataRows(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, ByVal intFirstDataRowIndex As Integer)
        Dim datarowBlank, datarowAverage, datarowMaximums, datarowMinimums, datarowStdDev As DataRow
        ' Captured before any row is added here, so the blank row and the statistics rows never
        ' fall inside the range the builders read. This also lets each statistics row be added
        ' before the next one is built.
        Dim intLastDataRowIndex As Integer = _citsData.Results_DataTable.Rows.Count - 1
        datarowBlank = _citsData.Results_DataTable.NewRow
        _citsData.Results_DataTable.Rows.Add(datarowBlank)
        datarowAverage = GetStats_AverageDataRowV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex)
        _citsData.Results_DataTable.Rows.Add(datarowAverage)
        datarowMinimums = GetStats_MinimumsDataRowV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex)
        _citsData.Results_DataTable.Rows.Add(datarowMinimums)
        datarowMaximums = GetStats_MaximumsDataRowV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex)
        _citsData.Results_DataTable.Rows.Add(datarowMaximums)
        datarowStdDev = GetStats_StandardDeviationDataRowV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex)
        _citsData.Results_DataTable.Rows.Add(datarowStdDev)
        If _resultsOptionsSettings.Results_ShowCp_Cpk Then
            ' The same builder makes both rows; a last argument of 0 produces the row kept as
            ' datarowCp, and 1 produces the row kept as datarowCpk.
            Dim datarowCp As DataRow = GetStats_Cp_CpkV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex, 0)
            _citsData.Results_DataTable.Rows.Add(datarowCp)
            Dim datarowCpk As DataRow = GetStats_Cp_CpkV2(TestInfoArrlst, ResultsArrlst, intFirstDataRowIndex, intLastDataRowIndex, 1)
            _citsData.Results_DataTable.Rows.Add(datarowCpk)
        End If
    End Sub
    ''' <summary>
    ''' Returns the largest ResultsArrayList count among the row's tests, or 0 when TestColl is
    ''' empty; the caller raises 0 to 1.
    ''' </summary>
    Private Function GetResultsArrayDepth(ByRef presultsrowObject As CCITS_ResultsRow) As Integer
        Dim intDepth As Integer = 0
        Dim intCTR As Integer
        For intCTR = 0 To presultsrowObject.TestColl.Count - 1
            If presultsrowObject.TestColl.Item(intCTR).ResultsArrayList.Count > intDepth Then
                intDepth = presultsrowObject.TestColl.Item(intCTR).ResultsArrayList.Count
            End If
        Next intCTR
        Return intDepth
    End Function
    ''' <summary>
    ''' Builds the statistics row of averages. For each test column, it gathers the average, minimum
    ''' and maximum parts of every board row that passes the results filter, then averages each part
    ''' separately. With Results_ShowMinMax on, the cell reads "mean of averages  mean of minimums
    ''' mean of maximums".
    ''' </summary>
    Private Function GetStats_AverageDataRowV2(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, ByVal intFirstDataRowIndex As Integer, ByVal intLastDataRowIndex As Integer) As DataRow
        Dim datarowAverage As DataRow
        Dim intIndex As Integer
        datarowAverage = _citsData.Results_DataTable.NewRow
        datarowAverage.Item(0) = Me._locStringResource.GetString("STATS_AVERAGE")
        datarowAverage.Item(1) = ""
        Dim averageArrlst As New ArrayList
        Dim maximumArrlst As ArrayList
        Dim minimumArrlst As New ArrayList
        maximumArrlst = New ArrayList
        intIndex = 2
        Dim intCTR As Integer
        Dim sngAverage, sngMaximum, sngMinimum As Single
        Dim strAverage, strMaximum, strMinimum, strResult As String
        Dim UDTTestInfotemp As UDTTestInfo
        Dim blnInclude As Boolean
        Dim intRowCTR As Integer
        Dim datarowTemp As DataRow
        Dim strValues() As String
        ' Column cursor intIndex advances once per test, matching the column layout written by the
        ' sub-header and board-row builders.
        For intCTR = 0 To TestInfoArrlst.Count - 1
            averageArrlst.Clear()
            minimumArrlst.Clear()
            maximumArrlst.Clear()
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intCTR), UDTTestInfo)
            For intRowCTR = intFirstDataRowIndex To intLastDataRowIndex
                blnInclude = False
                ' The filter compares the board's overall result with the localized RESULT_PASS or
                ' RESULT_FAIL text. A filter value other than these three cases includes no rows.
                If ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnInclude = True
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_PASS") Then
                        blnInclude = True
                    End If
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_FAIL") Then
                        blnInclude = True
                    End If
                End If
                If blnInclude Then
                    datarowTemp = _citsData.Results_DataTable.Rows(intRowCTR)
                    ' DBNull cells (columns past a board's test count) and empty cells are
                    ' skipped, so they do not count as zero in the statistics.
                    If datarowTemp.Item(intIndex) IsNot DBNull.Value AndAlso datarowTemp.Item(intIndex) <> "" Then
                        ' Splits on the two-space joiner from BuildResults_DataRows; any empty
                        ' pieces left by wider spacing are then removed. With Results_ShowMinMax
                        ' on, at least three pieces are expected.
                        strValues = Split(datarowTemp.Item(intIndex).ToString, "  ")
                        RemoveEmptyElementsFromStringArray(strValues)
                        averageArrlst.Add(strValues(0).ToString)
                        If ResultsOptionsSettings.Results_ShowMinMax Then
                            minimumArrlst.Add(strValues(1).ToString)
                            maximumArrlst.Add(strValues(2).ToString)
                        End If
                    End If
                End If
            Next intRowCTR
            strResult = ""
            sngAverage = CStatsCalc.Calculate_Average(averageArrlst)
            strAverage = formatValueToString_ImpedanceField(sngAverage)
            strResult &= strAverage
            If ResultsOptionsSettings.Results_ShowMinMax Then
                ' Averages of the per-board minimums and maximums. For boards 50/48/52 and
                ' 51/47/55, the cell holds 50.5, 47.5 and 53.5 before formatting.
                sngMinimum = CStatsCalc.Calculate_Average(minimumArrlst)
                sngMaximum = CStatsCalc.Calculate_Average(maximumArrlst)
                strMinimum = formatValueToString_ImpedanceField(sngMinimum)
                strMaximum = formatValueToString_ImpedanceField(sngMaximum)
                strResult = strResult & "  " & strMinimum & "  " & strMaximum
            End If
            datarowAverage.Item(intIndex) = strResult
            intIndex += 1
        Next intCTR
        Return datarowAverage
    End Function
    ''' <summary>
    ''' Replaces the caller's array, through ByRef, with a copy holding only the non-empty elements
    ''' in their original order. If no element survives, the result is a one-element array whose
    ''' only element is Nothing.
    ''' </summary>
    Private Sub RemoveEmptyElementsFromStringArray(ByRef pArray() As String)
        Dim tempArrlst As New ArrayList
        Dim intCTR, intSubCTR As Integer
        For intCTR = 0 To pArray.Length - 1
            If pArray(intCTR).ToString IsNot "" Then
                tempArrlst.Add(pArray(intCTR).ToString)
            End If
        Next intCTR
        ' The result array starts with one slot and grows by one with ReDim Preserve before each
        ' further element; the Exit For stops it from growing past the last kept element.
        pArray = New String(0) {}
        For intSubCTR = 0 To tempArrlst.Count - 1
            pArray(intSubCTR) = tempArrlst.Item(intSubCTR).ToString
            If intSubCTR = tempArrlst.Count - 1 Then
                Exit For
            End If
            ReDim Preserve pArray(intSubCTR + 1)
        Next intSubCTR
    End Sub
    ''' <summary>
    ''' Builds the statistics row of lowest values, with the same row selection as
    ''' GetStats_AverageDataRowV2. Each part of the cell is reduced on its own through
    ''' CStatsCalc.LowestValue.
    ''' </summary>
    Private Function GetStats_MinimumsDataRowV2(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, ByVal intFirstDataRowIndex As Integer, ByVal intLastDataRowIndex As Integer) As DataRow
        Dim datarowMinimums As DataRow = _citsData.Results_DataTable.NewRow
        datarowMinimums.Item(0) = Me._locStringResource.GetString("STATS_MINIMUM")
        datarowMinimums.Item(1) = ""
        Dim intIndex As Integer
        Dim sngValue, sngMaxValue, sngMinValue As Single
        Dim strValue, strMaxValue, strMinValue As String
        Dim valueArrlst As New ArrayList
        Dim maxArrlst As ArrayList
        Dim minArrlst As New ArrayList
        maxArrlst = New ArrayList
        intIndex = 2
        Dim intCTR As Integer
        Dim strResult As String
        Dim UDTTestInfotemp As UDTTestInfo
        Dim blnInclude As Boolean
        Dim intRowCTR As Integer
        Dim datarowTemp As Object
        Dim strValues() As String
        Dim strTemp, strTempMax, strTempMin As String
        For intCTR = 0 To TestInfoArrlst.Count - 1
            valueArrlst.Clear()
            minArrlst.Clear()
            maxArrlst.Clear()
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intCTR), UDTTestInfo)
            For intRowCTR = intFirstDataRowIndex To intLastDataRowIndex
                blnInclude = False
                If ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnInclude = True
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_PASS") Then
                        blnInclude = True
                    End If
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_FAIL") Then
                        blnInclude = True
                    End If
                End If
                If blnInclude Then
                    datarowTemp = _citsData.Results_DataTable.Rows(intRowCTR)
                    If datarowTemp(intIndex) IsNot DBNull.Value Then
                        If datarowTemp(intIndex) <> "" Then
                            ' Splits on single spaces. "avg  min  max" yields empty pieces between
                            ' the values, which RemoveEmptyElementsFromStringArray drops, leaving
                            ' avg, min and max at positions 0, 1 and 2.
                            strValues = Split(CStr(datarowTemp(intIndex)), " ")
                            RemoveEmptyElementsFromStringArray(strValues)
                            strTemp = strValues(0).ToString
                            valueArrlst.Add(strTemp.ToString)
                            If ResultsOptionsSettings.Results_ShowMinMax Then
                                strTempMin = strValues(1).ToString
                                strTempMax = strValues(2).ToString
                                minArrlst.Add(strTempMin.ToString)
                                maxArrlst.Add(strTempMax.ToString)
                            End If
                        End If
                    End If
                End If
            Next intRowCTR
            strResult = ""
            sngValue = CStatsCalc.LowestValue(valueArrlst)
            strValue = formatValueToString_ImpedanceField(sngValue)
            strResult &= strValue
            If ResultsOptionsSettings.Results_ShowMinMax Then
                ' Lowest of the minimums and lowest of the maximums. For boards 50/48/52 and
                ' 51/47/55, the cell holds 50, 47 and 52 before formatting.
                sngMinValue = CStatsCalc.LowestValue(minArrlst)
                sngMaxValue = CStatsCalc.LowestValue(maxArrlst)
                strMinValue = formatValueToString_ImpedanceField(sngMinValue)
                strMaxValue = formatValueToString_ImpedanceField(sngMaxValue)
                strResult = strResult & "  " & strMinValue & "  " & strMaxValue
            End If
            datarowMinimums.Item(intIndex) = strResult
            intIndex += 1
        Next intCTR
        Return datarowMinimums
    End Function
    ''' <summary>
    ''' Builds the statistics row of highest values, with the same row selection and parsing as the
    ''' minimums row, reducing each part through CStatsCalc.HighestValue.
    ''' </summary>
    Private Function GetStats_MaximumsDataRowV2(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, ByVal intFirstDataRowIndex As Integer, ByVal intLastDataRowIndex As Integer) As DataRow
        Dim datarowMaximums As DataRow = _citsData.Results_DataTable.NewRow
        datarowMaximums.Item(0) = Me._locStringResource.GetString("STATS_MAXIMUM")
        datarowMaximums.Item(1) = ""
        Dim intIndex As Integer
        Dim sngValue, sngMaxValue, sngMinValue As Single
        Dim strValue, strMaxValue, strMinValue As String
        Dim valueArrlst As New ArrayList
        Dim maxArrlst As ArrayList
        Dim minArrlst As New ArrayList
        maxArrlst = New ArrayList
        intIndex = 2
        Dim intCTR As Integer
        Dim strResult As String
        Dim UDTTestInfotemp As UDTTestInfo
        Dim blnInclude As Boolean
        Dim intRowCTR As Integer
        Dim datarowTemp As Object
        Dim strValues() As String
        Dim strTemp, strTempMax, strTempMin As String
        For intCTR = 0 To TestInfoArrlst.Count - 1
            valueArrlst.Clear()
            minArrlst.Clear()
            maxArrlst.Clear()
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intCTR), UDTTestInfo)
            For intRowCTR = intFirstDataRowIndex To intLastDataRowIndex
                blnInclude = False
                If ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnInclude = True
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_PASS") Then
                        blnInclude = True
                    End If
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_FAIL") Then
                        blnInclude = True
                    End If
                End If
                If blnInclude Then
                    datarowTemp = _citsData.Results_DataTable.Rows(intRowCTR)
                    If datarowTemp(intIndex) IsNot DBNull.Value Then
                        If datarowTemp(intIndex) <> "" Then
                            strValues = Split(CStr(datarowTemp(intIndex)), " ")
                            RemoveEmptyElementsFromStringArray(strValues)
                            strTemp = strValues(0).ToString
                            valueArrlst.Add(strTemp.ToString)
                            If ResultsOptionsSettings.Results_ShowMinMax Then
                                strTempMin = strValues(1).ToString
                                strTempMax = strValues(2).ToString
                                minArrlst.Add(strTempMin.ToString)
                                maxArrlst.Add(strTempMax.ToString)
                            End If
                        End If
                    End If
                End If
            Next intRowCTR
            strResult = ""
            sngValue = CStatsCalc.HighestValue(valueArrlst)
            strValue = formatValueToString_ImpedanceField(sngValue)
            strResult &= strValue
            If ResultsOptionsSettings.Results_ShowMinMax Then
                ' Highest of the minimums and highest of the maximums. For boards 50/48/52 and
                ' 51/47/55, the cell holds 51, 48 and 55 before formatting.
                sngMinValue = CStatsCalc.HighestValue(minArrlst)
                sngMaxValue = CStatsCalc.HighestValue(maxArrlst)
                strMinValue = formatValueToString_ImpedanceField(sngMinValue)
                strMaxValue = formatValueToString_ImpedanceField(sngMaxValue)
                strResult = strResult & "  " & strMinValue & "  " & strMaxValue
            End If
            datarowMaximums.Item(intIndex) = strResult
            intIndex += 1
        Next intCTR
        Return datarowMaximums
    End Function
    ''' <summary>
    ''' Builds the standard-deviation row, with the same row selection and parsing as the minimums
    ''' row. CStatsCalc.Calculate_Dev is applied separately to the averages, the minimums and the
    ''' maximums of the included boards.
    ''' </summary>
    Private Function GetStats_StandardDeviationDataRowV2(ByRef TestInfoArrlst As ArrayList, ByRef ResultsArrlst As ArrayList, ByVal intFirstDataRowIndex As Integer, ByVal intLastDataRowIndex As Integer) As DataRow
        Dim datarowStdDev As DataRow = _citsData.Results_DataTable.NewRow
        datarowStdDev.Item(0) = Me._locStringResource.GetString("STATS_STANDARD_DEVIATION")
        datarowStdDev.Item(1) = ""
        Dim intIndex As Integer
        Dim sngValue, sngMaxValue, sngMinValue As Single
        Dim strValue, strMaxValue, strMinValue As String
        Dim valueArrlst As New ArrayList
        Dim maxArrlst As ArrayList
        Dim minArrlst As New ArrayList
        maxArrlst = New ArrayList
        intIndex = 2
        Dim intCTR As Integer
        Dim strResult As String
        Dim UDTTestInfotemp As UDTTestInfo
        Dim blnInclude As Boolean
        Dim intRowCTR As Integer
        Dim datarowTemp As Object
        Dim strValues() As String
        Dim strTemp, strTempMax, strTempMin As String
        For intCTR = 0 To TestInfoArrlst.Count - 1
            valueArrlst.Clear()
            minArrlst.Clear()
            maxArrlst.Clear()
            UDTTestInfotemp = CType(TestInfoArrlst.Item(intCTR), UDTTestInfo)
            For intRowCTR = intFirstDataRowIndex To intLastDataRowIndex
                blnInclude = False
                If ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnInclude = True
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_PASS") Then
                        blnInclude = True
                    End If
                ElseIf ResultsOptionsSettings.ResultsFilter = eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    If ResultsArrlst.Item(intRowCTR - intFirstDataRowIndex).ToString = Me._locStringResource.GetString("RESULT_FAIL") Then
                        blnInclude = True
                    End If
                End If
                If blnInclude Then
                    datarowTemp = _citsData.Results_DataTable.Rows(intRowCTR)
                    If datarowTemp(intIndex) IsNot DBNull.Value Then
                        If datarowTemp(intIndex) <> "" Then
                            strValues = Split(CStr(datarowTemp(intIndex)), " ")
                            RemoveEmptyElementsFromStringArray(strValues)
                            strTemp = strValues(0).ToString
                            valueArrlst.Add(strTemp.ToString)
                            If ResultsOptionsSettings.Results_ShowMinMax Then
                                strTempMin = strValues(1).ToString
                                strTempMax = strValues(2).ToString
                                minArrlst.Add(strTempMin.ToString)
                                maxArrlst.Add(strTempMax.ToString)
                            End If
                        End If
                    End If
                End If
            Next intRowCTR
            strResult = ""
            ' A column whose boards were all filtered out or blank passes an empty list here, and
            ' the text written is whatever CStatsCalc returns for it after formatting.
            sngValue = CStatsCalc.Calculate_StdDev(valueArrlst)
            strValue = formatValueToString_ImpedanceField(sngValue)
            strResult &= strValue
            If ResultsOptionsSettings.Results_ShowMinMax Then
                sngMinValue = CStatsCalc.Calculate_StdDev(minArrlst)
                sngMaxValue = CStatsCalc.Calculate_StdDev(maxArrlst)
                strMinValue = formatValueToString_ImpedanceField(sngMinValue)
                strMaxValue = formatValueToString_ImpedanceField(sngMaxValue)
                strResult = strResult & "  " & strMinValue & "  " & strMaxValue
            End If
            datarowStdDev.Item(intIndex) = strResult
            intIndex += 1
        Next intCTR
        Return datarowStdDev
    End Function
End Class
End Namespace
