Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataStampPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataStampPreview))
        Me.rtxt = New System.Windows.Forms.RichTextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.rdoSingleLine = New System.Windows.Forms.RadioButton
        Me.rdoIndent = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rtxt
        '
        resources.ApplyResources(Me.rtxt, "rtxt")
        Me.rtxt.Name = "rtxt"
        Me.rtxt.TabStop = False
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'rdoSingleLine
        '
        resources.ApplyResources(Me.rdoSingleLine, "rdoSingleLine")
        Me.rdoSingleLine.Name = "rdoSingleLine"
        Me.rdoSingleLine.UseVisualStyleBackColor = True
        '
        'rdoIndent
        '
        resources.ApplyResources(Me.rdoIndent, "rdoIndent")
        Me.rdoIndent.Checked = True
        Me.rdoIndent.Name = "rdoIndent"
        Me.rdoIndent.TabStop = True
        Me.rdoIndent.UseVisualStyleBackColor = True
        '
        'frmDataStampPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rdoIndent)
        Me.Controls.Add(Me.rdoSingleLine)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rtxt)
        Me.Name = "frmDataStampPreview"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtxt As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rdoSingleLine As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIndent As System.Windows.Forms.RadioButton
End Class
End Namespace
