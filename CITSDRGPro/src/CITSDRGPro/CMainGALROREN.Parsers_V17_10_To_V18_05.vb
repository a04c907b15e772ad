' Copies one log record, already split into an array of strings, into a typed data-log row, one
' trimmed field per named column. The two routines differ only in record layout. The V17_10
' routine fills 74 named columns from elements 0 to 73, and the V18_05 routine fills the same 74
' plus two more from elements 74 and 75. In both, the two elements right after the last named
' column go to SPC1 and SPC2, so in V18_05 the control fields sit two places further right. Each
' routine logs its entry, and on any failure shows a message box, logs the error and rethrows it.
' Option Strict Off lets each trimmed string be assigned without an explicit conversion whatever a
' column's type is, so a failed conversion would only show up at run time, inside the handler.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Namespace CITSDRGPro
Partial Public Class CMainGALROREN

    '#########################################################################################################
    '#########################################################################################################
    'CITS Data Collection variables and objects
    '#########################################################################################################
    '#########################################################################################################

    Private Sub Process_CITS_FieldValues_V17_10(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        ' Copies one record of the V17_10 log format into CITS_LogDataRowObj, one trimmed string
        ' per column. SplitArray must already hold the record's fields in column order, followed
        ' by the two control fields SPC1 and SPC2. Example: for a 76-element array, elements 0 to
        ' 73 go to the named columns, 74 goes to SPC1 and 75 goes to SPC2. Errors are reported
        ' here and then passed up to the caller.
        Dim i, k As Integer
        ' The entry line is written before the Try, so an error raised by the logging call itself
        ' skips the handler below and reaches the caller with no message box.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V17_10()", True)
        ' Every failure below ends up in the one handler: an IndexOutOfRangeException when
        ' SplitArray is too short, a NullReferenceException when an element is Nothing, or a cast
        ' error from an implicit conversion. Columns assigned before the failing one keep their
        ' new values in the row object.
        Try

            'Set the header object count to a variable
            Dim FieldHeaderCount As Integer = _citsData.DataLog_FieldHeaderColl.Count()

            'NOTE: split array count may be different from header array count!!!
            k = 0
            ' The bound is fixed at 73 and is not taken from the header collection or from
            ' SplitArray's length, so the layout is hard-wired: element i always goes to the
            ' column named in Case i, whatever the header lists. Elements after those this routine
            ' reads are never looked at.
            For i = 0 To 73 ' the index for the split array unless being modified elsewhere *****REM MUST EDITED IF CITS FORMATE CHANGES - IF HEADER COLLETION STOPS BEING ZERO TEMP FIXED VALUE*********

                ' Each value of i from 0 to 73 has exactly one Case, so every pass sets exactly
                ' one column. There is no Case Else because the loop bounds leave no other value.
                Select Case i
                    Case 0 ' Index 
                        ' Index here is the record's own field, copied as text. It is not the loop
                        ' counter, and nothing checks it against i. Trim removes only leading and
                        ' trailing spaces, so " 12 " becomes "12" and inner spaces stay.
                        CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString())

                    Case 1 ' Station
                        ' The square brackets only mark Station as an identifier. The assignment
                        ' works the same way as the unbracketed ones around it.
                        CITS_LogDataRowObj.[Station] = Trim(SplitArray(i).ToString())

                    Case 2 ' Description
                        CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString())

                    Case 3 ' Nominal_Ohms
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString())

                    Case 4 ' Layer
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString())

                    Case 5 ' Tol_Plus
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString())

                    Case 6 ' Tol_Minus
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString())

                    Case 7 ' Vp
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString())

                    Case 8 ' Loss_Comp
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString())

                    Case 9 ' Method
                        CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString())

                    Case 10 ' Differential_Structure
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString())

                    Case 11 ' Horizontal
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString())

                    Case 12 ' Range_Vertical
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString())

                    Case 13 ' Probe_Length
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString())

                    Case 14 ' Test_From
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString())

                    Case 15 ' Test_To
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString())

                    Case 16 ' Result
                        CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString())

                    Case 17 ' Average 
                        CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString())

                    Case 18 ' SD
                        CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString())

                    Case 19 ' Max_Ohms
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString())

                    Case 20 ' Min_Ohms
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString())

                    Case 21 ' Odd_Mode
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString())

                    Case 22 ' Even_Mode
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString())

                    Case 23 ' Barcode
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString())

                    Case 24 ' Board_Serial
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString())

                    Case 25 ' Date_Code
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString())

                    Case 26 ' Operator_Name
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString())

                    Case 27 ' Job_Number
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString())

                    Case 28 ' Date_d_m_y
                        ' The date is kept as the string read from the record and is not parsed
                        ' into a date here, so its day-month-year order is whatever the file
                        ' holds.
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString())

                    Case 29 ' Time
                        ' Time is stored apart from the date, also as trimmed text, and this
                        ' routine never combines the two.
                        CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString())

                    Case 30 ' Customer
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString())

                    Case 31 ' Board_Type
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString())

                    Case 32 ' Part_Number
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString())

                    Case 33 ' User_Field_1
                        ' The user fields are copied like every other column. An empty element
                        ' trims to an empty string, not Nothing, so a blank field still sets the
                        ' column instead of failing.
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString())

                    Case 34 ' User_Field_2
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString())

                    Case 35 ' User_Field_3
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString())

                    Case 36 ' User_Field_4
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString())

                    Case 37 ' Revision_Number
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString())

                    Case 38 ' Instrument_CITS_Serial
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString())

                    Case 39 ' Channel
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString())

                    Case 40 ' Group
                        CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString())

                    Case 41 ' Spread_Z
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString())

                    Case 42 ' Zs
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString())

                    Case 43 ' Unbalance_Limit
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString())

                    Case 44 ' Unbalance
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString())

                    Case 45 ' Loss_Comp_Start
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString())

                    Case 46 ' XTalk
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString())

                    Case 47 ' Valid_Cal
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString())

                    Case 48 ' Instrument_TDRType
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString())

                    Case 49 ' Crosstalk_Limit
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString())

                    Case 50 ' Crosstalk_Test
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString())

                    Case 51 ' Instrument_Class
                        CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(i).ToString())

                    Case 52 ' LPE1En
                        CITS_LogDataRowObj.LPE1En = Trim(SplitArray(i).ToString())

                    Case 53 ' LPE2En
                        CITS_LogDataRowObj.LPE2En = Trim(SplitArray(i).ToString())

                    Case 54 ' LPE1ZNom
                        CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(i).ToString())

                    Case 55 ' LPE2ZNom
                        CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(i).ToString())

                    Case 56 ' LPE1At
                        CITS_LogDataRowObj.LPE1At = Trim(SplitArray(i).ToString())

                    Case 57 ' LPE2At
                        CITS_LogDataRowObj.LPE2At = Trim(SplitArray(i).ToString())

                    Case 58 ' LPEZ1
                        CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(i).ToString())

                    Case 59 ' LPEZ2
                        CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(i).ToString())

                    Case 60 ' LPE1_TolPlus
                        CITS_LogDataRowObj.LPE1_TolPlus = Trim(SplitArray(i).ToString())

                    Case 61 ' LPE1_TolMinus
                        CITS_LogDataRowObj.LPE1_TolMinus = Trim(SplitArray(i).ToString())

                    Case 62 ' LPE2_TolPlus
                        CITS_LogDataRowObj.LPE2_TolPlus = Trim(SplitArray(i).ToString())

                    Case 63 ' LPE2_TolMinus
                        CITS_LogDataRowObj.LPE2_TolMinus = Trim(SplitArray(i).ToString())

                    Case 64 ' Loss_Method
                        CITS_LogDataRowObj.Loss_Method = Trim(SplitArray(i).ToString())

                    Case 65 ' StructNum
                        CITS_LogDataRowObj.StructNum = Trim(SplitArray(i).ToString())

                    Case 66 ' Int_Tol_En
                        CITS_LogDataRowObj.Int_Tol_En = Trim(SplitArray(i).ToString())

                    Case 67 ' Int_Tol_Pass
                        CITS_LogDataRowObj.Int_Tol_Pass = Trim(SplitArray(i).ToString())

                    Case 68 ' Int_Tol_Fail
                        CITS_LogDataRowObj.Int_Tol_Fail = Trim(SplitArray(i).ToString())

                    Case 69 ' LPE_I_Tol1Pass
                        CITS_LogDataRowObj.LPE_I_Tol1Pass = Trim(SplitArray(i).ToString())

                    Case 70 ' LPE_I_Tol1Fail
                        CITS_LogDataRowObj.LPE_I_Tol1Fail = Trim(SplitArray(i).ToString())

                    Case 71 ' LPE_I_Tol2Pass
                        CITS_LogDataRowObj.LPE_I_Tol2Pass = Trim(SplitArray(i).ToString())

                    Case 72 ' LPE_I_Tol2Fail
                        CITS_LogDataRowObj.LPE_I_Tol2Fail = Trim(SplitArray(i).ToString())

                    Case 73 ' CommonZ
                        ' CommonZ is the last named column in this layout. After this pass, SPC1
                        ' and SPC2 are read from the two positions that follow it.
                        CITS_LogDataRowObj.CommonZ = Trim(SplitArray(i).ToString())

                End Select
                ' k follows i, so after the final pass it holds 73, the index of the last named
                ' column. The control fields are then read relative to k, not by fixed index.
                k = i
            Next i

            ' 73 + 1 = 74, the first element past the named columns. A 74-element array (indices 0
            ' to 73) throws here, after every named column has already been filled.
            k = k + 1
            ' SPC1 is set only after all named columns, so a record that is one or two elements
            ' short fails at this point or the next, with the row otherwise complete.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(k).ToString())

            ' 74 + 1 = 75, the last element this routine reads. A 75-element array fills SPC1 and
            ' then fails here, leaving SPC2 unchanged.
            k = k + 1
            ' SPC2 is the final assignment, so reaching the end of the Try means all 76 columns in
            ' this layout were set from elements 0 to 75.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(k).ToString())

            '*************************************************************************
            '*****************************************************************
            '---> SplitArray is the "RAW" deserialized data array from the XML file
            '---> CITS_LogDataRowObj is one CITS Data Log record to be decoded from the deserialized strings to the specific data point value
            '*****************************************************************
            '*************************************************************************


        Catch ex As Exception
            ' A failure part way through is passed up, so the caller does not keep the partly
            ' filled row. The message box blocks until it is dismissed, and only then is the error
            ' written to the debug log.
            VB.MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message(), MsgBoxStyle.Exclamation)
            ' The log line uses the same text as the message box: the runtime type name plus the
            ' current method's name, so it identifies which format routine failed.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message(), True)
            ' Throw with no operand rethrows the same exception object with its original stack
            ' trace, so the caller sees where in this routine the failure happened.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same mapping as V17_10 for elements 0 to 73 and adds two named columns at 74 and
    ''' 75, so SPC1 and SPC2 move to 76 and 77 and the array needs at least 78 elements. Example: a
    ''' 78-element record fills Max_Min_Tol from 74, Max_Min from 75, SPC1 from 76 and SPC2 from 77.
    ''' A 76-element V17_10 record passed here would put its SPC1 and SPC2 values into Max_Min_Tol
    ''' and Max_Min, then fail reading element 76.
    ''' </summary>
    Private Sub Process_CITS_FieldValues_V18_05(ByRef CITS_LogDataRowObj As CITS_Proc.CCITS_DataLog_FieldValuesRow, ByRef SplitArray() As String)
        Dim i, k As Integer
        ' Written outside the Try, as in V17_10, so in the debug log it comes before any error
        ' line for this row.
        AppendToDebugLogFile("      Process_CITS_FieldValues_V18_05()", True)
        ' The same failure kinds as in V17_10 reach the handler. The difference is the minimum
        ' length: here anything shorter than 78 elements throws partway through.
        Try

            'Set the header object count to a variable
            Dim FieldHeaderCount As Integer = _citsData.DataLog_FieldHeaderColl.Count()

            'NOTE: split array count may be different from header array count!!!
            k = 0
            ' The bound is two higher than in V17_10. If it is changed without matching Case
            ' branches, any index with no Case is skipped silently, but k still takes that index.
            ' Example: raising the bound to 76 with no Case 76 would skip element 76, then read
            ' SPC1 from 77 and SPC2 from 78.
            For i = 0 To 75 ' the index for the split array unless being modified elsewhere *****REM MUST EDITED IF CITS FORMATE CHANGES - IF HEADER COLLETION STOPS BEING ZERO TEMP FIXED VALUE*********

                ' Cases 0 to 73 match V17_10 one for one. Only the two final branches are new to
                ' this layout.
                Select Case i
                    Case 0 ' Index 
                        ' As in V17_10, the record's Index field is copied as trimmed text and is
                        ' unrelated to the loop counter.
                        CITS_LogDataRowObj.Index = Trim(SplitArray(i).ToString())

                    Case 1 ' Station
                        CITS_LogDataRowObj.[Station] = Trim(SplitArray(i).ToString())

                    Case 2 ' Description
                        CITS_LogDataRowObj.Description = Trim(SplitArray(i).ToString())

                    Case 3 ' Nominal_Ohms
                        CITS_LogDataRowObj.Nominal_Ohms = Trim(SplitArray(i).ToString())

                    Case 4 ' Layer
                        CITS_LogDataRowObj.Layer = Trim(SplitArray(i).ToString())

                    Case 5 ' Tol_Plus
                        CITS_LogDataRowObj.Tol_Plus = Trim(SplitArray(i).ToString())

                    Case 6 ' Tol_Minus
                        CITS_LogDataRowObj.Tol_Minus = Trim(SplitArray(i).ToString())

                    Case 7 ' Vp
                        CITS_LogDataRowObj.Vp = Trim(SplitArray(i).ToString())

                    Case 8 ' Loss_Comp
                        CITS_LogDataRowObj.Loss_Comp = Trim(SplitArray(i).ToString())

                    Case 9 ' Method
                        CITS_LogDataRowObj.Method = Trim(SplitArray(i).ToString())

                    Case 10 ' Differential_Structure
                        CITS_LogDataRowObj.Differential_Structure = Trim(SplitArray(i).ToString())

                    Case 11 ' Horizontal
                        CITS_LogDataRowObj.Horizontal = Trim(SplitArray(i).ToString())

                    Case 12 ' Range_Vertical
                        CITS_LogDataRowObj.Range_Vertical = Trim(SplitArray(i).ToString())

                    Case 13 ' Probe_Length
                        CITS_LogDataRowObj.Probe_Length = Trim(SplitArray(i).ToString())

                    Case 14 ' Test_From
                        CITS_LogDataRowObj.Test_From = Trim(SplitArray(i).ToString())

                    Case 15 ' Test_To
                        CITS_LogDataRowObj.Test_To = Trim(SplitArray(i).ToString())

                    Case 16 ' Result
                        CITS_LogDataRowObj.Result = Trim(SplitArray(i).ToString())

                    Case 17 ' Average 
                        CITS_LogDataRowObj.Average = Trim(SplitArray(i).ToString())

                    Case 18 ' SD
                        CITS_LogDataRowObj.SD = Trim(SplitArray(i).ToString())

                    Case 19 ' Max_Ohms
                        CITS_LogDataRowObj.Max_Ohms = Trim(SplitArray(i).ToString())

                    Case 20 ' Min_Ohms
                        CITS_LogDataRowObj.Min_Ohms = Trim(SplitArray(i).ToString())

                    Case 21 ' Odd_Mode
                        CITS_LogDataRowObj.Odd_Mode = Trim(SplitArray(i).ToString())

                    Case 22 ' Even_Mode
                        CITS_LogDataRowObj.Even_Mode = Trim(SplitArray(i).ToString())

                    Case 23 ' Barcode
                        CITS_LogDataRowObj.Barcode = Trim(SplitArray(i).ToString())

                    Case 24 ' Board_Serial
                        CITS_LogDataRowObj.Board_Serial = Trim(SplitArray(i).ToString())

                    Case 25 ' Date_Code
                        CITS_LogDataRowObj.Date_Code = Trim(SplitArray(i).ToString())

                    Case 26 ' Operator_Name
                        CITS_LogDataRowObj.Operator_Name = Trim(SplitArray(i).ToString())

                    Case 27 ' Job_Number
                        CITS_LogDataRowObj.Job_Number = Trim(SplitArray(i).ToString())

                    Case 28 ' Date_d_m_y
                        CITS_LogDataRowObj.Date_d_m_y = Trim(SplitArray(i).ToString())

                    Case 29 ' Time
                        CITS_LogDataRowObj.Time = Trim(SplitArray(i).ToString())

                    Case 30 ' Customer
                        CITS_LogDataRowObj.Customer = Trim(SplitArray(i).ToString())

                    Case 31 ' Board_Type
                        CITS_LogDataRowObj.Board_Type = Trim(SplitArray(i).ToString())

                    Case 32 ' Part_Number
                        CITS_LogDataRowObj.Part_Number = Trim(SplitArray(i).ToString())

                    Case 33 ' User_Field_1
                        CITS_LogDataRowObj.User_Field_1 = Trim(SplitArray(i).ToString())

                    Case 34 ' User_Field_2
                        CITS_LogDataRowObj.User_Field_2 = Trim(SplitArray(i).ToString())

                    Case 35 ' User_Field_3
                        CITS_LogDataRowObj.User_Field_3 = Trim(SplitArray(i).ToString())

                    Case 36 ' User_Field_4
                        CITS_LogDataRowObj.User_Field_4 = Trim(SplitArray(i).ToString())

                    Case 37 ' Revision_Number
                        CITS_LogDataRowObj.Revision_Number = Trim(SplitArray(i).ToString())

                    Case 38 ' Instrument_CITS_Serial
                        CITS_LogDataRowObj.Instrument_CITS_Serial = Trim(SplitArray(i).ToString())

                    Case 39 ' Channel
                        CITS_LogDataRowObj.Channel = Trim(SplitArray(i).ToString())

                    Case 40 ' Group
                        CITS_LogDataRowObj.Group = Trim(SplitArray(i).ToString())

                    Case 41 ' Spread_Z
                        CITS_LogDataRowObj.Spread_Z = Trim(SplitArray(i).ToString())

                    Case 42 ' Zs
                        CITS_LogDataRowObj.Zs = Trim(SplitArray(i).ToString())

                    Case 43 ' Unbalance_Limit
                        CITS_LogDataRowObj.Unbalance_Limit = Trim(SplitArray(i).ToString())

                    Case 44 ' Unbalance
                        CITS_LogDataRowObj.Unbalance = Trim(SplitArray(i).ToString())

                    Case 45 ' Loss_Comp_Start
                        CITS_LogDataRowObj.Loss_Comp_Start = Trim(SplitArray(i).ToString())

                    Case 46 ' XTalk
                        CITS_LogDataRowObj.XTalk = Trim(SplitArray(i).ToString())

                    Case 47 ' Valid_Cal
                        CITS_LogDataRowObj.Valid_Cal = Trim(SplitArray(i).ToString())

                    Case 48 ' Instrument_TDRType
                        CITS_LogDataRowObj.Instrument_TDRType = Trim(SplitArray(i).ToString())

                    Case 49 ' Crosstalk_Limit
                        CITS_LogDataRowObj.Crosstalk_Limit = Trim(SplitArray(i).ToString())

                    Case 50 ' Crosstalk_Test
                        CITS_LogDataRowObj.Crosstalk_Test = Trim(SplitArray(i).ToString())

                    Case 51 ' Instrument_Class
                        CITS_LogDataRowObj.Instrument_Class = Trim(SplitArray(i).ToString())

                    Case 52 ' LPE1En
                        CITS_LogDataRowObj.LPE1En = Trim(SplitArray(i).ToString())

                    Case 53 ' LPE2En
                        CITS_LogDataRowObj.LPE2En = Trim(SplitArray(i).ToString())

                    Case 54 ' LPE1ZNom
                        CITS_LogDataRowObj.LPE1ZNom = Trim(SplitArray(i).ToString())

                    Case 55 ' LPE2ZNom
                        CITS_LogDataRowObj.LPE2ZNom = Trim(SplitArray(i).ToString())

                    Case 56 ' LPE1At
                        CITS_LogDataRowObj.LPE1At = Trim(SplitArray(i).ToString())

                    Case 57 ' LPE2At
                        CITS_LogDataRowObj.LPE2At = Trim(SplitArray(i).ToString())

                    Case 58 ' LPEZ1
                        CITS_LogDataRowObj.LPEZ1 = Trim(SplitArray(i).ToString())

                    Case 59 ' LPEZ2
                        CITS_LogDataRowObj.LPEZ2 = Trim(SplitArray(i).ToString())

                    Case 60 ' LPE1_TolPlus
                        CITS_LogDataRowObj.LPE1_TolPlus = Trim(SplitArray(i).ToString())

                    Case 61 ' LPE1_TolMinus
                        CITS_LogDataRowObj.LPE1_TolMinus = Trim(SplitArray(i).ToString())

                    Case 62 ' LPE2_TolPlus
                        CITS_LogDataRowObj.LPE2_TolPlus = Trim(SplitArray(i).ToString())

                    Case 63 ' LPE2_TolMinus
                        CITS_LogDataRowObj.LPE2_TolMinus = Trim(SplitArray(i).ToString())

                    Case 64 ' Loss_Method
                        CITS_LogDataRowObj.Loss_Method = Trim(SplitArray(i).ToString())

                    Case 65 ' StructNum
                        CITS_LogDataRowObj.StructNum = Trim(SplitArray(i).ToString())

                    Case 66 ' Int_Tol_En
                        CITS_LogDataRowObj.Int_Tol_En = Trim(SplitArray(i).ToString())

                    Case 67 ' Int_Tol_Pass
                        CITS_LogDataRowObj.Int_Tol_Pass = Trim(SplitArray(i).ToString())

                    Case 68 ' Int_Tol_Fail
                        CITS_LogDataRowObj.Int_Tol_Fail = Trim(SplitArray(i).ToString())

                    Case 69 ' LPE_I_Tol1Pass
                        CITS_LogDataRowObj.LPE_I_Tol1Pass = Trim(SplitArray(i).ToString())

                    Case 70 ' LPE_I_Tol1Fail
                        CITS_LogDataRowObj.LPE_I_Tol1Fail = Trim(SplitArray(i).ToString())

                    Case 71 ' LPE_I_Tol2Pass
                        CITS_LogDataRowObj.LPE_I_Tol2Pass = Trim(SplitArray(i).ToString())

                    Case 72 ' LPE_I_Tol2Fail
                        CITS_LogDataRowObj.LPE_I_Tol2Fail = Trim(SplitArray(i).ToString())

                    Case 73 ' CommonZ
                        CITS_LogDataRowObj.CommonZ = Trim(SplitArray(i).ToString())

                    Case 74 ' MaxMinTol
                        ' The case label reads MaxMinTol, while the row property is Max_Min_Tol.
                        ' Search for the property name when tracing where this value is used.
                        CITS_LogDataRowObj.Max_Min_Tol = Trim(SplitArray(i).ToString())

                    Case 75 ' MaxMin
                        ' Max_Min is the last named column in this layout, and element 75 is the
                        ' last one the Select handles.
                        CITS_LogDataRowObj.Max_Min = Trim(SplitArray(i).ToString())

                End Select
                ' k ends at 75 here instead of 73. That change alone moves the control fields two
                ' places right compared with V17_10.
                k = i
            Next i

            ' 75 + 1 = 76, the first element past the named columns. A 76-element array fills all
            ' named columns and then throws here.
            k = k + 1
            ' SPC1 is read from the element straight after Max_Min. In a V17_10-length record,
            ' that value has already gone into Max_Min_Tol.
            CITS_LogDataRowObj.SPC1 = Trim(SplitArray(k).ToString())

            ' 76 + 1 = 77, the last element read. A 77-element array sets SPC1 and then fails
            ' here, leaving SPC2 unchanged.
            k = k + 1
            ' The final assignment. When the Try completes, all 78 columns in this layout came
            ' from elements 0 to 77.
            CITS_LogDataRowObj.SPC2 = Trim(SplitArray(k).ToString())

            '*************************************************************************
            '*****************************************************************
            '---> SplitArray is the "RAW" deserialized data array from the XML file
            '---> CITS_LogDataRowObj is one CITS Data Log record to be decoded from the deserialized strings to the specific data point value
            '*****************************************************************
            '*************************************************************************


        Catch ex As Exception
            ' As in V17_10, a short or null field ends the row. The error is shown before it is
            ' logged, and then passed up.
            VB.MsgBox("An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message(), MsgBoxStyle.Exclamation)
            ' The log text is built the same way as in V17_10, so the method name in the entry
            ' shows which layout was being parsed.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message(), True)
            ' The rethrow keeps the original exception and stack trace, so the caller receives the
            ' same error type it would get without this handler.
            Throw
        End Try

    End Sub


End Class
End Namespace
