' Edits header data stamp settings held in one settings object passed to the constructor. The
' constructor stores that object and fills the controls from it. Each check box, the font size
' list and the colour dialog write into the object as soon as they change. The three text boxes
' are copied only when the close button is clicked, which then saves everything with
' SaveAllSettingsToRegistry. Preview shows another form built from the same object.
Namespace RaldeTec
Public Class frmHeaderDataStampOptions

    ''' <summary>
    ''' Every read and write in this form goes through this field, and Preview hands it on, so it
    ''' must be set before Init_Options runs.
    ''' </summary>
    Private _headerDataStampSettingsRef As SolroVo.COptionsSettings_CITS_HeaderDataStamp

    Public Sub New(ByRef pHeaderDataStampSettings As SolroVo.COptionsSettings_CITS_HeaderDataStamp)

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _headerDataStampSettingsRef = pHeaderDataStampSettings

        ' Runs after InitializeComponent, so the Handles clauses are already wired: setting
        ' Checked or SelectedItem here can raise the change handlers, which only write the same
        ' values back into the settings.
        Me.Init_Options()
    End Sub


    Private Sub Init_Options()
        '----------
        'Text Stamp
        '----------
        Me.txtDocClass.Text = _headerDataStampSettingsRef.DocClass_Value
        Me.txtDocType.Text = _headerDataStampSettingsRef.DocType_Value
        Me.txtDocName.Text = _headerDataStampSettingsRef.DocName_Value

        '------------
        'Data Stamps
        '------------
        Me.chkEnable.Checked = _headerDataStampSettingsRef.EnableDataStamp
        Me.chkJobNumber.Checked = _headerDataStampSettingsRef.Select_JobNumber
        Me.chkBoardType.Checked = _headerDataStampSettingsRef.Select_BoardType
        Me.chkPartNumber.Checked = _headerDataStampSettingsRef.Select_PartNumber
        Me.chkDateCode.Checked = _headerDataStampSettingsRef.Select_DateCode
        Me.chkOperator.Checked = _headerDataStampSettingsRef.Select_Operator
        Me.chkTestFrom.Checked = _headerDataStampSettingsRef.Select_TestFrom
        Me.chkTestTo.Checked = _headerDataStampSettingsRef.Select_TestTo

        'Font Size
        Dim singleFontSize As Single = _headerDataStampSettingsRef.FontSize
        ' Items are matched as objects, so this selects an entry only if the list holds a string
        ' equal to the text, for example "12" for a size of 12.
        Me.cboFontSize.SelectedItem = singleFontSize.ToString()

        'Font Colour
        Me.btnColorChoice.BackColor = _headerDataStampSettingsRef.FontColor

    End Sub

    Private Sub ctnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctnClose.Click

        '--------------
        'Document Names
        '--------------

        _headerDataStampSettingsRef.DocClass_Value = Me.txtDocClass.Text
        _headerDataStampSettingsRef.DocType_Value = Me.txtDocType.Text
        _headerDataStampSettingsRef.DocName_Value = Me.txtDocName.Text

        ' The text boxes are copied first so the saved settings include the document names along
        ' with the values the other handlers already wrote.
        _headerDataStampSettingsRef.SaveAllSettingsToRegistry()

        ' Closing the form any other way skips this handler, so neither the text box copy nor the
        ' registry save runs.
        Me.Close()


    End Sub

    Private Sub chkTurnOnDataStamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged

        ' Writing the setting on every change, rather than on close, lets Preview show the current
        ' choice before anything is saved.
        If Me.chkEnable.Checked = True Then
            _headerDataStampSettingsRef.EnableDataStamp = True
        Else
            _headerDataStampSettingsRef.EnableDataStamp = False
        End If

    End Sub

    Private Sub chkJobNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJobNumber.CheckedChanged

        If Me.chkJobNumber.Checked = True Then
            _headerDataStampSettingsRef.Select_JobNumber = True
        Else
            _headerDataStampSettingsRef.Select_JobNumber = False
        End If

    End Sub

    Private Sub chkBoardType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoardType.CheckedChanged

        If Me.chkBoardType.Checked = True Then
            _headerDataStampSettingsRef.Select_BoardType = True
        Else
            _headerDataStampSettingsRef.Select_BoardType = False
        End If

    End Sub

    Private Sub chkPartNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartNumber.CheckedChanged

        If Me.chkPartNumber.Checked = True Then
            _headerDataStampSettingsRef.Select_PartNumber = True
        Else
            _headerDataStampSettingsRef.Select_PartNumber = False
        End If

    End Sub

    Private Sub chkDateCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDateCode.CheckedChanged

        If Me.chkDateCode.Checked = True Then
            _headerDataStampSettingsRef.Select_DateCode = True
        Else
            _headerDataStampSettingsRef.Select_DateCode = False
        End If

    End Sub

    Private Sub chkOperator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOperator.CheckedChanged

        If Me.chkOperator.Checked = True Then
            _headerDataStampSettingsRef.Select_Operator = True
        Else
            _headerDataStampSettingsRef.Select_Operator = False
        End If

    End Sub

    Private Sub chkTestFrom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestFrom.CheckedChanged

        If Me.chkTestFrom.Checked = True Then
            _headerDataStampSettingsRef.Select_TestFrom = True
        Else
            _headerDataStampSettingsRef.Select_TestFrom = False
        End If


    End Sub

    Private Sub chkTestTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestTo.CheckedChanged

        If Me.chkTestTo.Checked = True Then
            _headerDataStampSettingsRef.Select_TestTo = True
        Else
            _headerDataStampSettingsRef.Select_TestTo = False
        End If

    End Sub


    Private Sub cboFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFontSize.SelectedIndexChanged

        ' The selected string is converted to Single using the current culture, so an item of "10"
        ' stores 10.
        _headerDataStampSettingsRef.FontSize = CType(Me.cboFontSize.SelectedItem.ToString(), Single)

    End Sub

    Private Sub btnColorChoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorChoice.Click

        Me.ChangeColor(Me.btnColorChoice.BackColor)

    End Sub

    Private Sub ChangeColor(ByVal pclrCurrentColor As System.Drawing.Color)

        Dim objColorDialog As ColorDialog
        Dim dlgRslt As Windows.Forms.DialogResult

        objColorDialog = New ColorDialog
        objColorDialog.Color = pclrCurrentColor

        dlgRslt = objColorDialog.ShowDialog()

        ' Lets pending window messages, such as repaints of the area the dialog covered, run
        ' before the new colour is applied.
        Application.DoEvents()

        ' On Cancel both the stored colour and the button colour stay as they were.
        If dlgRslt = Windows.Forms.DialogResult.OK Then
            _headerDataStampSettingsRef.FontColor = objColorDialog.Color
            Me.btnColorChoice.BackColor = objColorDialog.Color
        End If

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' The preview gets the same settings object, so it reflects the check box, size and colour
        ' choices made so far; edits in the text boxes are not copied into it until the close
        ' button is clicked.
        Dim previewDataStamp As New frmDataStampPreview(_headerDataStampSettingsRef)
        previewDataStamp.ShowDialog()

    End Sub

    Private Sub frmHeaderDataStampOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
