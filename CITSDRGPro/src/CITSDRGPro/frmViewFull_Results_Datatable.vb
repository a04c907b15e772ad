Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the results table it is handed, in the read-only grid of
''' frmViewFull_DataLog.
''' </summary>
Public Class frmViewFull_Results_Datatable
    Inherits frmViewFull_DataLog

    Public Sub New(ByVal pdtaResults As DataTable)
        MyBase.New("SECTION_RESULTS", pdtaResults)
    End Sub

End Class
End Namespace
