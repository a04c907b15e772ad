' Fills one data-log row object from a text line that has already been split into columns. There
' is one parser for each log layout. Each parser reads fixed column positions into named row
' properties, then reads the two SPC columns that follow. The two layouts share columns 0 to 59.
' The later layout adds four LPE tolerance columns at 60 to 63, which moves SPC1 and SPC2 from
' 60–61 to 64–65. Neither method checks the array length or which layout the line uses, so the
' caller must pick the matching parser. On any failure both show a warning box, write to the debug
' log and rethrow.
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel

Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports CommonCE
Imports CITS_Proc

Namespace CITSDRGPro
Partial Public Class CMainGALROREN


#Region "DataLog File Handlers"

    ''' <summary>
    ''' Maps a V2_00-layout line onto the row by position: columns 0 to 59 go to named properties,
    ''' then columns 60 and 61 go to SPC1 and SPC2. SplitArray must therefore hold at least 62
    ''' elements. A 61-element array fills every property up to LPEZ2 and SPC1, then fails on SPC2
    ''' with an index error that lands in the Catch below. Nothing is returned; the results exist
    ''' only in the row's properties.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V2_00(ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)

        ' Records entry into this parser before any column is read. A logged entry with no
        ' following exception line means every property, including both SPC fields, was assigned.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V2_00()", True)

        ' One Try covers every column read, so a failure stops the method at that column.
        ' Properties assigned before it keep this line's values, while later ones keep whatever
        ' the row held before the call.
        Try

            Dim RowNumMax As Integer = Me._citsData.DataLog_FieldHeaderColl.Count
            Dim intLastColumn As Integer = 0

            Dim CITS_DataLog_Version As New Version(Me._citsData.CITS_DataLog_Version)


            ' Each pass matches exactly one Case, so the loop amounts to reading column loop1 into
            ' the property that owns that position; the mapping is purely positional. To add a
            ' column, raise the upper bound and add a Case. The SPC positions below then move with
            ' it, because they count on from intLastColumn.
            For loop1 As Integer = 0 To 59
                Select Case loop1

                    Case 0
                        ' Each value is the element's text with leading and trailing spaces
                        ' removed by the Visual Basic Trim, so an empty field becomes an empty
                        ' string. A Nothing element makes ToString throw a NullReferenceException,
                        ' which goes to the Catch.
                        CITS_LogDataRowObj.Index = Trim(SplitArray(loop1).ToString)

                    Case 1
                        CITS_LogDataRowObj.Station = Trim(SplitArray(loop1).ToString)

                    Case 2
                        CITS_LogDataRowObj.Description = Trim(SplitArray(loop1).ToString)

                    Case 3
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 4
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(loop1).ToString)

                    Case 5
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(loop1).ToString)

                    Case 6
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(loop1).ToString)

                    Case 7
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(loop1).ToString)

                    Case 8
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(loop1).ToString)

                    Case 9
                        CITS_LogDataRowObj.Method = Trim(SplitArray(loop1).ToString)

                    Case 10
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(loop1).ToString)

                    Case 11
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(loop1).ToString)

                    Case 12
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(loop1).ToString)

                    Case 13
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(loop1).ToString)

                    Case 14
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(loop1).ToString)

                    Case 15
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(loop1).ToString)

                    Case 16
                        CITS_LogDataRowObj.Result = Trim(SplitArray(loop1).ToString)

                    Case 17
                        CITS_LogDataRowObj.Average = Trim(SplitArray(loop1).ToString)

                    Case 18
                        CITS_LogDataRowObj.SD = Trim(SplitArray(loop1).ToString)

                    Case 19
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 20
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 21
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(loop1).ToString)

                    Case 22
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(loop1).ToString)

                    Case 23
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(loop1).ToString)

                    Case 24
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(loop1).ToString)

                    Case 25
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(loop1).ToString)

                    Case 26
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(loop1).ToString)

                    Case 27
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(loop1).ToString)

                    Case 28
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(loop1).ToString)

                    Case 29
                        CITS_LogDataRowObj.Time = Trim(SplitArray(loop1).ToString)

                    Case 30
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(loop1).ToString)

                    Case 31
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(loop1).ToString)

                    Case 32
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(loop1).ToString)

                    Case 33
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(loop1).ToString)

                    Case 34
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(loop1).ToString)

                    Case 35
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(loop1).ToString)

                    Case 36
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(loop1).ToString)

                    Case 37
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(loop1).ToString)

                    Case 38
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(loop1).ToString)

                    Case 39
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(loop1).ToString)

                    Case 40
                        CITS_LogDataRowObj.Group = Trim(SplitArray(loop1).ToString)

                    Case 41
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(loop1).ToString)

                    Case 42
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(loop1).ToString)

                    Case 43
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(loop1).ToString)

                    Case 44
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(loop1).ToString)

                    Case 45
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(loop1).ToString)

                    Case 46
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(loop1).ToString)

                    Case 47
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(loop1).ToString)

                    Case 48
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(loop1).ToString)

                    Case 49
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(loop1).ToString)

                    Case 50
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(loop1).ToString)

                    Case 51
                        CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(loop1).ToString)

                    Case 52
                        CITS_LogDataRowObj.LPE1En = Trim(SplitArray(loop1).ToString)

                    Case 53
                        CITS_LogDataRowObj.LPE2En = Trim(SplitArray(loop1).ToString)

                    Case 54
                        CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(loop1).ToString)

                    Case 55
                        CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(loop1).ToString)

                    Case 56
                        CITS_LogDataRowObj.LPE1At = Trim(SplitArray(loop1).ToString)

                    Case 57
                        CITS_LogDataRowObj.LPE2At = Trim(SplitArray(loop1).ToString)

                    Case 58
                        CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(loop1).ToString)

                    Case 59
                        ' Column 59 is the last positional field of this layout. With the SPC pair
                        ' after it, a complete V2_00 line has 62 columns, numbered 0 to 61.
                        CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(loop1).ToString)

                End Select
                ' After the loop, intLastColumn is 59, the last column handled by the loop. The SPC reads
                ' below count on that value.
                intLastColumn = loop1
            Next


            'These last two fields didn't always occur in the file.  Check of concatenated (previously read) rows to see.
            'In truth, see the Version processing  -- the following code may be obsolete
            intLastColumn = intLastColumn + 1
            ' SPC1 comes from column 60, which is 59 plus one. The V14_11 parser reads this same
            ' position as LPE1_TolPlus instead, so a line fed to the wrong parser lands in the
            ' wrong properties.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(intLastColumn).ToString)

            intLastColumn = intLastColumn + 1
            ' SPC2 comes from column 61, the last one read. Any further elements in SplitArray are
            ' ignored, so extra trailing columns cause no error.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(intLastColumn).ToString)

        Catch ex As Exception
            ' The text names the class through Me.GetType().Name, which gives the run-time type of
            ' this instance. It names the method through reflection, so the message follows the
            ' method if it is renamed.
            MsgBox("An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodBase.GetCurrentMethod().Name & " = " & ex.Message(), MsgBoxStyle.Exclamation)

            ' The same text, marked with a leading arrow, goes to the debug log. This keeps a
            ' record after the warning box has been dismissed.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodBase.GetCurrentMethod().Name & " = " & ex.Message(), True)


            ' A bare Throw rethrows the original exception with its stack trace, so the caller
            ' still sees the failure and decides whether to skip the line or stop. The row may
            ' already hold some of this line's values.
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Uses the same mapping as the V2_00 parser for columns 0 to 59, plus four tolerance columns
    ''' at 60 to 63, which moves SPC1 and SPC2 to columns 64 and 65. SplitArray needs at least 66
    ''' elements. For example, given a 62-column V2_00 line, this method stores the old SPC1 and
    ''' SPC2 text in LPE1_TolPlus and LPE1_TolMinus, then fails with an index error at column 62.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V14_11(ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)

        ' Logs entry under this parser's own name, so the debug log shows which layout was applied
        ' to each line.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V14_11()", True)

        ' As in the V2_00 parser, a failure at any column leaves the earlier properties set and
        ' jumps straight to the Catch.
        Try

            Dim RowNumMax As Integer = Me._citsData.DataLog_FieldHeaderColl.Count
            Dim intLastColumn As Integer = 0

            Dim CITS_DataLog_Version As New Version(Me._citsData.CITS_DataLog_Version)


            ' The bound 63 covers the 60 shared columns plus the four LPE tolerance columns. Keep
            ' it in step with the last Case. Lowered to 62, Case 63 is never reached and SPC1
            ' reads the LPE2_TolMinus column. Raised to 64 with no new Case, SPC1 reads column 65.
            ' Either way every SPC value shifts.
            For loop1 As Integer = 0 To 63

                Select Case loop1

                    Case 0
                        CITS_LogDataRowObj.Index = Trim(SplitArray(loop1).ToString)

                    Case 1
                        CITS_LogDataRowObj.Station = Trim(SplitArray(loop1).ToString)

                    Case 2
                        CITS_LogDataRowObj.Description = Trim(SplitArray(loop1).ToString)

                    Case 3
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 4
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(loop1).ToString)

                    Case 5
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(loop1).ToString)

                    Case 6
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(loop1).ToString)

                    Case 7
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(loop1).ToString)

                    Case 8
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(loop1).ToString)

                    Case 9
                        CITS_LogDataRowObj.Method = Trim(SplitArray(loop1).ToString)

                    Case 10
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(loop1).ToString)

                    Case 11
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(loop1).ToString)

                    Case 12
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(loop1).ToString)

                    Case 13
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(loop1).ToString)

                    Case 14
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(loop1).ToString)

                    Case 15
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(loop1).ToString)

                    Case 16
                        CITS_LogDataRowObj.Result = Trim(SplitArray(loop1).ToString)

                    Case 17
                        CITS_LogDataRowObj.Average = Trim(SplitArray(loop1).ToString)

                    Case 18
                        CITS_LogDataRowObj.SD = Trim(SplitArray(loop1).ToString)

                    Case 19
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 20
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(loop1).ToString)

                    Case 21
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(loop1).ToString)

                    Case 22
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(loop1).ToString)

                    Case 23
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(loop1).ToString)

                    Case 24
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(loop1).ToString)

                    Case 25
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(loop1).ToString)

                    Case 26
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(loop1).ToString)

                    Case 27
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(loop1).ToString)

                    Case 28
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(loop1).ToString)

                    Case 29
                        CITS_LogDataRowObj.Time = Trim(SplitArray(loop1).ToString)

                    Case 30
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(loop1).ToString)

                    Case 31
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(loop1).ToString)

                    Case 32
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(loop1).ToString)

                    Case 33
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(loop1).ToString)

                    Case 34
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(loop1).ToString)

                    Case 35
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(loop1).ToString)

                    Case 36
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(loop1).ToString)

                    Case 37
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(loop1).ToString)

                    Case 38
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(loop1).ToString)

                    Case 39
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(loop1).ToString)

                    Case 40
                        CITS_LogDataRowObj.Group = Trim(SplitArray(loop1).ToString)

                    Case 41
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(loop1).ToString)

                    Case 42
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(loop1).ToString)

                    Case 43
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(loop1).ToString)

                    Case 44
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(loop1).ToString)

                    Case 45
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(loop1).ToString)

                    Case 46
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(loop1).ToString)

                    Case 47
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(loop1).ToString)

                    Case 48
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(loop1).ToString)

                    Case 49
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(loop1).ToString)

                    Case 50
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(loop1).ToString)

                    Case 51
                        CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(loop1).ToString)

                    Case 52
                        CITS_LogDataRowObj.LPE1En = Trim(SplitArray(loop1).ToString)

                    Case 53
                        CITS_LogDataRowObj.LPE2En = Trim(SplitArray(loop1).ToString)

                    Case 54
                        CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(loop1).ToString)

                    Case 55
                        CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(loop1).ToString)

                    Case 56
                        CITS_LogDataRowObj.LPE1At = Trim(SplitArray(loop1).ToString)

                    Case 57
                        CITS_LogDataRowObj.LPE2At = Trim(SplitArray(loop1).ToString)

                    Case 58
                        CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(loop1).ToString)

                    Case 59
                        CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(loop1).ToString)

                    ' The tolerance columns arrive in this order: LPE1 plus, LPE1 minus, LPE2
                    ' plus, LPE2 minus. No value is checked, so swapping two Cases would swap
                    ' limits without any error.
                    Case 60
                        CITS_LogDataRowObj.LPE1_TolPlus = Trim(SplitArray(loop1).ToString)

                    Case 61
                        CITS_LogDataRowObj.LPE1_TolMinus = Trim(SplitArray(loop1).ToString)

                    Case 62
                        CITS_LogDataRowObj.LPE2_TolPlus = Trim(SplitArray(loop1).ToString)

                    Case 63
                        CITS_LogDataRowObj.LPE2_TolMinus = Trim(SplitArray(loop1).ToString)


                End Select
                ' After the loop, intLastColumn is 63. The SPC reads below start from that value.
                intLastColumn = loop1
            Next


            ' Starting from 63, SPC1 lands on column 64 and SPC2 on 65. A 65-element array fills
            ' everything except SPC2 before the index error occurs.
            intLastColumn = intLastColumn + 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(intLastColumn).ToString)

            intLastColumn = intLastColumn + 1
            ' Elements past column 65 are never read, so a longer line passes without error and
            ' its extra columns are dropped.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(intLastColumn).ToString)

        Catch ex As Exception
            ' MsgBox is modal, so each failing line shows its own warning. The exception is then
            ' passed up.
            MsgBox("An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodBase.GetCurrentMethod().Name & " = " & ex.Message(), MsgBoxStyle.Exclamation)

            ' The log line carries the same text as the warning box, apart from the leading arrow
            ' marker, and is written only after the box has been closed.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodBase.GetCurrentMethod().Name & " = " & ex.Message(), True)


            ' Rethrows the exception unchanged, so the caller receives its original type, for
            ' example IndexOutOfRangeException for a line that is too short.
            Throw
        End Try

    End Sub

#End Region


End Class
End Namespace
