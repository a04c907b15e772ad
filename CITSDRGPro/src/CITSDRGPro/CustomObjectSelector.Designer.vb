Namespace CITSDRGPro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomObjectSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    ''' <summary>
    ''' Built without resources: a three-column table with the available list, the two move
    ''' buttons and the selected list, filling the control at whatever size the form gives it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAvailableObjects = New System.Windows.Forms.Label()
        Me.lblSelectedObjects = New System.Windows.Forms.Label()
        Me.lstbxAvailableObjects = New System.Windows.Forms.ListBox()
        Me.lstbxSelectedObjects = New System.Windows.Forms.ListBox()
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.tlpLayout.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpLayout
        '
        Me.tlpLayout.ColumnCount = 3
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpLayout.RowCount = 2
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLayout.Controls.Add(Me.lblAvailableObjects, 0, 0)
        Me.tlpLayout.Controls.Add(Me.lblSelectedObjects, 2, 0)
        Me.tlpLayout.Controls.Add(Me.lstbxAvailableObjects, 0, 1)
        Me.tlpLayout.Controls.Add(Me.pnlButtons, 1, 1)
        Me.tlpLayout.Controls.Add(Me.lstbxSelectedObjects, 2, 1)
        Me.tlpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLayout.Name = "tlpLayout"
        '
        'lblAvailableObjects
        '
        Me.lblAvailableObjects.AutoSize = True
        Me.lblAvailableObjects.Name = "lblAvailableObjects"
        Me.lblAvailableObjects.Text = "Available fields"
        '
        'lblSelectedObjects
        '
        Me.lblSelectedObjects.AutoSize = True
        Me.lblSelectedObjects.Name = "lblSelectedObjects"
        Me.lblSelectedObjects.Text = "Selected fields"
        '
        'lstbxAvailableObjects
        '
        Me.lstbxAvailableObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstbxAvailableObjects.DisplayMember = "FieldName"
        Me.lstbxAvailableObjects.IntegralHeight = False
        Me.lstbxAvailableObjects.Name = "lstbxAvailableObjects"
        '
        'lstbxSelectedObjects
        '
        Me.lstbxSelectedObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstbxSelectedObjects.DisplayMember = "FieldName"
        Me.lstbxSelectedObjects.IntegralHeight = False
        Me.lstbxSelectedObjects.Name = "lstbxSelectedObjects"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnAdd)
        Me.pnlButtons.Controls.Add(Me.btnRemove)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(0, 40, 0, 0)
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(84, 23)
        Me.btnAdd.Text = "Add >"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(84, 23)
        Me.btnRemove.Text = "< Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'CustomObjectSelector
        '
        Me.Controls.Add(Me.tlpLayout)
        Me.Name = "CustomObjectSelector"
        Me.Size = New System.Drawing.Size(420, 300)
        Me.pnlButtons.ResumeLayout(False)
        Me.tlpLayout.ResumeLayout(False)
        Me.tlpLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAvailableObjects As System.Windows.Forms.Label
    Friend WithEvents lblSelectedObjects As System.Windows.Forms.Label
    Friend WithEvents lstbxAvailableObjects As System.Windows.Forms.ListBox
    Friend WithEvents lstbxSelectedObjects As System.Windows.Forms.ListBox
    Friend WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
End Class
End Namespace
