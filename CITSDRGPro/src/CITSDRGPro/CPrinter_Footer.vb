' Draws the printed page footer: a rule along the bottom margin, the page number ending at the
' right margin, and the file name with a fixed site text starting at the left margin. Both text
' lines sit half a text height below the rule. Print sets Bottom_Y first, and the two drawing
' helpers read it and use _sngXPos and _sngYPos as shared scratch positions, so they must run
' after it. The font and brush given to the constructor are used for every page.
Option Strict Off
Option Explicit On

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports CommonCE

Namespace CITSDRGPro
Public Class CPrinter_Footer
    Inherits Object

#Region "1x Declarations: CPrinter_Footer Private Members"

#Region "1xx Variables"

    Private _sngYPos As Single
    Private _sngXPos As Single
    Private _sngFooterBlockHeight As Single
    Private _sngFooterBlockBottom As Single

    Private _fntDrawFont As System.Drawing.Font
    Private _brshFontBrush As System.Drawing.SolidBrush

    Private _myResources As System.Reflection.Assembly
    Private _locStringResource As Resources.ResourceManager

#End Region

#Region "1xx Properties"

    Public Property Height() As Single
        Get
            Return _sngFooterBlockHeight
        End Get
        Set(ByVal Value As Single)
            _sngFooterBlockHeight = Value
        End Set
    End Property
    Public Property Bottom_Y() As Single
        Get
            Return _sngFooterBlockBottom
        End Get
        Set(ByVal Value As Single)
            _sngFooterBlockBottom = Value
        End Set
    End Property

#End Region

#End Region

#Region "1xxx Constructors"

    ''' <summary>
    ''' Loads the LocalizationResource assembly by name to get the localized page label; if the
    ''' assembly can't be found, Assembly.Load throws and no footer object is created.
    ''' </summary>
    Public Sub New(ByRef fnt As System.Drawing.Font, ByRef brsh As System.Drawing.SolidBrush)
        _myResources = System.Reflection.Assembly.Load("LocalizationResource")
        _locStringResource = New Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)

        _fntDrawFont = fnt
        _brshFontBrush = brsh
    End Sub

#End Region


#Region "2x Methods"

    Public Sub Print(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByRef psngLeftMargin As Single, ByRef psngTopMargin As Single, ByRef psngRightMargin As Single, ByRef psngBottomMargin As Single, ByRef pszeUserLogoSize As System.Drawing.SizeF, ByRef pblnShowUserLogo As Boolean, ByRef pintPageNo As Integer, ByRef pintPageTotal As Integer, ByRef pstrLogoPath As String, ByVal pstrfilename As String, ByRef pblnIsPreview As Boolean)
        ' Multi Page Header - Print Page Number Below The Divider Line - V20.13

        Height = 0

        ' Height is reset to 0 on each page, so the footer takes no space above the bottom margin.
        ' Its rule lies on the margin and its text lies below it.
        Bottom_Y = psngBottomMargin

        Using penRule As New Pen(Color.Black, -1)
            pev.Graphics.DrawLine(penRule, psngLeftMargin, Bottom_Y, psngRightMargin, Bottom_Y)
        End Using

        Print_PageNumber(pev, pintPageNo, pintPageTotal, psngRightMargin, pblnIsPreview)
        Print_Filename_and_URL(pev, pstrfilename, psngLeftMargin, psngRightMargin)

    End Sub

    Private Sub Print_PageNumber(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByRef pintPageNo As Integer, ByRef pintPageTotal As Integer, ByRef psngRightMargin As Single, ByRef isPreviewMode As Boolean)

        _sngYPos = Bottom_Y
        _sngXPos = psngRightMargin

        Dim sFooter As String
        Dim sngFontWidth As Single
        Dim sngFontHeight As Single

        If isPreviewMode Then
            ' Multi-Page Print Header  - V20.13
            ' In Preview The Page Total Is Shown As A Temporary X
            sFooter = _locStringResource.GetString("PRINT_PAGE") & " " & pintPageNo.ToString() & " / X"

            sngFontWidth = pev.Graphics.MeasureString(sFooter, _fntDrawFont).Width
            sngFontHeight = pev.Graphics.MeasureString(sFooter, _fntDrawFont).Height

            ' Subtracting the measured width right-aligns the text. With a right margin of 800 and
            ' a text width of 60, the text starts at 740 and ends at the margin. Moving down half
            ' the text height keeps the text clear of the rule.
            _sngXPos = _sngXPos - sngFontWidth
            _sngYPos = _sngYPos + (sngFontHeight / 2)

            pev.Graphics.DrawString(sFooter, _fntDrawFont, _brshFontBrush, _sngXPos, _sngYPos)
        Else
            ' Multi-Page Print Header  - V20.13
            sFooter = _locStringResource.GetString("PRINT_PAGE") & " " & pintPageNo.ToString() & " / " & pintPageTotal

            ' Placed the same way as the preview text; only the text differs, since it carries the
            ' real page total.
            sngFontWidth = pev.Graphics.MeasureString(sFooter, _fntDrawFont).Width
            sngFontHeight = pev.Graphics.MeasureString(sFooter, _fntDrawFont).Height

            _sngXPos = _sngXPos - sngFontWidth
            _sngYPos = _sngYPos + (sngFontHeight / 2)

            pev.Graphics.DrawString(sFooter, _fntDrawFont, _brshFontBrush, _sngXPos, _sngYPos)
        End If
    End Sub

    Private Sub Print_Filename_and_URL(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pstrfilename As String, ByRef psngLeftMargin As Single, ByRef psngRightMargin As Single)

        ' Any exception while building or drawing this line is swallowed, so the page still prints
        ' without it.
        Try
            ' This brush is the one given to the constructor. Setting it to black here also
            ' colours the page number on every later page and anything else that draws with that
            ' brush.
            _brshFontBrush.Color = Color.Black
            _sngYPos = Bottom_Y
            _sngXPos = psngLeftMargin

            Dim sngFilenameHeight As Single
            Dim strFilenameFooter As String

            ' Only the file name and extension are printed, followed by a tab and a fixed site
            ' text.
            strFilenameFooter = CStringAndBitmapTools.GetFileName_And_Ext_Only(pstrfilename) & vbTab & "www.vendor.example"

            sngFilenameHeight = pev.Graphics.MeasureString(strFilenameFooter, _fntDrawFont).Height

            ' Uses the same vertical offset as the page number, so the two footer lines line up.
            _sngYPos = _sngYPos + (sngFilenameHeight / 2)

            pev.Graphics.DrawString(strFilenameFooter, _fntDrawFont, _brshFontBrush, _sngXPos, _sngYPos)

        Catch Exc As Exception
        End Try

    End Sub

#End Region

End Class
End Namespace
