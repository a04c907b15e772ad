Namespace RaldeTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeaderDataStampOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHeaderDataStampOptions))
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.lblFontColour = New System.Windows.Forms.Label()
        Me.btnColorChoice = New System.Windows.Forms.Button()
        Me.chkJobNumber = New System.Windows.Forms.CheckBox()
        Me.chkBoardType = New System.Windows.Forms.CheckBox()
        Me.chkPartNumber = New System.Windows.Forms.CheckBox()
        Me.chkDateCode = New System.Windows.Forms.CheckBox()
        Me.chkOperator = New System.Windows.Forms.CheckBox()
        Me.chkTestFrom = New System.Windows.Forms.CheckBox()
        Me.chkTestTo = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.ctnClose = New System.Windows.Forms.Button()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.lblDocType = New System.Windows.Forms.Label()
        Me.lblDocName = New System.Windows.Forms.Label()
        Me.lblDocClass = New System.Windows.Forms.Label()
        Me.txtDocClass = New System.Windows.Forms.TextBox()
        Me.txtDocType = New System.Windows.Forms.TextBox()
        Me.txtDocName = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFontSize
        '
        resources.ApplyResources(Me.lblFontSize, "lblFontSize")
        Me.lblFontSize.Name = "lblFontSize"
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboFontSize, "cboFontSize")
        Me.cboFontSize.FormattingEnabled = True
        Me.cboFontSize.Items.AddRange(New Object() {resources.GetString("cboFontSize.Items"), resources.GetString("cboFontSize.Items1"), resources.GetString("cboFontSize.Items2"), resources.GetString("cboFontSize.Items3"), resources.GetString("cboFontSize.Items4"), resources.GetString("cboFontSize.Items5"), resources.GetString("cboFontSize.Items6"), resources.GetString("cboFontSize.Items7"), resources.GetString("cboFontSize.Items8"), resources.GetString("cboFontSize.Items9")})
        Me.cboFontSize.Name = "cboFontSize"
        '
        'lblFontColour
        '
        resources.ApplyResources(Me.lblFontColour, "lblFontColour")
        Me.lblFontColour.Name = "lblFontColour"
        '
        'btnColorChoice
        '
        resources.ApplyResources(Me.btnColorChoice, "btnColorChoice")
        Me.btnColorChoice.Name = "btnColorChoice"
        '
        'chkJobNumber
        '
        resources.ApplyResources(Me.chkJobNumber, "chkJobNumber")
        Me.chkJobNumber.Name = "chkJobNumber"
        Me.chkJobNumber.UseVisualStyleBackColor = True
        '
        'chkBoardType
        '
        resources.ApplyResources(Me.chkBoardType, "chkBoardType")
        Me.chkBoardType.Name = "chkBoardType"
        Me.chkBoardType.UseVisualStyleBackColor = True
        '
        'chkPartNumber
        '
        resources.ApplyResources(Me.chkPartNumber, "chkPartNumber")
        Me.chkPartNumber.Name = "chkPartNumber"
        Me.chkPartNumber.UseVisualStyleBackColor = True
        '
        'chkDateCode
        '
        resources.ApplyResources(Me.chkDateCode, "chkDateCode")
        Me.chkDateCode.Name = "chkDateCode"
        Me.chkDateCode.UseVisualStyleBackColor = True
        '
        'chkOperator
        '
        resources.ApplyResources(Me.chkOperator, "chkOperator")
        Me.chkOperator.Name = "chkOperator"
        Me.chkOperator.UseVisualStyleBackColor = True
        '
        'chkTestFrom
        '
        resources.ApplyResources(Me.chkTestFrom, "chkTestFrom")
        Me.chkTestFrom.Name = "chkTestFrom"
        Me.chkTestFrom.UseVisualStyleBackColor = True
        '
        'chkTestTo
        '
        resources.ApplyResources(Me.chkTestTo, "chkTestTo")
        Me.chkTestTo.Name = "chkTestTo"
        Me.chkTestTo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDateCode)
        Me.GroupBox1.Controls.Add(Me.chkTestTo)
        Me.GroupBox1.Controls.Add(Me.chkJobNumber)
        Me.GroupBox1.Controls.Add(Me.chkTestFrom)
        Me.GroupBox1.Controls.Add(Me.chkBoardType)
        Me.GroupBox1.Controls.Add(Me.chkOperator)
        Me.GroupBox1.Controls.Add(Me.chkPartNumber)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'ctnClose
        '
        resources.ApplyResources(Me.ctnClose, "ctnClose")
        Me.ctnClose.Name = "ctnClose"
        Me.ctnClose.UseVisualStyleBackColor = True
        '
        'chkEnable
        '
        resources.ApplyResources(Me.chkEnable, "chkEnable")
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.UseVisualStyleBackColor = True
        '
        'lblDocType
        '
        resources.ApplyResources(Me.lblDocType, "lblDocType")
        Me.lblDocType.Name = "lblDocType"
        '
        'lblDocName
        '
        resources.ApplyResources(Me.lblDocName, "lblDocName")
        Me.lblDocName.Name = "lblDocName"
        '
        'lblDocClass
        '
        resources.ApplyResources(Me.lblDocClass, "lblDocClass")
        Me.lblDocClass.Name = "lblDocClass"
        '
        'txtDocClass
        '
        resources.ApplyResources(Me.txtDocClass, "txtDocClass")
        Me.txtDocClass.Name = "txtDocClass"
        '
        'txtDocType
        '
        resources.ApplyResources(Me.txtDocType, "txtDocType")
        Me.txtDocType.Name = "txtDocType"
        '
        'txtDocName
        '
        resources.ApplyResources(Me.txtDocName, "txtDocName")
        Me.txtDocName.Name = "txtDocName"
        '
        'frmHeaderDataStampOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDocName)
        Me.Controls.Add(Me.txtDocType)
        Me.Controls.Add(Me.txtDocClass)
        Me.Controls.Add(Me.lblDocClass)
        Me.Controls.Add(Me.lblDocName)
        Me.Controls.Add(Me.lblDocType)
        Me.Controls.Add(Me.chkEnable)
        Me.Controls.Add(Me.ctnClose)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnColorChoice)
        Me.Controls.Add(Me.cboFontSize)
        Me.Controls.Add(Me.lblFontColour)
        Me.Controls.Add(Me.lblFontSize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmHeaderDataStampOptions"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblFontColour As System.Windows.Forms.Label
    Friend WithEvents btnColorChoice As System.Windows.Forms.Button
    Friend WithEvents chkJobNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoardType As System.Windows.Forms.CheckBox
    Friend WithEvents chkPartNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkDateCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkOperator As System.Windows.Forms.CheckBox
    Friend WithEvents chkTestFrom As System.Windows.Forms.CheckBox
    Friend WithEvents chkTestTo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents ctnClose As System.Windows.Forms.Button
    Friend WithEvents chkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents lblDocType As System.Windows.Forms.Label
    Friend WithEvents lblDocName As System.Windows.Forms.Label
    Friend WithEvents lblDocClass As System.Windows.Forms.Label
    Friend WithEvents txtDocClass As System.Windows.Forms.TextBox
    Friend WithEvents txtDocType As System.Windows.Forms.TextBox
    Friend WithEvents txtDocName As System.Windows.Forms.TextBox
End Class
End Namespace
