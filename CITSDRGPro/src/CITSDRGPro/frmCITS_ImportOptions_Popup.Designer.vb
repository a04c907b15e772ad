Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCITS_ImportOptions_Popup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCITS_ImportOptions_Popup))
        Me.CheckBox_ReadOnlyNewData = New System.Windows.Forms.CheckBox
        Me.CheckBox_MarkReadDataOld = New System.Windows.Forms.CheckBox
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.CheckBox_Import_ClearLogFile = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'CheckBox_ReadOnlyNewData
        '
        resources.ApplyResources(Me.CheckBox_ReadOnlyNewData, "CheckBox_ReadOnlyNewData")
        Me.CheckBox_ReadOnlyNewData.Name = "CheckBox_ReadOnlyNewData"
        Me.CheckBox_ReadOnlyNewData.UseVisualStyleBackColor = True
        '
        'CheckBox_MarkReadDataOld
        '
        resources.ApplyResources(Me.CheckBox_MarkReadDataOld, "CheckBox_MarkReadDataOld")
        Me.CheckBox_MarkReadDataOld.Name = "CheckBox_MarkReadDataOld"
        Me.CheckBox_MarkReadDataOld.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'CheckBox_Import_ClearLogFile
        '
        resources.ApplyResources(Me.CheckBox_Import_ClearLogFile, "CheckBox_Import_ClearLogFile")
        Me.CheckBox_Import_ClearLogFile.Name = "CheckBox_Import_ClearLogFile"
        Me.CheckBox_Import_ClearLogFile.UseVisualStyleBackColor = True
        '
        'frmCITS_ImportOptions_Popup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CheckBox_Import_ClearLogFile)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.CheckBox_MarkReadDataOld)
        Me.Controls.Add(Me.CheckBox_ReadOnlyNewData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCITS_ImportOptions_Popup"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBox_ReadOnlyNewData As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_MarkReadDataOld As System.Windows.Forms.CheckBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Import_ClearLogFile As System.Windows.Forms.CheckBox
End Class
End Namespace
