Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCITS_ResultsOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCITS_ResultsOptions))
        Me.CheckBox_Results_ShowCp_Cpk = New System.Windows.Forms.CheckBox
        Me.CheckBox_Results_ShowMinMax = New System.Windows.Forms.CheckBox
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox
        Me.RadioButton_ShowFailResultsOnly = New System.Windows.Forms.RadioButton
        Me.RadioButton_ShowPassResultsOnly = New System.Windows.Forms.RadioButton
        Me.RadioButton_ShowAllData = New System.Windows.Forms.RadioButton
        Me.GroupBox_Filter.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_Results_ShowCp_Cpk
        '
        resources.ApplyResources(Me.CheckBox_Results_ShowCp_Cpk, "CheckBox_Results_ShowCp_Cpk")
        Me.CheckBox_Results_ShowCp_Cpk.Name = "CheckBox_Results_ShowCp_Cpk"
        Me.CheckBox_Results_ShowCp_Cpk.UseVisualStyleBackColor = True
        '
        'CheckBox_Results_ShowMinMax
        '
        resources.ApplyResources(Me.CheckBox_Results_ShowMinMax, "CheckBox_Results_ShowMinMax")
        Me.CheckBox_Results_ShowMinMax.Name = "CheckBox_Results_ShowMinMax"
        Me.CheckBox_Results_ShowMinMax.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.Controls.Add(Me.RadioButton_ShowFailResultsOnly)
        Me.GroupBox_Filter.Controls.Add(Me.RadioButton_ShowPassResultsOnly)
        Me.GroupBox_Filter.Controls.Add(Me.RadioButton_ShowAllData)
        resources.ApplyResources(Me.GroupBox_Filter, "GroupBox_Filter")
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.TabStop = False
        '
        'RadioButton_ShowFailResultsOnly
        '
        resources.ApplyResources(Me.RadioButton_ShowFailResultsOnly, "RadioButton_ShowFailResultsOnly")
        Me.RadioButton_ShowFailResultsOnly.Name = "RadioButton_ShowFailResultsOnly"
        Me.RadioButton_ShowFailResultsOnly.TabStop = True
        Me.RadioButton_ShowFailResultsOnly.UseVisualStyleBackColor = True
        '
        'RadioButton_ShowPassResultsOnly
        '
        resources.ApplyResources(Me.RadioButton_ShowPassResultsOnly, "RadioButton_ShowPassResultsOnly")
        Me.RadioButton_ShowPassResultsOnly.Name = "RadioButton_ShowPassResultsOnly"
        Me.RadioButton_ShowPassResultsOnly.TabStop = True
        Me.RadioButton_ShowPassResultsOnly.UseVisualStyleBackColor = True
        '
        'RadioButton_ShowAllData
        '
        resources.ApplyResources(Me.RadioButton_ShowAllData, "RadioButton_ShowAllData")
        Me.RadioButton_ShowAllData.Name = "RadioButton_ShowAllData"
        Me.RadioButton_ShowAllData.TabStop = True
        Me.RadioButton_ShowAllData.UseVisualStyleBackColor = True
        '
        'frmCITS_ResultsOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_Filter)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.CheckBox_Results_ShowCp_Cpk)
        Me.Controls.Add(Me.CheckBox_Results_ShowMinMax)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCITS_ResultsOptions"
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBox_Results_ShowCp_Cpk As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Results_ShowMinMax As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_ShowFailResultsOnly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ShowPassResultsOnly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ShowAllData As System.Windows.Forms.RadioButton
End Class
End Namespace
