Option Strict On
Imports System.Globalization

''' <summary>
''' Statistics for the results table. Each list holds the values as text written with "." as
''' decimal separator, as the results cells show them; entries that are not numbers are skipped.
''' An empty list gives 0.
''' </summary>
Public NotInheritable Class CStatsCalc

    Private Sub New()
    End Sub

    Public Shared Function Calculate_Average(ByVal parrlstData As ArrayList) As Single
        Dim dblValues() As Double = ToDoubles(parrlstData)
        If dblValues.Length = 0 Then Return 0
        Return CSng(Mean(dblValues))
    End Function

    Public Shared Function LowestValue(ByVal parrlstData As ArrayList) As Single
        Dim dblValues() As Double = ToDoubles(parrlstData)
        If dblValues.Length = 0 Then Return 0
        Return CSng(dblValues.Min())
    End Function

    Public Shared Function HighestValue(ByVal parrlstData As ArrayList) As Single
        Dim dblValues() As Double = ToDoubles(parrlstData)
        If dblValues.Length = 0 Then Return 0
        Return CSng(dblValues.Max())
    End Function

    ''' <summary>
    ''' Sample standard deviation (divisor n - 1), since the boards are a sample of the process.
    ''' Fewer than two values give 0.
    ''' </summary>
    Public Shared Function Calculate_StdDev(ByVal parrlstData As ArrayList) As Single
        Return CSng(SampleStdDev(ToDoubles(parrlstData)))
    End Function

    ''' <summary>
    ''' Process capability against the lower and upper limits, with σ the sample standard deviation
    ''' of Calculate_StdDev. Mode 0 gives Cp = (upper - lower) / 6σ; any other mode gives
    ''' Cpk = min(upper - mean, mean - lower) / 3σ. Gives 0 when σ is 0 or there are fewer than
    ''' two values.
    ''' </summary>
    Public Shared Function Calculate_Cp_Cpk(ByVal pintMode As Integer, ByVal parrlstData As ArrayList, ByVal psngLower As Single, ByVal psngUpper As Single) As Single
        Dim dblValues() As Double = ToDoubles(parrlstData)
        Dim dblSigma As Double = SampleStdDev(dblValues)
        If dblSigma <= 0 Then Return 0
        If pintMode = 0 Then
            Return CSng((CDbl(psngUpper) - psngLower) / (6 * dblSigma))
        End If
        Dim dblMean As Double = Mean(dblValues)
        Return CSng(Math.Min(psngUpper - dblMean, dblMean - psngLower) / (3 * dblSigma))
    End Function

    Private Shared Function Mean(ByVal pdblValues() As Double) As Double
        Return pdblValues.Sum() / pdblValues.Length
    End Function

    Private Shared Function SampleStdDev(ByVal pdblValues() As Double) As Double
        If pdblValues.Length < 2 Then Return 0
        Dim dblMean As Double = Mean(pdblValues)
        Dim dblSumSquares As Double = 0
        For Each dblValue As Double In pdblValues
            dblSumSquares += (dblValue - dblMean) ^ 2
        Next
        Return Math.Sqrt(dblSumSquares / (pdblValues.Length - 1))
    End Function

    Private Shared Function ToDoubles(ByVal parrlstData As ArrayList) As Double()
        Dim lstValues As New List(Of Double)
        If parrlstData Is Nothing Then Return lstValues.ToArray()
        For Each objValue As Object In parrlstData
            Dim dblValue As Double
            If objValue IsNot Nothing AndAlso Double.TryParse(objValue.ToString().Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, dblValue) _
               AndAlso Not Double.IsNaN(dblValue) AndAlso Not Double.IsInfinity(dblValue) Then
                lstValues.Add(dblValue)
            End If
        Next
        Return lstValues.ToArray()
    End Function

End Class
