' Persists the user's selected test-list fields and datalog fields in the registry, one subkey per
' version label under Settings\TestFields and Settings\DataLogFields, and renders some of those
' selections as text for debugging. Each read method fetches the stored field IDs for every subkey
' through _regOps and turns them into field objects with ConvertFieldIDs_ToFieldObjects, filling
' one class field per subkey. Each save method writes those same fields back to the same subkeys.
' The read and save methods for one kind therefore form a pair whose key paths and field
' assignments must stay matched. The DEBUG_Dump functions each walk one list and return one
' "FieldID | FieldName" line per entry.
Imports CITS_Proc
Partial Public Class COptionsSettings_CITS_TestList_And_Datalog
    'dirty code needed for now for datalog

  'list of fields possible to show in CITS Datalog Options page



    ''' <summary>
    ''' Note: If the registry does not exist, then the set returns "nothing"
    ''' </summary>
    Private Sub Read_RegistrySetting_SelectedTestListFields()
        'now populate the selected fields collection
        _testList_SelectedFields_ArrayList_v21_11 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v21.11"))

        ' Every line here follows one pattern: read the values stored under a version subkey,
        ' convert the field IDs to field objects, and assign the result to that version's field,
        ' replacing what the field held. The lines do not depend on each other, so their order is
        ' free. Each path must be the same string used in
        ' Save_RegistrySetting_SelectedTestListFields, or a saved selection would never be read
        ' back.
        _testList_SelectedFields_ArrayList_v18_05 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v18.05"))

        _testList_SelectedFields_ArrayList_v17_10 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.10"))

        _testList_SelectedFields_ArrayList_v17_05 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.05"))

        _testList_SelectedFields_ArrayList_v15_01 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v15.01"))
        _testList_SelectedFields_ArrayList_v14_11 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v14.11"))
        _testList_SelectedFields_ArrayList_v2_00 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v2.00"))
        ' Versions 1.91 and 1.90 share the single subkey v1.91_v1.90 and a single field, so both
        ' versions always see the same selection.
        _testList_SelectedFields_ArrayList_v1_91_and_v1_90 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.91_v1.90"))
        _testList_SelectedFields_ArrayList_v1_80 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.80"))
        _testList_SelectedFields_ArrayList_v1_61 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.61"))
        _testList_SelectedFields_ArrayList_v1_60 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.60"))
        _testList_SelectedFields_ArrayList_v1_50 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.50"))
        _testList_SelectedFields_ArrayList_v1_40 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.40"))

        _testList_SelectedFields_ArrayList_v1_20 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.20"))

        ' v1.10 is the last of fifteen subkeys read here. The datalog reader and both save methods
        ' walk the same fifteen labels in the same descending order.
        _testList_SelectedFields_ArrayList_v1_10 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.10"))

    End Sub
    ''' <summary>
    ''' Note: If the registry does not exist, then the set returns "nothing"
    ''' </summary>

    Private Sub Read_RegistrySetting_SelectedDataLogFields()
        'now populate the selected fields collection
        _dataLog_SelectedFields_ArrayList_v21_11 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v21.11"))

        ' Same pattern as the test-list reader, but under DataLogFields and into the _dataLog_
        ' fields. A version's datalog selection is therefore stored and loaded apart from its
        ' test-list selection.
        _dataLog_SelectedFields_ArrayList_v18_05 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v18.05"))
        _dataLog_SelectedFields_ArrayList_v17_10 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.10"))
        _dataLog_SelectedFields_ArrayList_v17_05 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.05"))
        _dataLog_SelectedFields_ArrayList_v15_01 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v15.01"))
        _dataLog_SelectedFields_ArrayList_v14_11 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v14.11"))
        _dataLog_SelectedFields_ArrayList_v2_00 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v2.00"))
        ' The shared v1.91_v1.90 subkey is used here as well, so the datalog side groups those two
        ' versions exactly as the test-list side does.
        _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.91_v1.90"))
        _dataLog_SelectedFields_ArrayList_v1_80 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.80"))
        _dataLog_SelectedFields_ArrayList_v1_61 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.61"))
        _dataLog_SelectedFields_ArrayList_v1_60 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.60"))

        _dataLog_SelectedFields_ArrayList_v1_50 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.50"))

        _dataLog_SelectedFields_ArrayList_v1_40 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.40"))

        _dataLog_SelectedFields_ArrayList_v1_20 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.20"))

        ' Adding a version label means adding a line here, a matching line in
        ' Save_RegistrySetting_SelectedDatalogFields, and a field to hold the list. A label
        ' present in only one of the two methods would either never be saved or never be loaded.
        _dataLog_SelectedFields_ArrayList_v1_10 = ConvertFieldIDs_ToFieldObjects(_regOps.ReadRegistrySettings_Recursive_Values_From_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.10"))

    End Sub


    ''' <summary>
    ''' Writes each test-list field to the subkey its reader loads it from. The field objects are
    ''' passed as they are and _regOps decides how they are stored. For a save followed by a read to
    ''' give the selection back, what is written must be something ConvertFieldIDs_ToFieldObjects
    ''' can turn back into field objects.
    ''' </summary>
    Private Sub Save_RegistrySetting_SelectedTestListFields()
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v21.11", _testList_SelectedFields_ArrayList_v21_11)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v18.05", _testList_SelectedFields_ArrayList_v18_05)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.10", _testList_SelectedFields_ArrayList_v17_10)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.05", _testList_SelectedFields_ArrayList_v17_05)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v15.01", _testList_SelectedFields_ArrayList_v15_01)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v14.11", _testList_SelectedFields_ArrayList_v14_11)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v2.00", _testList_SelectedFields_ArrayList_v2_00)
        ' One write stores the combined 1.91 and 1.90 selection, matching the single read of that
        ' subkey.
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.91_v1.90", _testList_SelectedFields_ArrayList_v1_91_and_v1_90)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.80", _testList_SelectedFields_ArrayList_v1_80)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.61", _testList_SelectedFields_ArrayList_v1_61)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.60", _testList_SelectedFields_ArrayList_v1_60)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.50", _testList_SelectedFields_ArrayList_v1_50)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.40", _testList_SelectedFields_ArrayList_v1_40)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.20", _testList_SelectedFields_ArrayList_v1_20)
        ' Every field is written on each save, not only the ones that changed. A save therefore
        ' writes all fifteen test-list subkeys from the current in-memory lists.
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.10", _testList_SelectedFields_ArrayList_v1_10)

    End Sub


    ''' <summary>
    ''' Datalog counterpart of the test-list save. Its fifteen paths match
    ''' Read_RegistrySetting_SelectedDataLogFields line for line, under DataLogFields rather than
    ''' TestFields.
    ''' </summary>
    Private Sub Save_RegistrySetting_SelectedDatalogFields()
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v21.11", _dataLog_SelectedFields_ArrayList_v21_11)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v18.05", _dataLog_SelectedFields_ArrayList_v18_05)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.10", _dataLog_SelectedFields_ArrayList_v17_10)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.05", _dataLog_SelectedFields_ArrayList_v17_05)

        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v15.01", _dataLog_SelectedFields_ArrayList_v15_01)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v14.11", _dataLog_SelectedFields_ArrayList_v14_11)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v2.00", _dataLog_SelectedFields_ArrayList_v2_00)
        ' Shared subkey again: the single datalog field for 1.91 and 1.90 goes to v1.91_v1.90.
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.91_v1.90", _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.80", _dataLog_SelectedFields_ArrayList_v1_80)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.61", _dataLog_SelectedFields_ArrayList_v1_61)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.60", _dataLog_SelectedFields_ArrayList_v1_60)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.50", _dataLog_SelectedFields_ArrayList_v1_50)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.40", _dataLog_SelectedFields_ArrayList_v1_40)
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.20", _dataLog_SelectedFields_ArrayList_v1_20)
        ' The values written are whatever the fields hold at the time of the call. Changes made to
        ' the lists after this call are not stored until the next save.
        _regOps.WriteRegistrySettings_Recursive_Values_To_Key("Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.10", _dataLog_SelectedFields_ArrayList_v1_10)
    End Sub

    'these are for debug only

    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_91_And_v1_90() As String
        ' The result grows by appending one line per entry. For an empty list the loop bound is 0
        ' To -1, the body never runs, and the empty string comes back.
        Dim oOutput As String = ""
        ' Count is read without a check, so the list has to be assigned first, which the datalog
        ' reader does.
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90(iIndex)
            Dim oField_Name As String = ""

            ' With Visual Basic string equality, = "" is true both for a zero-length name and for
            ' Nothing. Either case prints as {Empty} instead of leaving the line ending in "| ".
            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            ' Example: an entry with FieldID 12 and no name adds "12 | {Empty}" and a CR LF pair.
            ' The & operator turns FieldID into text, so the ID is printed in its default string
            ' form.
            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Same line format as the dump above, applied to the v1.80 datalog list. Entries come out in
    ''' list order, which shows the order in which the fields are held.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_80() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_80.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_80(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Dumps the v1.60 datalog list. Like every dump here, it only reads the list, so calling it
    ''' between a read and a save has no effect on what is saved.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_60() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_60.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_60(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Dumps the v1.50 datalog list. Each line is the ID, a space, a vertical bar, a space and the
    ''' name, so the text can be split on " | " to get the two parts back, as long as no name itself
    ''' contains that sequence.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_50() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_50.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_50(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Dumps the v1.40 datalog list. The output ends with a CR LF after the last entry, so
    ''' splitting it on line breaks yields one trailing empty item.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_40() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_40.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_40(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Dumps the v1.20 datalog list. For three entries the loop visits indexes 0, 1 and 2, since
    ''' the upper bound is Count - 1 = 2.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_20() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_20.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_20(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.10 datalog list, the oldest label with a dump on the datalog side.
    ''' </summary>
    Public Function DEBUG_Dump_DataLog_SelectedFields_ArrayList_v1_10() As String
        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _dataLog_SelectedFields_ArrayList_v1_10.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _dataLog_SelectedFields_ArrayList_v1_10(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' The test-list dumps repeat the datalog dumps line for line for the same seven labels, from
    ''' v1.91_v1.90 down to v1.10. They read the _testList_ fields instead, which
    ''' Read_RegistrySetting_SelectedTestListFields fills.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_91_And_v1_90() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_91_and_v1_90.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_91_and_v1_90(iIndex)
            Dim oField_Name As String = ""

            ' A name that is Nothing or of zero length prints as {Empty}, the same rule as on the
            ' datalog side.
            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.80 test-list list in stored order, one line per entry.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_80() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_80.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_80(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function

    ''' <summary>
    ''' Dumps the v1.60 test-list list. It only reads the list and returns text, leaving the field
    ''' as it was.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_60() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_60.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_60(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.50 test-list list. Two entries with IDs 3 and 5 and names A and B would give "3
    ''' | A" and "5 | B" on separate lines.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_50() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_50.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_50(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.40 test-list list. An unassigned list fails at Count, so call it after the
    ''' test-list reader.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_40() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_40.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_40(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.20 test-list list. Each entry is fetched by index from 0 up to Count - 1.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_20() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_20.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_20(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


    ''' <summary>
    ''' Dumps the v1.10 test-list list, the last of the seven test-list dumps.
    ''' </summary>
    Public Function DEBUG_Dump_TestListFields_ArrayList_v1_10() As String

        Dim oOutput As String = ""
        For iIndex As Integer = 0 To _testList_SelectedFields_ArrayList_v1_10.Count - 1

            Dim oItem As CCITS_DataFieldHeader
            oItem = _testList_SelectedFields_ArrayList_v1_10(iIndex)
            Dim oField_Name As String = ""

            If oItem.FieldName = "" Then
                oField_Name = "{Empty}"
            Else
                oField_Name = oItem.FieldName
            End If

            ' Each pass builds a new string from the text so far plus one more line, so the
            ' returned text lists the entries in index order.
            oOutput = oOutput & oItem.FieldID & " | " & oField_Name & vbCrLf
        Next

        Return oOutput
    End Function


End Class
