Option Strict Off
Option Explicit On

Imports CITS_Proc

Partial Public Class COptionsSettings_CITS_TestList_And_Datalog
#Region "DataLog and TestList Available Fields ArrayLists"
''' <summary>
''' Rebuilds the 1.61 data log list with 50 headers: 38 codes from 101 to 138, 10 from 200 to 209,
''' and 300 and 301. The first 48 entries match the 1.60 data log list in the same order, so an
''' index below 48 refers to the same code in both versions.
''' </summary>
Public Sub Init_DataLog_AvailableFieldsCollection_v1_61()

    ' The list field must already refer to an instance when this runs, because the Clear call that
    ' follows would otherwise throw a NullReferenceException. If any constructor below throws, the
    ' method exits with the list holding only the headers added before the failure, since the old
    ' contents were already cleared.
    Dim _dataFieldHeader As CCITS_DataFieldHeader
    ' Clearing first lets this method run more than once. A second call still leaves 50 entries,
    ' not 100, and anything placed in the list beforehand is dropped.
    _dataLog_AvailableFields_ArrayList_v1_61.Clear()

    ' Each header is built from a literal code in ascending order. Inserting a code in the middle
    ' shifts the index of every later entry by one.
    _dataFieldHeader = New CCITS_DataFieldHeader(101)
    ' The variable is given a fresh instance before every Add, so each entry is a separate object.
    ' Adding without a new New would put the same instance in the list twice.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' For codes 101 to 138 the position is the code minus 101, so 102 lands at index 1 and, later,
    ' 128 at index 27. This rule holds in all three data log lists, which share this first run.
    _dataFieldHeader = New CCITS_DataFieldHeader(102)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(103)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(104)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(105)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(106)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(107)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(108)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(109)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Code 110 is at index 9 here. In both test lists the same code sits one slot earlier, at
    ' index 8, because those lists start at 102.
    _dataFieldHeader = New CCITS_DataFieldHeader(110)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(111)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(112)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(113)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(114)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Code 115 at index 14 is the last code before the 116 slot. Up to here the data log index is
    ' exactly one more than the test list index, which for 115 is 13.
    _dataFieldHeader = New CCITS_DataFieldHeader(115)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Code 116 at index 15 has no test list counterpart, so removing or moving it would shift
    ' every later data log position without changing any test list position.
    _dataFieldHeader = New CCITS_DataFieldHeader(116)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(117)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(118)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Code 119 is at index 18 here but at index 16 in the test lists. By this point the test lists
    ' have dropped both 101 and 116, so for codes 117 to 122 the gap between the two kinds of list
    ' grows to two.
    _dataFieldHeader = New CCITS_DataFieldHeader(119)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(120)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(121)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(122)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(123)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(124)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(125)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Codes 123 to 132 take indexes 22 to 31 in every data log list. Because the test lists lack
    ' this whole run, a test list index can't be turned into a data log index by adding one fixed
    ' amount.
    _dataFieldHeader = New CCITS_DataFieldHeader(126)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(127)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(128)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(129)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(130)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(131)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(132)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(133)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(134)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(135)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(136)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Code 137, at index 36, and the 138 after it close the first run. Neither test list has them,
    ' so in those lists 136 is followed directly by 200.
    _dataFieldHeader = New CCITS_DataFieldHeader(137)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(138)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Codes jump from 138 to 200 and later from 209 to 300, so list position and code are not
    ' linked by a fixed offset. Index 37 holds 138, index 38 holds 200, and index 48 holds 300.
    _dataFieldHeader = New CCITS_DataFieldHeader(200)
    ' From 200 to 209 the position is the code minus 162, for example 205 at index 43 and 209 at
    ' index 47. The same rule gives the same indexes in the 1.60 list, and in the 1.50 list up to
    ' 208 at index 46.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(201)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(202)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(203)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(204)
    ' Code 204 sits at index 42 here. In the test lists the code after 203 is 205, so this gap
    ' moves every later test list index one further away from its data log index.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(205)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(206)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(207)
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(208)
    ' Code 208 at index 46 is also the last entry of the 1.50 data log list, so indexes 0 to 46
    ' name the same codes in all three data log lists.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(209)
    ' Code 209 at index 47 is the last entry the 1.60 list shares with this one, which is why
    ' indexes 0 to 47 agree between the two.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    ' Codes 300 and 301 appear only in the 1.61 data log list. The 1.60 list ends at 209 and the
    ' 1.50 list ends at 208.
    _dataFieldHeader = New CCITS_DataFieldHeader(300)
    ' Once this Add runs, Count is 49. An index of 48 or 49 is valid only in this list; the same
    ' index used on the 1.60 list, whose Count is 48, is out of range.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(301)
    ' After this final Add the list holds 50 headers and its last valid index is 49, for code 301.
    ' Appending a new code after it keeps every earlier index unchanged.
    _dataLog_AvailableFields_ArrayList_v1_61.Add(_dataFieldHeader)

End Sub
''' <summary>
''' Rebuilds the 1.60 test list with 33 headers: 102 to 115, 117 to 122, 133 to 136, 200 to 203 and
''' 205 to 209. Every code here is also in the 1.60 data log list. Besides 101, 116 and 204, the
''' test list also leaves out 123 to 132, 137 and 138.
''' </summary>
Public Sub Init_Test_AvailableFieldsCollection_v1_60()
    ' The list field must refer to an instance before the Clear below runs, or that call throws. A
    ' constructor failing midway leaves the list partly filled, holding only the codes added
    ' before it.
    Dim _dataFieldHeader As CCITS_DataFieldHeader

    ' Cleared before refilling, so a repeated call does not append a second set of 33 headers.
    _testList_AvailableFields_ArrayList_v1_60.Clear()

    'Fields 101, 116 and 204 are not avaiable from the test list

    _dataFieldHeader = New CCITS_DataFieldHeader(102)
    ' Ascending order is kept with 101 left out, so 102 sits at index 0 here but at index 1 in the
    ' data log lists. Indexes of test list and data log list entries do not line up.
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' For codes 102 to 115 the test list index is the code minus 102, so 103 is at index 1 and
    ' 115, the last of this run, at index 13.
    _dataFieldHeader = New CCITS_DataFieldHeader(103)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(104)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(105)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(106)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(107)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(108)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(109)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(110)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(111)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(112)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(113)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(114)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(115)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' With 116 skipped, codes 117 to 122 use the code minus 103 as their index, from 117 at index
    ' 14 through 122 at index 19.
    _dataFieldHeader = New CCITS_DataFieldHeader(117)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(118)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(119)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(120)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(121)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 122 ends up at index 19. In the data log lists the same code is at index 21, two places
    ' later.
    _dataFieldHeader = New CCITS_DataFieldHeader(122)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' The jump from 122 to 133 leaves codes 123 to 132 out of the test list, although both data
    ' log lists carry them.
    _dataFieldHeader = New CCITS_DataFieldHeader(133)
    ' Codes 133 to 136 use the code minus 113, from 133 at index 20 through 136 at index 23. In
    ' the data log lists they sit at 32 to 35, twelve places later.
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(134)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(135)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(136)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' With 137 and 138 absent, 200 follows 136 directly at index 24. Codes 200 to 203 use the code
    ' minus 176, up to 203 at index 27.
    _dataFieldHeader = New CCITS_DataFieldHeader(200)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(201)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(202)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(203)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 204 is skipped here but kept in the 1.60 data log list, in line with the note at the
    ' top of this method.
    _dataFieldHeader = New CCITS_DataFieldHeader(205)
    ' After the 204 gap, codes 205 to 209 use the code minus 177, so 205 is at index 28 and 208 at
    ' index 31.
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(206)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 207 at index 30 has the same position in the 1.50 test list, as does every code up to
    ' 208.
    _dataFieldHeader = New CCITS_DataFieldHeader(207)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(208)
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' 209 is the last test list code for 1.60. The 1.50 test list has no 209 and stops at 208.
    _dataFieldHeader = New CCITS_DataFieldHeader(209)
    ' This Add makes Count 33, with 209 at index 32. That index exists only here; in the 1.50 test
    ' list the last valid index is 31.
    _testList_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

End Sub

''' <summary>
''' Rebuilds the 1.60 data log list with 48 headers: 38 codes from 101 to 138 and 10 from 200 to
''' 209. It equals the 1.50 data log list plus 209 at the end, so positions 0 to 46 hold the same
''' codes in both.
''' </summary>
Public Sub Init_DataLog_AvailableFieldsCollection_v1_60()

    ' The list field must hold an instance before the Clear call. The shown statements read no
    ' other list, so this method, like each of the others here, can run before or after any of
    ' them.
    Dim _dataFieldHeader As CCITS_DataFieldHeader
    ' Cleared before refilling, so a repeated call leaves 48 entries rather than 96.
    _dataLog_AvailableFields_ArrayList_v1_60.Clear()

    ' Codes 101, 116 and 204 are present in every data log list but in neither test list.
    _dataFieldHeader = New CCITS_DataFieldHeader(101)
    ' Code 101 at index 0 is what puts every data log index one ahead of the test list index for
    ' codes 102 to 115; 105, for instance, is at index 4 here and at index 3 in the test lists.
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(102)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(103)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(104)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(105)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(106)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(107)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(108)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(109)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(110)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(111)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(112)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(113)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(114)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(115)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 116 is kept here, while both test lists skip it between 115 and 117.
    _dataFieldHeader = New CCITS_DataFieldHeader(116)
    ' Code 116 at index 15 keeps the code-minus-101 rule unbroken, so 117 follows at index 16 and
    ' 138 at index 37.
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(117)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(118)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(119)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(120)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(121)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(122)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 123 opens the run held at indexes 22 to 31, which has no counterpart in either test
    ' list.
    _dataFieldHeader = New CCITS_DataFieldHeader(123)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(124)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(125)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(126)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(127)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(128)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(129)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(130)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(131)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(132)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 133 at index 32 sits twelve places after its test list index of 20: the ten codes 123
    ' to 132 add to the two gaps already left by 101 and 116.
    _dataFieldHeader = New CCITS_DataFieldHeader(133)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(134)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(135)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(136)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 137 takes index 36. Removing it would move 138 and all ten codes from 200 on back by
    ' one place, while neither test list would change because they lack it.
    _dataFieldHeader = New CCITS_DataFieldHeader(137)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(138)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' In this list 200 to 209 follow the code-minus-162 rule as well, so 200 is at index 38 and
    ' 203 at index 41.
    _dataFieldHeader = New CCITS_DataFieldHeader(200)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(201)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(202)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(203)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 204 is kept here, while both test lists go straight from 203 to 205.
    _dataFieldHeader = New CCITS_DataFieldHeader(204)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 205 at index 43 is 15 places after its test list index of 28. The distance builds up
    ' through the skipped 101, 116, 123 to 132, 137, 138 and 204.
    _dataFieldHeader = New CCITS_DataFieldHeader(205)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(206)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(207)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(208)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

    ' Code 209 is the last Add, giving Count 48 and a last valid index of 47. Only the 1.61 data
    ' log list goes further.
    _dataFieldHeader = New CCITS_DataFieldHeader(209)
    _dataLog_AvailableFields_ArrayList_v1_60.Add(_dataFieldHeader)

End Sub

''' <summary>
''' Rebuilds the 1.50 test list with 32 headers. It matches the 1.60 test list entry for entry in
''' the same order, except that 209 is absent, so it ends at 208.
''' </summary>
Public Sub Init_Test_AvailableFieldsCollection_v1_50()
    ' As in the other methods, the list field must already hold an instance, and a constructor
    ' failure partway through leaves the list with only the headers added so far.
    Dim _dataFieldHeader As CCITS_DataFieldHeader

    ' Cleared before refilling, so a repeated call leaves 32 entries rather than 64.
    _testList_AvailableFields_ArrayList_v1_50.Clear()

    'Fields 101, 116 and 204 are not avaiable from the test list

    _dataFieldHeader = New CCITS_DataFieldHeader(102)
    ' The layout matches the 1.60 test list, so any index from 0 to 31 gives the same code in
    ' both; 102 is at index 0 here too.
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(103)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(104)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(105)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(106)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(107)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(108)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(109)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(110)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(111)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(112)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(113)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(114)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(115)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 117 at index 14 is the first code after the 116 gap, just as in the 1.60 test list.
    _dataFieldHeader = New CCITS_DataFieldHeader(117)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(118)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(119)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(120)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(121)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(122)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 133 at index 20; codes 123 to 132 are left out here in the same way as in the 1.60 test
    ' list.
    _dataFieldHeader = New CCITS_DataFieldHeader(133)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(134)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(135)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(136)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 200 at index 24, directly after 136 at index 23.
    _dataFieldHeader = New CCITS_DataFieldHeader(200)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(201)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(202)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(203)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 205 at index 28, with 204 skipped as in the 1.60 test list.
    _dataFieldHeader = New CCITS_DataFieldHeader(205)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(206)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(207)
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' 208 is the highest code for 1.50 in both its test list and its data log list.
    _dataFieldHeader = New CCITS_DataFieldHeader(208)
    ' This final Add gives Count 32 and a last valid index of 31. Index 32, which holds 209 in the
    ' 1.60 test list, is out of range here.
    _testList_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

End Sub

''' <summary>
''' Rebuilds the 1.50 data log list with 47 headers: 38 codes from 101 to 138 and 9 from 200 to 208.
''' Code 209 only joins from 1.60 on.
''' </summary>
Public Sub Init_DataLog_AvailableFieldsCollection_v1_50()

    ' The list field must hold an instance before Clear runs. Apart from lacking 209, this method
    ' adds the same codes in the same order as the 1.60 data log method.
    Dim _dataFieldHeader As CCITS_DataFieldHeader
    ' Cleared before refilling, so a repeated call leaves 47 entries rather than 94.
    _dataLog_AvailableFields_ArrayList_v1_50.Clear()

    ' Code 101 at index 0. As in the other data log lists, the first run uses the code minus 101
    ' as its index.
    _dataFieldHeader = New CCITS_DataFieldHeader(101)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(102)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(103)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(104)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(105)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(106)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 107 at index 6, one past its index of 5 in the 1.50 test list.
    _dataFieldHeader = New CCITS_DataFieldHeader(107)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(108)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(109)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(110)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(111)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(112)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(113)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(114)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(115)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 116 at index 15, present here as in the other data log lists, so 117 lands at index 16.
    _dataFieldHeader = New CCITS_DataFieldHeader(116)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(117)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(118)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(119)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(120)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(121)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(122)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 123 at index 22 starts the ten-code run that only the data log lists carry.
    _dataFieldHeader = New CCITS_DataFieldHeader(123)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(124)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(125)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(126)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(127)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(128)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(129)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(130)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(131)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(132)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(133)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(134)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(135)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(136)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 137 at index 36, the same position as in the 1.60 and 1.61 data log lists.
    _dataFieldHeader = New CCITS_DataFieldHeader(137)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(138)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 200 at index 38. Codes 200 to 208 here use the code minus 162, so 204 is at index 42
    ' and 208 at index 46.
    _dataFieldHeader = New CCITS_DataFieldHeader(200)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(201)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(202)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(203)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 204 at index 42. Removing it would shift 205 to 208 down by one and break their index
    ' match with the 1.60 data log list.
    _dataFieldHeader = New CCITS_DataFieldHeader(204)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(205)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(206)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    _dataFieldHeader = New CCITS_DataFieldHeader(207)
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

    ' Code 208 takes index 46, the last one, so Count ends at 47. An index of 47 is valid in the
    ' 1.60 list, where it holds 209, but not here.
    _dataFieldHeader = New CCITS_DataFieldHeader(208)
    ' The list ends at 208. Its entries are all CCITS_DataFieldHeader objects, but ArrayList holds
    ' them as Object, so readers must cast when taking an entry out.
    _dataLog_AvailableFields_ArrayList_v1_50.Add(_dataFieldHeader)

End Sub

#End Region

End Class
