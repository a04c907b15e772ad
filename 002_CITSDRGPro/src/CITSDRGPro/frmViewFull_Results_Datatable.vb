Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the results table it is handed, in a read-only grid bound to the
''' table.
''' </summary>
Public Class frmViewFull_Results_Datatable

#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    Public Sub New(ByVal pdtaResults As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = _locStringResource.GetString("SECTION_RESULTS")
        dgvData.DataSource = pdtaResults
    End Sub

End Class
End Namespace
