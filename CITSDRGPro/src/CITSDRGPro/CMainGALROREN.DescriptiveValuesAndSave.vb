' Turns a loaded CITS data log into readable and saved form through three tasks that share the
' _citsData object: marking stored raw lines as read and rewriting the log file, translating coded
' numeric fields of the parsed rows into localized text, and writing the raw line list back to
' disk. The marking pass splits each raw line, overwrites one column whose index depends on
' CITS_DataLog_Version, rejoins the fields and then rewrites the whole list to the file. The
' translation pass walks DataLog_ValuesRowColl and replaces each coded field in place through
' small lookup functions that read text from _locStringResource. Those lookups return an empty
' string for non-numeric input, so translation must run only once per loaded log, because a second
' pass would replace most translated fields with empty strings. Several lookups compare
' CITS_DataLog_Version as a System.Version, so that string must parse as one before they are
' called.
Imports System.IO

Imports CITS_Proc

Namespace CITSDRGPro
Partial Public Class CMainGALROREN

#Region "Class Variables..."
#End Region

    ''' <summary>
    ''' Overwrites the read-marker column of every raw line from index 2 onward with
    ''' _strLOGFILE_DATA_MARKED_AS_READ and stores each rebuilt line back in
    ''' CITS_RawDataRawStringArrayLst. It then truncates the file at pstrFilePath and writes the
    ''' whole list back, including the first two entries, which stay untouched. The column depends
    ''' on the exact log version string: a "17.10" log gets field 74 replaced, while a "1.10" log
    ''' gets field 39.
    ''' </summary>
    Private Sub MarkReadData_As_Old(ByVal pstrFilePath As String)
        ' Step through the Readdata and Mark the records as "old data", i.e. prior to invalid cal data.
        Dim strLine As String
        Dim strArr() As String
        ' The same index serves both the marking loop and the write loop below.
        Dim i As Integer

        ' Cycle through the readdata array and mark each record
        For i = 2 To _citsData.CITS_RawDataRawStringArrayLst.Count - 1
            ' Extract the required data from the string
            strLine = _citsData.CITS_RawDataRawStringArrayLst.Item(i).ToString
            ' SplitDataLine must return an array long enough to hold the version's column index. A
            ' shorter line raises IndexOutOfRangeException in the branch below, which sits outside
            ' the Try block, so the exception reaches the caller.
            strArr = SplitDataLine(strLine)
            ' Force the "Cal Valid" string to indicate that the cal was not valid.

            If _citsData.CITS_DataLog_Version = "21.11" Then
                ' Versions are matched here by exact string equality, unlike the Version ordering
                ' used elsewhere in this class. Each supported log version therefore needs its own
                ' branch and index, and any other string, including a newer version, falls to the
                ' Else branch.
                strArr(67) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "18.05" Then
                strArr(76) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "17.10" Then
                strArr(74) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "17.05" Then
                strArr(73) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "15.01" Then
                strArr(64) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "14.11" Then
                ' 14.11 and 15.01 logs share column 64, just as 1.90 and 1.91 share column 55
                ' below.
                strArr(64) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "2.00" Then
                strArr(60) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf (_citsData.CITS_DataLog_Version = "1.91") Or (_citsData.CITS_DataLog_Version = "1.90") Then
                strArr(55) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.80" Then
                strArr(53) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.61" Then
                strArr(51) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.60" Then
                strArr(49) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.50" Then
                strArr(48) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.40" Then
                strArr(47) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.20" Then
                strArr(44) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            ElseIf _citsData.CITS_DataLog_Version = "1.10" Then
                strArr(39) = CommonCE.MConstants._strLOGFILE_DATA_MARKED_AS_READ
            Else
                ' The message box appears once for each remaining line, not once per call. The
                ' line is still rejoined and stored, so the file is rewritten without any marker
                ' change.
                MsgBox("Cannot mark data as old.  Log version not recognised")
            End If

            ' Convert array back to string
            strLine = ConvertSplitArray_To_String(strArr)
            ' Rejoining puts "|" after every element but drops the final one. The rebuilt line
            ' therefore reproduces the input only when SplitDataLine yields an empty last element
            ' for it; otherwise the last field is lost both here and in the file written below.
            _citsData.CITS_RawDataRawStringArrayLst.Item(i) = strLine
        Next

        ' Now write the updated RawData collection back to disk
        Dim myFileStream As FileStream

        ' Starts as Nothing so the Catch block can tell whether the writer was created before it
        ' tries to close it.
        Dim sw As StreamWriter = Nothing
        ' FileMode.Open needs an existing file and, unlike FileMode.Create, keeps its old length,
        ' which is why SetLength(0) follows. Without that truncation, a shorter rewrite would
        ' leave bytes from the previous contents at the end of the file.
        Try
            'open Stream
            myFileStream = New FileStream(pstrFilePath, FileMode.Open, FileAccess.Write)
            'reset stream length to zero
            myFileStream.SetLength(0)
            'write to and save stream
            sw = New StreamWriter(myFileStream, System.Text.Encoding.Default)

            ' Writes from index 0, so the two leading entries skipped by the marking loop go back
            ' out as they are. Each entry is followed by the writer's line terminator.
            For i = 0 To _citsData.CITS_RawDataRawStringArrayLst.Count - 1
                ' ToString is called on each entry, so every list item must be non-Nothing.
                sw.WriteLine(_citsData.CITS_RawDataRawStringArrayLst.Item(i).ToString)
            Next
            'close stream
            sw.Close()

        Catch ex As Exception
            ' Closing the writer also closes the FileStream it wraps and flushes whatever was
            ' buffered before the failure.
            If Not sw Is Nothing Then sw.Close()
            MsgBox(ex.Message)
            ' After the user sees the message, the exception is also logged with the runtime class
            ' name and this method's name. It is not rethrown, so the caller cannot tell that the
            ' rewrite failed.
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodBase.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try

    End Sub

    ''' <summary>
    ''' Joins the array with "|" after each element but leaves out the last element entirely. For
    ''' example, {"a","b",""} becomes "a|b|", while {"a","b"} becomes "a|". An empty or one-element
    ''' array gives "". The array is only read, never changed.
    ''' </summary>
    Private Function ConvertSplitArray_To_String(ByRef pSplitArray() As String) As String
        ' Starting from an empty string is what makes an empty or one-element array return "" when
        ' the loop does not run.
        Dim strFinalString As String = ""
        ' Convert array back to string, omit the last element which is always "|".  In the array, the
        ' last two elements will be caused by a trailing "|" in the final output. i.e. x|y| thus a blank element is
        ' added at the end of the array.  We will forget about the last '|' char by omitting the last array element.
        For k As Integer = 0 To pSplitArray.Length - 1 - 1
            ' A Nothing element would throw at ToString, so every element except the last must be
            ' set.
            strFinalString = strFinalString & pSplitArray(k).ToString & "|"
        Next

        Return strFinalString
    End Function

    '================================================================================
    Public Function EpochTimeToDateTime(ByVal EpochValue As Integer) As DateTime
        ' Negative inputs skip the addition and return the epoch itself rather than a date before
        ' 1970.
        If (EpochValue >= 0) Then
            ' Day and month in the literal are both 1, so day/month order cannot change the date.
            ' AddSeconds then counts forward: 86400 gives 2 January 1970 00:00:00. This code
            ' applies no time zone conversion.
            Return CDate("1.1.1970 00:00:00").AddSeconds(EpochValue)
        End If
        Return CDate("1.1.1970 00:00:00")
    End Function

    ''' <summary>
    ''' Replaces the coded value in each field of every row in DataLog_ValuesRowColl with
    ''' descriptive text. It passes the original value to the matching lookup function and stores
    ''' the result back into the same field. Nothing is returned; callers see the change through
    ''' _citsData.
    ''' </summary>
    Private Sub Substitute_DataLogValues_To_Descriptive()
        ' The entry is written to the debug log before any row is touched.
        AppendToDebugLogFile("  Substitute_DataLogValues_To_Descriptive()", True)

        Dim myRow As CITS_Proc.CCITS_DataLog_FieldValuesRow
        Dim strIC As String
        Dim strHorz As String
        Dim strHorzUnitDescriptive As String
        Dim strInTolEn As String
        Dim strLossMethod As String
        Dim strLPE1En As String
        Dim strLPE2En As String
        Dim strVCal As String
        Dim strResult As String
        Dim strSide As String
        Dim strDS As String
        Dim strRangeVert As String
        Dim strZs As String
        Dim strTestMeth As String

        ' An empty collection skips the loop entirely.
        For n As Integer = 0 To _citsData.DataLog_ValuesRowColl.Count - 1
            myRow = _citsData.DataLog_ValuesRowColl.Item(n)

            With myRow
                ' Extract the current value for the test method.  this value will be used to determine whether we will be plotting the AVG, LowEnv, 
                ' or HighEnv values in the file.
                strTestMeth = .Method
                ' The raw code is kept in strTestMeth before the field is overwritten with the
                ' localized method name.
                .Method = Get_Descriptive_TestMethod(strTestMeth)

                '********************
                ' The "Differential_Structure" field is held as "Structure" within the raw data string list.  We assume that this field
                ' is to be replaced in place by "differential" data type.
                '********************
                strDS = .Differential_Structure    ' The original value assigned to the field
                ' System.Version compares numeric components, so "2.00" (major 2) and "14.11"
                ' (major 14) take the old branch, while "15.01", "17.05" and "21.11" take the new
                ' one. A version string that Version cannot parse throws here.
                If (New Version(_citsData.CITS_DataLog_Version) >= New Version("15.01")) Then
                    ' From 15.01 the field holds a three-way structure type (single ended,
                    ' differential, groundless differential) rather than the older yes/no flag.
                    .Differential_Structure = Get_Descriptive_Structure_PostV15_01(strDS)
                Else   'old version of log file
                    ' Prior to V15.01 of the data logging, the differential state is stored in the CITS_DataLog_Fields.DifferentialX variable....convert it here.
                    .Differential_Structure = Get_Descriptive_Structure_PreV15_01(strDS)
                End If

                ' Each field is read into a local first, so the lookup sees the raw code before
                ' the field is overwritten.
                strHorz = .Horizontal
                ' The abbreviation is computed from the raw code; it is kept only in this local
                ' variable and never stored in the row.
                strHorzUnitDescriptive = Get_Descriptive_Horizontal_Unit_Abbreviation(strHorz)
                myRow.Horizontal = Get_Descriptive_Horizontal_Unit(strHorz)

                strRangeVert = .Range_Vertical
                myRow.Range_Vertical = Get_Descriptive_Range_Vertical(strRangeVert)

                strResult = .Result
                ' Result code 2 means something different before and after log version 17.05;
                ' Get_Descriptive_Result chooses the table.
                myRow.Result = Get_Descriptive_Result(strResult)

                strSide = .Side
                myRow.Side = Get_Descriptive_Side_Value(strSide)

                strZs = .Zs
                myRow.Zs = Get_Descriptive_Zs_Result_Value(strZs)

                strVCal = .Valid_Cal
                ' The meaning of Valid_Cal codes 0 and 1 swaps at log version 21.11, and the
                ' lookup handles that switch.
                myRow.Valid_Cal = Get_Descriptive_ValidCal(strVCal)

                strIC = .Instrument_Class
                myRow.Instrument_Class = Get_Descriptive_InstrumentClass(strIC)

                strLPE1En = .LPE1En
                myRow.LPE1En = Get_Descriptive_LPEEnable(strLPE1En)

                strLPE2En = .LPE2En
                ' Both LPE enable fields share one lookup, because they use the same 0/1 coding.
                myRow.LPE2En = Get_Descriptive_LPEEnable(strLPE2En)

                strInTolEn = .Int_Tol_En
                myRow.Int_Tol_En = Get_Descriptive_IntTolEnable(strInTolEn)

                strLossMethod = .Loss_Method
                myRow.Loss_Method = Get_Descriptive_LossMethod(strLossMethod)

                ' Only numeric structure numbers are converted; a textual value is left as is.
                ' CType rounds a fractional numeric string with halves going to even, so "2.5"
                ' gives 2 and "3.5" gives 4. A value outside the Integer range throws
                ' OverflowException.
                If (IsNumeric(.StructNum)) Then
                    Dim structNumNumeric As Integer = CType(.StructNum, Integer)
                    ' A number matching no known structure constant turns the field into "".
                    .StructNum = GetStructureNameByNumber(structNumNumeric)
                End If
            End With
        Next
    End Sub

    '===========================================================================================
    ''' <summary>
    ''' This function takes the structure number and returns the string name for the structure.
    ''' </summary>
    Public Function GetStructureNameByNumber(ByVal p_intStructureNumber As Integer) As String
        ' Maps a structure number to a fixed English name by comparing it with the
        ' CommonCE.MConstants structure constants. Unlike the other lookups in this class, these
        ' names do not come from the localized resources. A number that matches none of the cases
        ' returns "".
        Dim strStructureName As String = ""

        ' Select Case runs only the first Case whose constant equals the number, so if two
        ' constants share a value, the earlier case wins.
        Select Case p_intStructureNumber
            Case CommonCE.MConstants._intBROADSIDESTRIPLINE2S
                strStructureName = "Broadside Stripline 2S"
            Case CommonCE.MConstants._intBROADSIDESTRIPLINE3S
                strStructureName = "Broadside Stripline 3S"
            Case CommonCE.MConstants._intCOATEDCOPLANARSTRIPS1B
                strStructureName = "Coated Coplanar Strips 1B"
            Case CommonCE.MConstants._intCOATEDCOPLANARSTRIPS2B
                strStructureName = "Coated Coplanar Strips 2B"
            Case CommonCE.MConstants._intCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                strStructureName = "Coated Coplanar Strips With Lower GND 2B"
            Case CommonCE.MConstants._intCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                strStructureName = "Coated Coplanar Strips With Lower GND 1B"
            Case CommonCE.MConstants._intCOATEDCOPLANARWAVEGUIDE1B
                strStructureName = "Coated Coplanar Waveguide 1B"
            Case CommonCE.MConstants._intCOATEDCOPLANARWAVEGUIDE2B
                strStructureName = "Coated Coplanar Waveguide 2B"
            Case CommonCE.MConstants._intCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                strStructureName = "Coated Coplanar Waveguide With Lower GND 1B"
            Case CommonCE.MConstants._intCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                strStructureName = "Coated Coplanar Waveguide With Lower GND 2B"
            Case CommonCE.MConstants._intCOATEDMICROSTRIP1B
                strStructureName = "Coated Microstrip 1B"
            Case CommonCE.MConstants._intCOATEDMICROSTRIP2B
                strStructureName = "Coated Microstrip 2B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARSTRIPS1B
                strStructureName = "Diff Coated Coplanar Strips 1B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARSTRIPS2B
                strStructureName = "Diff Coated Coplanar Strips 2B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                strStructureName = "Diff Coated Coplanar Strips With Lower GND 1B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                strStructureName = "Diff Coated Coplanar Strips With Lower GND 2B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARWAVEGUIDE1B
                strStructureName = "Diff Coated Coplanar Waveguide 1B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARWAVEGUIDE2B
                strStructureName = "Diff Coated Coplanar Waveguide 2B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                strStructureName = "Diff Coated Coplanar Waveguide With Lower GND 1B"
            Case CommonCE.MConstants._intDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                strStructureName = "Diff Coated Coplanar Waveguide With Lower GND 2B"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARSTRIPS1B1A
                strStructureName = "Diff Embedded Coplanar Strips 1B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARSTRIPS2B1A
                strStructureName = "Diff Embedded Coplanar Strips 2B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
                strStructureName = "Diff Embedded Coplanar Strips With Lower GND 1B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
                strStructureName = "Diff Embedded Coplanar Strips With Lower GND 2B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A
                strStructureName = "Diff Embedded Coplanar Waveguide 1B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A
                strStructureName = "Diff Embedded Coplanar Waveguide 2B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
                strStructureName = "Diff Embedded Coplanar Waveguide With Lower GND 1B1A"
            Case CommonCE.MConstants._intDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
                strStructureName = "Diff Embedded Coplanar Waveguide With Lower GND 2B1A"
            Case CommonCE.MConstants._intDIFFOFFSETCOPLANARSTRIPS1B1A
                strStructureName = "Diff Offset Coplanar Strips 1B1A"
            Case CommonCE.MConstants._intDIFFOFFSETCOPLANARSTRIPS2B1A
                strStructureName = "Diff Offset Coplanar Strips 2B1A"
            Case CommonCE.MConstants._intDIFFOFFSETCOPLANARWAVEGUIDE1B1A
                strStructureName = "Diff Offset Coplanar Waveguide 1B1A"
            Case CommonCE.MConstants._intDIFFOFFSETCOPLANARWAVEGUIDE2B1A
                strStructureName = "Diff Offset Coplanar Waveguide 2B1A"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARSTRIPS1B
                strStructureName = "Diff Surface Coplanar Strips 1B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARSTRIPS2B
                strStructureName = "Diff Surface Coplanar Strips 2B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B
                strStructureName = "Diff Surface Coplanar Strips With Lower GND 1B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B
                strStructureName = "Diff Surface Coplanar Strips With Lower GND 2B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARWAVEGUIDE1B
                strStructureName = "Diff Surface Coplanar Waveguide 1B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARWAVEGUIDE2B
                strStructureName = "Diff Surface Coplanar Waveguide 2B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
                strStructureName = "Diff Surface Coplanar Waveguide With Lower GND 1B"
            Case CommonCE.MConstants._intDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
                strStructureName = "Diff Surface Coplanar Waveguide With Lower GND 2B"
            Case CommonCE.MConstants._intEDGECOUPLEDCOATEDMICROSTRIP1B
                strStructureName = "Edge Coupled Coated Microstrip 1B"
            Case CommonCE.MConstants._intEDGECOUPLEDCOATEDMICROSTRIP2B
                strStructureName = "Edge Coupled Coated Microstrip 2B"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A
                strStructureName = "Edge Coupled Embedded Microstrip 1B1A"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R
                strStructureName = "Edge Coupled Embedded Microstrip 1B1A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A
                strStructureName = "Edge Coupled Embedded Microstrip 1B2A"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A
                strStructureName = "Edge Coupled Embedded Microstrip 1E1B2A"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A
                strStructureName = "Edge Coupled Embedded Microstrip 2B1A"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R
                strStructureName = "Edge Coupled Embedded Microstrip 2B1A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A
                strStructureName = "Edge Coupled Embedded Microstrip 2B2A"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R
                strStructureName = "Edge Coupled Embedded Microstrip 2B2A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE1B1A
                strStructureName = "Edge Coupled Offset Stripline 1B1A"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE1B1A1R
                strStructureName = "Edge Coupled Offset Stripline 1B1A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE1B2A
                strStructureName = "Edge Coupled Offset Stripline 1B2A"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE1B2A1R
                strStructureName = "Edge Coupled Offset Stripline 1B2A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE2B1A
                strStructureName = "Edge Coupled Offset Stripline 2B1A"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE2B1A1R
                strStructureName = "Edge Coupled Offset Stripline 2B1A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE2B2A
                strStructureName = "Edge Coupled Offset Stripline 2B2A"
            Case CommonCE.MConstants._intEDGECOUPLEDOFFSETSTRIPLINE2B2A1R
                strStructureName = "Edge Coupled Offset Stripline 2B2A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDSURFACEMICROSTRIP1B
                strStructureName = "Edge Coupled Surface Microstrip 1B"
            Case CommonCE.MConstants._intEDGECOUPLEDSURFACEMICROSTRIP2B
                strStructureName = "Edge Coupled Surface Microstrip 2B"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R
                strStructureName = "Edge Coupled Embedded Microstrip 1B2A1R"
            Case CommonCE.MConstants._intEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A
                strStructureName = "Edge Coupled Embedded Microstrip 1E1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPS1B1A
                strStructureName = "Embedded Coplanar Strips 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPS2B1A
                strStructureName = "Embedded Coplanar Strips 2B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
                strStructureName = "Embedded Coplanar Strips With Lower GND 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
                strStructureName = "Embedded Coplanar Strips With Lower GND 2B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARWAVEGUIDE1B1A
                strStructureName = "Embedded Coplanar Waveguide 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARWAVEGUIDE2B1A
                strStructureName = "Embedded Coplanar Waveguide 2B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
                strStructureName = "Embedded Coplanar Waveguide With Lower GND 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
                strStructureName = "Embedded Coplanar Waveguide With Lower GND 2B1A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP1B1A
                strStructureName = "Embedded Microstrip 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP1B2A
                strStructureName = "Embedded Microstrip 1B2A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP1E1B1A
                strStructureName = "Embedded Microstrip 1E1B1A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP1E1B2A
                strStructureName = "Embedded Microstrip 1E1B2A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP2B1A
                strStructureName = "Embedded Microstrip 2B1A"
            Case CommonCE.MConstants._intEMBEDDEDMICROSTRIP2B2A
                strStructureName = "Embedded Microstrip 2B2A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
                strStructureName = "Embedded Coplanar Strips With Lower GND 1B1A"
            Case CommonCE.MConstants._intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
                strStructureName = "Embedded Coplanar Strips With Lower GND 2B1A"
            Case CommonCE.MConstants._intOFFSETCOPLANARSTRIPS1B1A
                strStructureName = "Offset Coplanar Strips 1B1A"
            Case CommonCE.MConstants._intOFFSETCOPLANARSTRIPS2B1A
                strStructureName = "Offset Coplanar Strips 2B1A"
            Case CommonCE.MConstants._intOFFSETCOPLANARWAVEGUIDE1B1A
                strStructureName = "Offset Coplanar Waveguide 1B1A"
            Case CommonCE.MConstants._intOFFSETCOPLANARWAVEGUIDE2B1A
                strStructureName = "Offset Coplanar Waveguide 2B1A"
            Case CommonCE.MConstants._intOFFSETSTRIPLINE1B1A
                strStructureName = "Offset Stripline 1B1A"
            Case CommonCE.MConstants._intOFFSETSTRIPLINE1B2A
                strStructureName = "Offset Stripline 1B2A"
            Case CommonCE.MConstants._intOFFSETSTRIPLINE2B1A
                strStructureName = "Offset Stripline 2B1A"
            Case CommonCE.MConstants._intOFFSETSTRIPLINE2B2A
                strStructureName = "Offset Stripline 2B2A"
            Case CommonCE.MConstants._intSURFACECOPLANARSTRIPS1B
                strStructureName = "Surface Coplanar Strips 1B"
            Case CommonCE.MConstants._intSURFACECOPLANARSTRIPS2B
                strStructureName = "Surface Coplanar Strips 2B"
            Case CommonCE.MConstants._intSURFACECOPLANARSTRIPSWITHLOWERGND1B
                strStructureName = "Surface Coplanar Strips With Lower GND 1B"
            Case CommonCE.MConstants._intSURFACECOPLANARSTRIPSWITHLOWERGND2B
                strStructureName = "Surface Coplanar Strips With Lower GND 2B"
            Case CommonCE.MConstants._intSURFACECOPLANARWAVEGUIDE1B
                strStructureName = "Surface Coplanar Waveguide 1B"
            Case CommonCE.MConstants._intSURFACECOPLANARWAVEGUIDE2B
                strStructureName = "Surface Coplanar Waveguide 2B"
            Case CommonCE.MConstants._intSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
                strStructureName = "Surface Coplanar Waveguide With Lower GND 1B"
            Case CommonCE.MConstants._intSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
                strStructureName = "Surface Coplanar Waveguide With Lower GND 2B"
            Case CommonCE.MConstants._intSURFACEMICROSTRIP1B
                strStructureName = "Surface Microstrip 1B"
            Case CommonCE.MConstants._intSURFACEMICROSTRIP2B
                strStructureName = "Surface Microstrip 2B"
        End Select

        Return strStructureName
    End Function

#Region "Translate Descriptive on Tab content..."

    ''' <summary>
    ''' Codes 0, 1 and 2 map to the default, user and normalised loss method texts. Any other number
    ''' gives "????" (four marks, not the five the other lookups use), and non-numeric input gives
    ''' "". Every lookup below uses the same IsNumeric-then-CType pattern, so a numeric string such
    ''' as "1.0" is treated as code 1.
    ''' </summary>
    Private Function Get_Descriptive_LossMethod(ByVal OrigLossMethod As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigLossMethod)) Then
            Select Case CType(OrigLossMethod, Integer)
                Case 0
                    strData = _locStringResource.GetString("LOSS_METHOD_DEFAULT")
                Case 1
                    strData = _locStringResource.GetString("LOSS_METHOD_USER")
                Case 2
                    strData = _locStringResource.GetString("LOSS_METHOD_NORMALISED")
                Case Else
                    strData = "????"
            End Select
        End If

        Return strData
    End Function

    ''' <summary>
    ''' Yes/no translation for Int_Tol_En: 0 gives the localized NO and 1 the localized YES. There
    ''' is no Case Else, so any other number returns "", just like non-numeric input.
    ''' </summary>
    Private Function Get_Descriptive_IntTolEnable(ByVal OrigIntTolEn As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigIntTolEn)) Then
            Select Case CType(OrigIntTolEn, Integer)
                Case 0
                    strData = _locStringResource.GetString("NO")
                Case 1
                    strData = _locStringResource.GetString("YES")
            End Select
        End If

        Return strData
    End Function

    ''' <summary>
    ''' Uses the same 0/1 to NO/YES mapping; other numbers and non-numeric input return "".
    ''' </summary>
    Private Function Get_Descriptive_LPEEnable(ByVal OrigLPEEn As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigLPEEn)) Then
            Select Case CType(OrigLPEEn, Integer)
                Case 0
                    strData = _locStringResource.GetString("NO")
                Case 1
                    strData = _locStringResource.GetString("YES")
            End Select
        End If

        Return strData
    End Function

    ''' <summary>
    ''' Only class 0 is known, and it becomes the fixed text "TDR" rather than a resource string;
    ''' every other number gives "?????".
    ''' </summary>
    Private Function Get_Descriptive_InstrumentClass(ByVal OrigInstrumentClass_Value As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigInstrumentClass_Value)) Then
            Select Case CType(OrigInstrumentClass_Value, Integer)
                Case 0
                    strData = "TDR"
                Case Else
                    strData = "?????"
            End Select
        End If
        Return strData
    End Function

    ''' <summary>
    ''' The meaning of the code depends on the log version. From 21.11 the field is a five-state
    ''' status in which 0 means calibrated, while older logs use 0 for uncalibrated and 1 for
    ''' calibrated. For example, a value of 0 reads as CALIBRATED in a 21.11 log but as
    ''' UNCALIBRATED_UNKNOWN in an 18.05 log.
    ''' </summary>
    Private Function Get_Descriptive_ValidCal(ByVal OrigValidCal_Value As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigValidCal_Value)) Then
            ' The version is parsed only after the input proves numeric, so a non-numeric value
            ' returns "" without touching the version string.
            If IsLogFile_Version21_11_Or_Higher() Then
                Select Case CType(OrigValidCal_Value, Integer)
                    Case 0
                        strData = _locStringResource.GetString("CALIBRATED")
                    Case 1
                        strData = _locStringResource.GetString("UNCALIBRATED_UNKNOWN")
                    Case 2
                        strData = _locStringResource.GetString("UNCALIBRATED_WARMINGUP")
                    Case 3
                        strData = _locStringResource.GetString("UNCALIBRATED_CAL_DATE_EXPIRED")
                    Case 4
                        strData = _locStringResource.GetString("UNCALIBRATED_SELF_TEST_FAIL")
                    Case Else
                        strData = "?????"
                End Select
            Else
                Select Case CType(OrigValidCal_Value, Integer)
                    Case 0
                        strData = _locStringResource.GetString("UNCALIBRATED_UNKNOWN")
                    Case 1
                        strData = _locStringResource.GetString("CALIBRATED")
                    Case Else
                        strData = "?????"
                End Select
            End If
        End If

        Return strData
    End Function

    ''' <summary>
    ''' Compares with System.Version rather than as text, so each component is ordered as a whole
    ''' number. "22.01" counts as higher, while "21.2" counts as lower than "21.11" because minor 2
    ''' is less than 11. A string that Version cannot parse throws from the constructor.
    ''' </summary>
    Public Function IsLogFile_Version21_11_Or_Higher() As Boolean
        Dim verDataLogVersion As New Version(_citsData.CITS_DataLog_Version)
        Dim verThreshold As New Version("21.11")

        If (verDataLogVersion >= verThreshold) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Maps Zs codes 0, 1 and 2 to untested, pass and fail; other numbers give "?????".
    ''' </summary>
    Private Function Get_Descriptive_Zs_Result_Value(ByVal OrigZsValue As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigZsValue)) Then
            Select Case CType(OrigZsValue, Integer)
                Case 0
                    strData = _locStringResource.GetString("RESULT_UNTESTED")
                Case 1
                    strData = _locStringResource.GetString("RESULT_PASS")
                Case 2
                    strData = _locStringResource.GetString("RESULT_FAIL")
                Case Else
                    strData = "?????"
            End Select
        End If

        Return strData
    End Function
    ''' <summary>
    ''' Maps board side 0 to bottom and 1 to top; other numbers give "?????".
    ''' </summary>
    Private Function Get_Descriptive_Side_Value(ByVal OrigSideValue As String) As String
        Dim strData As String = ""

        If (IsNumeric(OrigSideValue)) Then
            Select Case CType(OrigSideValue, Integer)
                Case 0
                    strData = _locStringResource.GetString("BOARD_SIDE_BOTTOM")
                Case 1
                    strData = _locStringResource.GetString("BOARD_SIDE_TOP")
                Case Else
                    strData = "?????"
            End Select
        End If

        Return strData
    End Function

    '================================================================================
    'This sub translates the result column so it reports "Passed" or "Failed".
    Private Function Get_Descriptive_Result(ByVal pstrResult As String) As String
        ' From log version 17.05, code 2 became an intermediate result and fail moved to code 3.
        ' So code 2 reads as intermediate in a 17.05 log but as fail in a 15.01 log. The two If
        ' blocks below are mutually exclusive, so exactly one table applies to numeric input.
        Dim strData As String = ""
        ' This is built before the IsNumeric test, so an unparseable version string throws even
        ' when the result value itself is not numeric.
        Dim verDataLogVers As New Version(_citsData.CITS_DataLog_Version)

        If (IsNumeric(pstrResult)) Then

            If verDataLogVers >= New Version("17.05") Then
                Select Case CType(pstrResult, Integer)
                    Case 0
                        strData = _locStringResource.GetString("RESULT_UNTESTED")
                    Case 1
                        strData = _locStringResource.GetString("RESULT_PASS")
                    Case 3
                        strData = _locStringResource.GetString("RESULT_FAIL")
                    Case 2
                        strData = _locStringResource.GetString("RESULT_INTERMEDIATE") ' or "Manual", depending on the testmeth value
                    Case Else
                        strData = "?????"
                End Select
            End If

            If verDataLogVers < New Version("17.05") Then
                Select Case CType(pstrResult, Integer)
                    Case 0
                        strData = _locStringResource.GetString("RESULT_UNTESTED")
                    Case 1
                        strData = _locStringResource.GetString("RESULT_PASS")
                    Case 2
                        strData = _locStringResource.GetString("RESULT_FAIL")
                    Case Else
                        strData = "?????"
                End Select
            End If
        End If

        Return strData
    End Function

    '================================================================================
    ' Translates the horizontal unit column enumerated value to a descriptive test value
    Private Function Get_Descriptive_Horizontal_Unit(ByVal pstrUnit As String) As String
        ' Horizontal unit codes 0 to 5 map in order to feet, inches, metres, millimetres,
        ' nanoseconds and picoseconds; other numbers give "?????".
        Dim strData As String = ""

        If (IsNumeric(pstrUnit)) Then
            Select Case CType(pstrUnit, Integer)
                Case 0
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_FEET")
                Case 1
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_INCHES")
                Case 2
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_METRES")
                Case 3
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_MILLIMETRES")
                Case 4
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_NANOSECS")
                Case 5
                    strData = _locStringResource.GetString("HORIZONTAL_UNIT_PICOSECS")
                Case Else
                    strData = "?????"
            End Select
        End If
        Return strData
    End Function

    '================================================================================
    ' Translates the horizontal unit column enumerated value to its unit abbreviation
    Private Function Get_Descriptive_Horizontal_Unit_Abbreviation(ByVal pstrUnit As String) As String
        ' Uses the same code table as Get_Descriptive_Horizontal_Unit but returns fixed,
        ' non-localized abbreviations with a leading space, so they can follow a number directly;
        ' code 3 gives " mm". Unlike the full-name lookup, an unknown number returns "".
        Dim strData As String = ""

        If (IsNumeric(pstrUnit)) Then
            Select Case CType(pstrUnit, Integer)
                Case 0
                    strData = " ft"
                Case 1
                    strData = " in"
                Case 2
                    strData = " m"
                Case 3
                    strData = " mm"
                Case 4
                    strData = " ns"
                Case 5
                    strData = " ps"
            End Select
        End If
        Return strData
    End Function

    '================================================================================
    ' Translates the structure differential state enumerated value to a descriptive test value
    Private Function Get_Descriptive_Structure_PreV15_01(ByVal OrigDifferentialFlag As String) As String
        ' Used only for logs older than 15.01, where the field is a plain differential flag. 0
        ' gives NO, 1 gives YES and any other number gives "?????".
        Dim strData As String = ""

        If (IsNumeric(OrigDifferentialFlag)) Then
            Select Case CType(OrigDifferentialFlag, Integer)
                Case 0
                    strData = _locStringResource.GetString("NO")
                Case 1
                    strData = _locStringResource.GetString("YES")
                Case Else
                    strData = "?????"
            End Select
        End If

        Return strData
    End Function


    '================================================================================
    ' Translates the structure differential state enumerated value to a descriptive test value
    Private Function Get_Descriptive_Structure_PostV15_01(ByVal OrigDifferentialFlag As String) As String
        ' Used for logs from 15.01 onward; codes 0, 1 and 2 are single-ended, differential and
        ' groundless differential.
        Dim strData As String = ""

        If (IsNumeric(OrigDifferentialFlag)) Then
            Select Case CType(OrigDifferentialFlag, Integer)
                Case 0
                    strData = _locStringResource.GetString("STRUCTURE_SINGLE_ENDED")
                Case 1
                    strData = _locStringResource.GetString("STRUCTURE_DIFFERENTIAL")
                Case 2
                    strData = _locStringResource.GetString("STRUCTURE_GROUNDLESS_DIFFERENTIAL")
                Case Else
                    strData = "?????"
            End Select
        End If

        Return strData
    End Function


    '================================================================================
    ' test method is whether testing for compliance  via AVG, LowEnv, HighEnv values
    Private Function Get_Descriptive_TestMethod(ByVal pstrTestMethod As String) As String
        ' Codes 0, 1 and 2 map to the average, absolute and envelope test methods; other numbers
        ' give "?????".
        Dim strData As String = ""

        If (IsNumeric(pstrTestMethod)) Then
            Select Case CType(pstrTestMethod, Integer)
                Case 0
                    strData = _locStringResource.GetString("TEST_METHOD_AVERAGE")
                Case 1
                    strData = _locStringResource.GetString("TEST_METHOD_ABSOLUTE")
                Case 2
                    strData = _locStringResource.GetString("TEST_METHOD_ENVELOPE")
                Case Else
                    strData = "?????"
            End Select

        End If

        Return strData
    End Function

    '==============================================================================================
    Private Function Get_Descriptive_Range_Vertical(ByVal pstrVal As String) As String
        ' Codes step down the vertical scale from 50 through 20, 10, 5 and 2 to 1 ohm per
        ' division. The number is fixed text and only the unit suffix comes from the resources, so
        ' code 3 gives "5" followed by the V_UNIT_OHMS_PER_DIV string. Other numbers give "?????".
        Dim strData As String = ""

        If (IsNumeric(pstrVal)) Then
            Select Case CType(pstrVal, Integer)
                Case 0
                    strData = "50" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case 1
                    strData = "20" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case 2
                    strData = "10" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case 3
                    strData = "5" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case 4
                    strData = "2" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case 5
                    strData = "1" & _locStringResource.GetString("V_UNIT_OHMS_PER_DIV")
                Case Else
                    strData = "?????"
            End Select

        End If

        Return strData
    End Function

#End Region

    '==============================================================================================
    '   Saves the _citsData.CITS_RawDataRawStringArrayLst list to the disk.
    Public Sub Save_CITS_GALROREN_File(ByVal strFilename As String)
        ' Passing False for append creates the file or overwrites it from the start, so no
        ' truncation step is needed, unlike MarkReadData_As_Old, which opens an existing file and
        ' sets its length to zero. There is no Try block here, so an I/O failure reaches the
        ' caller. Entries are written in list order with Encoding.Default, the same encoding the
        ' marking pass uses.
        Dim objFileWriter As New StreamWriter(strFilename, False, System.Text.Encoding.Default)

        ' Write data to file stream line by line
        For i As Integer = 0 To _citsData.CITS_RawDataRawStringArrayLst.Count - 1
            ' ToString is called on each entry, so a Nothing entry would throw
            ' NullReferenceException.
            objFileWriter.WriteLine(_citsData.CITS_RawDataRawStringArrayLst.Item(i).ToString)
        Next
        ' Save the data entities to disk....
        objFileWriter.Close()
    End Sub

End Class
End Namespace
