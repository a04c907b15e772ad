Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCITS_Test_DataLogFieldOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCITS_Test_DataLogFieldOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_Tests = New System.Windows.Forms.TabPage
        Me.ObjectSelector_Tests = New CustomObjectSelector
        Me.TabPage_Datalog = New System.Windows.Forms.TabPage
        Me.ObjectSelector_DataLog = New CustomObjectSelector
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.lblLogFileVersion = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Tests.SuspendLayout()
        Me.TabPage_Datalog.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage_Tests)
        Me.TabControl1.Controls.Add(Me.TabPage_Datalog)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage_Tests
        '
        Me.TabPage_Tests.Controls.Add(Me.ObjectSelector_Tests)
        resources.ApplyResources(Me.TabPage_Tests, "TabPage_Tests")
        Me.TabPage_Tests.Name = "TabPage_Tests"
        Me.TabPage_Tests.UseVisualStyleBackColor = True
        '
        'ObjectSelector_Tests
        '
        resources.ApplyResources(Me.ObjectSelector_Tests, "ObjectSelector_Tests")
        Me.ObjectSelector_Tests.Name = "ObjectSelector_Tests"
        Me.ObjectSelector_Tests.SelectedObjects_ArrayList = Nothing
        '
        'TabPage_Datalog
        '
        Me.TabPage_Datalog.Controls.Add(Me.ObjectSelector_DataLog)
        resources.ApplyResources(Me.TabPage_Datalog, "TabPage_Datalog")
        Me.TabPage_Datalog.Name = "TabPage_Datalog"
        Me.TabPage_Datalog.UseVisualStyleBackColor = True
        '
        'ObjectSelector_DataLog
        '
        resources.ApplyResources(Me.ObjectSelector_DataLog, "ObjectSelector_DataLog")
        Me.ObjectSelector_DataLog.Name = "ObjectSelector_DataLog"
        Me.ObjectSelector_DataLog.SelectedObjects_ArrayList = Nothing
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
        'lblLogFileVersion
        '
        resources.ApplyResources(Me.lblLogFileVersion, "lblLogFileVersion")
        Me.lblLogFileVersion.Name = "lblLogFileVersion"
        '
        'frmCITS_Test_DataLogFieldOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLogFileVersion)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCITS_Test_DataLogFieldOptions"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Tests.ResumeLayout(False)
        Me.TabPage_Datalog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Tests As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Datalog As System.Windows.Forms.TabPage
    Friend WithEvents ObjectSelector_Tests As CustomObjectSelector
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents ObjectSelector_DataLog As CustomObjectSelector
    Friend WithEvents lblLogFileVersion As System.Windows.Forms.Label
End Class
End Namespace
