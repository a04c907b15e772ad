Option Strict On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization

''' <summary>
''' File-name, string and bitmap helpers. Both "\" and "/" count as path separators: the program
''' joins paths with "\", while dialogs and the runtime under Mono give "/".
''' </summary>
Public Class CStringAndBitmapTools

    Private Shared ReadOnly _chrPathSeparators() As Char = {"\"c, "/"c}

#Region " File names "

    ''' <summary>
    ''' Folder part with its trailing separator: "C:\Logs\run.clf" gives "C:\Logs\". A bare name
    ''' gives "".
    ''' </summary>
    Public Shared Function GetFilePath_No_Filename(ByVal pstrPath As String) As String
        If String.IsNullOrEmpty(pstrPath) Then Return ""
        Return pstrPath.Substring(0, pstrPath.LastIndexOfAny(_chrPathSeparators) + 1)
    End Function

    ''' <summary>
    ''' Name and extension without the folder: "C:\Logs\run.clf" gives "run.clf".
    ''' </summary>
    Public Shared Function GetFileName_And_Ext_Only(ByVal pstrPath As String) As String
        If String.IsNullOrEmpty(pstrPath) Then Return ""
        Return pstrPath.Substring(pstrPath.LastIndexOfAny(_chrPathSeparators) + 1)
    End Function

    ''' <summary>
    ''' Extension with its leading dot, as written: "C:\Logs\run.CLF" gives ".CLF". "" when the
    ''' name has none; dots in folder names do not count.
    ''' </summary>
    Public Shared Function GetExtension(ByVal pstrPath As String) As String
        Dim strName As String = GetFileName_And_Ext_Only(pstrPath)
        Dim intDot As Integer = strName.LastIndexOf("."c)
        If intDot < 0 OrElse intDot = strName.Length - 1 Then Return ""
        Return strName.Substring(intDot)
    End Function

    ''' <summary>
    ''' Drops the last extension of the file name and keeps any folder: "cut01.txt" gives "cut01".
    ''' </summary>
    Public Shared Function RemoveFileExtension(ByVal pstrPath As String) As String
        If String.IsNullOrEmpty(pstrPath) Then Return ""
        Dim intDot As Integer = pstrPath.LastIndexOf("."c)
        If intDot <= pstrPath.LastIndexOfAny(_chrPathSeparators) Then Return pstrPath
        Return pstrPath.Substring(0, intDot)
    End Function

    ''' <summary>
    ''' Name without folder or extension: "C:\Logs\run.clf" gives "run".
    ''' </summary>
    Public Shared Function GetName(ByVal pstrPath As String) As String
        Return RemoveFileExtension(GetFileName_And_Ext_Only(pstrPath))
    End Function

#End Region

#Region " Strings "

    ''' <summary>
    ''' True for a whole number with an optional sign, such as "12" or "-3".
    ''' </summary>
    Public Shared Function IsNumeric_Int(ByVal pstrValue As String) As Boolean
        Dim lngValue As Long
        If pstrValue Is Nothing Then Return False
        Return Long.TryParse(pstrValue.Trim(), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, lngValue)
    End Function

    ''' <summary>
    ''' True for a number written with "." as decimal separator, such as "50.12" or "1E-3".
    ''' </summary>
    Public Shared Function IsNumeric_Float(ByVal pstrValue As String) As Boolean
        Dim dblValue As Double
        If Not HasNumbers(pstrValue) Then Return False
        Return Double.TryParse(pstrValue.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, dblValue)
    End Function

    ''' <summary>
    ''' True when the text holds at least one digit, such as "5.5 V".
    ''' </summary>
    Public Shared Function HasNumbers(ByVal pstrValue As String) As Boolean
        If pstrValue Is Nothing Then Return False
        For Each chrValue As Char In pstrValue
            If Char.IsDigit(chrValue) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Wraps text at spaces into lines of at most pintMaxChars characters; a longer word keeps a
    ''' line of its own. Always returns at least one line.
    ''' </summary>
    Public Shared Function SplitString(ByVal pstrText As String, ByVal pintMaxChars As Integer) As String()
        Dim lstLines As New List(Of String)
        Dim strLine As String = ""
        If pstrText Is Nothing Then pstrText = ""
        For Each strWord As String In pstrText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If strLine = "" Then
                strLine = strWord
            ElseIf strLine.Length + 1 + strWord.Length <= pintMaxChars Then
                strLine &= " " & strWord
            Else
                lstLines.Add(strLine)
                strLine = strWord
            End If
        Next
        lstLines.Add(strLine)
        Return lstLines.ToArray()
    End Function

    ''' <summary>
    ''' Width of the widest of the lines in the given font, or 0 for no lines.
    ''' </summary>
    Public Shared Function GetLongestString(ByVal pev As PrintPageEventArgs, ByVal pfnt As Font, ByVal pstrLines() As String) As Single
        Dim sngLongest As Single = 0
        If pstrLines Is Nothing Then Return 0
        For Each strLine As String In pstrLines
            sngLongest = Math.Max(sngLongest, pev.Graphics.MeasureString(strLine, pfnt).Width)
        Next
        Return sngLongest
    End Function

    ''' <summary>
    ''' Cuts characters off the end until the text fits psngMaxWidth in the given font; "" when not
    ''' even one character fits.
    ''' </summary>
    Public Shared Function TruncateStringByChar(ByVal pgrx As Graphics, ByVal pstrText As String, ByVal psngMaxWidth As Single, ByVal pfnt As Font) As String
        If pstrText Is Nothing Then Return ""
        Dim strResult As String = pstrText
        While strResult.Length > 0 AndAlso pgrx.MeasureString(strResult, pfnt).Width > psngMaxWidth
            strResult = strResult.Substring(0, strResult.Length - 1)
        End While
        Return strResult
    End Function

#End Region

#Region " Bitmaps "

    ''' <summary>
    ''' A new bitmap of the given size (rounded, at least 1 x 1) holding the source scaled to fit it.
    ''' </summary>
    Public Shared Function ResizeBitmap(ByVal pbmpSource As Bitmap, ByVal psngWidth As Single, ByVal psngHeight As Single) As Bitmap
        Dim intWidth As Integer = Math.Max(1, CInt(Math.Round(psngWidth)))
        Dim intHeight As Integer = Math.Max(1, CInt(Math.Round(psngHeight)))
        Dim bmpResult As New Bitmap(intWidth, intHeight)
        Using grx As Graphics = Graphics.FromImage(bmpResult)
            grx.InterpolationMode = InterpolationMode.HighQualityBicubic
            grx.DrawImage(pbmpSource, 0, 0, intWidth, intHeight)
        End Using
        Return bmpResult
    End Function

#End Region

End Class
