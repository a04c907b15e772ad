' Builds the results options dialog from the CMainGALROREN instance's ResultsOptionsSettings.
' Init_Options is called from the constructor. It sets the Min/Max and Cp/Cpk checkboxes and
' selects the radio button that matches ResultsFilter. OK reverses that mapping, writing each
' checkbox and the selected filter back before the save.
Option Strict On

Imports System.Data.SqlClient

Namespace CITSDRGPro
''' <summary>
''' Edits the results options held by the CMainGALROREN passed in. OK stores them and saves them to the
''' registry; Cancel changes nothing.
''' </summary>
Public Class frmCITS_ResultsOptions

    ''' <summary>
    ''' Kept so that Init_Options and the OK handler reach the same settings through
    ''' ResultsOptionsSettings.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN


    Public Sub New(ByRef pmainGALROREN As CMainGALROREN)
        InitializeComponent()

        _mainGALRORENRef = pmainGALROREN

        ' Must follow InitializeComponent, which creates the checkboxes and radio buttons set
        ' here.
        Init_Options()

    End Sub

    Private Sub Init_Options()

        CheckBox_Results_ShowMinMax.Checked = _mainGALRORENRef.ResultsOptionsSettings.Results_ShowMinMax
        CheckBox_Results_ShowCp_Cpk.Checked = _mainGALRORENRef.ResultsOptionsSettings.Results_ShowCp_Cpk

        ' A ResultsFilter outside these three values checks no radio button. If the user then
        ' selects none, OK leaves ResultsFilter unchanged.
        If _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS Then
            RadioButton_ShowAllData.Checked = True

        ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
            RadioButton_ShowPassResultsOnly.Checked = True

        ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
            RadioButton_ShowFailResultsOnly.Checked = True
        End If

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        _mainGALRORENRef.ResultsOptionsSettings.Results_ShowMinMax = CheckBox_Results_ShowMinMax.Checked
        _mainGALRORENRef.ResultsOptionsSettings.Results_ShowCp_Cpk = CheckBox_Results_ShowCp_Cpk.Checked

        ' Each radio button maps to one eRESULTS_FILTER value, the inverse of Init_Options. For
        ' example, a form opened with SHOW_FAILED_RESULTS and closed with OK and no changes writes
        ' SHOW_FAILED_RESULTS back.
        If RadioButton_ShowAllData.Checked Then
            _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS

        ElseIf RadioButton_ShowPassResultsOnly.Checked Then
            _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS

        ElseIf RadioButton_ShowFailResultsOnly.Checked Then
            _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = CommonCE.MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS

        End If

        ' Runs only after every field is assigned, so the registry receives the edited values.
        _mainGALRORENRef.ResultsOptionsSettings.SaveAllSettingsToRegistry()

        Me.Close()

    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub CheckBox_Results_ShowLayerNames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


End Class
End Namespace
