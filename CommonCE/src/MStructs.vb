Option Strict On

''' <summary>
''' Structures shared between the parts. A Module, like MEnums.
''' </summary>
Public Module MStructs

    ''' <summary>
    ''' One test (layer) of a board as the results table lists it: all values kept as the log text.
    ''' The tolerances are percentages of the nominal impedance.
    ''' </summary>
    Public Structure UDTTestInfo
        Public _strTestNumber As String
        Public _strTestLayer As String
        Public _strAverages As String
        Public _strZ_Nominal As String
        Public _strZ_Tol_Minus As String
        Public _strZ_Tol_Plus As String
    End Structure

End Module
