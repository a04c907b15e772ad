' Fills a data log row from one pipe-separated text line and turns date and time text into values.
' SplitDataLine breaks a line into its columns. Process_CITS_FieldValues_V21_11 then copies the
' first 69 columns, trimmed, into the row's fields by position. Get_TestDateTime builds a DateTime
' from day/month/year text and hour:minute text. The start and end helpers read the raw date and
' time of the first and last rows already held in _citsData.DataLog_ValuesRowColl, so they need at
' least one parsed row.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports CommonCE.CStringAndBitmapTools
Imports CITS_Proc
Imports System.Math
Imports System.DateTime
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Namespace CITSDRGPro
Partial Public Class CMainGALROREN
    Inherits Object


#Region "1x Declarations: CMainGALROREN Private Members"

#Region "1xx Variables"


#End Region

#Region "1xxx Methods"

    ''' <summary>
    ''' Column positions are fixed: index 0 goes to Index, index 66 goes to Max_Min, and the next
    ''' two columns go to SPC1 and SPC2. SplitArray must therefore hold at least 69 entries (indices
    ''' 0 to 68), and any entries after those are ignored. Each value has its leading and trailing
    ''' spaces trimmed before it is stored, and the row is filled in place through the reference.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V21_11(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        AppendToDebugLogFile("      Process_CITS_FieldValues_V21_11()", True)
        Try
            Dim NumFields As Integer = _citsData.DataLog_FieldHeaderColl.Count
            Dim iClms As Integer = 0

            ' The Select Case ties each loop index to one row field. A change in column order
            ' means changing these case numbers. Adding a column before SPC1 also means raising
            ' the upper bound, because SPC1 and SPC2 are read at the two positions after the
            ' loop's last index.
            For iFloop As Integer = 0 To 66
                Select Case iFloop
                    Case 0
                        CITS_LogDataRowObj.Index = Trim(SplitArray(iFloop).ToString)
                    Case 1
                        CITS_LogDataRowObj.Station = Trim(SplitArray(iFloop).ToString)
                    Case 2
                        CITS_LogDataRowObj.Description = Trim(SplitArray(iFloop).ToString)
                    Case 3
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(iFloop).ToString)
                    Case 4
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(iFloop).ToString)
                    Case 5
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(iFloop).ToString)
                    Case 6
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(iFloop).ToString)
                    Case 7
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(iFloop).ToString)
                    Case 8
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(iFloop).ToString)
                    Case 9
                        CITS_LogDataRowObj.Method = Trim(SplitArray(iFloop).ToString)
                    Case 10
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(iFloop).ToString)
                    Case 11
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(iFloop).ToString)
                    Case 12
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(iFloop).ToString)
                    Case 13
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(iFloop).ToString)
                    Case 14
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(iFloop).ToString)
                    Case 15
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(iFloop).ToString)
                    Case 16
                        CITS_LogDataRowObj.Result = Trim(SplitArray(iFloop).ToString)
                    Case 17
                        CITS_LogDataRowObj.Average = Trim(SplitArray(iFloop).ToString)
                    Case 18
                        CITS_LogDataRowObj.SD = Trim(SplitArray(iFloop).ToString)
                    Case 19
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(iFloop).ToString)
                    Case 20
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(iFloop).ToString)
                    Case 21
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(iFloop).ToString)
                    Case 22
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(iFloop).ToString)
                    Case 23
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(iFloop).ToString)
                    Case 24
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(iFloop).ToString)
                    Case 25
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(iFloop).ToString)
                    Case 26
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(iFloop).ToString)
                    Case 27
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(iFloop).ToString)
                    Case 28
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(iFloop).ToString)
                    Case 29
                        CITS_LogDataRowObj.Time = Trim(SplitArray(iFloop).ToString)
                    Case 30
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(iFloop).ToString)
                    Case 31
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(iFloop).ToString)
                    Case 32
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(iFloop).ToString)
                    Case 33
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(iFloop).ToString)
                    Case 34
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(iFloop).ToString)
                    Case 35
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(iFloop).ToString)
                    Case 36
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(iFloop).ToString)
                    Case 37
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(iFloop).ToString)
                    Case 38
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(iFloop).ToString)
                    Case 39
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(iFloop).ToString)
                    Case 40
                        CITS_LogDataRowObj.Group = Trim(SplitArray(iFloop).ToString)
                    Case 41
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(iFloop).ToString)
                    Case 42
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(iFloop).ToString)
                    Case 43
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(iFloop).ToString)
                    Case 44
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(iFloop).ToString)
                    Case 45
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(iFloop).ToString)
                    Case 46
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(iFloop).ToString)
                    Case 47
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(iFloop).ToString)
                    Case 48
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(iFloop).ToString)
                    Case 49
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(iFloop).ToString)
                    Case 50
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(iFloop).ToString)
                    Case 51
                        CITS_LogDataRowObj.LPE2En = Trim(SplitArray(iFloop).ToString)
                    Case 52
                        CITS_LogDataRowObj.LPE_Regression_Start = Trim(SplitArray(iFloop).ToString)
                    Case 53
                        CITS_LogDataRowObj.LPE_Regression_End = Trim(SplitArray(iFloop).ToString)
                    Case 54
                        CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(iFloop).ToString)
                    Case 55
                        CITS_LogDataRowObj.LPE1At = Trim(SplitArray(iFloop).ToString)
                    Case 56
                        CITS_LogDataRowObj.LPE2At = Trim(SplitArray(iFloop).ToString)
                    Case 57
                        CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(iFloop).ToString)
                    Case 58
                        CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(iFloop).ToString)
                    Case 59
                        CITS_LogDataRowObj.Loss_Method = Trim(SplitArray(iFloop).ToString)
                    Case 60
                        CITS_LogDataRowObj.StructNum = Trim(SplitArray(iFloop).ToString)
                    Case 61
                        CITS_LogDataRowObj.Int_Tol_En = Trim(SplitArray(iFloop).ToString)
                    Case 62
                        CITS_LogDataRowObj.Int_Tol_Pass = Trim(SplitArray(iFloop).ToString)
                    Case 63
                        CITS_LogDataRowObj.Int_Tol_Fail = Trim(SplitArray(iFloop).ToString)
                    Case 64
                        CITS_LogDataRowObj.CommonZ = Trim(SplitArray(iFloop).ToString)
                    Case 65
                        CITS_LogDataRowObj.Max_Min_Tol = Trim(SplitArray(iFloop).ToString)
                    Case 66
                        CITS_LogDataRowObj.Max_Min = Trim(SplitArray(iFloop).ToString)
                End Select
                iClms = iFloop
            Next

            ' Set Clms To The Last Process And STEP Up By 1 To Pick Up Where The Counters Were Left.
            iClms += 1
            ' After the loop iClms is 66, so SPC1 comes from index 67 and SPC2 from index 68.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(iClms).ToString)
            iClms += 1
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(iClms).ToString)

        Catch Exc As Exception
            ' A short line fails here with an index error. It is shown, logged and passed up, so
            ' the caller does not keep the partly filled row.
            MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & Exc.Message, MsgBoxStyle.Exclamation)
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & Exc.Message, True)
            ' Throw with no argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Splits on every vertical bar and does no trimming. Empty fields between adjacent bars stay
    ''' as empty strings, so each value keeps the column position that the fixed indices above rely
    ''' on.
    ''' </summary>
    Private Function SplitDataLine(ByVal pstrDataLine As String) As String()
        Dim strArray() As String = Split(pstrDataLine, "|")
        Return strArray
    End Function

    ''' <summary>
    ''' Expects the date as day/month/year and the time as hour:minute, matching the Date_d_m_y and
    ''' Time fields. Any seconds part in the time is ignored and seconds are set to 0. Non-numeric
    ''' parts make CInt throw, too few parts make an array index fail, and an impossible value such
    ''' as month 13 makes the DateTime constructor throw; nothing here catches these.
    ''' </summary>
    Private Function Get_TestDateTime(ByVal pstrDate As String, ByVal pstrTime As String) As DateTime
        Dim arrDate() As String = Split(pstrDate, "/")
        Dim arrTime() As String = Split(pstrTime, ":")
        Dim iYr, iMon, iDay As Integer
        ' The date parts are read by position: index 2 is the year, index 1 the month and index 0
        ' the day.
        iYr = CInt(arrDate(2))
        iMon = CInt(arrDate(1))
        iDay = CInt(arrDate(0))
        Dim iHr, iMin, iSec As Integer
        iHr = CInt(arrTime(0))
        iMin = CInt(arrTime(1))
        iSec = 0
        Dim dtNewDateAndTime As New DateTime(iYr, iMon, iDay, iHr, iMin, iSec)
        Return dtNewDateAndTime
    End Function

    ' When We Need The Start Date We Return DataLog_ValuesRowColl(0). When We Need The End Date We Return DataLog_ValuesRowColl(DataLog_ValuesRowColl.Count-1)
    Public Function GetTestStartDateTime() As String
        ' Only the first row is read, so the collection must not be empty. The result joins the
        ' raw date text and time text with an @, for example a time of 14:30 gives the date text
        ' followed by @14:30. The text is not parsed or checked.
        Dim strTestDate As String = _citsData.DataLog_ValuesRowColl(0).Date_d_m_y.ToString
        Dim strTestTime As String = _citsData.DataLog_ValuesRowColl(0).Time.ToString
        Return strTestDate & "@" & strTestTime
    End Function
    Public Function GetTestEndDateTime() As String
        ' Works like the start helper but reads the last row at Count - 1. With a single row, both
        ' helpers return the same text.
        Dim strTestDate As String = _citsData.DataLog_ValuesRowColl(_citsData.DataLog_ValuesRowColl.Count - 1).Date_d_m_y.ToString
        Dim strTestTime As String = _citsData.DataLog_ValuesRowColl(_citsData.DataLog_ValuesRowColl.Count - 1).Time.ToString
        Return strTestDate & "@" & strTestTime
    End Function

#End Region

#End Region

End Class
End Namespace
