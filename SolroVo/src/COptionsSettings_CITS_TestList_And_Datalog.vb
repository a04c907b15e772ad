' Keeps four field lists for each supported CITS data-log version: the fields available and
' selected for the test list, and the fields available and selected for the data log. The
' constructor fills the available-field lists for every version up front and then reads the saved
' settings. Every public getter reads CITS_DataLog_Version from the shared CITS data object at
' call time. Changing the version on that object therefore changes which lists are handed out,
' without rebuilding anything. Versions 1.91 and 1.90 share one set of lists.
Imports System.Drawing
Imports CommonCE

Partial Public Class COptionsSettings_CITS_TestList_And_Datalog
#Region "CLASS MEMBER VARIABLES"
    ''' <summary>
    ''' Reference to the caller's CITS data object, not a copy. Its CITS_DataLog_Version picks which
    ''' version's lists the getters and the rebuild method use, and its GetFieldObj_ByID resolves
    ''' field IDs.
    ''' </summary>
    Private _CITSDataRef As CITS_Proc.CCITS_Data
    ''' <summary>
    ''' Declaring several names with As New gives each name its own ArrayList instance, so the four
    ''' lists of a version never alias one another. Each following line repeats the same four-list
    ''' pattern for one version.
    ''' </summary>
    Private _testList_AvailableFields_ArrayList_v21_11, _testList_SelectedFields_ArrayList_v21_11, _dataLog_AvailableFields_ArrayList_v21_11, _dataLog_SelectedFields_ArrayList_v21_11 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v18_05, _testList_SelectedFields_ArrayList_v18_05, _dataLog_AvailableFields_ArrayList_v18_05, _dataLog_SelectedFields_ArrayList_v18_05 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v17_10, _testList_SelectedFields_ArrayList_v17_10, _dataLog_AvailableFields_ArrayList_v17_10, _dataLog_SelectedFields_ArrayList_v17_10 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v17_05, _testList_SelectedFields_ArrayList_v17_05, _dataLog_AvailableFields_ArrayList_v17_05, _dataLog_SelectedFields_ArrayList_v17_05 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v15_01, _testList_SelectedFields_ArrayList_v15_01, _dataLog_AvailableFields_ArrayList_v15_01, _dataLog_SelectedFields_ArrayList_v15_01 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v14_11, _testList_SelectedFields_ArrayList_v14_11, _dataLog_AvailableFields_ArrayList_v14_11, _dataLog_SelectedFields_ArrayList_v14_11 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v2_00, _testList_SelectedFields_ArrayList_v2_00, _dataLog_AvailableFields_ArrayList_v2_00, _dataLog_SelectedFields_ArrayList_v2_00 As New ArrayList
    ''' <summary>
    ''' One set of four lists serves both versions 1.91 and 1.90, because the version switches map
    ''' either string here.
    ''' </summary>
    Private _testList_AvailableFields_ArrayList_v1_91_and_v1_90, _testList_SelectedFields_ArrayList_v1_91_and_v1_90, _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90, _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_80, _testList_SelectedFields_ArrayList_v1_80, _dataLog_AvailableFields_ArrayList_v1_80, _dataLog_SelectedFields_ArrayList_v1_80 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_60, _testList_SelectedFields_ArrayList_v1_60, _dataLog_AvailableFields_ArrayList_v1_60, _dataLog_SelectedFields_ArrayList_v1_60 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_61, _testList_SelectedFields_ArrayList_v1_61, _dataLog_AvailableFields_ArrayList_v1_61, _dataLog_SelectedFields_ArrayList_v1_61 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_50, _testList_SelectedFields_ArrayList_v1_50, _dataLog_AvailableFields_ArrayList_v1_50, _dataLog_SelectedFields_ArrayList_v1_50 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_40, _testList_SelectedFields_ArrayList_v1_40, _dataLog_AvailableFields_ArrayList_v1_40, _dataLog_SelectedFields_ArrayList_v1_40 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_20, _testList_SelectedFields_ArrayList_v1_20, _dataLog_AvailableFields_ArrayList_v1_20, _dataLog_SelectedFields_ArrayList_v1_20 As New ArrayList
    Private _testList_AvailableFields_ArrayList_v1_10, _testList_SelectedFields_ArrayList_v1_10, _dataLog_AvailableFields_ArrayList_v1_10, _dataLog_SelectedFields_ArrayList_v1_10 As New ArrayList
    Private _regOps As New CRegOps
#End Region

    ''' <summary>
    ''' The argument is only read, so ByRef changes nothing here, and the object is shared with the
    ''' caller. Every version's lists are built, not only the current one's, so a version chosen
    ''' later already has them. All Init calls run before ReadAllSettingsFromRegistry, so the
    ''' available lists already exist when it is called.
    ''' </summary>
    Public Sub New(ByRef pCITSData As CITS_Proc.CCITS_Data)
        'set variables
        _CITSDataRef = pCITSData

        'build all available test field collections
        Init_Test_AvailableFieldsCollection_v21_11()
        Init_DataLog_AvailableFieldsCollection_v21_11()

        Init_Test_AvailableFieldsCollection_v18_05()
        Init_DataLog_AvailableFieldsCollection_v18_05()

        Init_Test_AvailableFieldsCollection_v17_10()
        Init_DataLog_AvailableFieldsCollection_v17_10()

        Init_Test_AvailableFieldsCollection_v17_05()
        Init_DataLog_AvailableFieldsCollection_v17_05()

        Init_Test_AvailableFieldsCollection_v15_01()
        Init_DataLog_AvailableFieldsCollection_v15_01()

        Init_Test_AvailableFieldsCollection_v14_11()
        Init_DataLog_AvailableFieldsCollection_v14_11()

        Init_Test_AvailableFieldsCollection_v2_00()
        Init_DataLog_AvailableFieldsCollection_v2_00()

        Init_Test_AvailableFieldsCollection_v1_91_and_v1_90()
        Init_DataLog_AvailableFieldsCollection_v1_91_and_v1_90()

        Init_Test_AvailableFieldsCollection_v1_80()
        Init_DataLog_AvailableFieldsCollection_v1_80()

        Init_Test_AvailableFieldsCollection_v1_61()
        Init_DataLog_AvailableFieldsCollection_v1_61()

        Init_Test_AvailableFieldsCollection_v1_60()
        Init_DataLog_AvailableFieldsCollection_v1_60()

        Init_Test_AvailableFieldsCollection_v1_50()
        Init_DataLog_AvailableFieldsCollection_v1_50()

        Init_Test_AvailableFieldsCollection_v1_40()
        Init_DataLog_AvailableFieldsCollection_v1_40()

        Init_Test_AvailableFieldsCollection_v1_20()
        Init_DataLog_AvailableFieldsCollection_v1_20()

        Init_Test_AvailableFieldsCollection_v1_10()
        Init_DataLog_AvailableFieldsCollection_v1_10()

        'read all user settings from registry
        ReadAllSettingsFromRegistry()
    End Sub

#Region "GET SELECTED AND AVAILABLE COLLECTIONS (based on current dataLog version)"
    ''' <summary>
    ''' Matches the version string exactly: "18.05" returns the v18_05 list, while "18.5" matches no
    ''' case. For any unmatched string, control reaches End Function and the function returns
    ''' Nothing rather than an empty list. The stored list itself is returned, not a copy, so a
    ''' caller adding or removing items changes this object's state.
    ''' </summary>
    Public Function getTestList_AvailableFields_ArrayList_For_CurrentVersion() As ArrayList
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case "21.11" : Return _testList_AvailableFields_ArrayList_v21_11
            Case "18.05" : Return _testList_AvailableFields_ArrayList_v18_05
            Case "17.10" : Return _testList_AvailableFields_ArrayList_v17_10
            Case "17.05" : Return _testList_AvailableFields_ArrayList_v17_05
            Case "15.01" : Return _testList_AvailableFields_ArrayList_v15_01
            Case "14.11" : Return _testList_AvailableFields_ArrayList_v14_11
            Case "2.00" : Return _testList_AvailableFields_ArrayList_v2_00
            Case "1.91", "1.90" : Return _testList_AvailableFields_ArrayList_v1_91_and_v1_90
            Case "1.80" : Return _testList_AvailableFields_ArrayList_v1_80
            Case "1.61" : Return _testList_AvailableFields_ArrayList_v1_61
            Case "1.60" : Return _testList_AvailableFields_ArrayList_v1_60
            Case "1.50" : Return _testList_AvailableFields_ArrayList_v1_50
            Case "1.40" : Return _testList_AvailableFields_ArrayList_v1_40
            Case "1.20" : Return _testList_AvailableFields_ArrayList_v1_20
            Case "1.10" : Return _testList_AvailableFields_ArrayList_v1_10
        End Select
    End Function
    ''' <summary>
    ''' Uses the same version mapping as the available-field getter. The returned list is the stored
    ''' selection itself, so a caller's edits become the selection this object keeps for that
    ''' version. Unknown versions yield Nothing.
    ''' </summary>
    Public Function getTestList_SelectedFields_ArrayList_For_CurrentVersion() As ArrayList
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case "21.11" : Return _testList_SelectedFields_ArrayList_v21_11
            Case "18.05" : Return _testList_SelectedFields_ArrayList_v18_05
            Case "17.10" : Return _testList_SelectedFields_ArrayList_v17_10
            Case "17.05" : Return _testList_SelectedFields_ArrayList_v17_05
            Case "15.01" : Return _testList_SelectedFields_ArrayList_v15_01
            Case "14.11" : Return _testList_SelectedFields_ArrayList_v14_11
            Case "2.00" : Return _testList_SelectedFields_ArrayList_v2_00
            Case "1.91", "1.90" : Return _testList_SelectedFields_ArrayList_v1_91_and_v1_90
            Case "1.80" : Return _testList_SelectedFields_ArrayList_v1_80
            Case "1.61" : Return _testList_SelectedFields_ArrayList_v1_61
            Case "1.60" : Return _testList_SelectedFields_ArrayList_v1_60
            Case "1.50" : Return _testList_SelectedFields_ArrayList_v1_50
            Case "1.40" : Return _testList_SelectedFields_ArrayList_v1_40
            Case "1.20" : Return _testList_SelectedFields_ArrayList_v1_20
            Case "1.10" : Return _testList_SelectedFields_ArrayList_v1_10
        End Select
    End Function
    ''' <summary>
    ''' Data-log counterpart of the test-list getter, with the same string cases. Both 1.91 and 1.90
    ''' return the shared list, and any other value gives Nothing.
    ''' </summary>
    Public Function getDataLog_AvailableFields_ArrayList_For_CurrentVersion() As ArrayList
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case "21.11" : Return _dataLog_AvailableFields_ArrayList_v21_11
            Case "18.05" : Return _dataLog_AvailableFields_ArrayList_v18_05
            Case "17.10" : Return _dataLog_AvailableFields_ArrayList_v17_10
            Case "17.05" : Return _dataLog_AvailableFields_ArrayList_v17_05
            Case "15.01" : Return _dataLog_AvailableFields_ArrayList_v15_01
            Case "14.11" : Return _dataLog_AvailableFields_ArrayList_v14_11
            Case "2.00" : Return _dataLog_AvailableFields_ArrayList_v2_00
            Case "1.91", "1.90" : Return _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90
            Case "1.80" : Return _dataLog_AvailableFields_ArrayList_v1_80
            Case "1.61" : Return _dataLog_AvailableFields_ArrayList_v1_61
            Case "1.60" : Return _dataLog_AvailableFields_ArrayList_v1_60
            Case "1.50" : Return _dataLog_AvailableFields_ArrayList_v1_50
            Case "1.40" : Return _dataLog_AvailableFields_ArrayList_v1_40
            Case "1.20" : Return _dataLog_AvailableFields_ArrayList_v1_20
            Case "1.10" : Return _dataLog_AvailableFields_ArrayList_v1_10
        End Select
    End Function
    ''' <summary>
    ''' Returns the live selected data-log list for the current version. Because 1.91 and 1.90 share
    ''' this list, a selection edited under one of those versions is seen under the other.
    ''' </summary>
    Public Function getDataLog_SelectedFields_ArrayList_For_CurrentVersion() As ArrayList
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case "21.11" : Return _dataLog_SelectedFields_ArrayList_v21_11
            Case "18.05" : Return _dataLog_SelectedFields_ArrayList_v18_05
            Case "17.10" : Return _dataLog_SelectedFields_ArrayList_v17_10
            Case "17.05" : Return _dataLog_SelectedFields_ArrayList_v17_05
            Case "15.01" : Return _dataLog_SelectedFields_ArrayList_v15_01
            Case "14.11" : Return _dataLog_SelectedFields_ArrayList_v14_11
            Case "2.00" : Return _dataLog_SelectedFields_ArrayList_v2_00
            Case "1.91", "1.90" : Return _dataLog_SelectedFields_ArrayList_v1_91_and_v1_90
            Case "1.80" : Return _dataLog_SelectedFields_ArrayList_v1_80
            Case "1.61" : Return _dataLog_SelectedFields_ArrayList_v1_61
            Case "1.60" : Return _dataLog_SelectedFields_ArrayList_v1_60
            Case "1.50" : Return _dataLog_SelectedFields_ArrayList_v1_50
            Case "1.40" : Return _dataLog_SelectedFields_ArrayList_v1_40
            Case "1.20" : Return _dataLog_SelectedFields_ArrayList_v1_20
            Case "1.10" : Return _dataLog_SelectedFields_ArrayList_v1_10
        End Select
    End Function
    ''' <summary>
    ''' Turns a list of field IDs into field header objects in the same order, one output item per
    ''' input item. Duplicates in the input give duplicate entries, and an empty input gives an
    ''' empty list. For example, the items "3" and 7 become IDs 3 and 7, each looked up through
    ''' GetFieldObj_ByID. Whatever that lookup returns is added without checking. A non-numeric item
    ''' makes CInt throw, and nothing is returned.
    ''' </summary>
    Private Function ConvertFieldIDs_ToFieldObjects(ByRef pfieldID_ArrLst As ArrayList) As ArrayList
        Dim retLst As New ArrayList
        Dim fieldID As Integer
        Dim fieldObj As CITS_Proc.CCITS_DataFieldHeader
        For i As Integer = 0 To pfieldID_ArrLst.Count - 1
            'store field ID
            fieldID = CInt(pfieldID_ArrLst.Item(i).ToString)

            'get field object by ID
            fieldObj = _CITSDataRef.GetFieldObj_ByID(fieldID)

            'add field object to collection
            retLst.Add(fieldObj)
        Next

        'return collection of field objects
        Return retLst
    End Function
#End Region

    ''' <summary>
    ''' Calls only the test-list initializer for the current version; the data-log initializers are
    ''' not called here. An unmatched version string runs no case and does nothing.
    ''' </summary>
    Public Sub Init_Test_AvailableFieldsCollection_For_CurrentVersion()
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case "21.11" : Init_Test_AvailableFieldsCollection_v21_11()
            Case "18.05" : Init_Test_AvailableFieldsCollection_v18_05()
            Case "17.10" : Init_Test_AvailableFieldsCollection_v17_10()
            Case "17.05" : Init_Test_AvailableFieldsCollection_v17_05()
            Case "15.01" : Init_Test_AvailableFieldsCollection_v15_01()
            Case "14.11" : Init_Test_AvailableFieldsCollection_v14_11()
            Case "2.00" : Init_Test_AvailableFieldsCollection_v2_00()
            ' Both 1.91 and 1.90 rebuild the same shared list.
            Case "1.91", "1.90" : Init_Test_AvailableFieldsCollection_v1_91_and_v1_90()
            Case "1.80" : Init_Test_AvailableFieldsCollection_v1_80()
            Case "1.61" : Init_Test_AvailableFieldsCollection_v1_61()
            Case "1.60" : Init_Test_AvailableFieldsCollection_v1_60()
            Case "1.50" : Init_Test_AvailableFieldsCollection_v1_50()
            Case "1.40" : Init_Test_AvailableFieldsCollection_v1_40()
            Case "1.20" : Init_Test_AvailableFieldsCollection_v1_20()
            Case "1.10" : Init_Test_AvailableFieldsCollection_v1_10()
        End Select
    End Sub

End Class
