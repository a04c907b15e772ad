Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices


Namespace CITSDRGPro
''' <summary>
''' Reads the printer's unprintable edges from its page settings and returns them as Margins in
''' hundredths of an inch.
''' </summary>
Public Class CPrinter_HardMargins
    Inherits Object

#Region "4x Class Functions And Constants"


#End Region


#Region "5x Constructors"

    Public Sub New()
    End Sub

#End Region


#Region "3x Methods"

    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand)> _
    Public Function GetHardMargins(ByRef ps As System.Drawing.Printing.PrinterSettings, ByVal isLandscape As Boolean) As System.Drawing.Printing.Margins

        ' The printer's page settings give the printable offset, printable size and paper size in
        ' hundredths of an inch, so the unit per inch is 100.
        Dim pgs As System.Drawing.Printing.PageSettings = ps.DefaultPageSettings
        Dim dcx As Single = 100
        Dim dcy As Single = 100
        Dim Left, Right As Integer
        Dim Bottom, Top As Integer
        Dim paperh As Integer
        Dim paperw As Integer

        ' Grab print area offsets relative to the corner of the page
        Left = CInt(pgs.HardMarginX)
        Top = CInt(pgs.HardMarginY)

        ' Get the size of the paper
        paperw = pgs.PaperSize.Width
        paperh = pgs.PaperSize.Height

        ' Get the size of the printable area; a printer that reports none prints the whole paper
        Right = CInt(pgs.PrintableArea.Width)
        Bottom = CInt(pgs.PrintableArea.Height)
        If pgs.PrintableArea.IsEmpty Then
            Right = paperw - Left
            Bottom = paperh - Top
        End If

        ' Calculate the margin by subtracting the physical width of the printable area and it's offset from the paper width 
        Dim leftr As Integer = CInt(Math.Ceiling((Left * 100) / dcx))
        ' Rounding up never makes a margin smaller than the hardware limit.
        Dim topr As Integer = CInt(Math.Ceiling((Top * 100) / dcy))
        ' The right and bottom margins are what remains after the offset and printable size, e.g.
        ' 850 - (800 + 25) = 25.
        Dim rightr As Integer = CInt(Math.Ceiling(((paperw - (Right + Left)) * 100) / dcx))
        Dim bottomr As Integer = CInt(Math.Ceiling(((paperh - (Bottom + Top)) * 100) / dcy))

        Dim m As System.Drawing.Printing.Margins
        ' For rotated pages the device edges are moved to the page edges. At 90 degrees the page
        ' left is the device bottom and the page top is the device left. At 270 degrees the page
        ' left is the device top and the page top is the device right.
        If isLandscape And ps.LandscapeAngle = 90 Then
            m = New System.Drawing.Printing.Margins(bottomr, topr, leftr, rightr)
        ElseIf isLandscape And ps.LandscapeAngle = 270 Then
            ' Hand Landscape The Other Way Or Did The User Pick Up The Wrong End
            m = New System.Drawing.Printing.Margins(topr, bottomr, rightr, leftr)
        Else
            ' return the margin object 
            m = New System.Drawing.Printing.Margins(leftr, rightr, topr, bottomr)
        End If

        Return m
    End Function

#End Region

End Class
End Namespace
