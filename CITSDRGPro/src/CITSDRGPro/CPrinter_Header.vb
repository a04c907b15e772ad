' Print runs once per page. It stores the engine it is given, sets HeaderBottomY from the top
' margin and draws the logo box. It then narrows the stamp's width to the space left of the logo
' and draws the stamp. CreateHeaderDataStamp reads the stored engine, so it only works after Print
' has set it. It takes job, board, part, date code, operator and test-from/to values from the
' first loaded log row and writes them, with the document class, type and name, as one line of XML
' text; the settings' Select_ flags decide which values appear.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports CITS_Proc
Imports System.Xml

Namespace CITSDRGPro
''' <summary>
''' Draws the printed page header: the logo and the XML data stamp built from the first log row
''' and the stamp options.
''' </summary>
Public Class CPrinter_Header
    Inherits Object

#Region "1x Declarations: CPrinter_Header Private Members"

#Region "1xx Variables"


    ''' <summary>
    ''' The engine handed in by the report engine on each Print call; the stamp reads the loaded
    ''' log and the header data stamp settings from it.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN
    ''' <summary>
    ''' Zero until the first Print call; after that it holds the top margin minus _sngHEADER_GAP for
    ''' the last page drawn.
    ''' </summary>
    Private _sngHeaderBottomY As Single = 0.0!
    ''' <summary>
    ''' Space between the header and the top margin, and between the stamp and the logo, in page
    ''' units (hundredths of an inch).
    ''' </summary>
    Private Const _sngHEADER_GAP As Single = 5.0!

    Private _myResources As System.Reflection.Assembly
    Private _locStringResource As Resources.ResourceManager

#End Region

#Region "1xx Properties"

    ''' <summary>
    ''' Only meaningful after Print, since it reflects the top margin of the last printed page.
    ''' </summary>
    Public ReadOnly Property HeaderBottomY() As Single
        Get
            Return _sngHeaderBottomY
        End Get
    End Property

#End Region

#End Region


#Region "1xx Constructors"

    ''' <summary>
    ''' Loads the LocalizationResource assembly by name to get the stamp's element names;
    ''' Assembly.Load throws if the assembly can't be found.
    ''' </summary>
    Public Sub New()
        _myResources = System.Reflection.Assembly.Load("LocalizationResource")
        _locStringResource = New Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
    End Sub

#End Region


#Region "1xxx Methods"

    ''' <summary>
    ''' Draws the page header in the band above the top margin, as the footer uses the band below
    ''' the bottom margin: the logo box right-aligned at the right margin and the data stamp from
    ''' the left margin, both ending _sngHEADER_GAP above the top margin, which is HeaderBottomY.
    ''' The logo is the product name fitted into the logo box. The stamp is drawn only when
    ''' EnableDataStamp is set, in the stamp settings' font size (points) and colour, wrapped to
    ''' the width left of the logo.
    ''' </summary>
    Public Sub Print(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal psngLeftMargin As Single, ByVal psngTopMargin As Single, ByVal psngRightMargin As Single, ByVal psngBottomMargin As Single, ByVal pszeLogoSize As System.Drawing.SizeF, ByVal pblnShowLogo As Boolean, ByVal pfnt As System.Drawing.Font, ByVal pmainGALROREN As CMainGALROREN)
        _mainGALRORENRef = pmainGALROREN
        ' Example: a top margin of 100 gives a header bottom of 95.
        _sngHeaderBottomY = psngTopMargin - _sngHEADER_GAP

        Dim sngStampRight As Single = psngRightMargin
        ' A hidden logo, or a logo size that is zero or negative, skips the logo; the stamp may
        ' then use the full width up to the right margin.
        If pblnShowLogo AndAlso pszeLogoSize.Width > 0 AndAlso pszeLogoSize.Height > 0 Then
            ' The box's right edge sits on the right margin and its bottom on HeaderBottomY.
            Dim rctLogo As New RectangleF(psngRightMargin - pszeLogoSize.Width, _sngHeaderBottomY - pszeLogoSize.Height, pszeLogoSize.Width, pszeLogoSize.Height)
            Dim strLogo As String = System.Windows.Forms.Application.ProductName
            Dim szeText As SizeF = pev.Graphics.MeasureString(strLogo, pfnt)
            ' The font is only shrunk, never enlarged: the scale is the smaller of the width and
            ' height ratios, capped at 1. Example: a 150 by 50 box and text measuring 300 by 20
            ' give ratios 0.5 and 2.5, so a size 10 font becomes size 5. Text that already fits
            ' keeps its size.
            Dim sngScale As Single = Min(1.0!, Min(rctLogo.Width / szeText.Width, rctLogo.Height / szeText.Height))
            Using fntLogo As New Font(pfnt.FontFamily, pfnt.Size * sngScale, pfnt.Style, pfnt.Unit), _
                  brshLogo As New SolidBrush(Color.Navy), _
                  sfLogo As New StringFormat()
                ' Far alignment on both axes puts the name in the box's bottom-right corner,
                ' against the right margin and HeaderBottomY.
                sfLogo.Alignment = StringAlignment.Far
                sfLogo.LineAlignment = StringAlignment.Far
                pev.Graphics.DrawString(strLogo, fntLogo, brshLogo, rctLogo, sfLogo)
            End Using
            ' The stamp's right edge is one gap left of the logo box.
            sngStampRight = rctLogo.Left - _sngHEADER_GAP
        End If

        Dim stampSettings As SolroVo.COptionsSettings_CITS_HeaderDataStamp = _mainGALRORENRef.HeaderDataStampOptionsSettings
        ' The stamp is skipped when it is disabled, when its font size isn't positive, or when the
        ' logo leaves no width right of the left margin. That last check keeps the wrap width from
        ' becoming zero or negative.
        If stampSettings.EnableDataStamp AndAlso stampSettings.FontSize > 0 AndAlso sngStampRight > psngLeftMargin Then
            Dim strStamp As String = CreateHeaderDataStamp()
            ' The size is always taken as points, whatever the page units, and the style is always
            ' regular.
            Using fntStamp As New Font(pfnt.FontFamily, stampSettings.FontSize, FontStyle.Regular, GraphicsUnit.Point), _
                  brshStamp As New SolidBrush(stampSettings.FontColor)
                Dim sngWidth As Single = sngStampRight - psngLeftMargin
                ' Measuring with a width limit wraps the text, so the height covers every wrapped
                ' line. The width is rounded up to a whole number for this overload.
                Dim sngHeight As Single = pev.Graphics.MeasureString(strStamp, fntStamp, CInt(Ceiling(sngWidth))).Height
                ' The rectangle's bottom is HeaderBottomY, so a longer stamp grows upward toward
                ' the page top, not down into the body.
                pev.Graphics.DrawString(strStamp, fntStamp, brshStamp, New RectangleF(psngLeftMargin, _sngHeaderBottomY - sngHeight, sngWidth, sngHeight))
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one row in DataLog_ValuesRowColl, because only row 0 is read; values from
    ''' later rows never appear in the stamp.
    ''' </summary>
    Private Function CreateHeaderDataStamp() As String


        Dim arrFields As New System.Collections.ArrayList
        arrFields = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion

        Dim row As CITS_Proc.CCITS_DataLog_FieldValuesRow
        row = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(0)

        Dim strJobNo As String = ""
        Dim strBoardType As String = ""
        Dim strPartNumber As String = ""
        Dim strDateCode As String = ""
        Dim strOperator As String = ""
        Dim strTestFrom As String = ""
        Dim strTestTo As String = ""

        ' Only fields in the current version's available list are read. A field missing from that
        ' list keeps an empty value even when the stamp selects it. If a field ID appears twice,
        ' the later entry wins.
        For i As Integer = 0 To arrFields.Count - 1

            Dim field As CITS_Proc.CCITS_DataFieldHeader = CType(arrFields.Item(i), CITS_Proc.CCITS_DataFieldHeader)

            Select Case field.FieldID
                Case CommonCE.MEnums.eCOLUMN_LABEL.Job_Number
                    strJobNo = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Board_Type
                    strBoardType = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Part_Number
                    strPartNumber = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Date_Code
                    strDateCode = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Operator_Name
                    strOperator = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Test_From
                    strTestFrom = row.GetFieldValue_ByFieldID(field.FieldID)
                Case CommonCE.MEnums.eCOLUMN_LABEL.Test_To
                    strTestTo = row.GetFieldValue_ByFieldID(field.FieldID)
            End Select
        Next

        ' Define XML Tag Names For Header And DocData

        ' XML Datastamp Header Names
        Dim strPrintCodeName As String = "Printcode"
        ' The result nests a Printcode element holding Classification, which contains DocClass,
        ' DocType and DocName taken from the settings. MetaInfo follows it and holds the selected
        ' log values in a fixed order.
        Dim strClassificationName As String = "Classification"
        Dim strDocClassName As String = "DocClass"
        Dim strDocTypeName As String = "DocType"
        Dim strDocNameName As String = "DocName"
        ' ----------------------------------------------------------------------

        ' XML Datastamp MetaInfo Names
        Dim strDocDataName As String = "MetaInfo"

        ' These element names come from the localized resources, so they follow the resource set
        ' loaded; the header names above are fixed.
        Dim strJob As String = _locStringResource.GetString("XML_NAME_JOBNUMBER")
        Dim strBoard As String = _locStringResource.GetString("XML_NAME_BOARDTYPE")
        Dim strPartNo As String = _locStringResource.GetString("XML_NAME_PARTNUMBER")
        Dim strDateC As String = _locStringResource.GetString("XML_NAME_DATECODE")
        Dim strOp As String = _locStringResource.GetString("XML_NAME_OPERATOR")
        Dim strTestF As String = _locStringResource.GetString("XML_NAME_TESTFROM")
        Dim strTestT As String = _locStringResource.GetString("XML_NAME_TESTTO")

        Dim stampWriter As XmlWriter
        Dim xmlSetting As New XmlWriterSettings
        Dim strWriter As New IO.StringWriter
        ' No indentation and no XML declaration keep the stamp to a single line of element text,
        ' which is what gets drawn.
        xmlSetting.Indent = False
        xmlSetting.IndentChars = "    "
        xmlSetting.Encoding = Text.Encoding.UTF8
        xmlSetting.OmitXmlDeclaration = True
        stampWriter = Xml.XmlWriter.Create(strWriter, xmlSetting)

        stampWriter.WriteStartElement(strPrintCodeName)
        stampWriter.WriteStartElement(strClassificationName)
        stampWriter.WriteStartElement(strDocClassName)
        stampWriter.WriteString(_mainGALRORENRef.HeaderDataStampOptionsSettings.DocClass_Value)
        stampWriter.WriteEndElement()
        stampWriter.WriteStartElement(strDocTypeName)
        stampWriter.WriteString(_mainGALRORENRef.HeaderDataStampOptionsSettings.DocType_Value)
        stampWriter.WriteEndElement()
        stampWriter.WriteStartElement(strDocNameName)
        stampWriter.WriteString(_mainGALRORENRef.HeaderDataStampOptionsSettings.DocName_Value)
        stampWriter.WriteEndElement()
        stampWriter.WriteEndElement()
        stampWriter.WriteStartElement(strDocDataName)

        ' Each selected value becomes one element, and an unselected value is left out entirely. A
        ' selected value with no data is written as an empty element.
        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_JobNumber Then
            stampWriter.WriteStartElement(strJob)
            stampWriter.WriteString(strJobNo.ToString)
            stampWriter.WriteEndElement()
        End If
        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_BoardType Then
            stampWriter.WriteStartElement(strBoard)
            stampWriter.WriteString(strBoardType.ToString)
            stampWriter.WriteEndElement()
        End If
        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_PartNumber Then
            stampWriter.WriteStartElement(strPartNo)
            stampWriter.WriteString(strPartNumber.ToString)
            stampWriter.WriteEndElement()
        End If

        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_DateCode Then
            stampWriter.WriteStartElement(strDateC)
            stampWriter.WriteString(strDateCode.ToString)
            stampWriter.WriteEndElement()
        End If

        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_Operator Then
            stampWriter.WriteStartElement(strOp)
            stampWriter.WriteString(strOperator.ToString)
            stampWriter.WriteEndElement()
        End If

        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_TestFrom Then
            stampWriter.WriteStartElement(strTestF)
            stampWriter.WriteString(strTestFrom.ToString)
            stampWriter.WriteEndElement()
        End If

        If _mainGALRORENRef.HeaderDataStampOptionsSettings.Select_TestTo Then
            stampWriter.WriteStartElement(strTestT)
            stampWriter.WriteString(strTestTo.ToString)
            stampWriter.WriteEndElement()
        End If

        ' These close MetaInfo and then Printcode. The closes must match the opens above, or the
        ' writer throws.
        stampWriter.WriteEndElement()
        stampWriter.WriteEndElement()

        ' Closing flushes the writer's buffered output into the StringWriter; reading the string
        ' before this could return incomplete XML.
        stampWriter.Close()

        Return strWriter.ToString

    End Function
#End Region

End Class
End Namespace
