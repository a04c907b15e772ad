' Builds six ArrayList fields of CCITS_DataFieldHeader objects from fixed integer codes, a
' test-list set and a data-log set for each of v1_10, v1_20 and v1_40, and forwards registry save
' and load to paired per-list routines. Each Init routine clears only its own field and then adds
' codes in ascending order. As a result, repeat calls rebuild rather than duplicate, the six can
' run in any order, and list indexes follow the order written here. Every later version keeps the
' earlier codes and appends 200-range codes, and in each version the test-list codes are a subset
' of the data-log codes.
Imports Microsoft.Win32

Imports System.Collections
Imports CITS_Proc            'needed to access all the CITS structures

Imports CommonCE            'contains shared structures between the desktop and pocket pc worlds


Partial Public Class COptionsSettings_CITS_TestList_And_Datalog

    '=======================================================================
    Public Sub Init_Test_AvailableFieldsCollection_v1_40()
        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _testList_AvailableFields_ArrayList_v1_40.Clear()

        ' Test-list v1_40 set: 31 headers in ascending code order, namely 102-115, 117-122,
        ' 133-136, 200-203 and 205-207. Code 101 is never added to a test-list set, so index 0
        ' holds 102, and codes 102 to 115 fill indexes 0 to 13.
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(102))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(103))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(104))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(105))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(106))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(107))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(108))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(109))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(110))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(111))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(112))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(113))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(114))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(115))
        ' Code 116 is skipped in every test-list set, so index 14 holds 117, not 116, and an index
        ' here cannot be turned into a code just by adding 102.
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(117))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(118))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(119))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(120))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(121))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(122))
        ' Codes 123 through 132 are also left out of the test-list sets, so the run resumes at
        ' 133, which sits at index 20 (14 entries for 102-115 plus 6 for 117-122).
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(133))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(134))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(135))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(136))
        ' From here on come the 200-range codes that the v1_10 test list lacks; 200 sits at index
        ' 24, after the 24 entries above it.
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(200))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(201))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(202))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(203))
        ' Code 204 is skipped although the v1_40 data-log set includes it, so 205 sits at index 28
        ' and 207, the last entry, at index 30.
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(205))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(206))
        _testList_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(207))
    End Sub
    ''' <summary>
    ''' Data-log v1_40 set: 46 headers, the unbroken run 101-138 (38 entries, indexes 0 to 37)
    ''' followed by 200-207 (8 entries, indexes 38 to 45). Like the test-list builders, it rebuilds
    ''' only its own field and leaves the other five lists alone.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v1_40()

        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _dataLog_AvailableFields_ArrayList_v1_40.Clear()

        ' Unlike the test-list sets, the data-log sets start at 101, so in the first block the
        ' code at index i is 101 + i; for example, index 15 holds 116.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(101))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(102))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(103))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(104))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(105))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(106))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(107))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(108))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(109))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(110))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(111))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(112))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(113))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(114))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(115))
        ' 116 appears in every data-log set even though no test-list set offers it.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(116))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(117))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(118))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(119))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(120))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(121))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(122))
        ' 123 through 132 exist only in the data-log sets; the v1_40 test list jumps from 122
        ' straight to 133.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(123))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(124))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(125))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(126))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(127))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(128))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(129))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(130))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(131))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(132))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(133))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(134))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(135))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(136))
        ' 137 and 138 close the 101-based block and, like 123-132, appear only in data-log sets;
        ' 138 sits at index 37.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(137))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(138))
        ' The 200-range block starts at index 38, after the 38 entries for 101-138, and is absent
        ' from the v1_10 data-log set.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(200))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(201))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(202))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(203))
        ' 204 is present in the data-log sets from v1_20 on but never in a test-list set.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(204))
        ' 205 to 207 are the codes that v1_40 adds over the v1_20 data-log set, taking it from 43
        ' to 46 entries.
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(205))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(206))
        _dataLog_AvailableFields_ArrayList_v1_40.Add(New CCITS_DataFieldHeader(207))
    End Sub

    '==========================================================================
    '===========================================================================================
    Public Sub Init_Test_AvailableFieldsCollection_v1_20()
        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _testList_AvailableFields_ArrayList_v1_20.Clear()

        ' Test-list v1_20 set: the 24 v1_10 test-list codes plus 200-203, 28 headers in all. Apart
        ' from lacking 205-207, it matches the v1_40 test list entry for entry, so indexes 0 to 27
        ' hold the same codes in both.
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(102))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(103))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(104))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(105))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(106))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(107))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(108))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(109))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(110))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(111))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(112))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(113))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(114))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(115))
        ' The same gap at 116 as in the other test-list sets applies here, so index 14 holds 117.
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(117))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(118))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(119))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(120))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(121))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(122))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(133))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(134))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(135))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(136))
        ' 200-203 are the only additions over v1_10 and occupy indexes 24 to 27. 204 is not added
        ' here even though the v1_20 data-log set has it.
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(200))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(201))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(202))
        _testList_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(203))

    End Sub

    ''' <summary>
    ''' Data-log v1_20 set: 43 headers, 101-138 as in v1_10 followed by 200-204. Each entry is a
    ''' newly constructed header, so this list shares no objects with the v1_10 or v1_40 lists even
    ''' where the codes match.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v1_20()

        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _dataLog_AvailableFields_ArrayList_v1_20.Clear()

        ' Indexes 0 to 37 carry 101-138 exactly as in the v1_10 and v1_40 data-log sets, so an
        ' index below 38 means the same code in all three versions.
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(101))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(102))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(103))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(104))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(105))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(106))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(107))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(108))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(109))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(110))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(111))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(112))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(113))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(114))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(115))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(116))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(117))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(118))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(119))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(120))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(121))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(122))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(123))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(124))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(125))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(126))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(127))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(128))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(129))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(130))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(131))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(132))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(133))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(134))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(135))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(136))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(137))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(138))
        ' The 200-range entries begin at index 38, and the run stops at 204, one short of where
        ' v1_40 continues.
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(200))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(201))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(202))
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(203))
        ' This is the last entry, at index 42; codes 205-207 exist only in the v1_40 sets.
        _dataLog_AvailableFields_ArrayList_v1_20.Add(New CCITS_DataFieldHeader(204))

    End Sub
    '=====================================================================
    Public Sub Init_Test_AvailableFieldsCollection_v1_10()
        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _testList_AvailableFields_ArrayList_v1_10.Clear()

        ' Test-list v1_10 set: 24 headers, 102-115, 117-122 and 133-136, with nothing from the 200
        ' range. The v1_20 and v1_40 test-list sets repeat these 24 codes in the same order at
        ' indexes 0 to 23 and only append after them.
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(102))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(103))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(104))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(105))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(106))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(107))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(108))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(109))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(110))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(111))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(112))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(113))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(114))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(115))
        ' 116 is skipped here, as in the later test lists, so 117 takes index 14.
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(117))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(118))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(119))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(120))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(121))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(122))
        ' The jump from 122 to 133 matches the later versions: no test-list set ever contains
        ' 123-132.
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(133))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(134))
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(135))
        ' 136 at index 23 is the last entry, so neither v1_10 set, test-list or data-log, reaches
        ' the 200 range.
        _testList_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(136))
    End Sub

    ''' <summary>
    ''' Data-log v1_10 set: 38 headers forming the unbroken run 101-138, so the code at index i is
    ''' 101 + i (index 0 is 101, index 37 is 138). This is the only one of the six sets where such a
    ''' formula holds for every index.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v1_10()

        'This routine creates an arraylist of availablefields that can be displayed in the drop down menu box

        _dataLog_AvailableFields_ArrayList_v1_10.Clear()

        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(101))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(102))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(103))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(104))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(105))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(106))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(107))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(108))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(109))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(110))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(111))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(112))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(113))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(114))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(115))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(116))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(117))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(118))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(119))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(120))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(121))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(122))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(123))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(124))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(125))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(126))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(127))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(128))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(129))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(130))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(131))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(132))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(133))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(134))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(135))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(136))
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(137))
        ' 138 is the final entry, so this set holds 38 items and ends before the 200 range that
        ' v1_20 adds.
        _dataLog_AvailableFields_ArrayList_v1_10.Add(New CCITS_DataFieldHeader(138))

    End Sub
    '=====================================================================

    Public Sub SaveAllSettingsToRegistry()

        ' The test-list selection is saved before the data-log selection. Nothing here catches
        ' exceptions, so if this save throws, the data-log save below is not reached.
        Save_RegistrySetting_SelectedTestListFields()
        Save_RegistrySetting_SelectedDatalogFields()

    End Sub

    ''' <summary>
    ''' This mirrors SaveAllSettingsToRegistry: it reads the same two settings in the same order,
    ''' test list first and data log second.
    ''' </summary>
    Public Sub ReadAllSettingsFromRegistry()

        ' An exception here propagates out of this method before the data-log read below runs,
        ' since nothing in this method catches it.
        Read_RegistrySetting_SelectedTestListFields()
        Read_RegistrySetting_SelectedDataLogFields()

    End Sub


End Class
