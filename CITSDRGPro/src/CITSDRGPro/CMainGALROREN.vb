Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports SolroVo
Imports System.Text
Imports CommonCE
Imports CommonCE.MConstants
Imports System.Resources
Imports System.Math
Imports System.Windows.Forms
Imports CITS_Proc
Imports System.Collections.ObjectModel
Imports System.Data


Namespace CITSDRGPro
Partial Public Class CMainGALROREN

    'PRIVATE ENTITIES
    Private _citsData As CCITS_Data
    Private _generalOptionsSettings As COptionsSettings_CITS_General
    Private _printOptionsSettings As COptionsSettings_CITS_Printer
    Private _summaryOptionsSettings As COptionsSettings_CITS_Summary
    Private _testList_DatalogOptionsSettings As COptionsSettings_CITS_TestList_And_Datalog
    Private _resultsOptionsSettings As COptionsSettings_CITS_Results
    Private _importOptionsSettings As COptionsSettings_CITS_Import
    Private _languageOptionsSettings As COptionsSettings_CITS_Language
    Private _headerDataStampOptionsSettings As COptionsSettings_CITS_HeaderDataStamp
    Private _strCurrentOpenGALRORENFile As String = ""
    ''' <summary>
    ''' Under the roaming application data folder of the current user; shared by CreateDebugLogFile
    ''' and AppendToDebugLogFile.
    ''' </summary>
    Private _strDebugLogDirPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Examplesoft", "CITS GALROREN Pro") & IO.Path.DirectorySeparatorChar
    Private _strDebugLogFileName As String = "galroren_debug_log.txt"
    Private _myResources As Reflection.Assembly
    Private _locStringResource As System.Resources.ResourceManager

    'PUBLIC PROPERTIES
    Public ReadOnly Property CITS_Data() As CCITS_Data '**Property Setters NOT APPLICABLE
        Get
            Return _citsData
        End Get
    End Property
    Public ReadOnly Property GeneralOptionsSettings() As COptionsSettings_CITS_General '**Property Setters NOT APPLICABLE
        Get
            Return _generalOptionsSettings
        End Get
    End Property
    Public ReadOnly Property PrintOptionsSettings() As COptionsSettings_CITS_Printer '**Property Setters NOT APPLICABLE
        Get
            Return _printOptionsSettings
        End Get
    End Property
    Public ReadOnly Property ResultsOptionsSettings() As COptionsSettings_CITS_Results '**Property Setters NOT APPLICABLE
        Get
            Return _resultsOptionsSettings
        End Get
    End Property
    Public ReadOnly Property SummaryOptionsSettings() As COptionsSettings_CITS_Summary '**Property Setters NOT APPLICABLE
        Get
            Return _summaryOptionsSettings
        End Get
    End Property
    Public ReadOnly Property TestListDatalogOptionsSettings() As COptionsSettings_CITS_TestList_And_Datalog '**Property Setters NOT APPLICABLE
        Get
            Return _testList_DatalogOptionsSettings
        End Get
    End Property
    Public ReadOnly Property ImportOptionsSettings() As COptionsSettings_CITS_Import '**Property Setters NOT APPLICABLE
        Get
            Return _importOptionsSettings
        End Get
    End Property
    Public ReadOnly Property LanguageOptionsSettings() As COptionsSettings_CITS_Language '**Property Setters NOT APPLICABLE
        Get
            Return _languageOptionsSettings
        End Get
    End Property
    Public ReadOnly Property HeaderDataStampOptionsSettings() As COptionsSettings_CITS_HeaderDataStamp '**Property Setters NOT APPLICABLE
        Get
            Return _headerDataStampOptionsSettings
        End Get
    End Property
    Public Property CurrentOpen_GALROREN_FileName_FullPath() As String
        Get
            Return _strCurrentOpenGALRORENFile
        End Get
        Set(ByVal value As String)
            _strCurrentOpenGALRORENFile = value
        End Set
    End Property


    'CONSTRUCTOR
    Public Sub New()


        'INSTANTIATE SINGLE INSTANCE OF CITS DATA OBJECT
        _citsData = New CCITS_Data

        'INSTANTIATE ALL OPTION CLASS OBJECTS HERE
        _generalOptionsSettings = New COptionsSettings_CITS_General
        _printOptionsSettings = New COptionsSettings_CITS_Printer
        _summaryOptionsSettings = New COptionsSettings_CITS_Summary
        ' Only the test list and datalog options receive the data object, so _citsData has to be
        ' created before this line.
        _testList_DatalogOptionsSettings = New COptionsSettings_CITS_TestList_And_Datalog(_citsData)
        _resultsOptionsSettings = New COptionsSettings_CITS_Results
        _importOptionsSettings = New COptionsSettings_CITS_Import
        _languageOptionsSettings = New COptionsSettings_CITS_Language
        _headerDataStampOptionsSettings = New COptionsSettings_CITS_HeaderDataStamp

        'Load assembly containing strings in the current language
        _myResources = System.Reflection.Assembly.Load("LocalizationResource")

        'Assign a resource manager object to call GetString function
        _locStringResource = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)

        ' Depends on the resource manager above. The untitled name gets a .galroren extension. Opening
        ' a file does not change this property; callers set it.
        _strCurrentOpenGALRORENFile = _locStringResource.GetString("FILE_UNTITLED") & ".galroren"

        'CREATE DEBUG LOG FILE AT APP STARTUP
        CreateDebugLogFile()

    End Sub


    'FUNCTIONS
    Public Sub CreateDebugLogFile()
        ' Only the folder is created here. AppendText creates the log file itself on first write.
        If _generalOptionsSettings.DebugLoggerOn Then
            ' Same values as the field initializers, set again before the folder is checked.
            _strDebugLogDirPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Examplesoft", "CITS GALROREN Pro") & IO.Path.DirectorySeparatorChar
            _strDebugLogFileName = "galroren_debug_log.txt"
            If System.IO.Directory.Exists(_strDebugLogDirPath) = False Then
                System.IO.Directory.CreateDirectory(_strDebugLogDirPath)
            End If
        End If
    End Sub
    Public Sub AppendToDebugLogFile(ByVal pstrMessage As String, ByVal pblnNewLine As Boolean)
        ' When logging is off, every call does nothing. When it is on, the folder must already
        ' exist, so CreateDirectory must have run with logging enabled.
        If _generalOptionsSettings.DebugLoggerOn Then
            'OPEN EXISTING FILE FOR APPEND
            Using sw As StreamWriter = File.AppendText(_strDebugLogDirPath & _strDebugLogFileName)
                ' Passing False lets a caller build one log line across several calls.
                If pblnNewLine Then
                    sw.WriteLine(pstrMessage)
                Else
                    sw.Write(pstrMessage)
                End If
            End Using
        End If
    End Sub

    'METHODS
    Public Sub DeleteAllRegistrySettings()
        Dim myREgOPObj As CRegOps
        myREgOPObj = New CRegOps
        myREgOPObj.DeleteAllRegistryKeysAndValues()
    End Sub

    ''' <summary>
    ''' Import, language and header stamp settings are not written by this method.
    ''' </summary>
    Public Sub SaveALL_Settings_To_Registry()
        _generalOptionsSettings.SaveAllGeneralSettingsToRegistry()
        _printOptionsSettings.SaveAllPrintSettingsToRegistry()
        _summaryOptionsSettings.SaveAllSummarySettingsToRegistry()
        _resultsOptionsSettings.SaveAllSettingsToRegistry()
        _testList_DatalogOptionsSettings.SaveAllSettingsToRegistry()
    End Sub

    Public Sub ExportALL_Settings_To_File()
    End Sub


    Public Sub Open_CITS_GALRORENFile(ByVal pstrFilePath As String)
        AppendToDebugLogFile("Open_CITS_GALRORENFile() - Begin", True)
        'CLEAR THE EXISTING COLLECTIONS FOR A NEW SUPERVISOR OPEN
        _citsData.CITS_RawDataRawStringArrayLst.Clear()
        _citsData.DataLog_FieldHeaderColl.Clear()
        _citsData.DataLog_ValuesRowColl.Clear()
        ' Columns are cleared as well as rows, because each version's Generate methods build their
        ' own column set and columns must not carry over between files.
        _citsData.Results_DataTable.Clear()
        _citsData.Results_DataTable.Rows.Clear()
        _citsData.Results_DataTable.Columns.Clear()
        _citsData.TestList_DataTable.Clear()
        _citsData.TestList_DataTable.Rows.Clear()
        _citsData.TestList_DataTable.Columns.Clear()
        _citsData.DataLog_DataTable.Clear()
        _citsData.DataLog_DataTable.Rows.Clear()
        _citsData.DataLog_DataTable.Columns.Clear()
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim strArrFields() As String
        'LOAD THE RAW FILE DATA & ADD EACH LINE AS ITEM TO THE IMPORT LIST
        Try
            'OPEN THE FILE FOR READING INTO THE CITS_RawDataList ARRAYLIST
            fs = New FileStream(pstrFilePath, FileMode.Open, FileAccess.Read)
            'TEXT DATA FILES ARE ENCOUNTERED WITH MANY ENCODING FORMATS, SOMETIMES
            'ONE PROGRAMMING LANGUAGE LIKE PHP, VB, PYTHON, C SHARP MAY HAVE TROUBLE READING
            'TEXT FROM FILES ENCODED IN UTF8, ASCII, UTF16, TCII OR JUNK, AND MAY DISPLAY 
            'STRANGE SYMBOLS INSTEAD OF EXPECTED TEXT. IF YOU WANT TO SPECIFY A CERTAIN ENCODING
            'TO TELL THE COMPILER TO READ THE FILE'S TEXT, THEN USE THE FOLLOWING STatement
            'VB COMMAND TO ENCOODE THE TEXT FILE OUPUT, USING THE .NET ENCODING CLASS
            sr = New StreamReader(fs, System.Text.Encoding.Default)

            Dim strLine As String = ""

            ' Counts only rows the processing call reports as newly added. Zero just shows a
            ' message; the remaining steps still run.
            Dim intLinesRead_WithNewDataAdded As Integer = 0
            ' Includes the blank line that stops the loop. Three data lines followed by a blank
            ' line gives 4.
            Dim intTotalLinesRead As Integer = 0

            'READ EACH LINE IN TEXT FILE UNTIL EOF TO FILL THE CITS_RawDataList ARRAYLIST
            Do While sr.Peek <> -1 'process each line until reach End Of File (EOF)

                strLine = sr.ReadLine
                'Adjust line count
                intTotalLinesRead += 1
                'ADD LINE INTO CITS RAW DATA LIST AS STRING
                If strLine = "" Then
                    Exit Do
                End If
                ' Every line up to the first blank one is kept raw, including Version and Index
                ' rows and any row that later causes an early return.
                _citsData.CITS_RawDataRawStringArrayLst.Add(strLine)


                'RIGHT NOW ALL THREE CODE PATHS: REQUEST_SINGLE, REQUEST_BATCH & OPEN_GALROREN CALL THE SAME LOGIC

                '********SUPERVISOR OPEN MODE********************************************
                'LOGIC:
                '1) SPLIT LINE BY TABS
                strArrFields = SplitDataLine(strLine)
                'INSERT ALL THREE DECISIONS IN ORDER !!!!
                '2) IF FIRST ITEM = VERSION= Index, THEN READ AND INIT THE CITS_DataLog_Version
                If Trim(strArrFields(0).ToString) = "Version" Then
                    'Create the field header collectionsssss to be ready for data row values
                    Process_CITS_Version_HeaderRow(strArrFields)

                    'BASED ON NEW INFO JUST PROCESSED, INIT THE CITS DATALOG FIELD HEADER COLLECTION
                    'CONTEXT : BASED ON CITS_DataLog_Version info just processed from previous lines,
                    '          create a Data Log Field Collection with the correct # of fields & field names
                    _citsData.Init_DataLog_FieldCollection(_citsData.CITS_DataLog_Version)

                    'WITH A NEW DATALOG VERSION IN CURRENT LOG FILE, CLEAR THE DATALOG RECORDS COLLECTION NOW
                    _citsData.DataLog_ValuesRowColl.Clear()

                    '1a) IF CITS DATALOG VERSION NUMBER IS "UNKNOWN", THEN SHOULD NOT READ FILE
                    Select Case _citsData.CITS_DataLog_Version
                        ' Known versions fall through with no action. By this point the field
                        ' collection has been rebuilt for the new version and the values
                        ' collection emptied, so a second Version row in one file discards every
                        ' data row read before it.
                        Case Is = "21.11"
                        Case Is = "18.05"
                        Case Is = "17.10"
                        Case Is = "17.05"
                        Case Is = "15.01"
                        Case Is = "14.11"
                        Case Is = "2.00"
                        Case Is = "1.91"
                        Case Is = "1.90"
                        Case Is = "1.80"
                        Case Is = "1.61"
                        Case Is = "1.60"
                        Case Is = "1.50"
                        Case Is = "1.40"
                        Case Is = "1.20"
                        Case Is = "1.10"
                        ' Any version not listed here stops the open. This list must stay in step
                        ' with the table generation Select below, or a file could be accepted and
                        ' then produce no datalog or test list tables.
                        Case Else
                            'MSGBOX, EXIT
                            MsgBox(_locStringResource.GetString("DATALOG_VERSION") + " " + _citsData.CITS_DataLog_Version + vbCrLf + _locStringResource.GetString("FILE_NEW"))
                            AppendToDebugLogFile("  **CITS DataLog File Version: " + _citsData.CITS_DataLog_Version + " created by a newer version of CITS software", True)
                            ' Returning from inside Try still runs Finally, so the reader is
                            ' closed. The "End" debug entry at the bottom is not written on this
                            ' path.
                            Return
                    End Select
                    AppendToDebugLogFile("  **CITS DataLog File Version: " + _citsData.CITS_DataLog_Version, True)
                ElseIf Trim(strArrFields(0).ToString) = "Index" Then
                    'Process the Field Names Header Row & Add to CITS_FieldsHeader_ArrayLst
                    Process_CITS_Field_Header_Names(strArrFields)
                Else
                    ' Unlike Import_CITS_LogFile, this path does not compare a row's field count
                    ' with the header collection before handing the row on.
                    Dim blnDataRowAdded As Boolean
                    '3) IF FIRST ITEM = INT, THEN GET VERSION AND PROCESS FIELD DATA BY VERSION
                    blnDataRowAdded = Process_CITS_DataValueRow_Open_GALROREN_Mode(strArrFields)
                    If blnDataRowAdded = True Then
                        'If new data is added in a given read pass, then increment # of data rows re-read
                        intLinesRead_WithNewDataAdded += 1
                    End If
                End If
            Loop
            sr.Close()

            'UPDATE THE DISPLAY ON THE MAIN FORM DISPLAY PANEL VIEW
            If intLinesRead_WithNewDataAdded = 0 Then
                MsgBox(_locStringResource.GetString("NO_NEW_DATA"))
            End If
            'UPDATE DIFFERENT ARRAYLIST WHEN THE FIELD # DIFFERS BY VERSION
            UpdateSelectedFieldNames_ForTest_And_DataLog_ArrayLists_For_CurrentVersion()

            'NOW PRODUCE THE OUTPUT DESIRED BY SUBSTITUTING DESCRIPTIVE STRINGS
            'FOR NUMERIC ENUM VALUES WHEN NEEDED
            Substitute_DataLogValues_To_Descriptive()

            'NOW REBUILD THE DATALOG AND TEST LIST DATA GRIDVIEWS BASED ON NEW # OF FIELDS DISPLAYED
            'IF ONLY DISPLAYING ONE VERSION 
            Select Case _citsData.CITS_DataLog_Version
                Case Is = "21.11"
                    Generate_DataLog_DataTable_v21_11()
                    Generate_TestList_DataTable_v21_11()
                Case Is = "18.05"
                    Generate_DataLog_DataTable_v18_05()
                    Generate_TestList_DataTable_v18_05()
                Case Is = "17.10"
                    Generate_DataLog_DataTable_v17_10()
                    Generate_TestList_DataTable_v17_10()
                Case Is = "17.05"
                    Generate_DataLog_DataTable_v17_05()
                    Generate_TestList_DataTable_v17_05()
                Case Is = "15.01"
                    Generate_DataLog_DataTable_v15_01()
                    Generate_TestList_DataTable_v15_01()
                Case Is = "14.11"
                    Generate_DataLog_DataTable_v14_11()
                    Generate_TestList_DataTable_v14_11()
                Case Is = "2.00"
                    Generate_DataLog_DataTable_v2_00()
                    Generate_TestList_DataTable_v2_00()
                ' Versions 1.90 and 1.91 share one datalog and test list layout.
                Case Is = "1.91", "1.90"
                    Generate_DataLog_DataTable_v1_90__v1_91()
                    Generate_TestList_DataTable_v1_90__v1_91()
                Case Is = "1.80"
                    Generate_DataLog_DataTable_v1_80()
                    Generate_TestList_DataTable_v1_80()
                Case Is = "1.61"
                    Generate_DataLog_DataTable_v1_61()
                    Generate_TestList_DataTable_v1_61()
                Case Is = "1.60"
                    Generate_DataLog_DataTable_v1_60()
                    Generate_TestList_DataTable_v1_60()
                Case Is = "1.50"
                    Generate_DataLog_DataTable_v1_50()
                    Generate_TestList_DataTable_v1_50()
                Case Is = "1.40"
                    Generate_DataLog_DataTable_v1_40()
                    Generate_TestList_DataTable_v1_40()
                Case Is = "1.20"
                    Generate_DataLog_DataTable_v1_20()
                    Generate_TestList_DataTable_v1_20()
                Case Is = "1.10"
                    Generate_DataLog_DataTable_v1_10()
                    Generate_TestList_DataTable_v1_10()
            End Select

            '********************************************************************************************
            'NOW GENERATE THE RESULTS DATA TABLE so user can select and view
            '********************************************************************************************
            Generate_Results_DataTable()

        Catch ex As Exception
            ' Errors are shown and logged but not rethrown, so a caller cannot tell whether the
            ' open or import succeeded.
            MsgBox(ex.Message)
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
        Finally
            ' The reader is Nothing when the file could not be opened, for example when the path
            ' does not exist.
            If sr Is Nothing = False Then
                Call sr.Close()
            End If
        End Try
        AppendToDebugLogFile("Open_CITS_GALRORENFile() - End", True)
    End Sub

    Public Sub Import_CITS_LogFile(ByVal pstrFilePath As String)
        AppendToDebugLogFile("Import_CITS_LogFile() - Begin", True)
        'CLEAR THE EXISTING COLLECTIONS FOR A NEW IMPORT SESSION
        _citsData.CITS_RawDataRawStringArrayLst.Clear()
        _citsData.DataLog_FieldHeaderColl.Clear()
        _citsData.DataLog_ValuesRowColl.Clear()
        _citsData.Results_DataTable.Clear()
        _citsData.Results_DataTable.Rows.Clear()
        _citsData.Results_DataTable.Columns.Clear()
        _citsData.TestList_DataTable.Clear()
        _citsData.TestList_DataTable.Rows.Clear()
        _citsData.TestList_DataTable.Columns.Clear()
        _citsData.DataLog_DataTable.Clear()
        _citsData.DataLog_DataTable.Rows.Clear()
        _citsData.DataLog_DataTable.Columns.Clear()

        Dim fs As FileStream
        Dim sr As StreamReader
        Dim strArrFields() As String
        'LOAD THE RAW FILE DATA & ADD EACH LINE AS ITEM TO THE IMPORT LIST
        Try
            'OPEN THE FILE FOR READING INTO THE CITS_RawDataList ARRAYLIST
            fs = New FileStream(pstrFilePath, FileMode.Open, FileAccess.Read)
            'TEXT DATA FILES ARE ENCOUNTERED WITH MANY ENCODING FORMATS, SOMETIMES
            'ONE PROGRAMMING LANGUAGE LIKE PHP, VB, PYTHON, C SHARP MAY HAVE TROUBLE READING
            'TEXT FROM FILES ENCODED IN UTF8, ASCII, UTF16, TCII OR JUNK, AND MAY DISPLAY 
            'STRANGE SYMBOLS INSTEAD OF EXPECTED TEXT. IF YOU WANT TO SPECIFY A CERTAIN ENCODING
            'TO TELL THE COMPILER TO READ THE FILE'S TEXT, THEN USE THE FOLLOWING STatement
            'VB COMMAND TO ENCOODE THE TEXT FILE OUPUT, USING THE .NET ENCODING CLASS
            sr = New StreamReader(fs, System.Text.Encoding.Default)

            Dim strLine As String = ""

            Dim intLinesRead_WithNewDataAdded As Integer = 0
            Dim intTotalLinesRead As Integer = 0

            'READ EACH LINE IN TEXT FILE UNTIL EOF TO FILL THE CITS_RawDataList ARRAYLIST
            Do While sr.Peek <> -1 'process each line until reach End Of File (EOF)

                strLine = sr.ReadLine
                'Adjust line count
                intTotalLinesRead += 1
                'ADD LINE INTO CITS RAW DATA LIST AS STRING
                If strLine = "" Then
                    Exit Do
                End If
                _citsData.CITS_RawDataRawStringArrayLst.Add(strLine)


                'RIGHT NOW ALL THREE CODE PATHS: REQUEST_SINGLE, REQUEST_BATCH & OPEN_GALROREN CALL THE SAME LOGIC

                '********REQUEST SINGLE TEST MODE********************************************
                'LOGIC:
                '1) SPLIT LINE BY TABS
                strArrFields = SplitDataLine(strLine)
                'INSERT ALL THREE DECISIONS IN ORDER !!!!
                '2) IF FIRST ITEM = VERSION= Index, THEN READ AND INIT THE CITS_DataLog_Version
                If Trim(strArrFields(0).ToString) = "Version" Then
                    'Create the field header collectionsssss to be ready for data row values
                    Process_CITS_Version_HeaderRow(strArrFields)

                    'BASED ON NEW INFO JUST PROCESSED, INIT THE CITS DATALOG FIELD HEADER COLLECTION
                    'CONTEXT : BASED ON CITS_DataLog_Version info just processed from previous lines,
                    '          create a Data Log Field Collection with the correct # of fields & field names
                    _citsData.Init_DataLog_FieldCollection(_citsData.CITS_DataLog_Version)

                    'WITH A NEW DATALOG VERSION IN CURRENT LOG FILE, CLEAR THE DATALOG RECORDS COLLECTION NOW
                    _citsData.DataLog_ValuesRowColl.Clear()

                    '1a) IF CITS DATALOG VERSION NUMBER IS "UNKNOWN", THEN SHOULD NOT READ FILE
                    Select Case _citsData.CITS_DataLog_Version
                        Case Is = "21.11"
                        Case Is = "18.05"
                        Case Is = "17.10"
                        Case Is = "17.05"
                        Case Is = "15.01"
                        Case Is = "14.11"
                        Case Is = "2.00"
                        Case Is = "1.91"
                        Case Is = "1.90"
                        Case Is = "1.80"
                        Case Is = "1.61"
                        Case Is = "1.60"
                        Case Is = "1.50"
                        Case Is = "1.40"
                        Case Is = "1.20"
                        Case Is = "1.10"
                        Case Else
                            'MSGBOX, EXIT
                            MsgBox(_locStringResource.GetString("DATALOG_VERSION") + " " + _citsData.CITS_DataLog_Version + vbCrLf + _locStringResource.GetString("FILE_NEW"))
                            AppendToDebugLogFile("  **CITS DataLog File Version: " + _citsData.CITS_DataLog_Version + " created by a newer version of CITS software", True)
                            Return
                    End Select
                    AppendToDebugLogFile("  **CITS DataLog File Version: " + _citsData.CITS_DataLog_Version, True)
                ElseIf Trim(strArrFields(0).ToString) = "Index" Then
                    'Process the Field Names Header Row & Add to CITS_FieldsHeader_ArrayLst
                    Process_CITS_Field_Header_Names(strArrFields)
                Else
                    Dim strTemp As String
                    Dim strVersionCalc As String
                    ' A data row must split into exactly one field fewer than the header
                    ' collection holds; with 40 header entries, a row needs 39 tab-separated
                    ' fields. Data rows are expected only after a Version row has rebuilt that
                    ' collection, since it was emptied above.
                    If strArrFields.Length <> _citsData.DataLog_FieldHeaderColl.Count - 1 Then
                        strTemp = ""
                        ' The suggested version is derived only from the field count and is used
                        ' only in the message text.
                        strVersionCalc = CommonCE.MConstants.CheckPossibleVersion(strArrFields.Length)
                        strTemp += _locStringResource.GetString("FILE_DATA_FIELD_MISMATCH") + vbCrLf + vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_VERSION") & " : " & _citsData.CITS_DataLog_Version & vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_FIELDS_EXPECTED") & " : " & CStr(_citsData.DataLog_FieldHeaderColl.Count - 1) & vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_FIELDS_FOUND") & " : " & CStr(strArrFields.Length) & vbCrLf & vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_LIKELY_VERSION") & " " & strVersionCalc & vbCrLf & vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_MISMATCH_FIX") + vbCrLf + vbCrLf
                        strTemp += _locStringResource.GetString("DATALOG_FILE_PATH") & " : " & pstrFilePath
                        Dim frmFieldMismatch As New frmDataMismatchMessage(strTemp, pstrFilePath)
                        frmFieldMismatch.StartPosition = FormStartPosition.CenterParent
                        frmFieldMismatch.ShowDialog()
                        ' Leaving here skips marking and renaming, so a mismatched file stays as
                        ' it was. Rows accepted before the bad row remain in the values
                        ' collection, and the Finally block still closes the reader.
                        Return
                    End If
                    Dim blnDataRowAdded As Boolean
                    '3) IF FIRST ITEM = INT, THEN GET VERSION AND PROCESS FIELD DATA BY VERSION
                    blnDataRowAdded = Process_CITS_DataValueRow_Import_CLF_Mode(strArrFields)
                    If blnDataRowAdded = True Then
                        'If new data is added in a given read pass, then increment # of data rows re-read
                        intLinesRead_WithNewDataAdded += 1
                    End If
                End If
            Loop
            ' The Finally block closes the reader again; closing a StreamReader a second time has
            ' no effect. Closing the reader also closes the underlying FileStream.
            sr.Close()

            AppendToDebugLogFile("  **Total Lines Read = " & CStr(intTotalLinesRead), True)


            'UPDATE THE DISPLAY ON THE MAIN FORM DISPLAY PANEL VIEW
            If intLinesRead_WithNewDataAdded = 0 Then
                ' This is only a notice. Marking and renaming below still run when nothing new was
                ' added.
                MsgBox(_locStringResource.GetString("NO_NEW_DATA"))
            End If

            ' Marking must run before the rename below, because it is given the original path,
            ' which no longer exists once the file is renamed.
            If ImportOptionsSettings.Import_CurrentSessionMarkReadDataAsOld Then
                MarkReadData_As_Old(pstrFilePath)
            End If

            ' The rename is the last step that touches the source file. An exception from it is
            ' caught below and skips the table generation that follows.
            If ImportOptionsSettings.Import_CurrentSessionClearLogFile Then
                Dim strShortName As String = CStringAndBitmapTools.GetFileName_And_Ext_Only(pstrFilePath)
                Dim strNameNoExt As String = CStringAndBitmapTools.RemoveFileExtension(strShortName)
                Dim strCurrentDateTime As String
                strCurrentDateTime = "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss")
                ' RenameFile takes a bare new name, so the file stays in its folder. For example,
                ' cut01.txt becomes cut01_yyyyMMdd_HHmmss.clb, built from the current date and
                ' time.
                My.Computer.FileSystem.RenameFile(pstrFilePath, strNameNoExt & strCurrentDateTime & ".clb")
            End If

            'UPDATE DIFFERENT ARRAYLIST WHEN THE FIELD # DIFFERS BY VERSION
            UpdateSelectedFieldNames_ForTest_And_DataLog_ArrayLists_For_CurrentVersion()

            'NOW PRODUCE THE OUTPUT DESIRED BY SUBSTITUTING DESCRIPTIVE STRINGS
            'FOR NUMERIC ENUM VALUES WHEN NEEDED
            Substitute_DataLogValues_To_Descriptive()

            'NOW REBUILD THE DATALOG AND TEST LIST DATA GRIDVIEWS BASED ON NEW # OF FIELDS DISPLAYED
            'IF ONLY DISPLAYING ONE VERSION 
            Select Case _citsData.CITS_DataLog_Version
                Case Is = "21.11"
                    Generate_DataLog_DataTable_v21_11()
                    Generate_TestList_DataTable_v21_11()
                Case Is = "18.05"
                    Generate_DataLog_DataTable_v18_05()
                    Generate_TestList_DataTable_v18_05()
                Case Is = "17.10"
                    Generate_DataLog_DataTable_v17_10()
                    Generate_TestList_DataTable_v17_10()
                Case Is = "17.05"
                    Generate_DataLog_DataTable_v17_05()
                    Generate_TestList_DataTable_v17_05()
                Case Is = "15.01"
                    Generate_DataLog_DataTable_v15_01()
                    Generate_TestList_DataTable_v15_01()
                Case Is = "14.11"
                    Generate_DataLog_DataTable_v14_11()
                    Generate_TestList_DataTable_v14_11()
                Case Is = "2.00"
                    Generate_DataLog_DataTable_v2_00()
                    Generate_TestList_DataTable_v2_00()
                Case Is = "1.91", "1.90"
                    Generate_DataLog_DataTable_v1_90__v1_91()
                    Generate_TestList_DataTable_v1_90__v1_91()
                Case Is = "1.80"
                    Generate_DataLog_DataTable_v1_80()
                    Generate_TestList_DataTable_v1_80()
                Case Is = "1.61"
                    Generate_DataLog_DataTable_v1_61()
                    Generate_TestList_DataTable_v1_61()
                Case Is = "1.60"
                    Generate_DataLog_DataTable_v1_60()
                    Generate_TestList_DataTable_v1_60()
                Case Is = "1.50"
                    Generate_DataLog_DataTable_v1_50()
                    Generate_TestList_DataTable_v1_50()
                Case Is = "1.40"
                    Generate_DataLog_DataTable_v1_40()
                    Generate_TestList_DataTable_v1_40()
                Case Is = "1.20"
                    Generate_DataLog_DataTable_v1_20()
                    Generate_TestList_DataTable_v1_20()
                Case Is = "1.10"
                    Generate_DataLog_DataTable_v1_10()
                    Generate_TestList_DataTable_v1_10()
            End Select

            '********************************************************************************************
            'NOW GENERATE THE RESULTS DATA TABLE so user can select and view
            '********************************************************************************************
            Generate_Results_DataTable()

        Catch ex As Exception
            MsgBox(ex.Message)
            AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType.Name & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name & " = " & ex.Message, True)
        Finally
            If sr Is Nothing = False Then
                Call sr.Close()
            End If
        End Try
        ' The extra line break after WriteLine leaves a blank line in the log between import
        ' sessions.
        AppendToDebugLogFile("Import_CITS_LogFile() - End" & vbCrLf, True)
    End Sub

End Class
End Namespace
