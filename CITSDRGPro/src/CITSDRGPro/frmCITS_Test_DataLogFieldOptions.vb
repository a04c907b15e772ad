' Lets the user choose which test-list fields and which data-log fields are used, each through its
' own object selector filled from the TestListDatalogOptionsSettings of the shared CMainGALROREN
' reference. The constructor stores that reference and selects the starting tab. Load then fills
' both selectors and shows the data-log version. On OK, each enabled selector is accepted before
' the settings are written to the registry, while Cancel only closes.
Option Explicit On 
Option Strict On

Imports CITS_Proc
Imports SolroVo

Namespace CITSDRGPro
Public Class frmCITS_Test_DataLogFieldOptions

    ''' <summary>
    ''' Shared application object that supplies the field lists, the data-log version and the
    ''' settings store; Load reads it, so it is set in the constructor.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN
 
#Region " Variables for Resources "
    Dim _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Dim _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)
#End Region

    Public Sub New(ByRef pmainGALROREN As CMainGALROREN, ByVal pTabIndex As Integer)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        _mainGALRORENRef = pmainGALROREN
        'set the currently active TabIndex
        TabControl1.SelectedIndex = pTabIndex
    End Sub

    Private Sub frmReportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_TestFields_ObjectSelector()
        Init_DataLogFields_ObjectSelector()

        ' The label shows the localized DATALOG_VERSION text, then " : v" and the version, e.g.
        ' version 3 gives "<text> : v3".
        lblLogFileVersion.Text = _locStringResource.GetString("DATALOG_VERSION") & " : v" & _mainGALRORENRef.CITS_Data.CITS_DataLog_Version
    End Sub

    ''' <summary>
    ''' Fills the test selector with the available fields and the already selected fields for the
    ''' current version, allowing one item selected at a time.
    ''' </summary>
    Private Sub Init_TestFields_ObjectSelector()
        ObjectSelector_Tests.SetGALRORENRef(_mainGALRORENRef)
        ObjectSelector_Tests.SelectionMode = SelectionMode.One
        Dim blnIsEnabled As Boolean = True 'enable the Object selector only if there are enties in the available fields 
        ObjectSelector_Tests.AvailableObjects_ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion
        ObjectSelector_Tests.SelectedObjects_ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion
        ' Only the first available entry is checked: a blank FieldName there disables the
        ' selector, and OK then skips its Accept.
        If CType(_mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_AvailableFields_ArrayList_For_CurrentVersion.Item(0), CCITS_DataFieldHeader).FieldName = "" Then blnIsEnabled = False
        ObjectSelector_Tests.Enabled = blnIsEnabled

    End Sub
    ''' <summary>
    ''' Same steps as Init_TestFields_ObjectSelector, applied to the data-log field lists.
    ''' </summary>
    Private Sub Init_DataLogFields_ObjectSelector()
        ObjectSelector_DataLog.SetGALRORENRef(_mainGALRORENRef)
        ObjectSelector_DataLog.SelectionMode = SelectionMode.One
        Dim blnIsEnabled As Boolean = True 'enable the Object selector only if there are enties in the available fields 
        ObjectSelector_DataLog.AvailableObjects_ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion
        ObjectSelector_DataLog.SelectedObjects_ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion
        If CType(_mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_AvailableFields_ArrayList_For_CurrentVersion.Item(0), CCITS_DataFieldHeader).FieldName = "" Then blnIsEnabled = False
        ObjectSelector_DataLog.Enabled = blnIsEnabled
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' Accept is called only on selectors that were enabled at load.
        If (ObjectSelector_Tests.Enabled = True) Then
            ObjectSelector_Tests.Accept()
        End If
        If (ObjectSelector_DataLog.Enabled = True) Then
            ObjectSelector_DataLog.Accept()
        End If
        ' Saving runs after both Accept calls; Cancel closes without accepting or saving.
        _mainGALRORENRef.TestListDatalogOptionsSettings.SaveAllSettingsToRegistry()

        Me.Close()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the tab page moves focus into the available-objects list of the test selector.
    ''' </summary>
    Private Sub TabPage_Tests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage_Tests.Click
        'Focus after open the ObjectSelector_Tests
        ObjectSelector_Tests.lstbxAvailableObjects.Focus()
    End Sub


End Class
End Namespace
