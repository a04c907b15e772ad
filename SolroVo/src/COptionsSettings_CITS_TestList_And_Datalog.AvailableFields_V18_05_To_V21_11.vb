' Builds, for each supported data-log and test-list format version, the list of field headers that
' format can carry, and picks the data-log builder that matches the version string held by
' _CITSDataRef. Each builder empties its own per-version ArrayList and then appends one
' CCITS_DataFieldHeader per numeric field code, so list order is Add order, not numeric order.
' These lists are instance state shared across the partial class. The selector reads
' CITS_DataLog_Version when it is called, so _CITSDataRef must be set before it runs. The
' test-list and data-log builders for the same version differ in which codes they include.
Imports CommonCE
Imports CITS_Proc


Partial Public Class COptionsSettings_CITS_TestList_And_Datalog

    '********************************************
    '***   Backward Compatible Data Available ***
    '********************************************

    Public Sub Init_DataLog_AvailableFieldsCollection_For_CurrentVersion()

        ' The match is an exact string comparison on the version text, so "21.11" matches but
        ' "21.1" or " 21.11" falls through every Case. There is no Case Else, so an unlisted
        ' version leaves every list as it was and raises no error.
        Select Case _CITSDataRef.CITS_DataLog_Version
            Case ("21.11")
                Init_DataLog_AvailableFieldsCollection_v21_11()
            Case ("18.05")
                Init_DataLog_AvailableFieldsCollection_v18_05()
            Case ("17.10")
                Init_DataLog_AvailableFieldsCollection_v17_10()
            Case ("17.05")
                Init_DataLog_AvailableFieldsCollection_v17_05()
            Case ("15.01")
                Init_DataLog_AvailableFieldsCollection_v15_01()
            Case ("14.11")
                Init_DataLog_AvailableFieldsCollection_v14_11()
            Case ("2.00")
                Init_DataLog_AvailableFieldsCollection_v2_00()
            ' Two version strings share one builder, so 1.90 and 1.91 data logs get the same field
            ' list; giving 1.90 its own layout would need a separate Case.
            Case ("1.91"), ("1.90")
                Init_DataLog_AvailableFieldsCollection_v1_91_and_v1_90()
            Case ("1.80")
                Init_DataLog_AvailableFieldsCollection_v1_80()
            Case ("1.61")
                Init_DataLog_AvailableFieldsCollection_v1_61()
            Case ("1.60")
                Init_DataLog_AvailableFieldsCollection_v1_60()
            Case ("1.50")
                Init_DataLog_AvailableFieldsCollection_v1_50()
            Case ("1.40")
                Init_DataLog_AvailableFieldsCollection_v1_40()
            Case ("1.20")
                Init_DataLog_AvailableFieldsCollection_v1_20()
            ' Last branch. Only data-log builders are chosen in this Select, so the test lists are
            ' filled only where their own builders are called.
            Case ("1.10")
                Init_DataLog_AvailableFieldsCollection_v1_10()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the 21.11 test-list field set with 48 headers. It starts at 102, skips the ranges
    ''' named in the inline Ignore comments, and ends with the 500-504 and 550-551 groups.
    ''' </summary>
    Private Sub Init_Test_AvailableFieldsCollection_v21_11()

        ' The list is cleared first so that calling this builder again rebuilds it instead of
        ' appending a second copy of every header; a repeat call without the Clear would leave 96
        ' entries.
        Me._testList_AvailableFields_ArrayList_v21_11.Clear()

        '**************************
        '***   21.11 Test List  ***
        '**************************

        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(102))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(103))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(104))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(105))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(106))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(107))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(108))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(109))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(110))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(111))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(112))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(113))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(114))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(115))
        ' Ignore 116
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(117))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(118))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(119))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(120))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(121))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(122))
        ' Ignore 123 - 132
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(133))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(134))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(135))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(136))
        ' Ignore 137 - 199
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(200))
        ' Ingore 201
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(202))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(203))
        ' Ignore 204
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(205))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(206))
        ' Ignore 207
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(208))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(209))
        ' Ignore 210 - 301
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(302))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(303))
        ' Ignore 304-399
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(401))
        ' 600 and 601 are added between 401 and 403, so code that reads headers by position finds
        ' them there. In the 18.05 test list, 402 fills that slot and 600/601 are absent.
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(600))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(601))
        ' 403 through 407 carry over unchanged from 18.05, while the 18.05 codes 400, 402 and
        ' 408-411 are left out of 21.11.
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(403))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(404))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(405))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(406))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(407))
        ' The 500 group stops at 504 here; the 18.05 test list also carries 505-508.
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(500))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(501))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(502))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(503))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(504))
        ' Final pair, so the 48-entry list ends with 550 at zero-based index 46 and 551 at index
        ' 47.
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(550))
        Me._testList_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(551))

    End Sub
    ''' <summary>
    ''' Of the three builders defined next to the selector, this is the one it calls, for version
    ''' "21.11". It adds 66 headers, more than the 21.11 test list, because it keeps codes the test
    ''' list skips: 101, 116, 123-132, 137-138, 204, 300-301 and 525.
    ''' </summary>
    Private Sub Init_DataLog_AvailableFieldsCollection_v21_11()

        ' Same clear-then-fill rule as the test lists. The selector is public and can run more
        ' than once, and without the Clear each run would append another 66 headers.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Clear()

        ' Unlike both test lists, the data log starts at 101.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(101)) 'TimeTag
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(102)) 'SpeedTrak TickFrequency
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(103)) 'SignalInfo
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(104)) 'MachineInfo
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(105)) 'SystemMode
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(106)) 'TaskInfo
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(107)) 'InstrumentState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(108)) 'SoftwareState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(109)) 'MotorControlState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(110)) 'AutoClickSetupState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(111)) 'TestSetupState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(112)) 'TestRunState
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(113)) 'LDAStatus
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(114)) 'NewMeasurementAtPtNTrigger
        ' 115 has no trailing label but is added like the rest. Only the number passed to the
        ' constructor shapes the header, so the labels on neighbouring lines carry no meaning for
        ' the code.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(116)) 'UseMeasurementDataHeaderOffset
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(117)) 'UseExceptionHandlerCodeBlock
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(118)) 'ExceptionHandlerPopulatedStructInfo
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(119)) 'ConsecutiveStateRequests
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(120)) 'ConsecutiveDroidTalkerCmdRequestCount
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(122))
        ' 123 through 132 form the block that both test lists skip; here all ten are included, so
        ' 101-138 runs without a gap as the first 38 entries.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(123)) 'UseD_SigI_S
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(124)) 'ComplexTimerValue
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(125)) 'ComplexTimerValue_TickFreq + CI_Time
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(127)) 'UseCITS_State and Counter Info from Class CCITS_Data
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(128)) 'CITS_Counter and CITS_State and pvt_CITS_StateChangedSW_Bool
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(130)) 'OffsetBtwn_CITSPC_PLC_Byte_and_D_PLC_Byte_SigI_S
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(131)) 'WriteCalibSpeedTrakData
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(136))
        ' 137 and 138 extend the 13x block past 136, where both test lists stop.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(138))
        ' The 200 group here includes 204, which the test lists omit, but like them it leaves out
        ' 201 and 207.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(209))
        ' 300 and 301 appear only in the data log; both test lists begin the 300 group at 302.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(300)) 'CITS Satate
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(301)) 'Counter
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(302)) 'CurrentChassisDisplacement
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(401))
        ' Same 401, 600, 601, 403-407 order as the 21.11 test list. Relative positions inside this
        ' group match between the two 21.11 lists, even though the absolute indexes differ.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(600))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(601))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(407))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(500))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(501))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(502))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(503))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(504))
        ' 525 is the one code in the 500 range that is in the data log but in neither test list.
        ' It sits between 504 and 550, so the 66 entries end with 550 and 551.
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(525))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(550))
        Me._dataLog_AvailableFields_ArrayList_v21_11.Add(New CCITS_DataFieldHeader(551))
    End Sub

    ''' <summary>
    ''' Fills the 18.05 test-list field set with 56 headers. It uses the same 102-303 selection as
    ''' 21.11, then a gap-free 400-411 run, 500-508 and 550-551, all in plain numeric order.
    ''' </summary>
    Private Sub Init_Test_AvailableFieldsCollection_v18_05()

        ' The list is cleared first, for the same reason as in the other builders. Each version
        ' writes to a differently named list, so rebuilding 18.05 does not reset the 21.11 lists.
        Me._testList_AvailableFields_ArrayList_v18_05.Clear()

        '******************************
        '***   18.05 Test List List  ***
        '******************************

        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(102))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(103))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(104))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(105))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(106))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(107))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(108))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(109))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(110))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(111))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(112))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(113))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(114))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(115))
        ' Ignore 116
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(117))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(118))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(119))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(120))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(121))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(122))
        ' Ignore 123 - 132
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(133))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(134))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(135))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(136))
        ' Ignore 137 - 199
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(200))
        ' Ingore 201
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(202))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(203))
        ' Ignore 204
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(205))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(206))
        ' Ignore 207
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(208))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(209))
        ' Ignore 210 - 301
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(302))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(303))
        ' Ignore 304-399
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(400))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(401))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(402))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(403))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(404))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(405))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(406))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(407))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(408))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(409))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(410))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(411))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(500))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(501))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(502))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(503))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(504))
        ' 505 to 508 extend the 500 group past 504, where both 21.11 lists stop.
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(505))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(506))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(507))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(508))
        ' Ends with 550 and 551 as in 21.11, so the 18.05 test list closes at zero-based indexes
        ' 54 and 55.
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(550))
        Me._testList_AvailableFields_ArrayList_v18_05.Add(New CCITS_DataFieldHeader(551))

    End Sub


End Class
