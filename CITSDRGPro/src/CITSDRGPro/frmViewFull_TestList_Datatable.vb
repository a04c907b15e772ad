Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the test list table it is handed, in the read-only grid of
''' frmViewFull_DataLog.
''' </summary>
Public Class frmViewFull_TestList_Datatable
    Inherits frmViewFull_DataLog

    Public Sub New(ByVal pdtaTestList As DataTable)
        MyBase.New("SECTION_TESTLIST", pdtaTestList)
    End Sub

End Class
End Namespace
