Imports CITS_Proc.CCITS_DataFieldHeader.eFieldNumber

Partial Public Class COptionsSettings_CITS_TestList_And_Datalog

    ''' <summary>
    ''' Rebuilds the 14.11 test list with 45 headers: the 41 of the 2.00 test list in the same
    ''' order, then four more. Because the list is cleared first, calling this twice still leaves 45
    ''' entries and no duplicates.
    ''' </summary>
    Public Sub Init_Test_AvailableFieldsCollection_v14_11()


        '********************************************
        ' Available fields Collection version 14.11 
        '********************************************
        ' This is Test List available fields

        _testList_AvailableFields_ArrayList_v14_11.Clear()
        ' Current_Range, which opens both data log lists, is never offered as a test list field,
        ' so this list starts one field later and its index 0 is Injected_Mass_mg.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Injected_Mass_mg)) ' field 102
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Thickness_mm))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(OD_Rejection_Threshold_Volt))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Rejection_State_Bitmap))
        ' The level ID and the level itself go in as two separate entries, both here and in the
        ' data log lists, so each can be chosen on its own.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level_ID))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Integration_Time_Second))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Acceptance_Threshold_Volt))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Temperature_Correction_Coefficient))
        ' Every Add builds a fresh header with New, so no header object is shared between this
        ' list and any other, and changing an entry here leaves the data log entry for the same
        ' field unchanged.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Detect_Range))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Temperature))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Bake))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_1))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_2))
        ' CycleTime_ms, which the data log lists place between Ion_Trap_Voltage_2 and
        ' Middle_Electrode, is not a test list field, so Middle_Electrode follows
        ' Ion_Trap_Voltage_2 directly here.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Middle_Electrode))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Between_Ring_Electrode))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Duration))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Repetition))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Delay))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV))

        ' The data log lists place EHV_Monitor and nine more fields, through Scanning_Direction,
        ' between EHV and Pump_Speed_Setting. None of them is offered to the test list, so
        ' Pump_Speed_Setting comes straight after EHV and sits at index 20.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Setting))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Monitor))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Stage))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Rf_Repetition))

        ' The raw field 137 and Reagent_Flow follow Rf_Repetition in the data log lists but are
        ' left out here, so Next_He_Stroke comes right after Rf_Repetition at index 24.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_He_Stroke)) ' field 200

        ' No list adds anything between Next_He_Stroke and Next_H2O_Dose, so the gap between the
        ' two trailing numbers has no entry in any of the four lists.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_H2O_Dose)) ' field 202
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(H2O_Supply_Pressure))
        ' DOS_Dose_Duration, which sits between H2O_Supply_Pressure and Next_Dopant_Dose in the
        ' data log lists, is data log only.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_Dopant_Dose)) ' field 205
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Dopant_Supply_Pressure))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Is_Dopant_Injection)) ' field 208
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Spray_Current))

        ' In the data log lists this group starts with Discharge_Current and
        ' More_Discharge_Clean_Than_required. The test list skips both and begins the group at
        ' Charge_Repetition, index 31.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Charge_Repetition)) ' field 302
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sdilog)) ' field 303

        ' InletCurrentRange, which ends this group in the data log lists, is left out here, so the
        ' group holds only Charge_Repetition and Sdilog and Substance_Name follows at index 33.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Substance_Name)) ' field 400
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ms_range))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Retention_Time)) ' Window_Opening
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Real_Threshold))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Wavelength))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Expanded_Wavelength))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Power))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Relative_Resolution))
        ' These four entries are all that the 14.11 test list adds over the 2.00 one. The same
        ' four fields close the 14.11 data log list, so both lists of this layout end the same
        ' way.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Acquisition_Voltage))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Main_Log))
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Start_To_Stop))
        ' Interval is the last of the 45 entries, at index 44.
        _testList_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Interval))

    End Sub

    ''' <summary>
    ''' Rebuilds the 14.11 data log list with 63 headers. Up to Relative_Resolution it is the same
    ''' sequence as the 2.00 data log list, and it then appends four more fields. Each test list
    ''' entry appears here in the same relative order.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v14_11()

        '*********************************************
        ' Available fields Collection version 14.11
        '*********************************************
        ' This is DataLog available fields
        ' it should be initialised before getting header GALROREN file !!!!!!!!!!!
        ' because CSV allows to export header GALROREN table
        '----------------------------------------------------------------

        _dataLog_AvailableFields_ArrayList_v14_11.Clear()

        ' Current_Range is index 0 here and appears in neither test list, which is why the test
        ' lists start at Injected_Mass_mg.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Current_Range))  ' 101
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Injected_Mass_mg)) ' 102
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Thickness_mm)) ' 103
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(OD_Rejection_Threshold_Volt)) ' 104
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Rejection_State_Bitmap)) ' 105
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level_ID)) ' 106
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level)) ' 107
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Integration_Time_Second)) ' 108
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Acceptance_Threshold_Volt)) ' 109
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Temperature_Correction_Coefficient)) ' 110
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Detect_Range)) ' 111
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Temperature)) ' 112
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Bake)) ' 113
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_1)) ' 114
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_2)) ' 115
        ' CycleTime_ms is data log only. It is what pushes Middle_Electrode to index 16 here,
        ' while the test lists have it at index 14.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(CycleTime_ms)) ' 116
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Middle_Electrode)) ' 117
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Between_Ring_Electrode)) ' 118
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Duration)) ' 119
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Repetition)) ' 120
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Delay)) ' 121
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV)) ' 122
        ' From EHV_Monitor through Scanning_Direction, ten entries that appear in no test list.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV_Monitor)) ' 123
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resonance_Frequency)) ' 124
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resonance_Ratio)) ' 125
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Calibration_Ratio)) ' 126
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Calibrant)) ' 127
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Temperature)) ' 128
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Bias_Setpoint)) ' 129
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Bias_Monitor)) ' 130
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ionizing_Mode)) ' 131
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Scanning_Direction)) ' 132
        ' After the 32 entries above, Pump_Speed_Setting is at index 32 here, compared with index
        ' 20 in the test lists. The same field therefore sits at different positions in the two
        ' kinds of list.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Setting)) ' 133
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Monitor)) ' 134
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Stage)) 'field 135
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Rf_Repetition)) ' 136

        ' This field is given as the plain integer 137 converted with CType instead of a named
        ' member. A Visual Basic enum conversion accepts any value of the underlying type, so the
        ' header receives 137 whether or not eFieldNumber names a member with that value.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(CType(137, CITS_Proc.CCITS_DataFieldHeader.eFieldNumber))) ' 137
        ' Reagent_Flow ends the 100 group. With it the group holds 38 entries, and every later
        ' entry's index is shifted by that count.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Reagent_Flow)) ' 138

        ' Next_He_Stroke lands at index 38, after the 36 entries commented 101 to 136 and the two
        ' for 137 and 138. This shows that an index into this list is not a field number.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_He_Stroke)) ' 200
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_H2O_Dose)) ' 202
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(H2O_Supply_Pressure)) ' 203
        ' DOS_Dose_Duration is data log only and falls between H2O_Supply_Pressure and
        ' Next_Dopant_Dose.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(DOS_Dose_Duration)) ' 204
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_Dopant_Dose)) ' 205
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Dopant_Supply_Pressure)) ' 206

        ' Nothing is added between Dopant_Supply_Pressure and Is_Dopant_Injection, in this list or
        ' any other.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Is_Dopant_Injection)) ' 208
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Spray_Current)) ' 209

        ' Discharge_Current and More_Discharge_Clean_Than_required open this group and appear in
        ' neither test list.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Discharge_Current)) ' field 300
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(More_Discharge_Clean_Than_required)) ' field 301
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Charge_Repetition)) ' 302
        ' Sdilog is at index 49 here, after 38 entries in the 100 group, 8 in the 200 group and
        ' the 3 before it in this group.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Sdilog)) ' 303

        ' InletCurrentRange is the only entry after Sdilog in this group, and it is absent from
        ' both test lists.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(InletCurrentRange)) ' 305

        ' From Substance_Name to Relative_Resolution the entries match the 2.00 data log list one
        ' for one, at the same indexes 51 to 58.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Substance_Name)) ' field 400
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Ms_range)) ' field 401
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Retention_Time)) ' 402 Window_Opening
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Real_Threshold)) ' 403
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Wavelength)) ' 404
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Expanded_Wavelength)) ' 405
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Power)) ' 406
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Relative_Resolution)) ' 407
        ' These last four entries, commented 408 to 411, are all that this list has beyond the
        ' 2.00 version. Without them it would hold 59 entries, the size
        ' Init_DataLog_AvailableFieldsCollection_v2_00 builds.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Acquisition_Voltage)) ' 408
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Main_Log)) ' 409
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Start_To_Stop)) ' 410
        ' Interval closes the list at index 62, making 63 entries in all.
        _dataLog_AvailableFields_ArrayList_v14_11.Add(New CITS_Proc.CCITS_DataFieldHeader(Interval)) ' 411

    End Sub

    ''' <summary>
    ''' Rebuilds the 2.00 test list with 41 headers, the same fields in the same order as the first
    ''' 41 entries of the 14.11 test list. Clearing first keeps repeated calls from adding
    ''' duplicates.
    ''' </summary>
    Public Sub Init_Test_AvailableFieldsCollection_v2_00()


        '********************************************
        ' Available fields Collection version 2.00
        '********************************************
        ' This is Test List available fields

        _testList_AvailableFields_ArrayList_v2_00.Clear()
        ' As in the 14.11 test list, there is no Current_Range, so index 0 is Injected_Mass_mg.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Injected_Mass_mg)) ' field 102
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Thickness_mm))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(OD_Rejection_Threshold_Volt))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Rejection_State_Bitmap))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level_ID))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Integration_Time_Second))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Acceptance_Threshold_Volt))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Temperature_Correction_Coefficient))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Detect_Range))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Temperature))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Bake))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_1))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_2))
        ' CycleTime_ms from the 2.00 data log list is skipped here as well, so Middle_Electrode
        ' follows Ion_Trap_Voltage_2.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Middle_Electrode))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Between_Ring_Electrode))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Duration))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Repetition))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Delay))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV))

        ' The ten data log fields from EHV_Monitor to Scanning_Direction are skipped here too, so
        ' Pump_Speed_Setting comes straight after EHV at index 20.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Setting))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Monitor))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Stage))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Rf_Repetition))

        ' Field 137 and Reagent_Flow are omitted as in the 14.11 test list, so Next_He_Stroke is
        ' again index 24.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_He_Stroke)) ' field 200

        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_H2O_Dose)) ' field 202
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(H2O_Supply_Pressure))
        ' DOS_Dose_Duration is omitted, so Next_Dopant_Dose follows H2O_Supply_Pressure directly.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_Dopant_Dose)) ' field 205
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Dopant_Supply_Pressure))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Is_Dopant_Injection)) ' field 208
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Spray_Current))

        ' Charge_Repetition and Sdilog are the only entries from the 300 group. Discharge_Current,
        ' More_Discharge_Clean_Than_required and InletCurrentRange stay data log only in both
        ' layouts.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Charge_Repetition)) ' field 302
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sdilog)) ' field 303

        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Substance_Name)) ' field 400
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ms_range))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Retention_Time)) ' Window_Opening
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Real_Threshold))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Wavelength))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Expanded_Wavelength))
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Power))
        ' Relative_Resolution is the last entry, at index 40. The 14.11 test list continues past
        ' it with four more fields, which is the only difference between the two test lists.
        _testList_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Relative_Resolution))

    End Sub

    ''' <summary>
    ''' Rebuilds the 2.00 data log list with 59 headers, the same sequence as the 14.11 data log
    ''' list up to Relative_Resolution. Clearing first means a second call leaves 59 entries, not
    ''' 118.
    ''' </summary>
    Public Sub Init_DataLog_AvailableFieldsCollection_v2_00()

        '*********************************************
        ' Available fields Collection version 2.00
        '*********************************************
        ' This is DataLog available fields
        ' it should be initialised before getting header GALROREN file !!!!!!!!!!!
        ' because CSV allows to export header GALROREN table
        '----------------------------------------------------------------

        _dataLog_AvailableFields_ArrayList_v2_00.Clear()

        ' Current_Range again opens the list at index 0. It is data log only in this layout as
        ' well.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Current_Range))  ' 101
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Injected_Mass_mg)) ' 102
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Thickness_mm)) ' 103
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(OD_Rejection_Threshold_Volt)) ' 104
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Rejection_State_Bitmap)) ' 105
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level_ID)) ' 106
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Speed_Integration_Level)) ' 107
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sample_Integration_Time_Second)) ' 108
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(TestAgentDetection_Acceptance_Threshold_Volt)) ' 109
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Temperature_Correction_Coefficient)) ' 110
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Detect_Range)) ' 111
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Temperature)) ' 112
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Bake)) ' 113
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_1)) ' 114
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Trap_Voltage_2)) ' 115
        ' CycleTime_ms is the data log only entry between Ion_Trap_Voltage_2 and Middle_Electrode,
        ' as in the 14.11 data log list.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(CycleTime_ms)) ' 116
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Middle_Electrode)) ' 117
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Between_Ring_Electrode)) ' 118
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Duration)) ' 119
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Repetition)) ' 120
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reclaim_Mode_Delay)) ' 121
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV)) ' 122
        ' From EHV_Monitor through Scanning_Direction, the same ten data log only entries as in
        ' the 14.11 list, at the same indexes 23 to 32.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(EHV_Monitor)) ' 123
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resonance_Frequency)) ' 124
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resonance_Ratio)) ' 125
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Calibration_Ratio)) ' 126
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Calibrant)) ' 127
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Temperature)) ' 128
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Bias_Setpoint)) ' 129
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Laser_Bias_Monitor)) ' 130
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ionizing_Mode)) ' 131
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Scanning_Direction)) ' 132
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Setting)) ' 133
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Pump_Speed_Monitor)) ' 134
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Stage)) 'field 135
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Rf_Repetition)) ' 136

        ' The same plain integer 137 conversion as in the 14.11 data log method. It keeps this
        ' list identical to that one at index 36, so the two layouts stay aligned up to
        ' Relative_Resolution.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(CType(137, CITS_Proc.CCITS_DataFieldHeader.eFieldNumber))) ' 137
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Reagent_Flow)) ' 138

        ' Next_He_Stroke is at index 38 here too, because the first 38 entries match the 14.11
        ' data log list.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_He_Stroke)) ' 200
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_H2O_Dose)) ' 202
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(H2O_Supply_Pressure)) ' 203
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(DOS_Dose_Duration)) ' 204
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Next_Dopant_Dose)) ' 205
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Dopant_Supply_Pressure)) ' 206

        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Is_Dopant_Injection)) ' 208
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ion_Spray_Current)) ' 209

        ' Discharge_Current and More_Discharge_Clean_Than_required open the 300 group here as in
        ' the 14.11 list and appear in neither test list.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Discharge_Current)) ' field 300
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(More_Discharge_Clean_Than_required)) ' field 301
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Charge_Repetition)) ' 302
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Sdilog)) ' 303

        ' InletCurrentRange, at index 50, is again the only entry between Sdilog and the 400
        ' group.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(InletCurrentRange)) ' 305

        ' The 400 group here stops at Relative_Resolution, index 58. The four fields that follow
        ' it in the 14.11 list, Acquisition_Voltage to Interval, are not part of the 2.00 layout.
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Substance_Name)) ' field 400
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Ms_range)) ' field 401
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Retention_Time)) ' 402 Window_Opening
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Real_Threshold)) ' 403
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Wavelength)) ' 404
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Expanded_Wavelength)) ' 405
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Resolving_Power)) ' 406
        _dataLog_AvailableFields_ArrayList_v2_00.Add(New CITS_Proc.CCITS_DataFieldHeader(Relative_Resolution)) ' 407

    End Sub
End Class
