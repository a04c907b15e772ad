' Fills four collections of data field headers, one for the test list and one for the data log
' under each of the v15_01 and v17_05 suffixes. Each method clears its collection and then appends
' a new CCITS_DataFieldHeader for every integer code in a fixed ascending sequence. The methods
' share no state: each touches only its own collection field, so they may run in any order.
' Rerunning a method rebuilds the same contents rather than appending duplicates. Within each
' suffix the test-list codes are a subset of the data-log codes, and each v17_05 list is its
' v15_01 counterpart plus codes 500 through 508.
Imports CITS_Proc

Partial Public Class COptionsSettings_CITS_TestList_And_Datalog

#Region "Data Log AvailableFields Init Arrays for Versions of CITS Spec"

    ''' <summary>
    ''' Rebuilds the v17_05 test-list collection with 54 headers. The codes run 102 to 115, 117 to
    ''' 122, 133 to 136, 200, 202, 203, 205, 206, 208, 209, 302, 303, 400 to 411 and 500 to 508. The
    ''' collection field must already be constructed, because this method only clears and refills it
    ''' and never creates it.
    ''' </summary>
    Public Sub Init_Test_AvailableFieldsCollection_v17_05()
        ' Clearing first makes the method idempotent. A second call leaves 54 entries, not 108, so
        ' the method can be called again whenever the list must be reset.
        _testList_AvailableFields_ArrayList_v17_05.Clear()

        ' Headers are appended in ascending code order, and the list keeps that order. Anything
        ' that reads the collection by position sees 102 at index 0 and 508 at index 53.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(102))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(103))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(104))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(105))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(106))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(107))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(108))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(109))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(110))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(111))

        ' Code 116 is skipped here, although the data-log list includes it. After 115 the next
        ' entry is 117, so the positions of all later entries shift by one compared with a
        ' contiguous run.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(112))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(113))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(114))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(115))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(117))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(118))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(119))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(120))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(121))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(122))

        ' The test list jumps from 122 to 133, leaving out 123 through 132. The data-log list of
        ' the same version includes that whole block.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(133))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(134))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(135))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(136))

        ' Code 200 stands alone. The sequence then goes 202 and 203, then 205 and 206, then 208
        ' and 209, so 201, 204 and 207 never appear in this list.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(200))

        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(202))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(203))

        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(205))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(206))

        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(208))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(209))

        ' Codes 300, 301 and 305 are absent from the test list, while the data-log list has them.
        ' 400 is grouped here with 302 and 303, but it still starts the contiguous run 400 to 411
        ' that continues below.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(302))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(303))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(400))

        ' Eleven consecutive codes, 401 to 411, follow 400, giving twelve entries in the 400
        ' range. The v15_01 test list ends after this run.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(401))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(402))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(403))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(404))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(405))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(406))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(407))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(408))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(409))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(410))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(411))

        ' The 500 to 508 block is the only difference between this list and the v15_01 test list.
        ' Without it the two lists would hold the same 45 codes in the same order.
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(500))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(501))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(502))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(503))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(504))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(505))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(506))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(507))
        _testList_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(508))

    End Sub

    ''' <summary>
    ''' Rebuilds the v17_05 data-log collection with 72 headers. It has the contiguous run 101 to
    ''' 138 (38 codes), plus 200, 202 to 206, 208, 209, 300 to 303, 305, 400 to 411 and 500 to 508.
    ''' Every code in the v17_05 test list also appears here, but the objects are separate
    ''' instances.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v17_05()
        ' Without this Clear, each repeated call would append another 72 headers after the
        ' existing ones.
        _dataLog_AvailableFields_ArrayList_v17_05.Clear()

        ' 101 is the first code and appears only in the data-log lists; both test lists start at
        ' 102.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(101))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(102))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(103))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(104))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(105))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(106))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(107))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(108))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(109))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(110))

        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(111))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(112))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(113))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(114))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(115))
        ' 116 appears here but not in either test list.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(116))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(117))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(118))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(119))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(120))

        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(121))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(122))
        ' Codes 123 through 132 continue the unbroken run from 101. The test lists omit this whole
        ' block.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(123))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(124))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(125))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(126))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(127))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(128))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(129))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(130))

        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(131))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(132))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(133))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(134))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(135))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(136))
        ' 137 and 138 close the first run at 38 entries. 101 to 138 inclusive gives 138 minus 101
        ' plus 1, which is 38.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(137))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(138))

        ' 200 appears in both lists, and 201 is absent from both.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(200))

        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(202))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(203))

        ' 204 is the one code in the 200 range that the data log has and the test list lacks. Here
        ' 202 to 206 forms an unbroken run of five.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(204))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(205))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(206))

        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(208))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(209))

        ' This 300 group has five codes, 300 to 303 and 305, while the test list has only 302 and
        ' 303. 304 is absent from both lists.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(300))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(301))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(302))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(303))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(305))

        ' Here 400 opens its own group, and the twelve codes from 400 to 411 match the test list
        ' exactly.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(400))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(401))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(402))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(403))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(404))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(405))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(406))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(407))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(408))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(409))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(410))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(411))

        ' The 500 to 508 block brings the total from 63 to 72. This block is what separates this
        ' list from the v15_01 data-log list.
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(500))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(501))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(502))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(503))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(504))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(505))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(506))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(507))
        _dataLog_AvailableFields_ArrayList_v17_05.Add(New CCITS_DataFieldHeader(508))

    End Sub

#End Region

#Region "Data Log AvailableFields Init Arrays for Versions of CITS Spec"

    ''' <summary>
    ''' Rebuilds the v15_01 test-list collection with 45 headers. The codes are identical to the
    ''' v17_05 test list except that the 500 to 508 block is left out. The collection field must
    ''' already exist before this runs.
    ''' </summary>
    Public Sub Init_Test_AvailableFieldsCollection_v15_01()
        ' Clearing first lets a repeated call restore exactly 45 entries instead of adding to
        ' whatever the list already holds.
        _testList_AvailableFields_ArrayList_v15_01.Clear()

        ' Like the v17_05 list, this starts at 102, not 101, and runs contiguously to 115.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(102))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(103))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(104))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(105))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(106))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(107))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(108))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(109))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(110))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(111))

        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(112))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(113))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(114))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(115))
        ' 116 is skipped again, so the positional layout matches the v17_05 test list entry for
        ' entry up to code 411.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(117))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(118))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(119))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(120))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(121))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(122))

        ' The jump from 122 to 133 omits the same ten codes the v17_05 test list omits.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(133))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(134))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(135))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(136))

        ' The 200-range pattern here is 200, 202, 203, 205, 206, 208 and 209, the same as in the
        ' v17_05 test list.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(200))

        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(202))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(203))

        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(205))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(206))

        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(208))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(209))

        ' Only 302 and 303 come from the 300 range, and 400 is grouped with them.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(302))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(303))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(400))

        ' 411 is the last code in this list, so the count stops at 45: 20, plus 4, plus 7, plus 2,
        ' plus 12.
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(401))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(402))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(403))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(404))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(405))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(406))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(407))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(408))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(409))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(410))
        _testList_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(411))

    End Sub

    ''' <summary>
    ''' Rebuilds the v15_01 data-log collection with 63 headers. It matches the v17_05 data-log list
    ''' code for code but stops after 411, so it has no 500 range.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v15_01()
        ' Clearing before adding keeps the count at 63 across repeated calls.
        _dataLog_AvailableFields_ArrayList_v15_01.Clear()

        ' The same unbroken run from 101 to 138 as in the v17_05 data log fills the first 38
        ' positions.
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(101))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(102))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(103))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(104))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(105))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(106))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(107))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(108))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(109))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(110))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(111))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(112))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(113))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(114))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(115))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(116))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(117))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(118))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(119))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(120))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(121))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(122))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(123))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(124))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(125))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(126))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(127))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(128))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(129))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(130))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(131))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(132))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(133))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(134))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(135))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(136))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(137))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(138))

        ' After the 101 to 138 run, the 200 range is 200, 202 to 206, 208 and 209, which adds 8
        ' entries and brings the total to 46.
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(200))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(202))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(203))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(204))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(205))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(206))

        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(208))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(209))

        ' The five 300-range codes, 300 to 303 and 305, bring the total to 51.
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(300))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(301))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(302))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(303))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(305))

        ' The twelve codes from 400 to 411 complete the list at 63. No 500-range codes follow in
        ' this version.
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(400))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(401))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(402))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(403))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(404))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(405))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(406))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(407))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(408))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(409))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(410))
        _dataLog_AvailableFields_ArrayList_v15_01.Add(New CCITS_DataFieldHeader(411))

    End Sub

#End Region

End Class
