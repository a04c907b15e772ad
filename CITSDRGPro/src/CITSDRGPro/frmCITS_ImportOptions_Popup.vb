' Asks which import options to apply to the current import. On Load, the settings object's
' defaults are copied into its current-session values, which the checkboxes then show. OK writes
' the checkboxes back to those session values only and does not save to the registry.
Option Strict On

Imports System.Data
Imports System.Data.SqlClient

Namespace CITSDRGPro
Public Class frmCITS_ImportOptions_Popup

    Private _ImportSettingsRef As SolroVo.COptionsSettings_CITS_Import


    Public Sub New(ByRef pImportSettings As SolroVo.COptionsSettings_CITS_Import)
        InitializeComponent()

        _ImportSettingsRef = pImportSettings
    End Sub

    Private Sub frmImportOptions_Popup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        _ImportSettingsRef.Load_DefaultsIntoCurrentSessionVariables()

        CheckBox_ReadOnlyNewData.Checked = _ImportSettingsRef.Import_CurrentSessionReadOnlyNewData
        CheckBox_MarkReadDataOld.Checked = _ImportSettingsRef.Import_CurrentSessionMarkReadDataAsOld
        CheckBox_Import_ClearLogFile.Checked = _ImportSettingsRef.Import_CurrentSessionClearLogFile

        ' Focus alone can do nothing while the form is loading and not yet shown. Select also
        ' makes OK the active control, so it has focus once the form appears.
        Button_OK.Focus()
        Button_OK.Select()

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        _ImportSettingsRef.Import_CurrentSessionReadOnlyNewData = CheckBox_ReadOnlyNewData.Checked
        _ImportSettingsRef.Import_CurrentSessionMarkReadDataAsOld = CheckBox_MarkReadDataOld.Checked
        _ImportSettingsRef.Import_CurrentSessionClearLogFile = CheckBox_Import_ClearLogFile.Checked

        Me.Close()

    End Sub

    ''' <summary>
    ''' No checkbox state is written, but the session values still hold what Load copied into them.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub


End Class
End Namespace
