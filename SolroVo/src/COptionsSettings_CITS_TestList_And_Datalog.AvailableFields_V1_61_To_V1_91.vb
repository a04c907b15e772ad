Imports CommonCE   'for Hex conversion class
Imports CITS_Proc

Partial Public Class COptionsSettings_CITS_TestList_And_Datalog
  Inherits Object
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '   v1.61 properties & methods
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '
  '
  Public Sub Init_Test_AvailableFieldsCollection_v1_61()
    ' Builds the v1.61 test list choices: 102-115, 117-122, 133-136, 200-203 and 205-209, 33
    ' entries in ascending order. The field must already hold an ArrayList, because Clear on
    ' Nothing throws NullReferenceException. Clearing first means a second call rebuilds the list
    ' instead of doubling it. Each run adds new header objects, so references taken from an
    ' earlier run are no longer in the list.
    _testList_AvailableFields_ArrayList_v1_61.Clear()
    ' ArrayList keeps insertion order, so these entries are stored and read back in the order of
    ' the Add calls. Inserting a code in the middle shifts the index of every later entry.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(102))
    ' The codes rise by one from 102, so in this first run the code c sits at index c minus 102.
    ' Code 103 is at index 1 and 115 at index 13. The ArrayList stores entries as Object, so code
    ' that reads them back has to cast each one to CCITS_DataFieldHeader.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(103))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(104))
    ' ArrayList.Add returns the index it used, and this method ignores it. That index always
    ' equals Count before the call, so code 104 goes in at index 2.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(105))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(106))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(107))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(108))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(109))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(110))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(111))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(112))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(113))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(114))
    ' 115 closes the first run at index 13, which makes 14 entries for codes 102 through 115
    ' inclusive.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(115))
    ' Code 116 is skipped, so 117 follows 115 here. The data log lists do offer 116.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(117))
    ' One code is missing before this run, so here the index is the code minus 103. Code 117 is at
    ' index 14, 118 at index 15 and 122 at index 19.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(118))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(119))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(120))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(121))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(122))
    ' Codes 123-132 are left out of the test list, so 133 follows 122. All of them are in the data
    ' log lists.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(133))
    ' Ten more codes are absent before this run, so the offset grows to 113. Code 133 sits at
    ' index 20 and 136 at index 23, which gives 24 entries up to this point.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(134))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(135))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(136))
    ' The codes keep rising across the jump from 136 to 200, so the list stays in ascending code
    ' order. Code 200 is at index 24 and 203 at index 27.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(200))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(201))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(202))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(203))
    ' Code 204 is left out here, so 205 follows 203. The data log lists include it.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(205))
    ' After the gap at 204, the index is the code minus 177. Code 205 is at index 28, 206 at 29
    ' and 209 at 32.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(206))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(207))
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(208))
    ' Nothing here rejects a repeated code. Adding 209 a second time would store a second header
    ' at index 33, so keeping each code once depends only on these lines.
    _testList_AvailableFields_ArrayList_v1_61.Add(New CCITS_DataFieldHeader(209))
  End Sub
  '
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '   v1.80 properties & methods
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '
  '
  Public Sub Init_Test_AvailableFieldsCollection_v1_80()
    ' Same 33 codes as v1.61 in the same order, with 302 and 303 added at the end, 35 entries. It
    ' has the same precondition and repeat behaviour as the v1.61 method.
    _testList_AvailableFields_ArrayList_v1_80.Clear()
    ' Each New makes a separate header object, so no instance is shared with the v1.61 list, and
    ' changing an object in one list does not touch the other.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(102))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(103))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(104))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(105))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(106))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(107))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(108))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(109))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(110))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(111))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(112))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(113))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(114))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(115))
    ' 116 is absent here too, so 117 is at index 14 and indices 0 through 32 hold the same codes
    ' as the v1.61 list.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(117))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(118))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(119))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(120))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(121))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(122))
    ' Code 133 is at index 20 after the same ten-code gap as v1.61. A caller that reads both lists
    ' by index therefore gets matching codes up to index 32.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(133))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(134))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(135))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(136))
    ' From 200 onward this list keeps the v1.61 layout. Codes 200 to 203 sit at indices 24 to 27,
    ' and 205 to 209 at indices 28 to 32.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(200))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(201))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(202))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(203))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(205))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(206))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(207))
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(208))
    ' Code 209 at index 32 is the last entry shared with v1.61. The two entries after it appear
    ' only in this list and the v1.91/v1.90 test list.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(209))
    ' 302 and 303 are the only 300-range codes in this test list. 300 and 301 appear only in the
    ' data log.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(302))
    ' Code 303 ends the list at index 34, so Count is 35. A code appended after it would get index
    ' 35 and leave every earlier index unchanged.
    _testList_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(303))
  End Sub


  ''' <summary>
  ''' Builds the v1.80 data log choices from the full runs 101-138, 200-209 and 300-303, 52 entries
  ''' (38 + 10 + 4). Every code in the v1.80 test list also appears here. 101, 116, 123-132, 137,
  ''' 138, 204, 300 and 301 are offered only for logging. Clear runs first, so calling again
  ''' rebuilds rather than appends.
  ''' </summary>
  Public Sub Init_DataLog_AvailableFieldsCollection_v1_80()
    ' Clear empties the list but keeps the same ArrayList object, so a caller that holds a
    ' reference sees it refilled afterwards. If a header constructor throws, the method stops
    ' there, and the list keeps only the entries added before the failure.
    _dataLog_AvailableFields_ArrayList_v1_80.Clear()
    ' Code 101 is at index 0 and is in none of the test lists, so indices here never line up with
    ' them. For example, 102 is at index 1 here but at index 0 in every test list.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(101))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(102))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(103))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(104))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(105))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(106))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(107))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(108))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(109))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(110))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(111))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(112))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(113))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(114))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(115))
    ' Code 116 at index 15 is the first code offered here that is missing from the test lists.
    ' From 101 through 138 the run has no gap, so the index is the code minus 101.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(116))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(117))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(118))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(119))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(120))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(121))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(122))
    ' Codes 123 to 132 fill indices 22 to 31. These are the ten codes that every test list leaves
    ' out.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(123))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(124))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(125))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(126))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(127))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(128))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(129))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(130))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(131))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(132))
    ' Code 133 at index 32 resumes the codes shared with the test lists, where the same code sits
    ' at index 20.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(133))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(134))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(135))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(136))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(137))
    ' Code 138 at index 37 ends the 100-range run, so 38 entries come before 200.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(138))
    ' After 138 the codes jump to 200, and 139-199 are never added.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(200))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(201))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(202))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(203))
    ' Code 204 at index 42 keeps the 200-range run unbroken here, so 200 through 209 take indices
    ' 38 to 47, which is the code minus 162.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(204))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(205))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(206))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(207))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(208))
    ' Code 209 at index 47 is the last 200-range entry, and the four 300-range codes then take
    ' indices 48 to 51.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(209))
    ' 300 and 301 are in the data log but not in the v1.80 test list.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(300))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(301))
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(302))
    ' Code 303 at index 51 is the last entry. A code appended below it takes index 52 and moves
    ' nothing already in the list.
    _dataLog_AvailableFields_ArrayList_v1_80.Add(New CCITS_DataFieldHeader(303))
  End Sub
  '
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '   v1.90 properties & methods
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '
  '
  Public Sub Init_Test_AvailableFieldsCollection_v1_91_and_v1_90()
    ' Gives the same 35 codes in the same order as the v1.80 test list. Each method adds its own
    ' entries, so an edit to one list is not carried into the other.
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Clear()
    ' The order of this list comes only from the order of these Add lines, not from the codes'
    ' values. The list stays sorted only as long as these lines stay sorted.
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(102))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(103))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(104))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(105))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(106))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(107))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(108))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(109))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(110))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(111))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(112))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(113))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(114))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(115))
    ' 117 follows 115 directly here as well, so the gap at 116 is the same in all three test
    ' lists, and index 14 holds 117 in each of them.
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(117))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(118))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(119))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(120))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(121))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(122))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(133))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(134))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(135))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(136))
    ' Code 200 is at index 24 and 209 at index 32, matching both earlier test lists entry for
    ' entry.
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(200))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(201))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(202))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(203))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(205))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(206))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(207))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(208))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(209))
    ' Codes 302 and 303 take indices 33 and 34, as in v1.80. No 304 or 305 is added, so those
    ' codes can be logged in these versions but not chosen for the test list.
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(302))
    _testList_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(303))
  End Sub


  ''' <summary>
  ''' Same 52 codes as the v1.80 data log in the same order, plus 304 and 305 at the end, 54
  ''' entries. Like the other Init methods, this needs the field to hold an ArrayList before the
  ''' call.
  ''' </summary>
  Public Sub Init_DataLog_AvailableFieldsCollection_v1_91_and_v1_90()
    ' Clear runs before any Add, so calling this method twice gives 54 entries, not 108, and the
    ' headers from the earlier run are dropped from the list.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Clear()
    ' The first 52 Add calls repeat the v1.80 data log line for line, so indices 0 to 51 hold the
    ' same codes in both lists, each as a new header object.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(101))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(102))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(103))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(104))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(105))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(106))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(107))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(108))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(109))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(110))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(111))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(112))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(113))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(114))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(115))
    ' Code 116 at index 15 is one of the logging-only codes carried over unchanged from the v1.80
    ' data log.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(116))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(117))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(118))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(119))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(120))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(121))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(122))
    ' Codes 123 to 132 again fill indices 22 to 31 without a gap.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(123))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(124))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(125))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(126))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(127))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(128))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(129))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(130))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(131))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(132))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(133))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(134))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(135))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(136))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(137))
    ' Code 138 at index 37 ends the 100-range run, and 139 to 199 are not added here either.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(138))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(200))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(201))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(202))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(203))
    ' Code 204 at index 42 appears only in the data log for these versions, because their test
    ' list skips it.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(204))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(205))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(206))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(207))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(208))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(209))
    ' Codes 300 and 301 at indices 48 and 49 stay logging-only, as they are in v1.80.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(300))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(301))
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(302))
    ' Code 303 at index 51 is the last entry shared with the v1.80 data log. Both entries after it
    ' are new to this list.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(303))
    ' 304 and 305 appear only in this list, so they are offered for logging in v1.90 and v1.91
    ' alone.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(304))
    ' Code 305 at index 53 ends the list, so Count is 54. The ArrayList grows its capacity by
    ' itself as entries are added, so appending more codes needs no other change in this method.
    _dataLog_AvailableFields_ArrayList_v1_91_and_v1_90.Add(New CCITS_DataFieldHeader(305))
  End Sub
  '
End Class  'COptionsSettings_CITS_TestList_And_Datalog
