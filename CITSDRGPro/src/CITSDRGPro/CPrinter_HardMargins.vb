Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices


Namespace CITSDRGPro
''' <summary>
''' Reads the printer's unprintable edges from GDI and returns them as Margins in hundredths of an
''' inch.
''' </summary>
Public Class CPrinter_HardMargins
    Inherits Object

#Region "4x Class Functions And Constants"

    ''' <summary>
    ''' The capability indexes below are the GDI values for printable size, paper size and printable
    ''' offset, all in device pixels.
    ''' </summary>
    Private Declare Function GetDeviceCaps Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal capindex As Integer) As Integer

    Private Const _HORZRES As Integer = 8
    Private Const _VERTRES As Integer = 10

    Private Const _PHYSICALWIDTH As Integer = 110
    Private Const _PHYSICALHEIGHT As Integer = 111
    Private Const _PHYSICALOFFSETX As Integer = 112
    Private Const _PHYSICALOFFSETY As Integer = 113

#End Region


#Region "5x Constructors"

    Public Sub New()
    End Sub

#End Region


#Region "3x Methods"

    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand)> _
    Public Function GetHardMargins(ByRef ps As System.Drawing.Printing.PrinterSettings, ByVal isLandscape As Boolean) As System.Drawing.Printing.Margins

        Dim dcx, dcy As Single
        Dim Left, Right As Integer
        Dim Bottom, Top As Integer
        Dim paperh As Integer
        Dim paperw As Integer
        Try
            ' Create a graphics object associated with the printer 
            Dim g As Graphics = ps.CreateMeasurementGraphics()

            ' Read resolution parameters for the device context and printable area
            dcx = g.DpiX
            dcy = g.DpiY

            ' The HDC is valid only until ReleaseHdc. All GetDeviceCaps calls must come before that
            ' release.
            Dim hdc As IntPtr = g.GetHdc

            ' Grab print area offsets relative to the corner of the page
            Left = GetDeviceCaps(hdc, _PHYSICALOFFSETX)
            Top = GetDeviceCaps(hdc, _PHYSICALOFFSETY)

            ' Get the size of the printable area
            Right = GetDeviceCaps(hdc, _HORZRES)
            Bottom = GetDeviceCaps(hdc, _VERTRES)

            ' Get the size of the paper
            paperw = GetDeviceCaps(hdc, _PHYSICALWIDTH)
            paperh = GetDeviceCaps(hdc, _PHYSICALHEIGHT)

            ' Release the device context
            g.ReleaseHdc(hdc)
        Catch ex As Exception When TypeOf ex Is NotImplementedException OrElse TypeOf ex Is DllNotFoundException
            ' Where GDI can't be reached (Mono), the page settings give the printable offset in
            ' hundredths of an inch; the right and bottom edges are taken equal to the left and top.
            dcx = 100 : dcy = 100
            Left = CInt(ps.DefaultPageSettings.HardMarginX)
            Top = CInt(ps.DefaultPageSettings.HardMarginY)
            paperw = ps.DefaultPageSettings.PaperSize.Width
            paperh = ps.DefaultPageSettings.PaperSize.Height
            Right = paperw - 2 * Left
            Bottom = paperh - 2 * Top
        End Try

        ' Calculate the margin by subtracting the physical width of the printable area and it's offset from the paper width 
        Dim leftr As Integer = CInt(Math.Ceiling((Left * 100) / dcx))
        ' Pixels times 100 over DPI gives hundredths of an inch, e.g. 50 px at 600 dpi gives 8.33,
        ' rounded up to 9. Rounding up never makes a margin smaller than the hardware limit.
        Dim topr As Integer = CInt(Math.Ceiling((Top * 100) / dcy))
        ' The right and bottom margins are what remains after the offset and printable size, e.g.
        ' 5100 - (4800 + 150) = 150 px, which is 25 at 600 dpi.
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
