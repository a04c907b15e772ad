' Copies one already-split data line into a field-values row. There is one routine for each file
' format revision: 1.50, 1.60 and 1.61. Each routine walks the positions from zero upward in a
' fixed order, trims each string and stores it in a named row property. It then takes the two
' entries after the last mapped position as SPC1 and SPC2. Each later revision keeps every earlier
' position and appends new ones: XTalk at 48 in 1.60, and Valid_Cal and Instrument_TDRType at 49
' and 50 in 1.61. This pushes the SPC pair further along the line. The caller must pick the
' routine that matches the line's revision, because a wrong choice can shift values into the wrong
' properties without raising any error.
Namespace CITSDRGPro
Partial Public Class CMainGALROREN

    ''' <summary>
    ''' Revision 1.50 layout: positions 0 to 47 are named fields, and positions 48 and 49 are SPC1
    ''' and SPC2. SplitArray therefore needs at least 50 elements, and any entries beyond index 49
    ''' are ignored. The row is filled in place on the object the caller passed in, so properties
    ''' assigned before a failing position remain set on that object.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_50(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray As String())
        'Date Written: 03/01/07     Date Last Mod: 03/01/07
        'Purpose: Extract data from string array and insert into CCITSData_FieldValuesRow object, for each row in .caf file
        'Parameter Notes:  SplitArray --- is the array that holds all the string fields (from  .caf file line that has been split apart
        'History:
        'Date....Description

        AppendToDebugLogFile("      Process_CITS_FieldValues_V1_50()", True)

        '--Be aware -- this code has to control the counter because there are "multi" fields within some of the "Fieldheader" fields
        Try
            Dim CollectionCount As Integer = _citsData.DataLog_FieldHeaderColl.Count

            ' After the loop, i holds the last mapped index, and the two SPC reads count onward
            ' from it rather than using fixed numbers.
            Dim i As Integer = 0 'counter for SplitArray

            'NOTE: Format for data within header is --- at least 1 space between fields, alignment is not done in file

            For j As Integer = 0 To 47

                ' Every value of j from 0 to 47 has its own Case, so each position is read exactly
                ' once, in ascending order. A failure at any index stops the loop, leaving the
                ' earlier properties already assigned and the later ones untouched.
                Select Case j
                    ' Trim strips only leading and trailing spaces, so an entry made of spaces
                    ' alone is stored as an empty string. Inner spaces in a value such as a
                    ' description are kept.
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(j).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(j).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(j).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(j).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(j).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(j).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(j).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(j).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(j).ToString)

                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(j).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(j).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(j).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(j).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(j).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(j).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(j).ToString)

                    ' Positions 0 to 47 have the same order in all three revisions, so a change to
                    ' any of these Cases must be repeated in the other two routines.
                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(j).ToString)

                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(j).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(j).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(j).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(j).ToString)

                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(j).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(j).ToString)

                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(j).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(j).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(j).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(j).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(j).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(j).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(j).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(j).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(j).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(j).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(j).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(j).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(j).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(j).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(j).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(j).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(j).ToString)

                    Case 40 : CITS_LogDataRowObj.Side = Trim(SplitArray(j).ToString)
                    Case 41 : CITS_LogDataRowObj.Group = Trim(SplitArray(j).ToString)
                    Case 42 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(j).ToString)
                    Case 43 : CITS_LogDataRowObj.Zs = Trim(SplitArray(j).ToString)
                    Case 44 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(j).ToString)
                    Case 45 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(j).ToString)
                    Case 46 : CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(j).ToString)
                    ' This is the last named field for 1.50. The For limit of 47 must stay equal
                    ' to this Case number, or the SPC positions below will be computed from the
                    ' wrong base.
                    Case 47 : CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(j).ToString)

                End Select
                ' After the final iteration this leaves i at 47, which is the base for the SPC
                ' reads.
                i = j

            Next j

            ' 47 + 1 = 48, so SPC1 is read from SplitArray(48).
            i += 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(i).ToString)

            ' 48 + 1 = 49 for SPC2. This is the highest index read, so a line with exactly 50
            ' entries is the shortest one that succeeds.
            i += 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(i).ToString)

        Catch ex As Exception
            ' An IndexOutOfRangeException from a short line, or a NullReferenceException from a
            ' Nothing element, ends up here. It is shown and logged, then passed up, so the caller
            ' does not keep the partly filled row. The user sees one message box per bad line.
            MsgBox("An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, MsgBoxStyle.Exclamation)
            ' MsgBox is modal, so this log entry is written only after the user has closed the
            ' message box.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, True)
            ' Throw with no operand rethrows the same exception object with its original stack
            ' trace, so the caller can see the index at which the read failed.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Revision 1.60 layout: identical to 1.50 for positions 0 to 47, adds XTalk at 48, and moves
    ''' SPC1 and SPC2 to 49 and 50, so at least 51 elements are needed. If a 1.50 line with exactly
    ''' 50 entries came here, its SPC1 value would land in XTalk and its SPC2 value in SPC1 before
    ''' index 50 failed.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_60(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray As String())
        'Date Written: 03/01/07     Date Last Mod: 03/01/07
        'Purpose: Extract data from string array and insert into CCITSData_FieldValuesRow object, for each row in .caf file
        'Parameter Notes:  SplitArray --- is the array that holds all the string fields (from  .caf file line that has been split apart
        'History:
        'Date....Description

        AppendToDebugLogFile("      Process_CITS_FieldValues_V1_60()", True)

        '--Be aware -- this code has to control the counter because there are "multi" fields within some of the "Fieldheader" fields
        Try
            Dim CollectionCount As Integer = _citsData.DataLog_FieldHeaderColl.Count

            Dim i As Integer = 0 'counter for SplitArray

            'NOTE: Format for data within header is --- at least 1 space between fields, alignment is not done in file

            For j As Integer = 0 To 48

                ' Positions 0 to 47 map exactly as in the 1.50 routine. Only Case 48 and the loop
                ' limit differ.
                Select Case j
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(j).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(j).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(j).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(j).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(j).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(j).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(j).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(j).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(j).ToString)

                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(j).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(j).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(j).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(j).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(j).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(j).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(j).ToString)

                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(j).ToString)

                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(j).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(j).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(j).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(j).ToString)

                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(j).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(j).ToString)

                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(j).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(j).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(j).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(j).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(j).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(j).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(j).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(j).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(j).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(j).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(j).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(j).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(j).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(j).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(j).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(j).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(j).ToString)

                    Case 40 : CITS_LogDataRowObj.Side = Trim(SplitArray(j).ToString)
                    Case 41 : CITS_LogDataRowObj.Group = Trim(SplitArray(j).ToString)
                    Case 42 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(j).ToString)
                    Case 43 : CITS_LogDataRowObj.Zs = Trim(SplitArray(j).ToString)
                    Case 44 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(j).ToString)
                    Case 45 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(j).ToString)
                    Case 46 : CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(j).ToString)
                    Case 47 : CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(j).ToString)

                    ' XTalk takes the position right after Loss_Comp_Start. Because the SPC reads
                    ' count from i, raising the loop limit to 48 was enough to move them one step
                    ' along.
                    Case 48 : CITS_LogDataRowObj.XTalk = Trim(SplitArray(j).ToString)


                End Select
                i = j

            Next j

            ' The loop ends with i at 48, so SPC1 is SplitArray(49).
            i += 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(i).ToString)

            i += 1
            ' SplitArray(50) is the highest index this routine reads.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(i).ToString)

        Catch ex As Exception
            ' Same handling as V1.50. A failure is reported and passed up.
            MsgBox("An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, MsgBoxStyle.Exclamation)
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, True)
            ' The exception is rethrown unchanged, so the caller decides whether to skip the line
            ' or stop.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Revision 1.61 layout: positions 0 to 48 are as in 1.60, Valid_Cal is at 49 and
    ''' Instrument_TDRType at 50, and SPC1 and SPC2 are at 51 and 52, so at least 53 elements are
    ''' needed. A 1.61 line given to the 1.60 routine raises no error: it stores the Valid_Cal and
    ''' Instrument_TDRType entries as SPC1 and SPC2 and ignores the real SPC pair.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_61(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray As String())
        'Date Written: 03/01/07     Date Last Mod: 03/01/07
        'Purpose: Extract data from string array and insert into CCITSData_FieldValuesRow object, for each row in .caf file
        'Parameter Notes:  SplitArray --- is the array that holds all the string fields (from  .caf file line that has been split apart
        'History:
        'Date....Description

        AppendToDebugLogFile("      Process_CITS_FieldValues_V1_61()", True)

        '--Be aware -- this code has to control the counter because there are "multi" fields within some of the "Fieldheader" fields
        Try
            Dim CollectionCount As Integer = _citsData.DataLog_FieldHeaderColl.Count

            Dim i As Integer = 0 'counter for SplitArray

            'NOTE: Format for data within header is --- at least 1 space between fields, alignment is not done in file

            For j As Integer = 0 To 50

                ' The For limit of 50 and the highest Case number must stay equal. A Case above
                ' the limit is never reached. A limit above the last Case leaves a position
                ' unread, but i still advances, which shifts the SPC reads.
                Select Case j
                    Case 0 : CITS_LogDataRowObj.Index = Trim(SplitArray(j).ToString)
                    Case 1 : CITS_LogDataRowObj.Station = Trim(SplitArray(j).ToString)
                    Case 2 : CITS_LogDataRowObj.Description = Trim(SplitArray(j).ToString)
                    Case 3 : CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(j).ToString)
                    Case 4 : CITS_LogDataRowObj.Layer = Trim(SplitArray(j).ToString)
                    Case 5 : CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(j).ToString)
                    Case 6 : CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(j).ToString)
                    Case 7 : CITS_LogDataRowObj.Vp = Trim(SplitArray(j).ToString)
                    Case 8 : CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(j).ToString)

                    Case 9 : CITS_LogDataRowObj.Method = Trim(SplitArray(j).ToString)
                    Case 10 : CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(j).ToString)
                    Case 11 : CITS_LogDataRowObj.Horizontal = Trim(SplitArray(j).ToString)
                    Case 12 : CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(j).ToString)
                    Case 13 : CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(j).ToString)
                    Case 14 : CITS_LogDataRowObj.Test_From = Trim(SplitArray(j).ToString)
                    Case 15 : CITS_LogDataRowObj.Test_To = Trim(SplitArray(j).ToString)

                    Case 16 : CITS_LogDataRowObj.Result = Trim(SplitArray(j).ToString)

                    Case 17 : CITS_LogDataRowObj.Average = Trim(SplitArray(j).ToString)
                    Case 18 : CITS_LogDataRowObj.SD = Trim(SplitArray(j).ToString)
                    Case 19 : CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(j).ToString)
                    Case 20 : CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(j).ToString)

                    Case 21 : CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(j).ToString)
                    Case 22 : CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(j).ToString)

                    Case 23 : CITS_LogDataRowObj.Barcode = Trim(SplitArray(j).ToString)
                    Case 24 : CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(j).ToString)
                    Case 25 : CITS_LogDataRowObj.Date_Code = Trim(SplitArray(j).ToString)
                    Case 26 : CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(j).ToString)
                    Case 27 : CITS_LogDataRowObj.Job_Number = Trim(SplitArray(j).ToString)
                    Case 28 : CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(j).ToString)
                    Case 29 : CITS_LogDataRowObj.Time = Trim(SplitArray(j).ToString)
                    Case 30 : CITS_LogDataRowObj.Customer = Trim(SplitArray(j).ToString)
                    Case 31 : CITS_LogDataRowObj.Board_Type = Trim(SplitArray(j).ToString)
                    Case 32 : CITS_LogDataRowObj.Part_Number = Trim(SplitArray(j).ToString)
                    Case 33 : CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(j).ToString)
                    Case 34 : CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(j).ToString)
                    Case 35 : CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(j).ToString)
                    Case 36 : CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(j).ToString)
                    Case 37 : CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(j).ToString)
                    Case 38 : CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(j).ToString)
                    Case 39 : CITS_LogDataRowObj.Channel = Trim(SplitArray(j).ToString)

                    Case 40 : CITS_LogDataRowObj.Side = Trim(SplitArray(j).ToString)
                    Case 41 : CITS_LogDataRowObj.Group = Trim(SplitArray(j).ToString)
                    Case 42 : CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(j).ToString)
                    Case 43 : CITS_LogDataRowObj.Zs = Trim(SplitArray(j).ToString)
                    Case 44 : CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(j).ToString)
                    Case 45 : CITS_LogDataRowObj.Unbalance = Trim(SplitArray(j).ToString)
                    Case 46 : CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(j).ToString)
                    Case 47 : CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(j).ToString)

                    Case 48 : CITS_LogDataRowObj.XTalk = Trim(SplitArray(j).ToString)

                    ' These two fields are new in 1.61. They sit after XTalk so that every 1.60
                    ' position keeps its index.
                    Case 49 : CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(j).ToString)
                    Case 50 : CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(j).ToString)

                End Select
                i = j

            Next j

            ' The loop ends with i at 50, so SPC1 is read from SplitArray(51).
            i += 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(i).ToString)

            i += 1
            ' 51 + 1 = 52 for SPC2. A line needs at least 53 entries to get this far.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(i).ToString)

        Catch ex As Exception
            ' Same handling as the other versions. A failure is reported and passed up.
            MsgBox("An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, MsgBoxStyle.Exclamation)
            ' Because MsgBox blocks, this entry is written only after the user has dismissed the
            ' message box.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " + Me.GetType.Name + "." + System.Reflection.MethodBase.GetCurrentMethod.Name + " = " + ex.Message, True)
            ' The same exception is passed up with its stack trace intact.
            Throw
        End Try

    End Sub

End Class
End Namespace
