' Previews the header data stamp as XML text in a rich text box, built from the options held by a
' COptionsSettings_CITS_HeaderDataStamp reference. The constructor loads the localized element
' names, sets _blnIsLoaded and renders the indented form once. The two radio buttons then rebuild
' the text in indented or single-line form. Each rebuild writes a Printcode root containing a
' Classification block of three document values and a MetaInfo block with one element per selected
' option, followed by a red, underlined notice.
Option Explicit On 
Option Strict On

Imports SolroVo

Namespace CITSDRGPro
Public Class frmDataStampPreview

    Private _strDataStamp As String = ""

    ''' <summary>
    ''' Only read here; its Doc*_Value strings and Select_* flags decide the content of every
    ''' rebuild.
    ''' </summary>
    Private _headerDataStampSettingsRef As COptionsSettings_CITS_HeaderDataStamp

    ''' <summary>
    ''' Fixed element names. The MetaInfo children take their names from localized resources
    ''' instead.
    ''' </summary>
    Private Const _PRINTCODE As String = "Printcode"
    Private Const _CLASSIFICATION As String = "Classification"
    Private Const _DOCCLASS As String = "DocClass"
    Private Const _DOCTYPE As String = "DocType"
    Private Const _DOCNAME As String = "DocName"
    Private Const _METAINFO As String = "MetaInfo"

    ''' <summary>
    ''' Element names for the optional MetaInfo children, filled from resources in the constructor.
    ''' </summary>
    Private _strXMLJobNumber As String = ""
    Private _strXMLBoardType As String = ""
    Private _strXMLPartNumber As String = ""
    Private _strXMLDateCode As String = ""
    Private _strXMLOperator As String = ""
    Private _strXMLTestFrom As String = ""
    Private _strXMLTestTo As String = ""

#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    ''' <summary>
    ''' Stays False while InitializeComponent runs, so CheckedChanged events raised during designer
    ''' setup do not rebuild the text before the settings reference and element names are set.
    ''' </summary>
    Private _blnIsLoaded As Boolean = False

    Public Sub New(ByRef pHeaderDataStampSettings As COptionsSettings_CITS_HeaderDataStamp)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        _headerDataStampSettingsRef = pHeaderDataStampSettings

        'XML-Names
        _strXMLJobNumber = _locStringResource.GetString("XML_NAME_JOBNUMBER")
        _strXMLBoardType = _locStringResource.GetString("XML_NAME_BOARDTYPE")
        _strXMLPartNumber = _locStringResource.GetString("XML_NAME_PARTNUMBER")
        _strXMLDateCode = _locStringResource.GetString("XML_NAME_DATECODE")
        _strXMLOperator = _locStringResource.GetString("XML_NAME_OPERATOR")
        _strXMLTestFrom = _locStringResource.GetString("XML_NAME_TESTFROM")
        _strXMLTestTo = _locStringResource.GetString("XML_NAME_TESTTO")

        _blnIsLoaded = True

        createstring(True) 'indentend = true
 
    End Sub

    ''' <summary>
    ''' Rebuilds the whole preview. The XML goes to a StringWriter and is copied into rtxt, then the
    ''' localized notice is appended and highlighted.
    ''' </summary>
    Private Sub createstring(ByVal pblnIndented As Boolean)
        Dim sb As New System.IO.StringWriter()
        Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()

        rtxt.Clear()

        'Indent-Effekt
        If pblnIndented Then
            ' Without Indent, the XmlWriter puts all elements on one line, which gives the
            ' single-line mode.
            xmlWriterSettings.Indent = True
            xmlWriterSettings.IndentChars = "    "
        End If
        xmlWriterSettings.Encoding = System.Text.Encoding.UTF8
        ' No XML declaration is written, so the output starts directly with the Printcode element.
        xmlWriterSettings.OmitXmlDeclaration = True

        'xmlWriter mit sSteStream-Ziel erstellen
        Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sb, xmlWriterSettings)
        ' Nesting is Printcode > Classification > DocClass, DocType, DocName. The fourth
        ' WriteEndElement closes Classification before MetaInfo opens.
        xmlWriter.WriteStartElement(_PRINTCODE)
        xmlWriter.WriteStartElement(_CLASSIFICATION)
        xmlWriter.WriteStartElement(_DOCCLASS)
        xmlWriter.WriteString(_headerDataStampSettingsRef.DocClass_Value)
        xmlWriter.WriteEndElement()
        xmlWriter.WriteStartElement(_DOCTYPE)
        xmlWriter.WriteString(_headerDataStampSettingsRef.DocType_Value)
        xmlWriter.WriteEndElement()
        xmlWriter.WriteStartElement(_DOCNAME)
        xmlWriter.WriteString(_headerDataStampSettingsRef.DocName_Value)
        xmlWriter.WriteEndElement()
        xmlWriter.WriteEndElement()
        xmlWriter.WriteStartElement(_METAINFO)

        ' Each selected option adds one element with the same fixed text XXXXXXX. For example,
        ' with only JobNumber and Operator selected, MetaInfo holds exactly those two children, in
        ' this order.
        If _headerDataStampSettingsRef.Select_JobNumber Then
            xmlWriter.WriteStartElement(_strXMLJobNumber)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_BoardType Then
            xmlWriter.WriteStartElement(_strXMLBoardType)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_PartNumber Then
            xmlWriter.WriteStartElement(_strXMLPartNumber)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_DateCode Then
            xmlWriter.WriteStartElement(_strXMLDateCode)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_Operator Then
            xmlWriter.WriteStartElement(_strXMLOperator)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_TestFrom Then
            xmlWriter.WriteStartElement(_strXMLTestFrom)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        If _headerDataStampSettingsRef.Select_TestTo Then
            xmlWriter.WriteStartElement(_strXMLTestTo)
            xmlWriter.WriteString("XXXXXXX")
            xmlWriter.WriteEndElement()
        End If
        xmlWriter.WriteEndElement() 'MetaInfo
        xmlWriter.WriteEndElement() 'Printcode

        ' Closing flushes the writer, so sb holds the complete XML before it is read.
        xmlWriter.Close()

        rtxt.Text = sb.ToString

        rtxt.Text &= vbCrLf & vbCrLf
        Dim msg As String = _locStringResource.GetString("HEADER_DATA_STAMP_PREVIEW_MESSAGE")
        rtxt.Text &= msg
        ' Find returns the first matching position, or -1 if there is none. On -1 the notice is
        ' left unformatted.
        Dim msgPos As Integer = rtxt.Find(msg)
        If msgPos >= 0 Then 'Underline + Color
            Dim msgLenght As Integer = msg.Length
            rtxt.Select(msgPos, msgLenght)
            ' The new Font keeps the box's family and size and only adds underline.
            Dim msgFont As System.Drawing.Font = New Font(rtxt.Font.FontFamily, rtxt.Font.Size, FontStyle.Underline)
            rtxt.SelectionFont = msgFont
            rtxt.SelectionColor = Color.Red
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching mode raises CheckedChanged on both radio buttons. Each handler derives the mode
    ''' from its own button, so both rebuilds produce the same form.
    ''' </summary>
    Private Sub rdoIndent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoIndent.CheckedChanged
        If _blnIsLoaded Then
            If rdoIndent.Checked Then
                createstring(True)
            Else
                createstring(False)
            End If
        End If
    End Sub

    Private Sub rdoSingleLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSingleLine.CheckedChanged
        If _blnIsLoaded Then
            If rdoSingleLine.Checked Then
                createstring(False)
            Else
                createstring(True)
            End If
        End If
    End Sub

End Class
End Namespace
