Option Strict On
Imports System.Drawing

''' <summary>
''' Colour changes done in hue, saturation and lightness, so the hue stays the same.
''' </summary>
Public Class CRGB_HSL

    ''' <summary>
    ''' The colour with its lightness multiplied by pdblFactor and held within 0..1, for example 1.2
    ''' for a lighter shade. Hue, saturation and alpha are kept.
    ''' </summary>
    Public Shared Function ModifyBrightness(ByVal pclr As Color, ByVal pdblFactor As Double) As Color
        Dim dblR As Double = pclr.R / 255.0
        Dim dblG As Double = pclr.G / 255.0
        Dim dblB As Double = pclr.B / 255.0
        Dim dblMax As Double = Math.Max(dblR, Math.Max(dblG, dblB))
        Dim dblMin As Double = Math.Min(dblR, Math.Min(dblG, dblB))
        Dim dblDelta As Double = dblMax - dblMin
        Dim dblH As Double = 0
        Dim dblS As Double = 0
        Dim dblL As Double = (dblMax + dblMin) / 2

        ' RGB to HSL, hue in 0..1
        If dblDelta > 0 Then
            dblS = If(dblL < 0.5, dblDelta / (dblMax + dblMin), dblDelta / (2 - dblMax - dblMin))
            If dblMax = dblR Then
                dblH = (dblG - dblB) / dblDelta + If(dblG < dblB, 6, 0)
            ElseIf dblMax = dblG Then
                dblH = (dblB - dblR) / dblDelta + 2
            Else
                dblH = (dblR - dblG) / dblDelta + 4
            End If
            dblH /= 6
        End If

        dblL = Math.Min(1, Math.Max(0, dblL * pdblFactor))

        ' HSL back to RGB
        If dblS = 0 Then
            dblR = dblL : dblG = dblL : dblB = dblL
        Else
            Dim dblQ As Double = If(dblL < 0.5, dblL * (1 + dblS), dblL + dblS - dblL * dblS)
            Dim dblP As Double = 2 * dblL - dblQ
            dblR = HueToRgb(dblP, dblQ, dblH + 1 / 3)
            dblG = HueToRgb(dblP, dblQ, dblH)
            dblB = HueToRgb(dblP, dblQ, dblH - 1 / 3)
        End If

        Return Color.FromArgb(pclr.A, CInt(Math.Round(dblR * 255)), CInt(Math.Round(dblG * 255)), CInt(Math.Round(dblB * 255)))
    End Function

    Private Shared Function HueToRgb(ByVal pdblP As Double, ByVal pdblQ As Double, ByVal pdblT As Double) As Double
        If pdblT < 0 Then pdblT += 1
        If pdblT > 1 Then pdblT -= 1
        If pdblT < 1 / 6 Then Return pdblP + (pdblQ - pdblP) * 6 * pdblT
        If pdblT < 1 / 2 Then Return pdblQ
        If pdblT < 2 / 3 Then Return pdblP + (pdblQ - pdblP) * (2 / 3 - pdblT) * 6
        Return pdblP
    End Function

End Class
