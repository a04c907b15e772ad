Option Explicit On
Option Strict On

Namespace CITSDRGPro
''' <summary>
''' Window menu view of the engine's data log table (CITS_Data.DataLog_DataTable) in a
''' read-only grid bound to the table. frmViewFull_TestList_Datatable and
''' frmViewFull_Results_Datatable show their tables in the same form.
''' </summary>
Public Class frmViewFull_DataLog

#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    Public Sub New(ByVal pmainGALROREN As CMainGALROREN)
        Me.New("SECTION_DATALOG", pmainGALROREN.CITS_Data.DataLog_DataTable)
    End Sub

    ''' <summary>
    ''' The window is titled with the string of pstrTitleKey and shows pdtaTable.
    ''' </summary>
    Protected Sub New(ByVal pstrTitleKey As String, ByVal pdtaTable As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = _locStringResource.GetString(pstrTitleKey)
        dgvData.DataSource = pdtaTable
    End Sub

End Class
End Namespace
