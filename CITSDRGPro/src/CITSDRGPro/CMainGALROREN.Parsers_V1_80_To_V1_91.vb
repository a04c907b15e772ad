' Maps one already split line of a CITS data log onto a field-values row, with one routine for the
' V1.80 column layout and one for the V1.90/V1.91 layout. Each routine copies array positions one
' to one into named row properties, trimming surrounding spaces, and then reads the next two
' positions into SPC1 and SPC2. The two layouts agree on positions 0 to 52. The later layout adds
' Coupon_Length and Instrument_Class at 53 and 54, which moves SPC1 and SPC2 up by two. Neither
' routine checks the element count, so the layout applied depends entirely on which routine is
' called. Both write an entry line to the debug log, and on failure they show a message box and
' log the error before rethrowing.
Option Explicit On
Option Strict On
'************************************************************************************
Imports CITS_Proc
Imports System
Imports System.IO
'************************************************************************************

Namespace CITSDRGPro
Partial Public Class CMainGALROREN


#Region "Constructors and Destructors"

    ''' <summary> Loads and processes the data from a V1.80 file...can take a long time </summary>
    Private Sub Process_CITS_FieldValues_V1_80(ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        ' Index ends up holding the last position the loop copied, and the two SPC reads after the
        ' loop step forward from it, so the SPC positions sit directly after the named fields.
        Dim Index As Integer
        Dim DataLogFieldCount As Integer
        Dim i As Integer


        '******************************

        AppendToDebugLogFile("      Process_CITS_FieldValues_V1_80()", True)
        ' The Try covers every step, so a version string that cannot be parsed, an array that is
        ' too short, or an element that is Nothing all end in the Catch below.
        Try
            DataLogFieldCount = _citsData.DataLog_FieldHeaderColl.Count
            Index = 0
            ' System.Version parses the stored log version string here and throws if it is Nothing
            ' or is not a dotted numeric version of at least two parts, which stops processing
            ' before any field of the row is set.
            Dim ThisVer As New Version(_citsData.CITS_DataLog_Version)

            'Note that the first entry in the array corresponds to DataLog_FieldHeaderObj(1)
            For i = 0 To 52
                ' Each pass handles exactly one position, and positions map one to one onto row
                ' properties in file column order. A new column is added by appending a Case and
                ' raising the loop bound, and the SPC reads then move along with Index. For this
                ' layout SplitArray must hold at least 55 elements, positions 0 to 54: a line of
                ' 54 fills every named field and then fails when SPC2 reads position 54.
                Select Case i
                    Case 0
                        ' Every value is stored as text with leading and trailing spaces removed.
                        ' Under Option Strict On these assignments compile only because each
                        ' property accepts a String, so no numeric conversion or validation
                        ' happens here. A Nothing element throws on ToString before its property
                        ' is touched.
                        CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString)
                    Case 1
                        CITS_LogDataRowObj.Station = Trim(SplitArray(i).ToString)
                    Case 2
                        CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString)
                    Case 3
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString)
                    Case 4
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString)
                    Case 5
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString)
                    Case 6
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString)
                    Case 7
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString)
                    Case 8
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString)
                    Case 9
                        CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString)
                    Case 10
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString)
                    Case 11
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString)
                    Case 12
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString)
                    Case 13
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString)
                    Case 14
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString)
                    Case 15
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString)
                    Case 16
                        CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString)
                    Case 17
                        CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString)
                    Case 18
                        CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString)
                    Case 19
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString)
                    Case 20
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString)
                    Case 21
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString)
                    Case 22
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString)
                    Case 23
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString)
                    Case 24
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString)
                    Case 25
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString)
                    Case 26
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString)
                    Case 27
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString)
                    Case 28
                        ' No date or time parsing is done here, so whatever format the file uses
                        ' is kept as is in these two text fields.
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString)
                    Case 29
                        CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString)
                    Case 30
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString)
                    Case 31
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString)
                    Case 32
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString)
                    Case 33
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString)
                    Case 34
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString)
                    Case 35
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString)
                    Case 36
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString)
                    Case 37
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString)
                    Case 38
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString)
                    Case 39
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString)
                    Case 40
                        CITS_LogDataRowObj.Side = Trim(SplitArray(i).ToString)
                    Case 41
                        CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString)
                    Case 42
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString)
                    Case 43
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString)
                    Case 44
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString)
                    Case 45
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString)
                    Case 46
                        CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(i).ToString)
                    Case 47
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString)
                    Case 48
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString)
                    Case 49
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString)
                    Case 50
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString)
                    Case 51
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString)
                    Case 52
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString)
                End Select
                ' After the final pass Index is 52, the position of Crosstalk_Test.
                Index = i
            Next i

            ' Worked offsets for this layout: 52 + 1 = 53 gives SPC1 and 53 + 1 = 54 gives SPC2. A
            ' V1.90 or V1.91 line has two more columns, and it still passes through this routine
            ' without error, but SPC1 and SPC2 then receive its Coupon_Length and Instrument_Class
            ' values.
            Index = Index + 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(Index).ToString)
            Index = Index + 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(Index).ToString)

        Catch ex As Exception
            ' Any failure is reported and then passed up, so the caller does not keep a row in
            ' which only the fields before the failing position were set.
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            ' The debug log gets the same text as the message box, prefixed so failures stand out
            ' from the entry lines written at the start of each routine.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' A bare Throw passes the original exception on with its stack trace, after the user
            ' has already seen the message box.
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Fills the row from a V1.90 or V1.91 line. Positions 0 to 52 mean the same as in the V1.80
    ''' routine, and positions 53 and 54 are the two added fields. SPC1 and SPC2 move to 55 and 56,
    ''' so the array needs at least 57 elements. The row is changed in place as each position is
    ''' read.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V1_90__V1_91(ByRef CITS_LogDataRowObj As CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        Dim Index As Integer
        Dim DataLogFieldCount As Integer
        Dim i As Integer


        '******************************

        AppendToDebugLogFile("      Process_CITS_FieldValues_V1_90/V1_91()", True)
        Try
            DataLogFieldCount = _citsData.DataLog_FieldHeaderColl.Count
            ' Index starts at 0 and is overwritten on every pass, so only its value after the loop
            ' matters.
            Index = 0

            'Note that the first entry in the array corresponds to DataLog_FieldHeaderObj(1)
            For i = 0 To 54
                ' Unlike the V1.80 routine, this one builds no Version from the stored version
                ' string, so the version text is not checked here at all.
                Select Case i
                    Case 0
                        CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString)
                    Case 1
                        CITS_LogDataRowObj.Station = Trim(SplitArray(i).ToString)
                    Case 2
                        CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString)
                    Case 3
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString)
                    Case 4
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString)
                    Case 5
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString)
                    Case 6
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString)
                    Case 7
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString)
                    Case 8
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString)
                    Case 9
                        CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString)
                    Case 10
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString)
                    Case 11
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString)
                    Case 12
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString)
                    Case 13
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString)
                    Case 14
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString)
                    Case 15
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString)
                    Case 16
                        CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString)
                    Case 17
                        CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString)
                    Case 18
                        CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString)
                    Case 19
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString)
                    Case 20
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString)
                    Case 21
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString)
                    Case 22
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString)
                    Case 23
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString)
                    Case 24
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString)
                    Case 25
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString)
                    Case 26
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString)
                    Case 27
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString)
                    Case 28
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString)
                    Case 29
                        CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString)
                    Case 30
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString)
                    Case 31
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString)
                    Case 32
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString)
                    Case 33
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString)
                    Case 34
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString)
                    Case 35
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString)
                    Case 36
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString)
                    Case 37
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString)
                    Case 38
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString)
                    Case 39
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString)
                    Case 40
                        CITS_LogDataRowObj.Side = Trim(SplitArray(i).ToString)
                    Case 41
                        CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString)
                    Case 42
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString)
                    Case 43
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString)
                    Case 44
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString)
                    Case 45
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString)
                    Case 46
                        CITS_LogDataRowObj.Probe_ID = Trim(SplitArray(i).ToString)
                    Case 47
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString)
                    Case 48
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString)
                    Case 49
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString)
                    Case 50
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString)
                    Case 51
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString)
                    Case 52
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString)
                    Case 53
                        ' Position 53 is where a V1.80 line keeps SPC1. Given a V1.80 line of 55
                        ' elements, this routine would put SPC1 into Coupon_Length and SPC2 into
                        ' Instrument_Class, and then fail when reading position 55.
                        CITS_LogDataRowObj.Coupon_Length = Trim(SplitArray(i).ToString)
                    Case 54
                        CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(i).ToString)
                End Select
                ' Index is 54 once the loop ends.
                Index = i
            Next i

            ' Worked offsets: 54 + 1 = 55 for SPC1 and 55 + 1 = 56 for SPC2. A line with fewer
            ' than 57 elements throws on one of these reads, after all the named fields are
            ' already set.
            Index = Index + 1
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(Index).ToString)
            Index = Index + 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(Index).ToString)

        Catch ex As Exception
            ' As in the V1.80 routine, the error is shown and logged, then passed up.
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, MsgBoxStyle.Exclamation)
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
            ' Rethrowing keeps the exception's own type and stack trace for whatever called this
            ' routine, as in the V1.80 routine.
            Throw
        End Try
    End Sub


#End Region


End Class
End Namespace
'************************************************************************************
'************************************************************************************
'************************************************************************************
