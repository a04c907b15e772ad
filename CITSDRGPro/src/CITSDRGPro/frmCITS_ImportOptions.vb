' Lets the user edit the stored import defaults and choose whether imports use them directly or
' ask every time. The constructor fills the checkboxes and radio buttons from the settings object
' passed in. OK copies every control back into that object and saves it to the registry. Cancel
' closes without writing anything, so only OK changes the settings.
Option Strict On

Imports System.Data.SqlClient

Namespace CITSDRGPro
Public Class frmCITS_ImportOptions

    Private _ImportSettingsRef As SolroVo.COptionsSettings_CITS_Import


    Public Sub New(ByRef pImportSettings As SolroVo.COptionsSettings_CITS_Import)
        InitializeComponent()

        _ImportSettingsRef = pImportSettings
        ' Runs after InitializeComponent because it sets the controls that call creates.
        Init_Options()

    End Sub

    Private Sub Init_Options()

        CheckBox_Import_ReadOnlyNewData.Checked = _ImportSettingsRef.Import_DefaultsReadOnlyNewData

        CheckBox_Import_MarkReadDataOld.Checked = _ImportSettingsRef.Import_DefaultsMarkReadDataAsOld

        CheckBox_Import_ClearLogFile.Checked = _ImportSettingsRef.Import_DefaultsClearLogFile


        If _ImportSettingsRef.Import_UseImportDefaults Then
            RadioButton_Import_UseImportDefaults.Checked = True
        Else
            RadioButton_Import_AskEveryTime.Checked = True
        End If

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        _ImportSettingsRef.Import_DefaultsReadOnlyNewData = CheckBox_Import_ReadOnlyNewData.Checked
        _ImportSettingsRef.Import_DefaultsMarkReadDataAsOld = CheckBox_Import_MarkReadDataOld.Checked
        _ImportSettingsRef.Import_DefaultsClearLogFile = CheckBox_Import_ClearLogFile.Checked


        ' If neither radio button is checked, Import_UseImportDefaults keeps its earlier value.
        If RadioButton_Import_UseImportDefaults.Checked Then
            _ImportSettingsRef.Import_UseImportDefaults = True

        ElseIf RadioButton_Import_AskEveryTime.Checked Then
            _ImportSettingsRef.Import_UseImportDefaults = False
        End If

        ' Saving comes after all fields are written so the registry receives the full edited set.
        _ImportSettingsRef.SaveAllImportSettingsToRegistry()

        Me.Close()

    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmCITS_ImportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
