' Dialog that edits the four Show_ flags in GeneralOptionsSettings. The constructor loads them
' into check boxes, OK writes all four back and saves the general settings to the registry, and
' Cancel closes without changing them.
Namespace CITSDRGPro
Public Class frmShowPrintDataOptions

	''' <summary>
	''' Shared object whose settings this dialog edits in place.
	''' </summary>
	Private _mainGALRORENRef As CMainGALROREN

    Public Sub New(ByRef pmainGALROREN As CMainGALROREN)

        InitializeComponent()
        _mainGALRORENRef = pmainGALROREN

        ' Runs after InitializeComponent, because the check boxes must exist before their state is
        ' set.
        Init_Options()

    End Sub


    Private Sub Init_Options()

        CheckBox_ShowSummary.Checked = _mainGALRORENRef.GeneralOptionsSettings.Show_Summary
        CheckBox_ShowTests.Checked = _mainGALRORENRef.GeneralOptionsSettings.Show_Tests
        CheckBox_ShowResults.Checked = _mainGALRORENRef.GeneralOptionsSettings.Show_Results
        CheckBox_ShowDatalog.Checked = _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog

    End Sub


    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        _mainGALRORENRef.GeneralOptionsSettings.Show_Summary = CheckBox_ShowSummary.Checked
        _mainGALRORENRef.GeneralOptionsSettings.Show_Tests = CheckBox_ShowTests.Checked
        _mainGALRORENRef.GeneralOptionsSettings.Show_Results = CheckBox_ShowResults.Checked
        _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog = CheckBox_ShowDatalog.Checked

        ' The save runs only after all four flags are assigned, so the registry gets the new
        ' values together.
        _mainGALRORENRef.GeneralOptionsSettings.SaveAllGeneralSettingsToRegistry()

        Me.Close()

    End Sub


    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub


    Private Sub frmShowPrintDataOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
