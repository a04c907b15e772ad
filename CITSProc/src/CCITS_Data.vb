''' <summary>
''' Holds the working state for one parsed test data log: a raw string list, an ordered list of
''' field headers for one log version, a collection of value rows and three named DataTables. The
''' constructor builds the header list for the 21.11 layout, creates the empty row collection and
''' empties the three tables. Init_DataLog_FieldCollection clears the header list and refills it by
''' exact match on a version string, with each Init_FieldHeaders_ method appending field IDs in the
''' order that version uses. Lookup helpers scan the header list by ID or by name, and two debug
''' methods render the headers or the value rows as text.
''' </summary>
Public Class CCITS_Data

    ''' <summary>
    ''' Created with the object and never replaced, so the instance handed out by
    ''' CITS_RawDataRawStringArrayLst stays the same for the object's whole lifetime. Nothing in
    ''' this class adds to it or empties it, so filling it, and clearing it between loads, is up to
    ''' the code that reads the data.
    ''' </summary>
    Private _CITS_RawDataRawStringArrayLst As New ArrayList 'uses this primarily for temp holding data from file.

    ' ''V 14.11 Fields Data -  Must be ARRAY, initialised at runtime... Runtime read-in values from Fields (Header Collection))
    ' ''Such that it conforms to the member data layouts. The Rest of the program then uses this array for fast indexing.
    ' ''Squences of data reads (and parsing) are as per LogFile_Info_Flags

    ' ''NOTES:
    ' ''-----
    ' ''Timestamp & Connections Name can currently be counted BEFORE defining the collection??? Just an aspect of the file format...

    ' ''NOTE: :User DISPLAY Data Headings strings are defined in another definition ... This one represents the (X axis)

    ' ''These parameters are read from the ATE OHMS data file itself, and must be parsed at that time, and not before.
    ' ''Remember, the FAULT & OK flags will vary ...}

    Dim _strCITS_DataLog_Version As String

    ''' <summary>
    ''' Plain get and set over the backing string. Setting it does not touch the header list, so a
    ''' caller that changes the version must also call Init_DataLog_FieldCollection with the same
    ''' string for the header layout to follow. It starts as Nothing, because the constructor builds
    ''' the 21.11 layout without assigning this property.
    ''' </summary>
    Public Property CITS_DataLog_Version() As String
        Get
            Return Me._strCITS_DataLog_Version
        End Get
        Set(ByVal value As String)
            Me._strCITS_DataLog_Version = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the backing ArrayList itself rather than a copy, so any Add, Remove or Clear a
    ''' caller makes is seen by every other holder of this object. ReadOnly only stops the reference
    ''' from being swapped, not the contents from changing.
    ''' </summary>
    Public ReadOnly Property CITS_RawDataRawStringArrayLst() As System.Collections.ArrayList
        Get
            Return _CITS_RawDataRawStringArrayLst
        End Get
    End Property


    'The  DataLog field header matrix (Must model the version's given file offsets)
    Private _dataLog_FieldHeaderColl As New CCITSDataFieldHeaderCollection
    ''' <summary>
    ''' The instance is created at field initialisation, before the constructor body runs.
    ''' Init_DataLog_FieldCollection clears and refills this same object, so a reference fetched
    ''' earlier through this property sees the new layout after a re-init rather than going stale.
    ''' </summary>
    Public ReadOnly Property DataLog_FieldHeaderColl() As CCITSDataFieldHeaderCollection
        Get
            Return _dataLog_FieldHeaderColl
        End Get
    End Property

    'The  DataLog / TestList / Results DATA Values matrix ( Maps to a real (DataSet/DataTables) For Working Data (But NOT like the Collections in Access...)
    Private _dataLog_FieldValuesRowColl As CCITSDataLogFieldValuesRowCollection
    ''' <summary>
    ''' The backing field is Nothing until the constructor assigns it. After construction it always
    ''' refers to the collection created there, because no member of this class reassigns it and the
    ''' property has no setter.
    ''' </summary>
    Public ReadOnly Property DataLog_ValuesRowColl() As CCITSDataLogFieldValuesRowCollection
        Get
            Return _dataLog_FieldValuesRowColl
        End Get
    End Property

    ''' <summary>
    ''' The three tables are created with fixed TableName values and are never replaced. The
    ''' properties below hand out these same instances, so any schema or rows that one caller adds
    ''' are visible to every other user of this object.
    ''' </summary>
    Private _dtaResults As New DataTable("Results Table")
    Private _dtaTestList As New DataTable("Test List Table")
    Private _dtaDataLog As New DataTable("Data Log Table")
    Public ReadOnly Property TestList_DataTable() As DataTable
        Get
            Return _dtaTestList
        End Get
    End Property

    Public ReadOnly Property Results_DataTable() As DataTable
        Get
            Return _dtaResults
        End Get
    End Property

    Public ReadOnly Property DataLog_DataTable() As DataTable
        Get
            Return _dtaDataLog
        End Get
    End Property


    'CONSTRUCTOR/S
    'Inits
    '-------
    Public Sub New()

        'V15 - Init Data Types
        Init_DataLog_FieldCollection("21.11")
        'Then AFTER FILE SELECTED
        'Load results file, GO through RESULTS values file, as read from file - such that ALL data is stored in the ROW Collection TO BE AS READ.
        'Possible Errors and procedural warnings may occur during parsing.
        _dataLog_FieldValuesRowColl = New CCITSDataLogFieldValuesRowCollection
        '----------------

        'Init TABLE/S the overall data collection tables
        'We use Tables which you would directly feed from and into PROPER Data STORES later with considerably more facilities :)
        'To this end, we USE .NET IO Collections to assemble The LOG file and then FEED into our database (c/w integrity-checking, meta-data, etc).
        'This ensures it does NOT get in the way of the program functioning correctly.
        DataLog_DataTable.Clear()
        ' Together with the Clear call before it, this leaves the data log table with no rows. On
        ' tables just created by the field initialisers there is nothing to remove, so the visible
        ' effect is an empty starting state.
        DataLog_DataTable.Rows.Clear()
        ' Columns.Clear removes the schema as well as the data, unlike the two row-clearing calls
        ' before it. Other code must therefore define columns before any row can be added to this
        ' table.
        DataLog_DataTable.Columns.Clear()
        ' The test list table is emptied with the same rows-then-columns sequence used for the
        ' data log table above.
        TestList_DataTable.Clear()
        TestList_DataTable.Rows.Clear()
        TestList_DataTable.Columns.Clear()
        ' The results table gets the same treatment last. Nothing in this class adds columns back,
        ' so all three tables keep an empty schema until other code defines one.
        Results_DataTable.Clear()
        Results_DataTable.Rows.Clear()
        Results_DataTable.Columns.Clear()

    End Sub

    'Init's the field header matrix - reflecting the version's field order and value/type

    Public Sub Init_DataLog_FieldCollection(ByVal pstrLogFile_Version As String)
        ' Rebuilds the header list for one log version. It empties the existing collection, checks
        ' that the string parses as a System.Version, dispatches on the exact string to one
        ' Init_FieldHeaders_ method, then appends IDs 10000 and 10001. Because Clear runs first,
        ' calling this twice with the same string gives the same contents rather than doubled
        ' ones. The same collection object is reused, so held references stay valid. If the
        ' version string fails to parse below, the collection is left empty.
        Me._dataLog_FieldHeaderColl.Clear()
        ' New Version throws for a string that is not two to four dot-separated non-negative
        ' integers, such as "21" alone or "v21.11", and for Nothing, so such input raises here and
        ' never reaches the Select Case. Each part is read as a number, so "2.00" parses as major
        ' 2, minor 0, while the match below still compares the raw text.
        Dim vrsnData As Version = New Version(pstrLogFile_Version)
        'why we just use dot notation multi versioning...

        Select Case pstrLogFile_Version
            ' Select Case compares strings, not Version values, so only the exact text matches.
            ' "21.11" reaches this branch, but "21.11.0" passes the parse above and then matches
            ' no case. The comparison follows the project's Option Compare setting.
            Case "21.11"
                ' The constructor passes "21.11", so every new object starts with this layout
                ' until Init_DataLog_FieldCollection is called again with another string.
                Init_FieldHeaders_V21_11()

            Case "18.05"
                Init_FieldHeaders_V18_05()

            Case "17.10"
                Init_FieldHeaders_V17_10()

            Case "17.05"
                Init_FieldHeaders_V17_05()

            Case "15.01"
                Init_FieldHeaders_V15_01()

            Case "14.11"
                Init_FieldHeaders_V14_11()

            ' Only the text "2.00" selects this layout. "2.0" is a valid Version yet matches no
            ' case, which leaves just the two appended IDs in the collection.
            Case "2.00"
                Init_FieldHeaders_V2_00()

            ' Both strings select the same method, so logs tagged 1.90 and 1.91 are read with one
            ' identical header order.
            Case "1.90", "1.91"
                Init_FieldHeaders_V1_90__V1_91()

            Case "1.80"
                Init_FieldHeaders_V1_80()

            Case "1.61"
                Init_FieldHeaders_V1_61()

            Case "1.60"
                Init_FieldHeaders_V1_60()

            Case "1.50"
                Init_FieldHeaders_V1_50()

            Case "1.40"
                Init_FieldHeaders_V1_40()

            Case "1.20"
                Init_FieldHeaders_V1_20()

            ' There is no Case Else. A parseable but unlisted string such as "19.01" adds no
            ' version fields, and the collection ends up holding only IDs 10000 and 10001 from the
            ' appends below.
            Case "1.10"
                Init_FieldHeaders_V1_10()
        End Select

        '+ Add our additional fields, (Results and Test list)
        'V17.05 
        'copy the FIXED HEADER as we know that in the LOG file, the Results Record comes BEFORE the test list entries (These are added LATER on).

        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        ' These two appends run after whichever version method was chosen, so they land after that
        ' method's own entries. With "21.11", as the constructor passes, the chosen method adds 69
        ' headers and these two bring the count to 71.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))

    End Sub

    ''' <summary>
    ''' Appends the oldest layout: IDs 100 through 138 in ascending order, then 10000 and 10001, for
    ''' 41 entries in all. Like every Init_FieldHeaders_ method, it only appends and never clears.
    ''' Calling it directly rather than through Init_DataLog_FieldCollection therefore stacks its
    ''' entries after whatever the collection already holds. An entry's position is its order of
    ''' addition, so ID 100 is at index 0 and ID 138 at index 38.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_10()

        'V1.0 (Inits - Call the data type setter)
        '------  
        '*Current Record ID. The counter for the data record logged
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100)) 'id
        '*Tester. This is the tester path 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101)) 'Tester
        '*VF. The name of the PTH file used for testing of this board. 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102)) 'PTH
        '*Board Type. OK or Fault board condition
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103)) 'Board Type
        '*Serial. The Users board Identification, Serail number or Name (A string) 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104)) 'Serial
        '* Error Codes. Typically OK or FAILED. This is also reflected in the DISPLAY  of that test. 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105)) 'Error Codes
        '*Value. The avearage Resistance value  for that conductor measured between pairs. Normally the average of  several tests. 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106)) 'Value
        '*Min value. The minimum resistance read for that conductor path regardless of the NO. of tests 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107)) 'Min Value
        '*Max value. The maximun Resistance read for that conductor path, regardless of the number of tests. 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108)) 'Max Value
        '*Standart Deviation.int SD calculation of knowing if a particular path is having Resistance value varaince over the average of the  know runs, regardless of board Class.b
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109)) 'SD
        '*Sig_fig. Number of figures allowed in the result display
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110)) 'ID
        ' In this run, positions follow the IDs one for one, so ID 111 is at index 11. The index
        ' of any ID from 100 to 138 is therefore the ID minus 100.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111)) 'Sig_fig
        '*Result. Result criteria. Typically OK or FAILED. This is also reflected in the DISPLAY  of that test. 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112)) 'Result
        '*Test Type  (1 =power, 2 = Open, 3 = Short, 4 = Component_id
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113)) 'Test Type


        '*OHMS LOG FILE VERSION 1.10 Tokens of recorded "Test list" data points, 25 points (From the log file itself) '
        '*Max RES value allowable for the test, in current rnage.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114)) 'MIN Value
        ' ID 115 lands at index 15. IDs 114 and 115 continue the numbering straight on from 113
        ' with no gap.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115)) 'MAX Value
        '*Current Range of Whole Board
        '*Actual Current Range.
        '*These Was Test Average
        '*Range Number
        '*Actual Range number on the Tester BOARD. Typically 31Ω, 100Ω, 10000Ω, 1MΩ
        '*Average TEST VALUE.
        '*number of points in the average, if Average triggered. 0 = none.
        '*max count for a test... (10!??)
        '*tests currently measured in this instance.


        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116)) 'Current Range of Whole Board
        ' IDs 116 to 124 follow with no gap. Every later version method repeats 100 to 138 in this
        ' same order, so these indices are the same in every layout built here.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117)) 'Actual Current Range
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118)) 'Test Average
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119)) 'Range Number
        '(Note, this is NOT long - DOUBLE as this is given in E format)
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120)) 'Actual Range
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121)) 'EST_Test Average
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122)) 'EST_Test Points
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123)) 'Est_max count
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124)) 'Result_Action


        '*OHMS LOG FILE VERSION 1.50 Tokens of recorded Results data points, per board test (From the log file itself) '
        '*Max RES value allowable for the test, in current rnage.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125)) 'MIN Value
        ' Numbering runs straight from the 114 to 124 block into 125 onward. Nothing in the
        ' sequence itself marks where one group of fields ends and the next begins.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126)) 'MAX Value
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127)) 'Points
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128)) 'Resouces
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129)) 'Range
        '(Note, this is NOT long - DOUBLE as this is given in E format)
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130)) 'Average
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131)) 'SD 
        '(Note, this is NOT long - DOUBLE as this is given in E format) 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132)) 'Conductor 
        ' ID 133 is at index 33 here and in every other layout, since each version method starts
        ' with the same 100 to 138 run.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133)) 'From Pin 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134)) 'Component 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135)) 'Options
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136)) 'To Pin 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137)) 'Test1 
        ' ID 138 at index 38 ends the shared run. Later layouts place their extra IDs from index
        ' 39 on, so any position past 38 depends on which version method ran.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138)) 'Test2 


        'This Code MUST BE IN CODE SINCE IT RELATES TO THE CONTROL BOARD COMMANDS AND 
        'THE BOARD TEST MUST BE SET TO INIT THE EXACT TEST STATIONS WITH CHECKS. FILE DATA IS ONLY WHICH TEST TRIGGERED and VALUES
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        ' This closing entry at index 40 gives the layout 41 headers. Going through
        ' Init_DataLog_FieldCollection appends two more after it.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))

    End Sub

    ''' <summary>
    ''' Same 100 to 138 run as 1.10, then IDs 200 to 204 at indices 39 to 43, then the closing 10000
    ''' and 10001, for 46 entries. Where 1.10 has ID 10000 at index 39, this layout has ID 200, so a
    ''' reader that works by position must use the layout that matches the log.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_20()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        ' ID 200 takes index 39, the first position after the shared run.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        ' ID 10000 falls at index 44 in this layout. Each later 1.x layout pushes it further down
        ' by the number of IDs it adds.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' Extends the 1.20 list with IDs 205, 206 and 207 before the closing pair, for 49 entries.
    ''' Every ID shared with 1.20 keeps its index; only 10000 and 10001 shift, to 47 and 48.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_40()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        ' ID 205 lands at index 44, the slot that ID 10000 held in the 1.20 layout.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 1.40 list plus ID 208 before the closing pair, for 50 entries. ID 208 sits at index 47
    ''' and 10000 moves to 48.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_50()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))

    End Sub

    ''' <summary>
    ''' The 1.50 list plus ID 209, for 51 entries, with 209 at index 48 and the closing pair at 49
    ''' and 50.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_60()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))

    End Sub

    ''' <summary>
    ''' The 1.60 list with IDs 300 and 301 added before the closing pair, for 53 entries. ID 300 is
    ''' at index 49 and 301 at 50.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_61()
        '** NEW FIELDS ADDED AS OF V1.61 (B13)
        '   Put new at the BOTTOM!

        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        ' ID 300 starts a new numbering block at index 49, directly after 209 at 48.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 1.61 list plus IDs 302 and 303 at indices 51 and 52, for 55 entries in total.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_80()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' Serves both 1.90 and 1.91. It is the 1.80 list plus IDs 304 and 305 at indices 53 and 54,
    ''' for 57 entries. In version order, it is the last layout here that holds every ID from 200 to
    ''' 209.
    ''' </summary>
    Public Sub Init_FieldHeaders_V1_90__V1_91()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(201))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(207))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        ' ID 304, at index 53, appears only in this layout. The 2.00 and later lists leave it out,
        ' and the earlier ones never had it.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(304))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' Leaves out IDs 201, 207 and 304 from the 1.90 list and adds the 400 to 407 block, for 62
    ''' entries. Because 201 is absent, every ID from 202 upward sits one or more positions earlier
    ''' than in the 1.90 list. Logs from the 1.x layouts and from this one therefore cannot share
    ''' one positional mapping.
    ''' </summary>
    Public Sub Init_FieldHeaders_V2_00()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        ' ID 202 is at index 40 here but at 41 in the 1.20 to 1.91 lists. This is the first
        ' position where this layout diverges from them.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        '+SD!
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        ' With 207 also absent, ID 209 sits at index 46, two places earlier than its index 48 in
        ' the 1.60 to 1.91 lists.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        ' ID 305 takes index 51, and 304 is not added before it.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        '*NEW - Specific fault codes
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        ' ID 401 is at index 53. The 400 to 407 block fills indices 52 to 59.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        '*DEBUG/USER FIELD!!!
        '*New Co-oridinate fields
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        ' The closing entry at index 61 means this method adds 62 headers.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 2.00 list extended by IDs 408 to 411 after 407, then the closing pair, for 66 entries.
    ''' Every ID shared with 2.00 keeps its 2.00 index.
    ''' </summary>
    Public Sub Init_FieldHeaders_V14_11()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        '+201 NO LONGER written to file
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        '+SD!
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        '*NEW - Specific fault codes
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        ' ID 408 takes index 60, the slot that held ID 10000 in the 2.00 layout.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(408))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(409))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(410))
        '*NEW Co-Ordinate Fault Parameters
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(411))
        '*DEBUG FIELD!!! USER
        '*New Co-oridinate fields
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        ' Index 65 closes this 66-entry layout. ID 411 sits at index 63, just before the closing
        ' pair.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' Adds exactly the same IDs in exactly the same order as Init_FieldHeaders_V14_11, for 66
    ''' entries. Logs tagged 14.11 and 15.01 therefore get identical header layouts, even though
    ''' they go through separate methods. A change meant for both layouts has to be made in both
    ''' methods.
    ''' </summary>
    Public Sub Init_FieldHeaders_V15_01()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        '*NEW - Specific fault codes
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(408))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(409))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(410))
        '*NEW Co-Ordinate Fault Parameters
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(411))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 15.01 list with IDs 500 to 508 placed after 411 and before the closing pair, for 75
    ''' entries. IDs 100 to 411 keep their 15.01 indices, while 10000 and 10001 move to 73 and 74.
    ''' </summary>
    Public Sub Init_FieldHeaders_V17_05()
        'This is a split for version 17.05 -- New fields added. But GUARANTEES LESS DELTAS from here on with offsets of OLD data files etc.
        'This MUST represent the POST version fields!!!!
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        '*NEW - Specific fault codes
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(408))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(409))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(410))
        '*NEW Co-Ordinate Fault Parameters
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(411))
        '+SCOPE ADDS 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(500))
        ' ID 501 is at index 65. The 500 to 508 block spans indices 64 to 72.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(501))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(502))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(503))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(504))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(505))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(506))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(507))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(508))
        '*DEBUG/USER FIELD!!!
        '*New Co-oridinate fields
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 17.05 list plus ID 525 at index 73, after 508 and before the closing pair, for 76
    ''' entries.
    ''' </summary>
    Public Sub Init_FieldHeaders_V17_10()
        'OK - data structure is FLAT ARRAY, thus the register (Field ID) is simply the array Index... Always Zero Based
        'This reflects its structure from all other features (components indexed by Zero based arrays. Always...) 100 - 400 Raw file values
        'Start with 100 and cycle through all known defined values...
        'We use an array_list for the tokenisation and raw ingestation of the raw data from the file
        'THEN ... We parse to the results collection then to the results data table (and other future sinks, sources, utils, etc) that use the live? data from hereon...
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        '*NEW - Specific fault codes
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(408))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(409))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(410))
        '*NEW Co-Ordinate Fault Parameters
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(411))
        '+SCOPE ADDS 
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(500))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(501))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(502))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(503))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(504))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(505))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(506))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(507))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(508))
        '*NEW BOARD STAGE - TRIGGERS
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(525))
        '*DEBUG/USER FIELD!!!
        '*New Co-oridinate fields
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        ' ID 10001 is at index 75 in this layout, the last of its 76 entries.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The 17.10 list plus IDs 550 and 551 after 525, for 78 entries, the largest layout here. ID
    ''' 525 stays at index 73, IDs 550 and 551 take 74 and 75, and the closing pair moves to 76 and
    ''' 77.
    ''' </summary>
    Public Sub Init_FieldHeaders_V18_05()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(305))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(400))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(402))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(408))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(409))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(410))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(411))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(500))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(501))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(502))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(503))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(504))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(505))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(506))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(507))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(508))
        ' ID 525 keeps the index 73 it had in the 17.10 layout.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(525))
        '*BOARD STAGE PROFILING
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(550))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(551))
        '*DEBUG/USER FIELD!!!
        '*New Co-oridinate field
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        '*New ID field
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' The layout the constructor uses. It matches 18.05 up to ID 303 at index 50. After that it
    ''' drops 305, 400, 402, 408 to 411 and 505 to 508, and places 600 and 601 between 401 and 403,
    ''' so IDs stop being in ascending order from index 52. The result is 69 entries. Every ID it
    ''' shares with 18.05 beyond 303 sits at a different index than in 18.05.
    ''' </summary>
    Public Sub Init_FieldHeaders_V21_11()
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(100))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(101))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(102))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(103))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(104))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(105))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(106))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(107))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(108))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(109))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(110))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(111))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(112))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(113))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(114))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(115))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(116))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(117))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(118))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(119))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(120))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(121))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(122))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(123))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(124))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(125))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(126))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(127))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(128))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(129))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(130))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(131))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(132))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(133))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(134))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(135))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(136))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(137))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(138))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(200))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(202))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(203))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(204))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(205))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(206))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(208))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(209))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(300))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(301))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(302))
        ' ID 303 at index 50 is the last position this layout has in common with the 18.05 list.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(303))
        '+NEW Access Offset value fields read in directly from the ROM...
        '+Len, ID
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(401))
        '+Length of expanded Channel/ATE Time stamp data
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(600)) 'ATE channel Rev 18.0
        '+Base ATE Channel
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(601)) 'ATE channel Rev 18.0
        ' ID 403 lands at index 54, after 600 and 601 at 52 and 53; in the 18.05 layout it sits at
        ' 55.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(403))
        '*TEST DATA - Pairing
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(404))
        '*New Co-Ordinate Fault Parameters
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(405))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(406))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(407))
        ' ID 500 is at index 59. Only 500 to 504 are added from that block, filling indices 59 to
        ' 63.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(500))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(501))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(502))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(503))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(504))
        ' ID 525 is at index 64, nine places earlier than its index 73 in the 17.10 and 18.05
        ' layouts.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(525))
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(550))
        ' ID 551 is at index 66. The closing 10000 and 10001 follow at 67 and 68.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(551))
        '*DEBUG/USER FIELD!!!
        '*V22 Results PASS FAIL Indicator - Directly from the ASCII type Results Parameters.
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10000))
        '*New Co-oridinate fields
        Me._dataLog_FieldHeaderColl.Add(New CCITS_DataFieldHeader(10001))
    End Sub

    ''' <summary>
    ''' Scans the header list in order and returns the FieldName of the first entry whose FieldID
    ''' equals the argument, or an empty string when none matches. When nothing is found, or the
    ''' match has a blank name, it shows a modal warning box, which halts the calling code until the
    ''' user dismisses it. Callers that must stay silent can use GetFieldObj_ByID and test for
    ''' Nothing instead.
    ''' </summary>
    Public Function GetFieldName_ByID(pintFieldID As Integer) As String
        Dim strFieldName As String = ""

        ' The scan goes through the property, so it sees the layout from the most recent
        ' Init_DataLog_FieldCollection call. It is one linear pass, at most 80 entries for the
        ' largest layout built through that method.
        For Each item As CCITS_DataFieldHeader In Me.DataLog_FieldHeaderColl
            If item.FieldID = pintFieldID Then
                strFieldName = item.FieldName
                Exit For
            End If
        Next

        ' VB's string = operator treats Nothing as equal to "", so the warning also fires when the
        ' ID exists but its header has no name, not only when the ID is absent.
        If strFieldName = "" Then
            MsgBox("CCITS_Data.GetFieldName_ByID() : Warning: FieldName / Field ID not found!")
        End If

        Return strFieldName

    End Function


    ''' <summary>
    ''' Does a linear scan and returns the first header whose FieldName equals the argument, or
    ''' Nothing when none does. Unlike GetFieldName_ByID, it shows no warning, so callers must check
    ''' for Nothing before using the result.
    ''' </summary>
    Public Function GetFieldObj_ByName(pstrFieldName As String) As CCITS_DataFieldHeader
        Dim FieldObj As CCITS_DataFieldHeader = Nothing

        For Each item As CCITS_DataFieldHeader In Me.DataLog_FieldHeaderColl
            ' The = comparison follows the project's Option Compare setting, which decides case
            ' sensitivity. An empty argument matches the first header whose name is empty or
            ' Nothing.
            If item.FieldName = pstrFieldName Then
                FieldObj = item
                Exit For
            End If
        Next

        Return FieldObj

    End Function

    ''' <summary>
    ''' Does the same linear scan keyed on FieldID and returns the first matching header object, or
    ''' Nothing. Returning the object rather than its name gives callers the stored header itself.
    ''' </summary>
    Public Function GetFieldObj_ByID(pintFieldID As Integer) As CCITS_DataFieldHeader
        Dim FieldObj As CCITS_DataFieldHeader = Nothing

        For Each item As CCITS_DataFieldHeader In Me.DataLog_FieldHeaderColl
            ' The loop exits on the first hit, so if an ID occurs more than once in the
            ' collection, the entry added earliest is the one returned.
            If item.FieldID = pintFieldID Then
                FieldObj = item
                Exit For
            End If
        Next

        ' Nothing here means the current layout has no such ID, for example ID 201 under any
        ' layout from 2.00 onward.
        Return FieldObj

    End Function

    ''' <summary>
    ''' Builds a text listing of the header list with one line per entry, in collection order. Each
    ''' line is the ID, a " | " separator and the name, with "{Empty}" in place of a blank name, so
    ''' ID 100 with no name becomes "100 | {Empty}". Because it walks by index, the listing shows
    ''' the exact order a positional reader would use.
    ''' </summary>
    Public Function Debug_Dump_CombinedFieldHeadersCollection() As String
        'for debugging to console etc
        Dim i As Integer
        Dim strDebug As String = ""
        Dim strFieldName As String

        For i = 0 To Me.DataLog_FieldHeaderColl.Count - 1
            strFieldName = ""
            ' As in the lookups, a Nothing name compares equal to "", so it also prints as
            ' {Empty}.
            If Me.DataLog_FieldHeaderColl(i).FieldName = "" Then
                strFieldName = "{Empty}"
            Else
                strFieldName = Me.DataLog_FieldHeaderColl(i).FieldName
            End If

            ' The & operator turns the Integer ID into text. Each line ends with vbNewLine, and an
            ' empty collection yields an empty string.
            strDebug &= Me.DataLog_FieldHeaderColl(i).FieldID & " | " & strFieldName & vbNewLine
        Next

        Return strDebug

    End Function

    ''' <summary>
    ''' Declared without an As clause, so it returns Object holding the built String. Writes one
    ''' line per value row: serial, result, average, minimum, maximum and SD, each followed by a tab
    ''' and a | separator. A row with serial B7 and result OK begins with B7, a tab, |OK and another
    ''' tab. With no rows it returns an empty string.
    ''' </summary>
    Public Function Debug_Dump_ResultsData()
        'for debugging to console etc - 
        'FLAT STRING VIEW - DIAGNOSTICS ONLY.
        'It shows how the data falls inside each file, to relate how the data "sees" the file stream open up, in memory.
        Dim i As Integer
        Dim strDebug As String = ""
        Dim strFieldName As String

        ' Reads the backing field directly. The constructor sets that field, so with no parsed
        ' rows the loop runs zero times rather than failing.
        For i = 0 To Me._dataLog_FieldValuesRowColl.Count - 1
            strFieldName = ""
            ' If a member is Nothing, the & operator renders it as empty text, so it appears as an
            ' empty cell between separators rather than raising an error.
            strDebug &= _dataLog_FieldValuesRowColl(i).Board_Serial & vbTab & "|"
            strDebug &= _dataLog_FieldValuesRowColl(i).Result & vbTab & "|"
            strDebug &= _dataLog_FieldValuesRowColl(i).Average & vbTab & "|"
            strDebug &= _dataLog_FieldValuesRowColl(i).Min_Ohms & vbTab & "|"
            strDebug &= _dataLog_FieldValuesRowColl(i).Max_Ohms & vbTab & "|"
            strDebug &= _dataLog_FieldValuesRowColl(i).SD & vbTab & "|"
            strDebug &= vbNewLine
        Next

        Return strDebug

    End Function


End Class
