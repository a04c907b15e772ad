Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowPrintDataOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowPrintDataOptions))
        Me.CheckBox_ShowDatalog = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ShowResults = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ShowTests = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ShowSummary = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_ShowDatalog
        '
        resources.ApplyResources(Me.CheckBox_ShowDatalog, "CheckBox_ShowDatalog")
        Me.CheckBox_ShowDatalog.Name = "CheckBox_ShowDatalog"
        Me.CheckBox_ShowDatalog.UseVisualStyleBackColor = True
        '
        'CheckBox_ShowResults
        '
        resources.ApplyResources(Me.CheckBox_ShowResults, "CheckBox_ShowResults")
        Me.CheckBox_ShowResults.Name = "CheckBox_ShowResults"
        Me.CheckBox_ShowResults.UseVisualStyleBackColor = True
        '
        'CheckBox_ShowTests
        '
        resources.ApplyResources(Me.CheckBox_ShowTests, "CheckBox_ShowTests")
        Me.CheckBox_ShowTests.Name = "CheckBox_ShowTests"
        Me.CheckBox_ShowTests.UseVisualStyleBackColor = True
        '
        'CheckBox_ShowSummary
        '
        resources.ApplyResources(Me.CheckBox_ShowSummary, "CheckBox_ShowSummary")
        Me.CheckBox_ShowSummary.Name = "CheckBox_ShowSummary"
        Me.CheckBox_ShowSummary.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_ShowSummary)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ShowDatalog)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ShowTests)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ShowResults)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'frmShowPrintDataOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmShowPrintDataOptions"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBox_ShowDatalog As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowResults As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowTests As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowSummary As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
End Namespace
