' Turns one delimited log record into a field-values row object and adds it to the shared data
' collection, choosing the column layout by the log's version text. The dispatcher reads
' _citsData.CITS_DataLog_Version and calls the matching version parser with a new row object and
' the split values. It appends the row to _citsData.DataLog_ValuesRowColl only when that parser
' returns normally. The three parsers shown copy a fixed prefix of columns by position into named
' properties, trimming each, and then read the two columns right after that prefix as SPC1 and
' SPC2. Each parser shows and logs its own exception and rethrows it, so the dispatcher can report
' failure without adding a partly filled row.
#Region " Imports "

Imports CITS_Proc

#End Region

Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region " Open GALROREN Mode "

    ''' <summary>
    ''' Process CITS Data value row (Open GALROREN Mode).
    ''' </summary>
    ''' <param name="SplitArray">Contains the delimited log record values to be processed into the CITS DataRowObj.</param>
    ''' <returns>A boolean value indicating the success or failure of the operation.</returns>
    Private Function Process_CITS_DataValueRow_Open_GALROREN_Mode( _
        ByVal SplitArray() As String) As Boolean
        ' Traces each call in the debug log, indented two spaces, with the method name taken by
        ' reflection; the parsers indent six spaces, so their entries nest under this one in the
        ' log.
        AppendToDebugLogFile(Space(2) & System.Reflection.MethodBase.GetCurrentMethod().Name & "()", True)

        Const METHOD_NAME As String = "Process_CITS_DataValueRow_Open_GALROREN_Mode"
        ' Assigning to the function name sets the return value; it starts False so that every
        ' early Exit Function reports failure.
        Process_CITS_DataValueRow_Open_GALROREN_Mode = False
        ' A Static local keeps its value between calls on the same instance, so the
        ' unrecognised-version message appears once per run of the same version text. Switching to
        ' another unknown version and back shows it again. A version of Nothing equals this
        ' initial Nothing, so such records leave without any message.
        Static strLastUnrecognisedVersion As String = Nothing
        ' Determine the log data version, and call the appropriate procedure to process the data over each data row.
        Dim LogDataRowObj As New CCITS_DataLog_FieldValuesRow
        ' A new row object is built for every record, so a failed parse leaves only a discarded,
        ' partly filled object and never alters rows already in the collection.
        With LogDataRowObj
            ' Only exceptions raised by the parsers are caught here, and each one becomes a False
            ' result rather than propagating to the caller.
            Try
                ' Versions are matched by exact string equality, newest first. Text such as "1.1"
                ' or "1.10 " with a trailing space does not equal "1.10" and falls through to the
                ' Else branch.
                If _citsData.CITS_DataLog_Version = "21.11" Then
                    ' Each parser receives the row object and the whole split record, and fills
                    ' the row through its parameter rather than returning a value.
                    Call Process_CITS_FieldValues_V21_11(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "18.05" Then
                    Call Process_CITS_FieldValues_V18_05(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "17.10" Then
                    Call Process_CITS_FieldValues_V17_10(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "17.05" Then
                    Call Process_CITS_FieldValues_V17_05(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "15.01" Then
                    Call Process_CITS_FieldValues_V15_01(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "14.11" Then
                    Call Process_CITS_FieldValues_V14_11(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "2.00" Then
                    Call Process_CITS_FieldValues_V2_00(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.91" Or _citsData.CITS_DataLog_Version = "1.90" Then
                    ' Versions 1.90 and 1.91 share one column layout and so one parser.
                    Call Process_CITS_FieldValues_V1_90__V1_91(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.80" Then
                    Call Process_CITS_FieldValues_V1_80(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.61" Then
                    Call Process_CITS_FieldValues_V1_61(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.60" Then
                    Call Process_CITS_FieldValues_V1_60(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.50" Then
                    Call Process_CITS_FieldValues_V1_50(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.40" Then
                    ' The 1.40, 1.20 and 1.10 parsers defined below only add columns after the
                    ' previous layout's named columns; they never reorder the existing ones.
                    Call Process_CITS_FieldValues_V1_40(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.20" Then
                    Call Process_CITS_FieldValues_V1_20(LogDataRowObj, SplitArray)

                ElseIf _citsData.CITS_DataLog_Version = "1.10" Then
                    Call Process_CITS_FieldValues_V1_10(LogDataRowObj, SplitArray)

                Else
                    ' This message appears once for each unrecognised version text. The row object is
                    ' not added to the collection, and the result stays False.
                    If Not String.Equals(_citsData.CITS_DataLog_Version, strLastUnrecognisedVersion) Then
                        strLastUnrecognisedVersion = _citsData.CITS_DataLog_Version
                        MsgBox("Log version not recognised")
                    End If
                    ' Leaves with False and leaves the collection unchanged; an unknown version
                    ' raises no exception.
                    Exit Function
                End If
            Catch ex As Exception
                ' The parser has already shown and logged the exception; the row is not added.
                Exit Function
            End Try
            ' Add to the collection.
            _citsData.DataLog_ValuesRowColl.Add(LogDataRowObj)
        End With


        ' The result is True whenever this line is reached. An unrecognised version and a record
        ' whose parser failed leave the function earlier with False, because the parsers report
        ' their own exceptions and then pass them up.
        Process_CITS_DataValueRow_Open_GALROREN_Mode = True


    End Function

#End Region

#Region " Data Processing Routines "

    ''' <summary>
    ''' Maps a version 1.10 record. Columns 0 to 38 go by position into named properties, column 39
    ''' into SPC1 and column 40 into SPC2, so SplitArray needs at least 41 elements; any further
    ''' elements are ignored.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_10( _
        ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, _
        ByRef SplitArray() As String)
        AppendToDebugLogFile(Space(6) & System.Reflection.MethodBase.GetCurrentMethod().Name & "()", True)
        ' A short record raises an index error part way through the mapping. It is shown and
        ' logged here and then rethrown, so the caller reports failure and does not add the row.
        Try
            Const METHOD_NAME = "Process_CITS_FieldValues_V1_10"
            ' n_FieldOrder tracks the loop counter so that, after the loop, it holds the last
            ' mapped column (38), from which the SPC column positions are counted.
            Dim n_FieldOrder As Integer
            n_FieldOrder = 0
            ' Get the current version numbers
            Dim CITS_LogDataVersion As New Version(_citsData.CITS_DataLog_Version)
            ' Get the individual field values for each row (of the SplitArray)
            For nField As Integer = 0 To 38
                ' Each pass handles exactly one column, so the SplitArray index always equals the
                ' column number; swapping the property named in two Case labels swaps which column
                ' each property receives.
                Select Case nField
                    ' Trim strips leading and trailing spaces. A Nothing element would make
                    ' ToString raise NullReferenceException, which is handled the same way as a
                    ' short record.
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(nField).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(nField).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(nField).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(nField).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(nField).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(nField).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(nField).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(nField).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(nField).ToString)
                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(nField).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(nField).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(nField).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(nField).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(nField).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(nField).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(nField).ToString)
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(nField).ToString)
                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(nField).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(nField).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(nField).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(nField).ToString)
                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(nField).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(nField).ToString)
                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(nField).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(nField).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(nField).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(nField).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(nField).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(nField).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(nField).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(nField).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(nField).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(nField).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(nField).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(nField).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(nField).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(nField).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(nField).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(nField).ToString)
                End Select
                ' nField is scoped to the For loop, so its value is copied here for use after
                ' Next; on the last pass it is 38.
                n_FieldOrder = nField
            Next nField
            ' Worked example: 38 + 1 = 39, so SPC1 comes from column 39 and, after the next
            ' increment, SPC2 from column 40.
            n_FieldOrder = n_FieldOrder + 1
            ' A record of exactly 39 values has every named property set before this line raises,
            ' but the dispatcher still discards the row.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(n_FieldOrder).ToString)
            n_FieldOrder = n_FieldOrder + 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(n_FieldOrder).ToString)
        Catch ex As Exception
            ' Process exception here
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' Write to the ScriptFile
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' Throw without an operand rethrows the same exception with its stack trace intact,
            ' and the dispatcher's Catch turns it into a False result.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps a version 1.20 record. It reads the same columns 0 to 38 as version 1.10, then five
    ''' more at 39 to 43, with SPC1 and SPC2 moved to columns 44 and 45, so at least 46 values are
    ''' needed.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_20( _
        ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, _
        ByRef SplitArray() As String)
        AppendToDebugLogFile(Space(6) & System.Reflection.MethodBase.GetCurrentMethod().Name & "()", True)
        ' Any index or conversion error inside this block is shown, logged and rethrown, leaving
        ' the row out of the collection.
        Try
            Const METHOD_NAME = "Process_CITS_FieldValues_V1_20"
            Dim n_FieldOrder As Integer
            n_FieldOrder = 0
            ' Get the current version numbers
            Dim CITS_LogDataVersion As New Version(_citsData.CITS_DataLog_Version)
            ' Get the individual field values for each row (of the SplitArray)
            For nField As Integer = 0 To 43
                ' The column number doubles as the SplitArray index, as in the 1.10 parser; the
                ' Case list must stay contiguous up to the loop bound of 43.
                Select Case nField
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(nField).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(nField).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(nField).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(nField).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(nField).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(nField).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(nField).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(nField).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(nField).ToString)
                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(nField).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(nField).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(nField).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(nField).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(nField).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(nField).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(nField).ToString)
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(nField).ToString)
                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(nField).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(nField).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(nField).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(nField).ToString)
                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(nField).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(nField).ToString)
                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(nField).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(nField).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(nField).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(nField).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(nField).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(nField).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(nField).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(nField).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(nField).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(nField).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(nField).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(nField).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(nField).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(nField).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(nField).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(nField).ToString)
                    ' Columns 39 and 40 held SPC1 and SPC2 in the 1.10 layout but are Channel and
                    ' Side here. A 1.10-length record sent through this parser therefore fills
                    ' them with the SPC values and then fails at column 41.
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(nField).ToString)
                    Case 40 : CITS_LogDataRowObj.Side = Trim(SplitArray(nField).ToString)
                    Case 41 : CITS_LogDataRowObj.Group = Trim(SplitArray(nField).ToString)
                    Case 42 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(nField).ToString)
                    Case 43 : CITS_LogDataRowObj.Zs = Trim(SplitArray(nField).ToString)
                End Select
                ' Ends at 43 after the last pass, the final named column of this layout.
                n_FieldOrder = nField
            Next nField
            ' Worked example: 43 + 1 = 44 for SPC1, then 45 for SPC2, so a record of 45 values
            ' fails only at this last read.
            n_FieldOrder = n_FieldOrder + 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(n_FieldOrder).ToString)
            n_FieldOrder = n_FieldOrder + 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(n_FieldOrder).ToString)
        Catch ex As Exception
            ' Process exception here
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' Write to the ScriptFile
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' Rethrowing keeps this parser's message box and log entry while still letting the
            ' dispatcher report failure.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps a version 1.40 record. It reads the 1.20 columns 0 to 43 unchanged plus three more at
    ''' 44 to 46, with SPC1 and SPC2 at columns 47 and 48, so at least 49 values are needed. When a
    ''' column is added, the loop bound, the Case list and the two SPC reads must change together.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_40( _
        ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, _
        ByRef SplitArray() As String)
        AppendToDebugLogFile(Space(6) & System.Reflection.MethodBase.GetCurrentMethod().Name & "()", True)
        ' Errors raised inside this block are shown, logged and rethrown, exactly as in the two
        ' older parsers.
        Try
            Const METHOD_NAME = "Process_CITS_FieldValues_V1_40"
            Dim n_FieldOrder As Integer
            n_FieldOrder = 0
            ' Get the current version numbers
            Dim CITS_LogDataVersion As New Version(_citsData.CITS_DataLog_Version)
            ' Get the individual field values for each row (of the SplitArray)
            For nField As Integer = 0 To 46
                ' As in the older parsers, the SplitArray index equals the column number, so each
                ' property keeps the same column it had in every earlier layout.
                Select Case nField
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(nField).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(nField).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(nField).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(nField).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(nField).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(nField).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(nField).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(nField).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(nField).ToString)
                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(nField).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(nField).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(nField).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(nField).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(nField).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(nField).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(nField).ToString)
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(nField).ToString)
                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(nField).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(nField).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(nField).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(nField).ToString)
                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(nField).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(nField).ToString)
                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(nField).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(nField).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(nField).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(nField).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(nField).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(nField).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(nField).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(nField).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(nField).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(nField).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(nField).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(nField).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(nField).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(nField).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(nField).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(nField).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(nField).ToString)
                    Case 40 : CITS_LogDataRowObj.Side = Trim(SplitArray(nField).ToString)
                    Case 41 : CITS_LogDataRowObj.Group = Trim(SplitArray(nField).ToString)
                    Case 42 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(nField).ToString)
                    Case 43 : CITS_LogDataRowObj.Zs = Trim(SplitArray(nField).ToString)
                    ' Columns 44 and 45 held SPC1 and SPC2 in the 1.20 layout but are
                    ' Unbalance_Limit and Unbalance here. A 1.20-length record sent through this
                    ' parser fills them with the SPC values and fails at column 46.
                    Case 44 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(nField).ToString)
                    Case 45 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(nField).ToString)
                    Case 46 : CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(nField).ToString)
                End Select
                ' Ends at 46 after the last pass, the final named column of this layout.
                n_FieldOrder = nField
            Next nField
            ' Worked example: 46 + 1 = 47 for SPC1, then 48 for SPC2.
            n_FieldOrder = n_FieldOrder + 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(n_FieldOrder).ToString)
            n_FieldOrder = n_FieldOrder + 1
            ' The last value read; elements from column 49 onward are never touched.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(n_FieldOrder).ToString)
        Catch ex As Exception
            ' Process exception here
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' Write to the ScriptFile
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' The rethrown exception reaches the dispatcher's Catch, which returns False without
            ' adding the row.
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
