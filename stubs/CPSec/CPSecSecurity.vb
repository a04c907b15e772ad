' STAND-IN: replaces the wrapper of a licence server (its FLX... calls), which can't be had here.
' It always refuses: no licence is obtained or claimed, whatever feature, key, date or setting
' is passed, so the program's licence check stays in force.

''' <summary>
''' Licence-server wrapper stand-in that refuses every request.
''' </summary>
Public Class CPSecSecurity

    Public Function FLXGetFlexLicence(ByVal pstrFeature As String, ByVal pstrVersion As String, ByVal pstrPath As String, ByVal pblnFlag As Boolean) As Boolean
        Return False
    End Function

    Public Function FLXHasClaimedFlexLicence(ByVal pstrFeature As String) As Boolean
        Return False
    End Function

    Public Function FLXReleaseFlexLicence(ByVal pstrFeature As String) As Boolean
        Return False
    End Function

    Public Function FLXGetFlexVendorStringFieldValue(ByVal pstrFeature As String, ByVal pstrField As String) As String
        Return ""
    End Function

    Public Function FLXGetFlexLicenceDaysRemaining(ByVal pstrFeature As String) As Integer
        Return 0
    End Function

    Public Function FLXGetFlexLicenceEndDate(ByVal pstrFeature As String) As Date
        Return Date.MinValue
    End Function

End Class
