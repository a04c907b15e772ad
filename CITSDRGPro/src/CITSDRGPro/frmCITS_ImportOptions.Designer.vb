Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCITS_ImportOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCITS_ImportOptions))
        Me.RadioButton_Import_AskEveryTime = New System.Windows.Forms.RadioButton
        Me.RadioButton_Import_UseImportDefaults = New System.Windows.Forms.RadioButton
        Me.GroupBox_Defaults = New System.Windows.Forms.GroupBox
        Me.CheckBox_Import_ClearLogFile = New System.Windows.Forms.CheckBox
        Me.CheckBox_Import_MarkReadDataOld = New System.Windows.Forms.CheckBox
        Me.CheckBox_Import_ReadOnlyNewData = New System.Windows.Forms.CheckBox
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.GroupBox_Defaults.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton_Import_AskEveryTime
        '
        Me.RadioButton_Import_AskEveryTime.Checked = True
        resources.ApplyResources(Me.RadioButton_Import_AskEveryTime, "RadioButton_Import_AskEveryTime")
        Me.RadioButton_Import_AskEveryTime.Name = "RadioButton_Import_AskEveryTime"
        Me.RadioButton_Import_AskEveryTime.TabStop = True
        Me.RadioButton_Import_AskEveryTime.UseVisualStyleBackColor = True
        '
        'RadioButton_Import_UseImportDefaults
        '
        resources.ApplyResources(Me.RadioButton_Import_UseImportDefaults, "RadioButton_Import_UseImportDefaults")
        Me.RadioButton_Import_UseImportDefaults.Name = "RadioButton_Import_UseImportDefaults"
        Me.RadioButton_Import_UseImportDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox_Defaults
        '
        Me.GroupBox_Defaults.Controls.Add(Me.CheckBox_Import_ClearLogFile)
        Me.GroupBox_Defaults.Controls.Add(Me.CheckBox_Import_MarkReadDataOld)
        Me.GroupBox_Defaults.Controls.Add(Me.CheckBox_Import_ReadOnlyNewData)
        resources.ApplyResources(Me.GroupBox_Defaults, "GroupBox_Defaults")
        Me.GroupBox_Defaults.Name = "GroupBox_Defaults"
        Me.GroupBox_Defaults.TabStop = False
        '
        'CheckBox_Import_ClearLogFile
        '
        resources.ApplyResources(Me.CheckBox_Import_ClearLogFile, "CheckBox_Import_ClearLogFile")
        Me.CheckBox_Import_ClearLogFile.Name = "CheckBox_Import_ClearLogFile"
        Me.CheckBox_Import_ClearLogFile.UseVisualStyleBackColor = True
        '
        'CheckBox_Import_MarkReadDataOld
        '
        resources.ApplyResources(Me.CheckBox_Import_MarkReadDataOld, "CheckBox_Import_MarkReadDataOld")
        Me.CheckBox_Import_MarkReadDataOld.Name = "CheckBox_Import_MarkReadDataOld"
        Me.CheckBox_Import_MarkReadDataOld.UseVisualStyleBackColor = True
        '
        'CheckBox_Import_ReadOnlyNewData
        '
        resources.ApplyResources(Me.CheckBox_Import_ReadOnlyNewData, "CheckBox_Import_ReadOnlyNewData")
        Me.CheckBox_Import_ReadOnlyNewData.Name = "CheckBox_Import_ReadOnlyNewData"
        Me.CheckBox_Import_ReadOnlyNewData.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'frmCITS_ImportOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.RadioButton_Import_AskEveryTime)
        Me.Controls.Add(Me.RadioButton_Import_UseImportDefaults)
        Me.Controls.Add(Me.GroupBox_Defaults)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCITS_ImportOptions"
        Me.GroupBox_Defaults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButton_Import_AskEveryTime As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Import_UseImportDefaults As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_Defaults As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Import_MarkReadDataOld As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Import_ReadOnlyNewData As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Import_ClearLogFile As System.Windows.Forms.CheckBox
End Class
End Namespace
