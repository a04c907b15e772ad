Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the engine's data log table (CITS_Data.DataLog_DataTable) in a
''' read-only grid bound to the table.
''' </summary>
Public Class frmViewFull_DataLog

#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    Public Sub New(ByVal pmainGALROREN As CMainGALROREN)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = _locStringResource.GetString("SECTION_DATALOG")
        dgvData.DataSource = pmainGALROREN.CITS_Data.DataLog_DataTable
    End Sub

End Class
End Namespace
