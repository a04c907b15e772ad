Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region "Log File Layout Versions Processing"

    ''' <summary>
    ''' Reads one log line of layout V15_01 into the row. Field positions are fixed: loop index i is
    ''' the position of the value in SplitArray. SplitArray must hold at least 66 values (64 named
    ''' fields plus SPC1 and SPC2). Any values after position 65 are ignored.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V15_01(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        ' The debug entry is written before the Try, so an error raised while writing it is not
        ' handled by this method's Catch and shows no message box.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V15_01()", True)

        ' One Try covers every read, so nothing recovers field by field. The first bad value stops
        ' the line, and fields already set on the row keep what was stored.
        Try
            ' The count is read before any field is touched. If _citsData or its header collection
            ' is Nothing, this line throws and the row is left unchanged. The loop bound below
            ' does not depend on this value.
            Dim intLoopLimit As Integer = _citsData.DataLog_FieldHeaderColl.Count
            Dim i_Index As Integer = 0

            ' Positions 0 to 63 map one to one onto the row fields. Inserting or removing a column
            ' shifts every later field, so a changed layout needs its own reader instead of an
            ' edit here.
            For i As Integer = 0 To 63
                ' Every index from 0 to 63 has exactly one Case, and there is no Case Else. An
                ' index left without a Case would store nothing, and that field would stay unset
                ' by this method.
                Select Case i
                    ' Trim removes only leading and trailing spaces. A value of "  50.0 " is
                    ' stored as "50.0", and any inner spaces stay. The same rule holds for every
                    ' field below.
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(i).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString)
                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString)
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString)
                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString)
                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString)
                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString)
                    ' The date and the time are copied as separate text values with no parsing.
                    ' The day, month and year order in the log is kept as it was written.
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString)
                    Case 40 : CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString)
                    Case 41 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString)
                    Case 42 : CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString)
                    Case 43 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString)
                    Case 44 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString)
                    Case 45 : CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString)
                    Case 46 : CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString)
                    Case 47 : CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString)
                    Case 48 : CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString)
                    Case 49 : CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString)
                    Case 50 : CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString)
                    Case 51 : CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(i).ToString)
                    ' From 52 to 59 the LPE fields alternate, with 1 at even positions and 2 at
                    ' odd positions. From 60 the order changes to both LPE1 tolerances and then
                    ' both LPE2 tolerances. A new field cannot be slotted in by following one
                    ' pattern.
                    Case 52 : CITS_LogDataRowObj.LPE1En = Trim(SplitArray(i).ToString)
                    Case 53 : CITS_LogDataRowObj.LPE2En = Trim(SplitArray(i).ToString)
                    Case 54 : CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(i).ToString)
                    Case 55 : CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(i).ToString)
                    Case 56 : CITS_LogDataRowObj.LPE1At = Trim(SplitArray(i).ToString)
                    Case 57 : CITS_LogDataRowObj.LPE2At = Trim(SplitArray(i).ToString)
                    Case 58 : CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(i).ToString)
                    Case 59 : CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(i).ToString)
                    Case 60 : CITS_LogDataRowObj.LPE1_TolPlus = Trim(SplitArray(i).ToString)
                    Case 61 : CITS_LogDataRowObj.LPE1_TolMinus = Trim(SplitArray(i).ToString)
                    Case 62 : CITS_LogDataRowObj.LPE2_TolPlus = Trim(SplitArray(i).ToString)
                    Case 63 : CITS_LogDataRowObj.LPE2_TolMinus = Trim(SplitArray(i).ToString)
                End Select
                ' After the loop this holds the last position read, 63, so the trailing SPC fields
                ' follow on from it.
                i_Index = i
            Next
            ' 63 + 1 = 64, so SPC1 is read from position 64 and SPC2 from position 65.
            i_Index += 1
            ' SPC1 is taken from i_Index, not a literal 64, so its position moves with the loop
            ' bound. With a 67-value line, positions 64 and 65 are read and position 66 is
            ' ignored.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(i_Index).ToString)

            i_Index += 1
            ' SPC2 is the last read. A line of exactly 65 values fails here after SPC1 has already
            ' been stored on the row.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(i_Index).ToString)
        Catch ex As Exception
            ' A line with fewer than 66 values throws here and the rest of the fields are skipped.
            ' The exception is passed up, so the caller does not keep the partly filled row. The
            ' message box is modal and appears once for each failing line.
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodBase.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' This entry is written only after the user closes the message box. An unattended run
            ' waits here before the debug file shows the error.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodBase.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' A bare Throw passes up the same exception with its original stack trace. The caller
            ' sees the index or null error from the failing field rather than a new exception.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reads one log line of layout V17_05 into the row. Positions 0 to 63 hold the same fields as
    ''' V15_01, and nine more fields follow. SplitArray must hold at least 75 values (73 named
    ''' fields plus SPC1 and SPC2). Any values after position 74 are ignored.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V17_05(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        ' As in V15_01, this debug entry sits outside the Try, so a failure while writing it skips
        ' the message box.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V17_05()", True)

        ' Everything from the header count to SPC2 is inside this one Try. The first failing field
        ' stops all later fields for the line.
        Try
            ' This fails with the row untouched when _citsData or its header collection is
            ' Nothing. The loop bound is not taken from this count.
            Dim intLoopLimit As Integer = _citsData.DataLog_FieldHeaderColl.Count
            Dim i_Index As Integer = 0

            ' The upper bound must equal the last Case below. Otherwise SPC1 and SPC2 are read
            ' from the wrong positions, because they are placed right after the last loop index.
            For i As Integer = 0 To 72
                Select Case i
                    ' Cases 0 to 63 repeat the V15_01 mapping one for one. Neither reader calls
                    ' the other, so a position change in the shared fields has to be made in both.
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(i).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString)
                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString)
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString)
                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString)
                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString)
                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString)
                    Case 40 : CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString)
                    Case 41 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString)
                    Case 42 : CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString)
                    Case 43 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString)
                    Case 44 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString)
                    Case 45 : CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString)
                    Case 46 : CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString)
                    Case 47 : CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString)
                    Case 48 : CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString)
                    Case 49 : CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString)
                    Case 50 : CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString)
                    Case 51 : CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(i).ToString)
                    Case 52 : CITS_LogDataRowObj.LPE1En = Trim(SplitArray(i).ToString)
                    Case 53 : CITS_LogDataRowObj.LPE2En = Trim(SplitArray(i).ToString)
                    Case 54 : CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(i).ToString)
                    Case 55 : CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(i).ToString)
                    Case 56 : CITS_LogDataRowObj.LPE1At = Trim(SplitArray(i).ToString)
                    Case 57 : CITS_LogDataRowObj.LPE2At = Trim(SplitArray(i).ToString)
                    Case 58 : CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(i).ToString)
                    Case 59 : CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(i).ToString)
                    Case 60 : CITS_LogDataRowObj.LPE1_TolPlus = Trim(SplitArray(i).ToString)
                    Case 61 : CITS_LogDataRowObj.LPE1_TolMinus = Trim(SplitArray(i).ToString)
                    Case 62 : CITS_LogDataRowObj.LPE2_TolPlus = Trim(SplitArray(i).ToString)
                    Case 63 : CITS_LogDataRowObj.LPE2_TolMinus = Trim(SplitArray(i).ToString)
                    ' Fields 64 to 72 appear only in this layout. In V15_01 the SPC values sit at
                    ' these positions instead.
                    Case 64 : CITS_LogDataRowObj.Loss_Method = Trim(SplitArray(i).ToString)
                    ' A V15_01 line reaching this reader puts its SPC1 value into Loss_Method and
                    ' its SPC2 value into StructNum. It then fails at position 66.
                    Case 65 : CITS_LogDataRowObj.StructNum = Trim(SplitArray(i).ToString)
                    ' Position 66 is a single enable field. After it, pass and fail values come in
                    ' pairs at 67 and 68, 69 and 70, and 71 and 72, with pass always first.
                    Case 66 : CITS_LogDataRowObj.Int_Tol_En = Trim(SplitArray(i).ToString)
                    Case 67 : CITS_LogDataRowObj.Int_Tol_Pass = Trim(SplitArray(i).ToString)
                    Case 68 : CITS_LogDataRowObj.Int_Tol_Fail = Trim(SplitArray(i).ToString)
                    Case 69 : CITS_LogDataRowObj.LPE_I_Tol1Pass = Trim(SplitArray(i).ToString)
                    Case 70 : CITS_LogDataRowObj.LPE_I_Tol1Fail = Trim(SplitArray(i).ToString)
                    Case 71 : CITS_LogDataRowObj.LPE_I_Tol2Pass = Trim(SplitArray(i).ToString)
                    Case 72 : CITS_LogDataRowObj.LPE_I_Tol2Fail = Trim(SplitArray(i).ToString)
                End Select
                ' On the last pass this sets i_Index to 72. The loop variable i is declared in the
                ' For statement, so it cannot be used after Next, and the last position has to be
                ' carried in i_Index.
                i_Index = i
            Next
            ' 72 + 1 = 73, so SPC1 is read from position 73 and SPC2 from position 74.
            i_Index += 1
            ' With a 75-value line, SPC1 comes from 73 and SPC2 from 74. A 74-value line stores
            ' SPC1 and then fails on SPC2.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(i_Index).ToString)

            i_Index += 1
            ' Both SPC reads use the same ToString and Trim as the named fields. A Nothing value
            ' here throws and ends the record after all 73 named fields were stored.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(i_Index).ToString)
        Catch ex As Exception
            ' A line with fewer than 75 values, such as a V15_01 line with only 66, fails here
            ' after positions 0 to 65 have already been stored. The exception is passed up, so the
            ' caller does not keep the partly filled row.
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodBase.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' Here too the log entry waits for the message box. The method name in both texts
            ' comes from reflection at run time, so renaming the method changes the text with no
            ' other edit.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodBase.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' The caller receives the original exception, so it can tell a short line from a
            ' Nothing field by the exception type: an index error for the first, a null reference
            ' for the second.
            Throw
        End Try
    End Sub


#End Region

End Class
End Namespace
