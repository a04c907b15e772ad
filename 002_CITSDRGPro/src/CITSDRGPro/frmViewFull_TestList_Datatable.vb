Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the test list table it is handed, in a read-only grid bound to the
''' table.
''' </summary>
Public Class frmViewFull_TestList_Datatable

#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    Public Sub New(ByVal pdtaTestList As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = _locStringResource.GetString("SECTION_TESTLIST")
        dgvData.DataSource = pdtaTestList
    End Sub

End Class
End Namespace
