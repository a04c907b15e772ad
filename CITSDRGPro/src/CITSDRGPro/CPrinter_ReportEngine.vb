Imports SolroVo
Imports CommonCE
Imports CITS_Proc

Namespace CITSDRGPro
Public Class CPrinter_ReportEngine
    ''' <summary>
    ''' Measured layout for one column header: the full field name, the pieces it is split into for
    ''' stacking, the widest piece, the full name's width and line height, and whether the header is
    ''' drawn on one line. Widths are measured in the regular data-log font even though header text
    ''' is drawn in the bold header font, so a bold header can be slightly wider than the width
    ''' reserved for it.
    ''' </summary>
    Private Structure ColumnHeaderNameAndSizeData
        Dim FullText As String
        Dim TextArray() As String
        Dim TextArrayWidth As Single
        Dim FullTextWidth As Single
        Dim FullTextHeight As Single
        Dim UseFull_SingleLine_Text As Boolean
    End Structure

    ''' <summary>
    ''' Owner of all data and settings read here: the value-row collection and the three DataTables,
    ''' the general, print, summary, results and test-list/data-log option objects, the current file
    ''' path for the footer, and the debug log that every Catch block writes to.
    ''' </summary>
    Private _mainGALRORENRef As CMainGALROREN

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on _docDataDocument_PrintPage receives each page.
    ''' It is created once in the constructor and reused by every print and preview run, so its
    ''' DefaultPageSettings carry over between runs.
    ''' </summary>
    Private WithEvents _docDataDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Optional page number combo box. When set, each page adds its number to it, each new job
    ''' clears it, and the PrintPage handler reselects the first entry after every page.
    ''' </summary>
    Private _cboPageNoRef As ComboBox

    ''' <summary>
    ''' Decides whether _intPageTotal follows the page count: while True, each page writes its own
    ''' number into the total, so after a full pass the total equals the number of pages, which the
    ''' footer then shows.
    ''' </summary>
    Private _blnIsPreview As Boolean

    ''' <summary>
    ''' Assembly holding the localized strings; it is loaded by name in the constructor.
    ''' </summary>
    Private _myResources As Reflection.Assembly
    ''' <summary>
    ''' Source of every label, message and result word. Pass, fail, untested and calibrated checks
    ''' elsewhere compare data text against the strings returned here, so they match only when the
    ''' data holds the same localized text.
    ''' </summary>
    Private _locStringResource As Resources.ResourceManager
    ''' <summary>
    ''' Size of the row icons in page units. Its width is also added to the first column's measured
    ''' data width and to the first column's text offset, so the icon and the text beside it do not
    ''' overlap.
    ''' </summary>
    Private _IconSize As Size

    ''' <summary>
    ''' Set when a result icon is drawn for a pass value with "**" appended. While set, each results
    ''' page ends with an explanatory footnote line; it is cleared when the results section
    ''' completes or when Print_Start begins a job.
    ''' </summary>
    Private _blnIntermediateResultsExist_ResultsPageOnly As Boolean
    'Vars for tracking current print position *********************************
    Private _sngXPos As Single 'teller bredde position (xpos)
    ''' <summary>
    ''' Together with _sngXPos this is the cursor the drawing helpers share. Sections snap it back
    ''' to the margins or to the bottom of their header block before drawing, and the row loops
    ''' compare it against the footer limit to decide when a page is full.
    ''' </summary>
    Private _sngYPos As Single 'teller høyde posisjon (ypos)
    Private _sngStackTop_Y As Single    'Topp of iron stack, retning opp og ned
    Private _sngFirstCopperY As Single
    Private _sngLastCopperY As Single
    ''' <summary>
    ''' Minimum margins handed to the page setup dialog, in hundredths of an inch;
    ''' ShowPageSetupDialog sets all four back to 10 each time it runs, before any metric
    ''' conversion.
    ''' </summary>
    Dim _inchMinMargins As Printing.Margins
    ''' <summary>
    ''' The four margin edges in drawing coordinates, recomputed at the start of every page from the
    ''' event's MarginBounds minus the hard margins CPrinter_HardMargins reports. Every layout
    ''' position on the page, including column edges and the footer limit, is derived from them.
    ''' </summary>
    Private _sngLeftMargin As Single
    Private _sngRightMargin As Single
    Private _sngTopMargin As Single
    Private _sngBottomMargin As Single
    'Constants to help print layout ****************************************
    Const _sngSTACK_COVERPAGE_LEFT_MARGIN_OFFSET As Single = 20

    ''' <summary>
    ''' Recreated on every page so the hard margins are read for the printer settings and
    ''' orientation in force for that page.
    ''' </summary>
    Private _hMargs As CPrinter_HardMargins

    ''' <summary>
    ''' Current page number, raised by one per drawn page and set to 0 by NewPrintJobResetVariables.
    ''' The test-list width warning checks it so the message only appears while page 1 is being laid
    ''' out.
    ''' </summary>
    Private _intPageNo As Integer
    ''' <summary>
    ''' Total handed to the footer; it is only updated while preview mode is on.
    ''' </summary>
    Private _intPageTotal As Integer

    Private _fntPageHeaderFont As Font
    Private _fntPageFooterFont As Font
    Private _fntReportSectionHeaderFont As Font

    ''' <summary>
    ''' Data-log font size taken from the general settings; the regular and bold Courier New fonts
    ''' used for every table are built from it in pixel units.
    ''' </summary>
    Private _sngDataLogFontSize As Single
    Private _intNumberPrecision As Integer  'Hold antall desimaler for utskrift
    ''' <summary>
    ''' Format string chosen from _intNumberPrecision; callers apply it only when the precision is
    ''' above 0, so precision 0 leaves numbers as stored.
    ''' </summary>
    Private _strNumberFormat As String

    Private _fntDataLogFont As Font
    Private _fntDataLogHeaderFont As Font
    Private _fntCopyrightFont As Font

    Private _fntSummaryTitleFont As Font
    Private _fntSummaryHeaderFont As Font
    Private _fntSummaryContentFont As Font

    ''' <summary>
    ''' Shared text brush. Helpers set its Color before drawing, so whichever colour was set last
    ''' stays in force for any later draw that does not set it, which is why the footer and summary
    ''' code force it back to black.
    ''' </summary>
    Private _brshFontBrush As SolidBrush
    Private _brshFontBrushDarkGreen As SolidBrush
    Private _brshFontBrushDarkRed As SolidBrush
    ''' <summary>
    ''' Green brush for the margin-guide ruler labels.
    ''' </summary>
    Private _brshGuideFontBrush As SolidBrush
    ''' <summary>
    ''' Pen of width 0, which GDI+ draws one device pixel wide whatever the page scaling, used for
    ''' the test-list and results header frames and separators.
    ''' </summary>
    Private _penLine As Pen

    ''' <summary>
    ''' Rebuilt on every page by PrintPageFooter; the row loops read its Height to keep data rows
    ''' above it, so the footer must be drawn before any section rows on the same page.
    ''' </summary>
    Private _Footer As CPrinter_Footer
    Private _Header As CPrinter_Header
    ''' <summary>
    ''' Gap kept between the last data row and the top of the footer, in page units.
    ''' </summary>
    Private _sngFooterTopOffset As Single
    ''' <summary>
    ''' Padding for data cells; half of it is the left inset of each cell's text, e.g. 4 gives a
    ''' 2-unit inset.
    ''' </summary>
    Private _sngCellPadding As Single
    ''' <summary>
    ''' Padding for header cells: twice it is added to each column width and to the header block
    ''' height, and half of it insets the header text.
    ''' </summary>
    Private _sngColumnHeaderCellPadding As Single
    'Testlist and Datalog have their Column headers located on the second line from top to bottom
    'whereas other pages have their header on the top line as usual.
    'ColumnHeader name and pixel size structures
    Private _TestListColumnHeader_Name_And_Sizes_Array() As ColumnHeaderNameAndSizeData
    ''' <summary>
    ''' Column edge x positions for the test list: element i is the left edge of column i and
    ''' element i+1 its right edge, so this array has one more element than the header array and the
    ''' two must be cut together.
    ''' </summary>
    Private _TestListColHeaderSeparatorPos() As Single
    ''' <summary>
    ''' Header block height, top and bottom for the test list; the bottom is where the first data
    ''' row starts once the small gap below is added.
    ''' </summary>
    Private _sngTestList_ColHeaderBlockHeight As Single
    Private _sngTestList_ColHeaderBlockTop As Single
    Private _sngTestList_ColHeaderBlockBottom As Single
    ''' <summary>
    ''' Gap below the test-list header block, 1% of the margin height, recomputed on each page.
    ''' </summary>
    Private _sngTestList_ColHeaderBottomBlockOffset As Single

    ''' <summary>
    ''' Same roles as the test-list header fields above, kept separately for the data log section so
    ''' the two tables can have different columns and widths.
    ''' </summary>
    Private _DataLogColumnHeader_Name_And_Sizes_Array() As ColumnHeaderNameAndSizeData
    Private _DataLogColHeaderSeparatorPos() As Single
    Private _sngDataLog_ColHeaderBlockHeight As Single
    Private _sngDataLog_ColHeaderBlockTop As Single
    Private _sngDataLog_ColHeaderBlockBottom As Single
    Private _sngDataLog_ColHeaderBottomBlockOffset As Single
    'The Results Column header is special in that some columns will
    'change from page to page depending upon whether it fits in the
    'available width of the page.
    'It will have to related to the position of the DataTable reflecting the Results.
    Private _ResultsColumnHeader_Name_And_Sizes_Array() As ColumnHeaderNameAndSizeData
    ''' <summary>
    ''' Column edges for the results section. They are rebuilt on every results page from the two
    ''' fixed leading columns plus only the DataTable columns that page shows.
    ''' </summary>
    Private _ResultsColHeaderSeparatorPos() As Single
    Private _sngResults_ColHeaderBlockHeight As Single
    Private _sngResults_ColHeaderBlockTop As Single
    Private _sngResults_ColHeaderBlockBottom As Single
    Private _sngResults_ColHeaderBottomBlockOffset As Single

    'Tracking and color variables
    Private _clrFieldHeader As Color
    Private _clr_SeparatorRow As Color
    ''' <summary>
    ''' Default text colour; the text helpers put the shared brush back to it before drawing, except
    ''' the overloads that take their own colour.
    ''' </summary>
    Private _clr_Text As Color

    ''' <summary>
    ''' Completion flags, one per section, worked through in the order summary, test list, results,
    ''' data log. A section that is switched off is marked complete without printing, and once all
    ''' four are set the next PrintPage call starts a fresh pass from page 1.
    ''' </summary>
    Private _blnSummary_PrintCompleted As Boolean
    Private _blnTestList_PrintCompleted As Boolean
    Private _blnResults_PrintCompleted As Boolean
    Private _blnDataLog_PrintCompleted As Boolean

    ''' <summary>
    ''' DataTable index of the last results column printed in the current column set; 0 means no
    ''' column set has overflowed the page width yet. It decides where the next column set starts
    ''' once all rows of the current set have been printed.
    ''' </summary>
    Private _intResults_LastTestColumnIndexPrinted As Integer
    Private _blnResults_AllColumnsPrinted As Boolean    'Vairable to track if all columns have been printed
    Private _blnResults_AllRowsPrinted_For_Current_Columns As Boolean 'Used to track whether all rows have been printed in current set of columns


    'Used to track from which rows to resume printing when printing to next page
    Private _intResultsRowIndexToResumeFrom As Integer
    ''' <summary>
    ''' Row index to continue the data log from on the next page, or -1 when the next page starts
    ''' from the table's first row.
    ''' </summary>
    Private _intDataLogRowIndexToResumeFrom As Integer
    ''' <summary>
    ''' Same as the data-log resume index, for the test list.
    ''' </summary>
    Private _intTestListRowIndexToResumeFrom As Integer
    'Used to track how mmany total fields across Results tab will span pages

    Private _intResults_PreviousPageTotalFieldIndex As Integer
    Private _intResults_PreviousPageDataTableStartColumn As Integer


    ''' <summary>
    ''' Sets up everything the pages read. Page graphics work in hundredths of an inch, so the
    ''' paddings, offsets and icon size are in those units; the report fonts are in points, and the
    ''' data log fonts and number format come from the general settings. The header logo box is
    ''' given a size here when nothing else has set one, since section titles start half its height
    ''' below the top margin.
    ''' </summary>
    Public Sub New(ByVal pmainGALROREN As CMainGALROREN)
        ' The owner must be stored first, because the font, precision and page defaults below all
        ' read its settings.
        _mainGALRORENRef = pmainGALROREN

        ' Loads the assembly named LocalizationResource; the ResourceManager below reads its
        ' ResStrings resources, and a failure to load is not caught in this constructor.
        _myResources = System.Reflection.Assembly.Load("LocalizationResource")
        _locStringResource = New System.Resources.ResourceManager("LocalizationResource.ResStrings", _myResources)

        ' Page header, footer and section-title fonts are sized in points, unlike the data-log
        ' fonts, which are built in pixel units.
        _fntPageHeaderFont = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        _fntPageFooterFont = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        _fntReportSectionHeaderFont = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        ' These two calls read font size and number precision from the general settings, which is
        ' why they follow the owner assignment.
        Update_DataLogFontSize()
        Update_NumberPrecision()

        _clr_Text = Color.Black
        _clrFieldHeader = Color.LightSteelBlue
        _brshFontBrush = New SolidBrush(_clr_Text)
        _brshFontBrushDarkGreen = New SolidBrush(Color.DarkGreen)
        _brshFontBrushDarkRed = New SolidBrush(Color.DarkRed)
        _brshGuideFontBrush = New SolidBrush(Color.Green)
        _penLine = New Pen(Color.Black, 0)

        ' A 10 by 10 icon, with cell padding 4 giving a 2-unit text inset and header padding 3
        ' giving a 1.5-unit inset; header blocks grow by 6 units in height for the header padding.
        _IconSize = New Size(10, 10)
        _sngCellPadding = 4
        _sngColumnHeaderCellPadding = 3
        _sngFooterTopOffset = 5
        _inchMinMargins = New Printing.Margins(10, 10, 10, 10)
        If MConstants._szePOLARLOGOSIZE.IsEmpty Then
            MConstants._szePOLARLOGOSIZE = New SizeF(150, 40)
        End If

        ' Brings every paging tracker to its starting value; the combo reference is still Nothing
        ' here, so no items are cleared.
        NewPrintJobResetVariables()

        ' The document must exist before Init_DefaultPageAndPrinterSettings writes orientation and
        ' margins into its DefaultPageSettings.
        _docDataDocument = New System.Drawing.Printing.PrintDocument()
        Init_DefaultPageAndPrinterSettings()
    End Sub

    Public ReadOnly Property PrintOptionsSettings() As COptionsSettings_CITS_Printer
        Get
            Return _mainGALRORENRef.PrintOptionsSettings
        End Get
    End Property
    Public Property PageNo() As Integer
        Get
            Return _intPageNo
        End Get
        Set(ByVal value As Integer)
            _intPageNo = value
        End Set
    End Property
    Public Property IsPreviewMode() As Boolean
        Get
            Return _blnIsPreview
        End Get
        Set(ByVal value As Boolean)
            _blnIsPreview = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the single document this engine prints with, so callers can attach it to a preview
    ''' or printing control and reach the same PrintPage handler.
    ''' </summary>
    Public ReadOnly Property GetPrintDocument() As Printing.PrintDocument
        Get
            Return _docDataDocument
        End Get
    End Property
    Public Sub SetPageNumberComboReference(ByRef cboRef As ComboBox)
        _cboPageNoRef = cboRef
    End Sub
    ''' <summary>
    ''' Rebuilds both data-log fonts from the current setting; call it after the setting changes so
    ''' the next page measures column widths and row heights with the new size.
    ''' </summary>
    Public Sub Update_DataLogFontSize()
        _sngDataLogFontSize = _mainGALRORENRef.GeneralOptionsSettings.FontSize
        _fntDataLogFont = New Font("Courier New", _sngDataLogFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
        _fntDataLogHeaderFont = New Font("Courier New", _sngDataLogFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
    End Sub
    ''' <summary>
    ''' Maps the precision setting to a fixed-decimal format, e.g. 2 gives "##0.00", so 3.14159
    ''' prints as 3.14 and 1234.5 as 1234.50. Values outside 0 to 6 match no case and leave the
    ''' previous format string in place.
    ''' </summary>
    Public Sub Update_NumberPrecision()
        _intNumberPrecision = _mainGALRORENRef.GeneralOptionsSettings.NumberPrecision

        Select Case _intNumberPrecision
            Case 0
                _strNumberFormat = ""
            Case 1
                _strNumberFormat = "##0.0"
            Case 2
                _strNumberFormat = "##0.00"
            Case 3
                _strNumberFormat = "##0.000"
            Case 4
                _strNumberFormat = "##0.0000"
            Case 5
                _strNumberFormat = "##0.00000"
            Case 6
                _strNumberFormat = "##0.000000"
        End Select
    End Sub
    ''' <summary>
    ''' Copies the stored orientation and margins into the document defaults; any orientation value
    ''' other than PORTRAIT gives landscape. Errors are only logged, which leaves the document
    ''' defaults as they were.
    ''' </summary>
    Private Sub Init_DefaultPageAndPrinterSettings()
        Try
            'Sets default orientation
            If _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.PORTRAIT Then
                _docDataDocument.DefaultPageSettings.Landscape = False
            Else
                _docDataDocument.DefaultPageSettings.Landscape = True
            End If
            'Sets defaut margins
            _docDataDocument.DefaultPageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a real print job: resets paging state, sends the document to the printer, then turns
    ''' preview mode back on. Because preview mode is off while this job prints, the footer total
    ''' stays at the count left by the last preview pass.
    ''' </summary>
    Public Sub Print_Start()
        Try
            _intPageNo = 0
            NewPrintJobResetVariables()
            IsPreviewMode = False   'For getting number of total pages
            _blnIntermediateResultsExist_ResultsPageOnly = False
            ' Print raises PrintPage once per page until a page leaves HasMorePages False.
            _docDataDocument.Print()
            IsPreviewMode = True
            'The _docDataDocument.Print() command calls the _docDataDocument_PrintPage() which in turn calls the Print_All_Data()
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub

    'Brief outline as to how printing works.
    '_docDataDocument.Print() command triggers events to ..
    'PrintPage -> This is a handles statement, thus  automatic, so PrintPage event already has been created

    'Then, _docDataDocument.Print() is calling the _docDataDocument_PrintPage Sub.
    'That is where we call Print_All_Data()
    'If there is another page to be printed (ev.HasMorePages), then the _docDataDocument_PrintPage Sub is repeated
    <Security.Permissions.SecurityPermission( _
    Security.Permissions.SecurityAction.LinkDemand)> _
    Public Sub _docDataDocument_PrintPage(ByVal Sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles _docDataDocument.PrintPage
        ' One event draws one page. With no value rows nothing is drawn and HasMorePages keeps its
        ' default of False, so the job ends after a single blank page.
        _mainGALRORENRef.AppendToDebugLogFile("CPrinter_ReportEngine._docDataDocument_PrintPage()", True)
        Try
            'Only execute this event once upon Printing (bottom part of form)
            If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
                Print_All_Data(ev)
                'Initial PageNo
                If _cboPageNoRef Is Nothing = False Then
                    ' Reselected after every page, so the combo keeps showing the first page while
                    ' later page numbers are appended.
                    _cboPageNoRef.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("  **An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: recomputes margins, draws header, footer and optional guides, then resumes
    ''' the first unfinished section. A section that finishes and is not the last enabled one ends
    ''' the page, so each section begins on a fresh page; a section that is still unfinished leaves
    ''' HasMorePages True for the next event. Sections that are switched off are just marked
    ''' complete.
    ''' </summary>
    <Security.Permissions.SecurityPermission( _
    Security.Permissions.SecurityAction.LinkDemand)> _
    Private Sub Print_All_Data(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("  Print_All_Data()", True)
        Dim HMargins As Printing.Margins

        Try
            pev.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
            'If a printout has already been done, then a new one is being attempted.
            'So, if Summary_PrintCompleted then, restart all over by reseting variables
            If _blnSummary_PrintCompleted = True AndAlso _blnTestList_PrintCompleted = True AndAlso _blnResults_PrintCompleted = True AndAlso _blnDataLog_PrintCompleted = True Then
                NewPrintJobResetVariables()
            End If

            'Have to account for hard margins to be comparible to Preview
            'Take intersection
            'And Intersect with safe zone
            _hMargs = New CPrinter_HardMargins()
            ' Example: MarginBounds.Left 100 with a hard left margin of 25 gives a drawing x of 75
            ' for the left margin; the other three edges subtract their own hard margin in the
            ' same way.
            HMargins = _hMargs.GetHardMargins(_docDataDocument.DefaultPageSettings.PrinterSettings, _
                                              pev.PageSettings.Landscape)
            _sngLeftMargin = pev.MarginBounds.Left - HMargins.Left
            _sngRightMargin = pev.MarginBounds.Right - HMargins.Right
            _sngTopMargin = pev.MarginBounds.Top - HMargins.Top
            _sngBottomMargin = pev.MarginBounds.Bottom - HMargins.Bottom

            _sngXPos = _sngLeftMargin
            _sngYPos = _sngTopMargin

            ' Counted before drawing so the footer and the combo see this page's number; in
            ' preview mode the total follows it and ends at the final page count.
            _intPageNo += 1
            If IsPreviewMode Then
                _intPageTotal = _intPageNo
            End If
            If _cboPageNoRef Is Nothing = False Then
                _cboPageNoRef.Items.Add(_intPageNo)
            End If
            ' Guides are drawn first, under the header, footer and data.
            If _mainGALRORENRef.PrintOptionsSettings.ShowMarginGuides = True Then
                PrintGuides(pev)
            End If
            _mainGALRORENRef.AppendToDebugLogFile("      PrintPageHeader()", True)
            PrintPageHeader(pev)
            _mainGALRORENRef.AppendToDebugLogFile("      PrintPageFooter()", True)
            PrintPageFooter(pev)
            _mainGALRORENRef.AppendToDebugLogFile("      Print_Copyright()", True)
            Print_Copyright(pev)
            ' PrintGuides leaves the shared cursor wherever its loops ended, so it is put back at
            ' the top-left margin before any section draws.
            SnapXToLeftMargin()
            SnapYPosToTopMargin()

            'Each page is done individually for improved control and flexibility.
            'Also, printing is its own system, and doesn't shackle what is seen on the display side.
            If _blnSummary_PrintCompleted = False Then
                ' The summary is drawn without a bottom check, and Print_SummaryPage sets its flag
                ' at the end, so this section takes exactly one page.
                If _mainGALRORENRef.GeneralOptionsSettings.Show_Summary = True Then
                    Print_SummaryPage(pev)
                    If _blnSummary_PrintCompleted = True Then
                        If IsCurrentSectionLastToBePrinted(MEnums.eDATA_SECTION.SUMMARY) = True Then
                            ' The summary is the only enabled section, so the job ends; the blocks
                            ' below then mark the disabled sections complete and the final check
                            ' keeps HasMorePages False.
                            pev.HasMorePages = False
                        Else
                            pev.HasMorePages = True
                            Exit Sub
                        End If
                    End If
                Else    'Show_Summary = False
                    _blnSummary_PrintCompleted = True
                End If
            End If

            ' Reached on the page after the summary ended, or on the same page when the summary is
            ' switched off.
            If _blnSummary_PrintCompleted = True AndAlso _blnTestList_PrintCompleted = False Then
                If _mainGALRORENRef.GeneralOptionsSettings.Show_Tests = True Then
                    ' If rows are left over, Print_TestList_DataRows has already set HasMorePages
                    ' True and the flag stays False, so the later blocks are skipped for this
                    ' page.
                    Print_TestList(pev)
                    If _blnTestList_PrintCompleted = True Then
                        If IsCurrentSectionLastToBePrinted(MEnums.eDATA_SECTION.TESTLIST) = True Then
                            pev.HasMorePages = False
                        Else
                            pev.HasMorePages = True
                            Exit Sub
                        End If
                    End If
                Else
                    _blnTestList_PrintCompleted = True
                End If
            End If

            If _blnSummary_PrintCompleted = True AndAlso _blnTestList_PrintCompleted = True AndAlso _blnResults_PrintCompleted = False Then
                If _mainGALRORENRef.GeneralOptionsSettings.Show_Results = True Then
                    ' Results can be unfinished because rows ran past the footer or because more
                    ' column sets remain, so HasMorePages is set here instead of relying on the
                    ' row loop alone.
                    Print_Results(pev)
                    If _blnResults_PrintCompleted = True Then
                        If IsCurrentSectionLastToBePrinted(MEnums.eDATA_SECTION.RESULTS) = True Then
                            pev.HasMorePages = False
                        Else
                            pev.HasMorePages = True
                            Exit Sub
                        End If
                    Else    'Results is not yet completed
                        pev.HasMorePages = True
                        Exit Sub
                    End If
                Else
                    _blnResults_PrintCompleted = True
                End If
            End If

            If _blnSummary_PrintCompleted = True AndAlso _blnTestList_PrintCompleted = True AndAlso _blnResults_PrintCompleted = True AndAlso _blnDataLog_PrintCompleted = False Then
                If _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog = True Then
                    ' As with the test list, an unfinished data log has already set HasMorePages
                    ' True inside its row loop.
                    Print_DataLog(pev)
                    If _blnDataLog_PrintCompleted = True Then
                        If IsCurrentSectionLastToBePrinted(MEnums.eDATA_SECTION.DATALOG) = True Then
                            pev.HasMorePages = False
                        Else
                            pev.HasMorePages = True
                            Exit Sub
                        End If
                    End If
                Else
                    _blnDataLog_PrintCompleted = True
                End If
            End If

            ' Reached when the last enabled section completed on this page.
            If _blnSummary_PrintCompleted = True AndAlso _blnTestList_PrintCompleted = True AndAlso _blnResults_PrintCompleted = True AndAlso _blnDataLog_PrintCompleted = True Then
                pev.HasMorePages = False
            End If
        Catch ex As Exception
            ' A failure mid-page is only logged; HasMorePages keeps whatever value it had when the
            ' exception occurred.
            _mainGALRORENRef.AppendToDebugLogFile("      AN EXCEPTION OCCURRED IN " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
            _mainGALRORENRef.AppendToDebugLogFile(ex.StackTrace, True)
        End Try
    End Sub
    ''' <summary>
    ''' Centres the text on the full page bounds in 240-point bold Arial, using alpha 32 of 255 for
    ''' a light translucent black.
    ''' </summary>
    Private Sub Print_Watermark(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pstring As String)
        Dim DrawString As String = pstring
        Dim WmFont As New Font("Arial", 240, FontStyle.Bold)
        Dim WmForeBrush As New SolidBrush(Color.FromArgb(32, 0, 0, 0))
        Dim WmstringSize As SizeF = pev.Graphics.MeasureString(DrawString, WmFont)
        ' Top-left corner of the centred text: e.g. a page 850 wide with text 600 wide gives x =
        ' 425 − 300 = 125, and y follows the same rule with the heights.
        Dim Width As Single = pev.PageBounds.Width / 2 - WmstringSize.Width / 2
        Dim Height As Single = pev.PageBounds.Height / 2 - WmstringSize.Height / 2

        pev.Graphics.DrawString(DrawString, WmFont, WmForeBrush, CSng(Width), CSng(Height))

    End Sub
    ''' <summary>
    ''' A new header object per page draws from the margins, the header-logo size constant and the
    ''' header font; a failure is logged and the page continues without a header.
    ''' </summary>
    Private Sub PrintPageHeader(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            _Header = New CPrinter_Header()
            _Header.Print(pev, _sngLeftMargin, _sngTopMargin, _sngRightMargin, _sngBottomMargin, _
                          MConstants._szePOLARLOGOSIZE, _
                          _mainGALRORENRef.PrintOptionsSettings.ShowPolarLogo, _
                          _fntPageHeaderFont, _mainGALRORENRef)
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The footer receives the page number and the total plus the user logo settings; it is rebuilt
    ''' per page so its Height matches what the row loops reserve.
    ''' </summary>
    Private Sub PrintPageFooter(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        'Put down the page footer
        Try
            ' Forced to black first because other helpers recolour the shared brush that the
            ' footer is given.
            _brshFontBrush.Color = Color.Black
            _Footer = New CPrinter_Footer(_fntPageFooterFont, _brshFontBrush)
            _Footer.Print(pev, _sngLeftMargin, _sngTopMargin, _sngRightMargin, _sngBottomMargin, _
                          MConstants._szeUSERLOGOSIZE, _
                          _mainGALRORENRef.PrintOptionsSettings.ShowUserLogo, _
                          _intPageNo, _intPageTotal, _
                          _mainGALRORENRef.PrintOptionsSettings.UserLogoPath, _
                          _mainGALRORENRef.CurrentOpen_GALROREN_FileName_FullPath, _
                          IsPreviewMode)
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Draws margin rulers for checking layout: ticks every 10 units down the left margin labelled
    ''' with their y value, ticks along the top margin with labels turned a quarter turn, and a red
    ''' rectangle on the margin box.
    ''' </summary>
    Private Sub PrintGuides(ByRef pev As Printing.PrintPageEventArgs)

        Dim boolXLineReached As Boolean
        Dim fntText As Font
        Try
            Dim gs As Drawing2D.GraphicsContainer
            Dim m As Drawing2D.Matrix
            SnapYPosToTopMargin()
            SnapXToLeftMargin()

            'Draw vertical line at left
            boolXLineReached = False
            fntText = New Font("Microsoft Sans Serif", 6, FontStyle.Regular, GraphicsUnit.Pixel)
            ' Each tick runs from 10 units left of the margin to the margin, with its y value as a
            ' label starting 25 units left of the margin and centred on the tick; the loop stops
            ' once y reaches the bottom margin.
            While boolXLineReached = False
                Dim szeText As SizeF = pev.Graphics.MeasureString(_sngYPos, fntText)
                pev.Graphics.DrawString(_sngYPos, fntText, _brshGuideFontBrush, CSng(_sngXPos - 25), (_sngYPos) - (szeText.Height / 2))
                pev.Graphics.DrawLine(New Pen(Color.Green, -1), _sngLeftMargin - 10, _sngYPos, _sngLeftMargin, _sngYPos)
                _sngYPos += 10
                If _sngYPos >= _sngBottomMargin Then
                    boolXLineReached = True
                End If
            End While

            'Draw horizontal line at top
            SnapYPosToTopMargin()
            SnapXToLeftMargin()
            boolXLineReached = False
            Dim sngXPosition As Single
            Dim sngYPosition As Single
            While boolXLineReached = False
                sngXPosition = _sngXPos
                sngYPosition = _sngYPos

                ' Each label turns the transform −90 degrees about the tick point inside a
                ' graphics container; EndContainer restores the previous transform, so the
                ' rotations do not accumulate across ticks.
                gs = pev.Graphics.BeginContainer
                m = pev.Graphics.Transform
                m.RotateAt(-90, _
                           New PointF(sngXPosition, sngYPosition))
                pev.Graphics.Transform = m
                Dim szeText As SizeF = pev.Graphics.MeasureString(_sngXPos, fntText)
                ' In the turned frame, positive x points up the page, so the 5-unit tick and the
                ' label that follows it both extend upward from the top margin.
                pev.Graphics.DrawLine(New Pen(Color.Green, -1), sngXPosition, _
                                      sngYPosition, _
                                      sngXPosition + 5, _
                                      sngYPosition)

                pev.Graphics.DrawString(_sngXPos, fntText, _
                                        _brshGuideFontBrush, _
                                        sngXPosition + 10, _
                                        (sngYPosition - (szeText.Height / 2)))
                pev.Graphics.EndContainer(gs)

                _sngXPos += 10
                If _sngXPos >= _sngRightMargin Then
                    boolXLineReached = True
                End If
            End While

            SnapYPosToTopMargin()
            SnapXToLeftMargin()
            'Draw Red rectangle around page
            Dim sngLineLength As Single = _sngRightMargin - _sngLeftMargin
            Dim sngLineHeight As Single = _sngBottomMargin - _sngTopMargin
            ' The rectangle spans the margin box exactly: width is right minus left, height is
            ' bottom minus top.
            pev.Graphics.DrawRectangle(New Pen(Color.Red), _sngXPos, _sngYPos, sngLineLength, sngLineHeight)
            pev.Graphics.EndContainer(gs)
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try
    End Sub

    Private Sub Print_Copyright(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
    End Sub
    ''' <summary>
    ''' Draws the summary blocks top to bottom on one page. Each block advances _sngYPos, and the
    ''' logo block also shifts _sngXPos right so the company details sit beside the logo until the
    ''' main title snaps x back.
    ''' </summary>
    Private Sub Print_SummaryPage(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("      Print_SummaryPage()", True)

        _brshFontBrush.Color = Color.Black
        Print_SummaryPage_CustomLogo(pev)
        Print_SummaryPage_CompanyInfo(pev)
        Print_SummaryPage_MainTitle(pev)
        Print_SummaryPage_TestSummary(pev)
        Print_SummaryPage_ResultsSummary(pev)
    End Sub
    ''' <summary>
    ''' Scales the logo to 280 units wide keeping its aspect ratio, e.g. a 560 by 200 image gives
    ''' factor 0.5 and is drawn 280 by 100. The image top is one content row below the current y,
    ''' and y is not moved past the image, so the company text starts level with the logo's top.
    ''' </summary>
    Private Sub Print_SummaryPage_CustomLogo(ByRef pev As Printing.PrintPageEventArgs)
        Dim intHeightOfRow As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Height
        Dim bmpSummaryLogo As Bitmap
        Dim blnLogoHasBeenPrinted As Boolean = False
        Dim sngMaxLogoWidth As Single = 280
        If _mainGALRORENRef.SummaryOptionsSettings.UserDefinedLogoImagePath <> "" Then
            If System.IO.File.Exists(_mainGALRORENRef.SummaryOptionsSettings.UserDefinedLogoImagePath) Then
                Dim ImageLogo As Image = Image.FromFile(_mainGALRORENRef.SummaryOptionsSettings.UserDefinedLogoImagePath)
                'Dimension scale factor for adapting image size to available space
                Dim sngScaleFactor As Single = (sngMaxLogoWidth / ImageLogo.Size.Width)
                Dim szeReProportionedLogoSize As New SizeF(ImageLogo.Size.Width * sngScaleFactor, ImageLogo.Size.Height * sngScaleFactor)
                bmpSummaryLogo = CStringAndBitmapTools.ResizeBitmap(New Bitmap(ImageLogo), szeReProportionedLogoSize.Width, szeReProportionedLogoSize.Height)
                _sngYPos += intHeightOfRow
                pev.Graphics.DrawImage(bmpSummaryLogo, _sngXPos, _sngYPos, szeReProportionedLogoSize.Width, szeReProportionedLogoSize.Height)
                blnLogoHasBeenPrinted = True
            Else
                ' A missing logo file shows a modal message while the page is being drawn, once
                ' for each pass that reaches the summary.
                MsgBox(_locStringResource.GetString("MSG_LOGO_PATH_IMAGE_MISSING"))
            End If
        End If
        'Now, adjust _sngXPos to be positioned after logo and prepare for applying text
        If blnLogoHasBeenPrinted = True Then
            _sngXPos += sngMaxLogoWidth
        End If
    End Sub
    ''' <summary>
    ''' Writes the name, five address lines, a blank line, then four contact lines prefixed Tel,
    ''' Fax, EMail and Web, one content-font row apart; y ends two rows below the last line. The row
    ''' height is the measured height of a sample string in the content font.
    ''' </summary>
    Private Sub Print_SummaryPage_CompanyInfo(ByRef pev As Printing.PrintPageEventArgs)
        Dim intHeightOfRow As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Height

        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Name, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.Address_Line1, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.Address_Line2, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.Address_Line3, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.Address_Line4, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.Address_Line5, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow * 2  'Ad an extra line to separate address and contact info
        pev.Graphics.DrawString("Tel: " & _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Telephone, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString("Fax: " & _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_Fax, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString("EMail: " & _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_EMail, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString("Web: " & _mainGALRORENRef.SummaryOptionsSettings.CompanyInfo_WebSite, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow * 2      'Move down an extra line after company info section has been written
    End Sub
    ''' <summary>
    ''' Snaps x back to the left margin, undoing the logo offset, then writes the report title and
    ''' leaves a gap of two title-font rows.
    ''' </summary>
    Private Sub Print_SummaryPage_MainTitle(ByRef pev As Printing.PrintPageEventArgs)
        Dim intHeightOfRow As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Title).Height

        SnapXToLeftMargin()
        pev.Graphics.DrawString(_mainGALRORENRef.SummaryOptionsSettings.ReportTitle, _mainGALRORENRef.SummaryOptionsSettings.Font_Title, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeightOfRow * 2  'End of first summary section
    End Sub
    ''' <summary>
    ''' Prints two label/value columns side by side: identity values gathered from all value rows on
    ''' the left, and serial, job, operator, date code and optional test times on the right, both
    ''' starting on the row under the heading.
    ''' </summary>
    Private Sub Print_SummaryPage_TestSummary(ByRef pev As Printing.PrintPageEventArgs)
        Dim blnLockSummaryDataTextPosition As Boolean = _mainGALRORENRef.SummaryOptionsSettings.LockSummaryDataTextPosition
        Dim brshStatusIndicator As SolidBrush
        Dim sngMaxContentLastColumnWidth As Single = 150         'if blnLockSummaryDataTextPosition 

        Const strTRUNCATE_APPENDIX As String = "..."
        Dim intHeightOfRow As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Height
        Dim intHeadingHeight As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Heading).Height

        Dim sngFirstColWidth As Single
        Dim sngSecondColPosY As Single
        Dim sngLongestContentWidth As Single

        Dim strSummaryLabels_ArrLst As ArrayList  'The temp array in which to store content
        Dim sngMaxLabelContentFirstColumnWidth As Single
        Dim strCalibStatus As String
        'Declare all content variables
        Dim strTDR_Type As String
        Dim strCustomer As String
        Dim strBoardType As String
        Dim strPartNumber As String
        Dim strRevision As String
        Dim strStationID As String
        Dim strCalibration As String

        SnapXToLeftMargin()
        'First column is left area labels for Test Summary
        pev.Graphics.DrawString(_locStringResource.GetString("HEADING_TEST_SUMMARY") & ": ", _mainGALRORENRef.SummaryOptionsSettings.Font_Heading, _brshFontBrush, _sngXPos, _sngYPos)
        ' Content starts one and a half heading rows below the heading; that y is saved so the
        ' second column can start level with the first.
        _sngYPos += intHeadingHeight * 1.5F
        sngSecondColPosY = _sngYPos
        '__________________Start printing first left column_______________________________________________
        'Build array for labels in first column
        strSummaryLabels_ArrLst = New ArrayList
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_TDR_TYPE"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_CUSTOMER"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_BOARD_TYPE"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_PART_NUMBER"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_REVISION"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_STATION_ID"))
        'Note that Calibration status is seperate due to color issue
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_CALIBRATION_STATUS"))

        ' Widest left-column label in the content font; values are drawn this far right of the
        ' label start, so every value lines up.
        sngMaxLabelContentFirstColumnWidth = GetLongestString(strSummaryLabels_ArrLst, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, pev)
        'Update the Content strings to : 
        strTDR_Type = " : " & GetTDR_Type()
        ' Values get their " : " prefix here rather than at draw time, so the width check below
        ' includes the prefix.
        strCustomer = " : " & GetCustomerName()
        strBoardType = " : " & GetBoard_Type()
        strPartNumber = " : " & GetPart_Number()
        strRevision = " : " & GetRevision()
        strStationID = " : " & GetStationID()
        strCalibStatus = GetCalibrationStatus()
        strCalibration = " : " & strCalibStatus

        ' With the lock on, each value wider than 150 units is cut by the helper and then gets
        ' "..." appended, so a shortened value can end slightly past 150. The calibration value is
        ' not shortened.
        If blnLockSummaryDataTextPosition = True Then
            If pev.Graphics.MeasureString(strTDR_Type, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strTDR_Type = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strTDR_Type, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strTDR_Type += strTRUNCATE_APPENDIX
            End If
            If pev.Graphics.MeasureString(strCustomer, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strCustomer = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strCustomer, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strCustomer += strTRUNCATE_APPENDIX
            End If
            If pev.Graphics.MeasureString(strBoardType, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strBoardType = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strBoardType, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strBoardType += strTRUNCATE_APPENDIX
            End If
            If pev.Graphics.MeasureString(strPartNumber, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strPartNumber = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strPartNumber, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strPartNumber += strTRUNCATE_APPENDIX
            End If
            If pev.Graphics.MeasureString(strRevision, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strRevision = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strRevision, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strRevision += strTRUNCATE_APPENDIX
            End If
            If pev.Graphics.MeasureString(strStationID, _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Width > sngMaxContentLastColumnWidth Then
                strStationID = CStringAndBitmapTools.TruncateStringByChar(pev.Graphics, strStationID, sngMaxContentLastColumnWidth, _mainGALRORENRef.SummaryOptionsSettings.Font_Content)
                strStationID += strTRUNCATE_APPENDIX
            End If
        End If

        'First column printout . X = distance from left margin to text, Y added with intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_TDR_TYPE"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strTDR_Type, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)     'First Data column
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_CUSTOMER"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strCustomer, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)         'Get Customer for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_BOARD_TYPE"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strBoardType, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)          'Get board type for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_PART_NUMBER"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strPartNumber, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)       'Get part number for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_REVISION"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strRevision, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)           'Get revision for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_STATION_ID"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strStationID, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)          'Get StationID for current GALROREN
        _sngYPos += intHeightOfRow
        'Calibration printout, with or without indicator color
        'Set indicator color
        If strCalibStatus = _locStringResource.GetString("CALIBRATED") Then
            ' Green only when the gathered status equals the localized calibrated word exactly;
            ' several distinct statuses joined with " | " do not match, and are drawn red.
            brshStatusIndicator = _brshFontBrushDarkGreen
        Else
            brshStatusIndicator = _brshFontBrushDarkRed
        End If
        ' An extra blank row separates the calibration line from the identity rows above it.
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_CALIBRATION_STATUS"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strCalibration, _mainGALRORENRef.SummaryOptionsSettings.Font_Content_Bold, brshStatusIndicator, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)           'Test Summary -> Calibration Status for current GALROREN
        _sngYPos += intHeightOfRow

        'Find width of longest string
        strSummaryLabels_ArrLst.Clear()
        strSummaryLabels_ArrLst.Add(strTDR_Type)
        strSummaryLabels_ArrLst.Add(strCustomer)
        strSummaryLabels_ArrLst.Add(strBoardType)
        strSummaryLabels_ArrLst.Add(strPartNumber)
        strSummaryLabels_ArrLst.Add(strRevision)
        strSummaryLabels_ArrLst.Add(strStationID)
        strSummaryLabels_ArrLst.Add(strCalibration)

        ' Widest value as drawn, prefixes included; it is used for the second column's x only when
        ' the lock is off.
        sngLongestContentWidth = GetLongestString(strSummaryLabels_ArrLst, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, pev)
        If blnLockSummaryDataTextPosition = True Then
            ' Second column x is label width + value width + 25; e.g. left margin 75, labels 90
            ' wide and the lock on give 75 + 90 + 150 + 25 = 340.
            _sngXPos = _sngXPos + sngMaxLabelContentFirstColumnWidth + sngMaxContentLastColumnWidth + 25    ' 25 extra pixels leeway
        Else
            _sngXPos = _sngXPos + sngMaxLabelContentFirstColumnWidth + sngLongestContentWidth + 25    ' 25 extra pixels leeway
        End If

        ' Back to the saved y so both columns share a top row; y afterwards follows the second
        ' column, not the taller first one.
        _sngYPos = sngSecondColPosY
        '==================Start printing second column=============================================================================
        'Build array for content labels in second column
        strSummaryLabels_ArrLst.Clear()
        ' The same list and width variable are reused for the second column's labels.
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_CITS_SERIAL"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_JOB_NUMBER"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_OPERATOR"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_LABEL_DATE_CODE"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_TEST_START"))
        strSummaryLabels_ArrLst.Add(_locStringResource.GetString("SUMMARY_TEST_END"))

        'Find max width of second column
        sngMaxLabelContentFirstColumnWidth = GetLongestString(strSummaryLabels_ArrLst, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, pev)

        'Second column printout . X = distance from left margin to text, Y added with intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_CITS_SERIAL"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        ' Second-column values use ": " without a leading space and are never shortened, whatever
        ' the lock setting.
        pev.Graphics.DrawString(": " & GetCITS_Serial(), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_JOB_NUMBER"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(": " & GetJobNumber(), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)          'Get Job Number for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_OPERATOR"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(": " & GetOperator(), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)              'Get Operator name for current GALROREN
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_LABEL_DATE_CODE"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(": " & GetDateCode(), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)           'Get DateCode for current GALROREN
        _sngYPos += intHeightOfRow

        'Print out testTimes
        If _mainGALRORENRef.SummaryOptionsSettings.ShowTestTimes = True Then
            ' Start and end times come from the owner as text and are printed as given.
            Dim strStartDT As String = _mainGALRORENRef.GetTestStartDateTime()
            Dim strEndDT As String = _mainGALRORENRef.GetTestEndDateTime()

            pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_TEST_START"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
            pev.Graphics.DrawString(": " & strStartDT.ToString, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)
            _sngYPos += intHeightOfRow
            pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_TEST_END"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
            pev.Graphics.DrawString(": " & strEndDT.ToString, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngMaxLabelContentFirstColumnWidth, _sngYPos)
            _sngYPos += intHeightOfRow
        End If
        ' Leaves five content rows before the results summary heading.
        _sngYPos += intHeightOfRow * 5 'End of summary page section
    End Sub
    ''' <summary>
    ''' Prints the board counts from GetSummaryOfTestResults_V2 as label/value rows. Index 0 goes to
    ''' the logged row, 1 to passed, 2 to failed and 3 to untested; a positive index 4 replaces the
    ''' passed value with that count and a marker. In pass/fail-boards mode the active results
    ''' filter also adjusts the numbers shown.
    ''' </summary>
    Private Sub Print_SummaryPage_ResultsSummary(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        Dim blnPassFailedBoardsMode As Boolean

        Dim intHeightOfRow As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Content).Height
        Dim intHeadingHeight As Single = pev.Graphics.MeasureString("AbCDeFG", _mainGALRORENRef.SummaryOptionsSettings.Font_Heading).Height

        Dim sngSecondColLabelsWidth As Single
        Dim FirstColumnLabelArrayList As ArrayList
        Dim sngFirstColumnWidth As Single
        'Declare all content variables
        Dim strBoardsLoggedContent As String
        Dim strBoardsPassedContent As String
        Dim strBoardsFailedContent As String
        Dim strBoardsUntestedContent As String

        Dim arrSummaryData As ArrayList = _mainGALRORENRef.GetSummaryOfTestResults_V2()

        SnapXToLeftMargin()
        pev.Graphics.DrawString(_locStringResource.GetString("HEADING_RESULT_SUMMARY") & ": ", _mainGALRORENRef.SummaryOptionsSettings.Font_Heading, _brshFontBrush, _sngXPos, _sngYPos)
        _sngYPos += intHeadingHeight * 1.5F
        'second column X posistion = _sngXPos +  sngFirstColumnWidth

        'Getting first column label width for right justification
        FirstColumnLabelArrayList = New ArrayList
        FirstColumnLabelArrayList.Add(_locStringResource.GetString("SUMMARY_BOARDS_LOGGED"))
        FirstColumnLabelArrayList.Add(_locStringResource.GetString("SUMMARY_BOARDS_PASSED"))
        FirstColumnLabelArrayList.Add(_locStringResource.GetString("SUMMARY_BOARDS_FAILED"))
        FirstColumnLabelArrayList.Add(_locStringResource.GetString("SUMMARY_BOARDS_UNTESTED"))
        ' Values are drawn this far right of the label start, so the counts line up after the
        ' widest label.
        sngFirstColumnWidth = GetLongestString(FirstColumnLabelArrayList, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, pev)
        strBoardsLoggedContent = ""
        strBoardsPassedContent = ""
        strBoardsFailedContent = ""
        strBoardsUntestedContent = ""
        blnPassFailedBoardsMode = _mainGALRORENRef.SummaryOptionsSettings.PassFailedBoardsMode
        ' Example with logged 10, passed 7, failed 3: the passed-only filter shows logged 7 and
        ' failed 0; the failed-only filter shows logged 3 and passed 0, the latter replacing any
        ' intermediate marker. Any other filter shows the gathered counts.
        If blnPassFailedBoardsMode = True Then
            'Content for pass and fail boards need to have any Intermediate fields taken into account based on which fiter is being used


            If CInt(arrSummaryData(4)) > 0 Then
                'Logged = passed + still intermediate , failed = 0
                strBoardsPassedContent = ": " & arrSummaryData(4).ToString & " ** (" & _locStringResource.GetString("RESULT_INTERMEDIATE_RES_PRESENT") & ")"
            Else
                strBoardsPassedContent = ": " & arrSummaryData(1).ToString
            End If

            strBoardsFailedContent = ": " & arrSummaryData(2).ToString
            strBoardsLoggedContent = ": " & arrSummaryData(0).ToString

            Select Case _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter
                Case MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS
                    strBoardsLoggedContent = ": " & CInt(arrSummaryData(0).ToString) - CInt(arrSummaryData(2).ToString)
                    strBoardsFailedContent = ": 0"
                Case MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS
                    strBoardsLoggedContent = ": " & CInt(arrSummaryData(0).ToString) - CInt(arrSummaryData(1).ToString)
                    strBoardsPassedContent = ": 0"
            End Select
            'Update logged, or failed, count accordingly to process summary printing correctly.
        Else    'On the Native Pass model, give extra info in case of finding Intermediate results.
            ' Outside that mode the counts are printed as gathered whatever the filter, with the
            ' same intermediate marker rule for the passed row.
            strBoardsLoggedContent = ": " & arrSummaryData(0).ToString
            If CInt(arrSummaryData(4)) > 0 Then
                'Logged = passed + still intermediate , failed = 0
                strBoardsPassedContent = ": " & arrSummaryData(4).ToString & " ** (" & _locStringResource.GetString("RESULT_INTERMEDIATE_RES_PRESENT") & ")"
            Else
                strBoardsPassedContent = ": " & arrSummaryData(1).ToString
            End If
            strBoardsFailedContent = ": " & arrSummaryData(2).ToString
        End If

        'Logged, all rows
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_BOARDS_LOGGED"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strBoardsLoggedContent, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngFirstColumnWidth, _sngYPos)       'first data column
        _sngYPos += intHeightOfRow
        'Data page = Pass, then IntResSpecific
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_BOARDS_PASSED"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strBoardsPassedContent, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngFirstColumnWidth, _sngYPos)
        _sngYPos += intHeightOfRow
        pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_BOARDS_FAILED"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
        pev.Graphics.DrawString(strBoardsFailedContent, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngFirstColumnWidth, _sngYPos)
        _sngYPos += intHeightOfRow
        ' The untested row is optional and only advances y when it is shown.
        If _mainGALRORENRef.SummaryOptionsSettings.ShowUntestedBoards = True Then
            pev.Graphics.DrawString(_locStringResource.GetString("SUMMARY_BOARDS_UNTESTED"), _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos, _sngYPos)
            pev.Graphics.DrawString(": " & arrSummaryData(3).ToString, _mainGALRORENRef.SummaryOptionsSettings.Font_Content, _brshFontBrush, _sngXPos + sngFirstColumnWidth, _sngYPos)
            _sngYPos += intHeightOfRow
        End If
        ' Marks the summary complete here, so Print_All_Data can end the page and move on.
        _blnSummary_PrintCompleted = True
    End Sub
    ''' <summary>
    ''' Returns the widest measured string in the list for the given font, or 0 for an empty list; a
    ''' string at least as wide as the best so far replaces it.
    ''' </summary>
    Private Function GetLongestString(ByRef pstrArrLst As ArrayList, ByVal pfnt As Font, ByRef pev As Printing.PrintPageEventArgs) As Single
        Dim sngLongestStringWidth As Single = 0
        Dim intStringArrLstIndex As Integer
        For intStringArrLstIndex = 0 To pstrArrLst.Count - 1
            If sngLongestStringWidth <= pev.Graphics.MeasureString(pstrArrLst.Item(intStringArrLstIndex), pfnt).Width Then
                sngLongestStringWidth = pev.Graphics.MeasureString(pstrArrLst.Item(intStringArrLstIndex), pfnt).Width
            End If
        Next
        Return sngLongestStringWidth
    End Function

    ''' <summary>
    ''' Distinct values across all value rows, in first-seen order and joined with " | ", with empty
    ''' values left out; rows A, B, A give "A | B", and no rows give an empty string.
    ''' ArrayList.Contains compares strings exactly, so values differing only in case are listed
    ''' separately.
    ''' </summary>
    Private Function GetTDR_Type() As String
        'Bruker innhold i første data row for å bestemme dette
        Dim strTDR_Type As String = ""
        Dim arlTest As New ArrayList
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        'Søk gjennom kolonne rekker for å finne tdr_type, skriv dem til en array hvis de ikke eksisterer fra før
        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Instrument_TDRType.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        'Skriv ut elementenes verdier med | imellom
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strTDR_Type &= arlTest.Item(intSubIndex).ToString
                    Else
                        strTDR_Type &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strTDR_Type
    End Function

    ''' <summary>
    ''' Same gathering and joining as GetTDR_Type, over each row's Board_Type.
    ''' </summary>
    Private Function GetBoard_Type() As String
        Dim arlTest As New ArrayList
        Dim strBoard_Type As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Board_Type.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strBoard_Type &= arlTest.Item(intSubIndex).ToString
                    Else
                        strBoard_Type &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strBoard_Type
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Part_Number.
    ''' </summary>
    Private Function GetPart_Number() As String
        Dim arlTest As New ArrayList
        Dim strPart_Number As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Part_Number
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strPart_Number &= arlTest.Item(intSubIndex).ToString
                    Else
                        strPart_Number &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strPart_Number
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Revision_Number.
    ''' </summary>
    Private Function GetRevision() As String
        Dim arlTest As New ArrayList
        Dim strRevision As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Revision_Number.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strRevision &= arlTest.Item(intSubIndex).ToString
                    Else
                        strRevision &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strRevision
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Customer; the result is the value the summary
    ''' may shorten when the lock is on.
    ''' </summary>
    Private Function GetCustomerName() As String
        Dim arlTest As New ArrayList
        Dim strCustomer As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Customer.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strCustomer &= arlTest.Item(intSubIndex).ToString
                    Else
                        strCustomer &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strCustomer
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Valid_Cal; the summary colours it green only
    ''' when a single status equal to the calibrated word comes back.
    ''' </summary>
    Private Function GetCalibrationStatus() As String
        Dim arlTest As New ArrayList
        Dim strCalibration As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Valid_Cal.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strCalibration &= arlTest.Item(intSubIndex).ToString
                    Else
                        strCalibration &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strCalibration
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Instrument_CITS_Serial.
    ''' </summary>
    Private Function GetCITS_Serial() As String
        Dim arlTest As New ArrayList
        Dim strCITS_Serial As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Instrument_CITS_Serial.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strCITS_Serial &= arlTest.Item(intSubIndex).ToString
                    Else
                        strCITS_Serial &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strCITS_Serial
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Station.
    ''' </summary>
    Private Function GetStationID() As String
        Dim arlTest As New ArrayList
        Dim strStation As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Station.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strStation &= arlTest.Item(intSubIndex).ToString
                    Else
                        strStation &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strStation
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Job_Number.
    ''' </summary>
    Private Function GetJobNumber() As String
        Dim arlTest As New ArrayList
        Dim strJobNumber As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Job_Number.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strJobNumber &= arlTest.Item(intSubIndex).ToString
                    Else
                        strJobNumber &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strJobNumber
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Operator_Name.
    ''' </summary>
    Private Function GetOperator() As String
        Dim arlTest As New ArrayList
        Dim strOperator As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Operator_Name.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strOperator &= arlTest.Item(intSubIndex).ToString
                    Else
                        strOperator &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strOperator
    End Function
    ''' <summary>
    ''' Same gathering and joining, over each row's Date_Code.
    ''' </summary>
    Private Function GetDateCode() As String
        Dim arlTest As New ArrayList
        Dim strDateCode As String = ""
        Dim pstrValue As String = ""
        Dim intIndex As Integer
        Dim intSubIndex As Integer

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count > 0 Then
            For intIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
                pstrValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(intIndex).Date_Code.ToString
                If arlTest.Contains(pstrValue) = False Then
                    arlTest.Add(pstrValue)
                End If
            Next
        End If
        If arlTest.Count > 0 Then
            For intSubIndex = 0 To arlTest.Count - 1
                If arlTest.Item(intSubIndex).ToString <> "" Then
                    If intSubIndex = 0 Then
                        strDateCode &= arlTest.Item(intSubIndex).ToString
                    Else
                        strDateCode &= " | " & arlTest.Item(intSubIndex).ToString
                    End If
                End If
            Next
        End If
        Return strDateCode
    End Function
    ''' <summary>
    ''' With no selected fields, prints a notice and completes the section at once; otherwise lays
    ''' out and draws the header block and as many rows as fit on this page.
    ''' </summary>
    Private Sub Print_TestList(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_TestList()", True)
        Dim arlTestList_SelectedFields As ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion()
        If arlTestList_SelectedFields.Count = 0 Then
            ' The notice is drawn wherever the cursor stands, which on this path is the top-left
            ' margin set by Print_All_Data.
            pev.Graphics.DrawString(_locStringResource.GetString("PRINT_NO_TESTLIST_FIELDS_SELECTED"), New Font("Arial", 16, FontStyle.Bold), _brshFontBrush, _sngXPos, _sngYPos)
            _blnTestList_PrintCompleted = True
        Else
            SnapXToLeftMargin()
            SnapYPosToTopMargin()
            Print_TestList_FieldHeadersBlock(pev)
            Print_TestList_DataRows(pev)

        End If
    End Sub
    ''' <summary>
    ''' Builds the test-list column layout for this page, then draws the section title, the gradient
    ''' header block, column separators and header texts. The layout is rebuilt on every page, so a
    ''' change of font or fields shows from the next page.
    ''' </summary>
    Private Sub Print_TestList_FieldHeadersBlock(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_TestList_FieldHeadersBlock()", True)
        Dim arlTestList_SelectedFields As ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion()
        Dim brshFieldHeaderColor As Drawing2D.LinearGradientBrush
        Dim rctFieldHeaderBlock As RectangleF
        Dim intHeaderFieldIndex As Integer
        Dim intPageLineIndex As Integer
        Dim i As Integer
        Dim sngSectionHeaderHeight As Single
        Dim strDatalogHeader As String


        ' Sizes first, then positions; the positions call may shorten both header arrays and the
        ' selected-field list when columns pass the right margin.
        Process_TestList_ColumnHeaderTextsAndSizes(pev, arlTestList_SelectedFields)

        'Establish heading position
        Process_TestList_MinColHeaderSeparatorPos(pev, arlTestList_SelectedFields)

        SnapXToLeftMargin()
        ' The section title sits half the header-logo height below the top margin, and the header
        ' block starts right under the title's measured height.
        _sngYPos = _sngTopMargin + MConstants._szePOLARLOGOSIZE.Height / 2
        pev.Graphics.DrawString(_locStringResource.GetString("SECTION_TESTLIST"), _fntReportSectionHeaderFont, _brshFontBrush, _sngXPos, _sngYPos)
        sngSectionHeaderHeight = pev.Graphics.MeasureString(_locStringResource.GetString("SECTION_TESTLIST"), _fntReportSectionHeaderFont).Height
        _sngTestList_ColHeaderBlockTop = _sngTopMargin + (MConstants._szePOLARLOGOSIZE.Height / 2) + sngSectionHeaderHeight

        _sngTestList_ColHeaderBlockBottom = _sngTestList_ColHeaderBlockTop + _sngTestList_ColHeaderBlockHeight
        _sngYPos = _sngTestList_ColHeaderBlockTop
        'First fill the color column header, then frame each column


        rctFieldHeaderBlock = New RectangleF(_sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngTestList_ColHeaderBlockHeight)

        ' Gradient from the header colour to a 1.2 times brighter shade, running top to bottom
        ' across the block.
        brshFieldHeaderColor = New Drawing2D.LinearGradientBrush(rctFieldHeaderBlock, _clrFieldHeader, CRGB_HSL.ModifyBrightness(_clrFieldHeader, 1.2), Drawing2D.LinearGradientMode.Vertical)
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        pev.Graphics.FillRectangle(brshFieldHeaderColor, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngTestList_ColHeaderBlockHeight)
        ' Antialiasing is switched off for the frame and separators so the lines stay crisp, and
        ' back on before the header text.
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
        pev.Graphics.DrawRectangle(_penLine, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngTestList_ColHeaderBlockHeight)


        'Draw vertical separators
        _sngYPos = _sngTestList_ColHeaderBlockTop
        'Draw vertical lines
        For intPageLineIndex = 0 To UBound(_TestListColHeaderSeparatorPos)
            ' One line per separator, so n columns get n + 1 lines including both outer edges.
            _sngXPos = _TestListColHeaderSeparatorPos(intPageLineIndex)
            pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
            pev.Graphics.DrawLine(_penLine, _sngXPos, _sngTestList_ColHeaderBlockTop, _
                                  _sngXPos, _sngTestList_ColHeaderBlockBottom)
        Next
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        'Write text from bottom upwards
        For intHeaderFieldIndex = 0 To UBound(_TestListColumnHeader_Name_And_Sizes_Array)
            ' Header text is placed from the block bottom upward: a single-line header sits one
            ' text height above the bottom; a split header puts its last piece there and each
            ' earlier piece one text height higher.
            _sngYPos = _sngTestList_ColHeaderBlockBottom - _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
            'Writing text on a single line
            If _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).UseFull_SingleLine_Text = True Then
                _sngYPos = _sngTestList_ColHeaderBlockBottom - _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                PrintString_CenterJustifiedHeaderTitle(pev, _TestListColHeaderSeparatorPos(intHeaderFieldIndex), _TestListColHeaderSeparatorPos(intHeaderFieldIndex + 1), _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullText)
            Else    '(Few possibility is that full text will be 5 lines or more)
                _sngYPos = _sngTestList_ColHeaderBlockBottom - _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                ' Example with pieces "Nominal" and "Ohms": "Ohms" is drawn at bottom − h and
                ' "Nominal" at bottom − 2h, where h is the measured height of the full name.
                For i = UBound(_TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray) To 0 Step -1
                    strDatalogHeader = _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray(i)
                    PrintString_CenterJustifiedHeaderTitle(pev, _TestListColHeaderSeparatorPos(intHeaderFieldIndex), _TestListColHeaderSeparatorPos(intHeaderFieldIndex + 1), strDatalogHeader)
                    _sngYPos -= _TestListColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prints test-list rows below the header until the next row would reach the footer,
    ''' remembering the row to resume from on the next page.
    ''' </summary>
    Private Sub Print_TestList_DataRows(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_TestList_DataRows()", True)
        Dim arlTestList_SelectedFields As ArrayList 'loaded inside row loop
        Dim dtrInstructionsRow As DataRow
        Dim fldHeader As CCITS_DataFieldHeader  'Loaded in field loop
        Dim colDataTable As Integer
        Dim strFieldData As String
        Dim intRowLoopIndex As Integer
        Dim intFieldLoopIndex As Integer
        Dim sngRowHeight As Single
        Dim intMaxNumLines As Integer
        Dim boolDataRowCrossesBottomMargin As Boolean

        SnapYPosToBottomTestListColumnHeader()
        ' Gap of 1% of the margin height: with a margin box 1000 units tall, rows start 10 units
        ' below the header block.
        _sngTestList_ColHeaderBottomBlockOffset = (_sngBottomMargin - _sngTopMargin) * 0.01
        _sngYPos += _sngTestList_ColHeaderBottomBlockOffset     'Add small separator

        'Start writing Data under column headers
        SnapXPos(_sngLeftMargin)
        intMaxNumLines = 1
        'Measure the height from _sngYPos to _sngBottomMargin
        sngRowHeight = pev.Graphics.MeasureString("ABCdefg10293", _fntDataLogFont).Height
        ' Every row is one line tall, measured from a sample string in the data font.
        Dim sngTotalDataRowHeight As Single = sngRowHeight * intMaxNumLines
        ' The row limit is the bottom margin less the footer gap and footer height: bottom 1000,
        ' gap 5 and footer 40 give 955, so a row at y 945 with height 12 reaches 957 and is moved
        ' to the next page.
        For intRowLoopIndex = 0 To _mainGALRORENRef.CITS_Data.TestList_DataTable.Rows.Count - 1
            'Check if DataRow fits within page bounds
            boolDataRowCrossesBottomMargin = DataRow_MarginCollision(_sngBottomMargin - _sngFooterTopOffset - (_Footer.Height), sngTotalDataRowHeight)
            'If any row does not fit within Bottomsmargin bounds, then get out of the loop and return
            If boolDataRowCrossesBottomMargin = True Then
                ' HasMorePages is set here, and Print_All_Data keeps it because the section flag
                ' stays False.
                pev.HasMorePages = True
                _intTestListRowIndexToResumeFrom = intRowLoopIndex
                Exit For

            End If
            ' On a continuation page the loop starts at 0, passes the fit check on the fresh page,
            ' then moves its own loop variable to the saved row; VB allows the For variable to be
            ' reassigned and Next continues from there. The saved index goes back to −1 so the
            ' jump happens once.
            If _intTestListRowIndexToResumeFrom > -1 Then
                intRowLoopIndex = _intTestListRowIndexToResumeFrom
                _intTestListRowIndexToResumeFrom = -1
            End If

            'Only print data when within bounds, else resume at the next page and interrupt the loop
            If boolDataRowCrossesBottomMargin = False Then
                ' Rows are taken from TestList_DataTable, while the column widths came from the
                ' value-row collection.
                dtrInstructionsRow = _mainGALRORENRef.CITS_Data.TestList_DataTable.Rows(intRowLoopIndex)
                'Print columns in "typical" Instructions row
                arlTestList_SelectedFields = _mainGALRORENRef.TestListDatalogOptionsSettings.getTestList_SelectedFields_ArrayList_For_CurrentVersion()
                ' The selected field list is fetched again for every row and walked in order,
                ' field i printing into column i.
                For intFieldLoopIndex = 0 To arlTestList_SelectedFields.Count - 1
                    fldHeader = arlTestList_SelectedFields.Item(intFieldLoopIndex)
                    ' Column found by the field's name; an unknown name falls back to column 0.
                    colDataTable = GetTestList_DataTable_ColumnIndex(fldHeader.FieldName)
                    strFieldData = dtrInstructionsRow.Item(colDataTable).ToString()

                    ' Whole numbers print as stored; decimal numbers are formatted to the chosen
                    ' precision and given a dot separator; other text with digits is reformatted
                    ' only for the loss-compensation field. Example at precision 3: "50.12345"
                    ' prints as "50.123".
                    If CStringAndBitmapTools.IsNumeric_Int(strFieldData) = True Then
                        'No formatting for integers
                    ElseIf CStringAndBitmapTools.IsNumeric_Float(strFieldData) = True Then
                        If _intNumberPrecision > 0 Then
                            strFieldData = Format(CSng(strFieldData), _strNumberFormat)
                            strFieldData = ForceToDotDecimalSeparator(strFieldData)
                        End If
                    ElseIf CStringAndBitmapTools.HasNumbers(strFieldData) = True Then
                        If _intNumberPrecision > 0 Then
                            If fldHeader.FieldID = MEnums.eCOLUMN_LABEL.Loss_Comp Then
                                strFieldData = FormatNumberContainedInString(strFieldData)
                                strFieldData = ForceToDotDecimalSeparator(strFieldData)
                            End If
                        End If
                    End If
                    ' The first column carries the structure icon at its left edge, and its text
                    ' is shifted right by the icon width.
                    If intFieldLoopIndex = 0 Then
                        PrintIcon_Structure_TestList(pev, intFieldLoopIndex)
                        PrintString_TestList_Data_Text_WithIconOffset(pev, intFieldLoopIndex, strFieldData)
                    Else
                        PrintString_TestList_Data_Text(pev, intFieldLoopIndex, strFieldData)
                    End If
                Next

                SnapXPos(_sngLeftMargin)
                _sngYPos += sngTotalDataRowHeight

                'Check to see whether this row was the last row
                If intRowLoopIndex = _mainGALRORENRef.CITS_Data.TestList_DataTable.Rows.Count - 1 Then       'is this the last data row?
                    ' Completion is flagged once the table's last row has been printed.
                    _blnTestList_PrintCompleted = True
                End If
            End If      'boolDataRowCrossesBottomMargin = False Then
        Next
    End Sub
    ''' <summary>
    ''' Returns the index of the DataLog_DataTable column whose ColumnName equals the field name
    ''' exactly, or 0 when none matches.
    ''' </summary>
    Private Function GetDataLog_DataTable_ColumnIndex(ByVal pstrFieldName As String) As Integer
        Dim intColumnIndex As Integer = 0
        Dim intColumnIndexLoop As Integer
        For intColumnIndexLoop = 0 To _mainGALRORENRef.CITS_Data.DataLog_DataTable.Columns.Count - 1
            If _mainGALRORENRef.CITS_Data.DataLog_DataTable.Columns(intColumnIndexLoop).ColumnName = pstrFieldName Then
                intColumnIndex = intColumnIndexLoop
                Exit For
            End If
        Next
        Return intColumnIndex
    End Function
    ''' <summary>
    ''' Returns the index of the TestList_DataTable column whose ColumnName equals the field name
    ''' exactly, or 0 when none matches.
    ''' </summary>
    Private Function GetTestList_DataTable_ColumnIndex(ByVal pstrFieldName As String) As Integer
        Dim intColumnIndex As Integer = 0
        Dim intColumnIndexLoop As Integer
        For intColumnIndexLoop = 0 To _mainGALRORENRef.CITS_Data.TestList_DataTable.Columns.Count - 1
            If _mainGALRORENRef.CITS_Data.TestList_DataTable.Columns(intColumnIndexLoop).ColumnName = pstrFieldName Then
                intColumnIndex = intColumnIndexLoop
                Exit For
            End If
        Next
        Return intColumnIndex
    End Function
    ''' <summary>
    ''' Fills one header entry per selected field with its full name, its split pieces and their
    ''' measured widths and height, and sets the header block height from the largest piece count.
    ''' Every entry starts as multi-line; the separator pass decides which can be single-line.
    ''' </summary>
    Private Sub Process_TestList_ColumnHeaderTextsAndSizes(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
            ByRef TestList_SelectedFields_ArrayListRef As ArrayList)
        Dim intTestList_SelectedFields_Count As Integer
        Dim intIndex As Integer
        Dim Field As CCITS_DataFieldHeader

        Dim intColumnNameTextLines_MaxNumber As Integer = 0

        'Build the fields to show header array size with data
        intTestList_SelectedFields_Count = TestList_SelectedFields_ArrayListRef.Count

        ' Sized to the selected field count; Print_TestList only reaches this when the count is
        ' above 0.
        ReDim _TestListColumnHeader_Name_And_Sizes_Array(intTestList_SelectedFields_Count - 1)

        'Derive number of new lines for each column name
        For intIndex = 0 To TestList_SelectedFields_ArrayListRef.Count - 1
            Field = CType(TestList_SelectedFields_ArrayListRef.Item(intIndex), CCITS_DataFieldHeader)
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).FullText = Field.FieldName
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).TextArray = _
                CStringAndBitmapTools.SplitString(Field.FieldName, 12)
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).TextArrayWidth = _
                CStringAndBitmapTools.GetLongestString(pev, _fntDataLogFont, _TestListColumnHeader_Name_And_Sizes_Array(intIndex).TextArray)
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).FullTextWidth = pev.Graphics.MeasureString(_TestListColumnHeader_Name_And_Sizes_Array(intIndex).FullText, _fntDataLogFont).Width
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).FullTextHeight = pev.Graphics.MeasureString(_TestListColumnHeader_Name_And_Sizes_Array(intIndex).FullText, _fntDataLogFont).Height
            _TestListColumnHeader_Name_And_Sizes_Array(intIndex).UseFull_SingleLine_Text = False
            'Update the max number of virtual lines of text for header - this will set the height of column header rectangle
            If _TestListColumnHeader_Name_And_Sizes_Array(intIndex).TextArray.Length >= intColumnNameTextLines_MaxNumber Then
                ' Largest piece count so far; it sets how many text rows the header block has.
                intColumnNameTextLines_MaxNumber = _TestListColumnHeader_Name_And_Sizes_Array(intIndex).TextArray.Length
            End If
        Next
        ' One more separator than headers, for the right edge of the last column.
        ReDim _TestListColHeaderSeparatorPos(UBound(_TestListColumnHeader_Name_And_Sizes_Array) + 1)
        'Get height of the block, based upon amount of text lines and add to _sngColumnHeaderCellPadding
        Dim sngMaxHeightOfTallestColumn As Single = 0
        Dim sngVirtualLineHeight As Single
        ' The block height uses the first header's line height for every row: e.g. 12 high with at
        ' most 3 pieces gives 36 + 2 × 3 = 42.
        sngVirtualLineHeight = _TestListColumnHeader_Name_And_Sizes_Array(0).FullTextHeight
        sngMaxHeightOfTallestColumn = sngVirtualLineHeight * intColumnNameTextLines_MaxNumber
        _sngTestList_ColHeaderBlockHeight = sngMaxHeightOfTallestColumn + (_sngColumnHeaderCellPadding * 2)
    End Sub
    ''' <summary>
    ''' Works out each column's width and right edge: the wider of its widest value (plus the icon
    ''' for column 0) and its widest header piece, plus twice the header padding. Columns running
    ''' past the right margin are cut, together with the selected fields after the last one that
    ''' fits.
    ''' </summary>
    Private Sub Process_TestList_MinColHeaderSeparatorPos(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                                        ByRef TestList_SelectedFields_ArrayLstRef As ArrayList)
        'Adjust fonts later to fit
        Try
            Dim sngCurrentSeparPos As Single
            Dim sngMaxNamedColWidth, sngMaxDataColWidth As Single
            Dim intTotalColWidth As Single
            Dim sngMaxPossiblePageWidth As Single
            Dim blnColumnOverShootsRightPageMargin As Boolean
            Dim intColumnIndexAtCrash As Integer
            Dim strSelectedTestListColumnFieldName_AtCrash As String
            Dim Field As CCITS_DataFieldHeader
            Dim intTestList_SelectedFieldCounter As Integer
            Dim intTestList_SelectedFieldCounterAtCrash As Integer
            Dim strMessage As String

            Dim intColumnSizeIndex As Integer
            Dim intIconWidth As Integer

            ReDim _TestListColHeaderSeparatorPos(UBound(_TestListColumnHeader_Name_And_Sizes_Array) + 1)
            'Find max column width
            sngCurrentSeparPos = 0
            'Get max possible page width
            sngMaxPossiblePageWidth = (_sngLeftMargin) + (_sngRightMargin - _sngLeftMargin)

            ' The maximum width above works out to the right margin itself.
            blnColumnOverShootsRightPageMargin = False
            'Add extra space on first column to make room for icon

            _TestListColHeaderSeparatorPos(0) = _sngLeftMargin
            intIconWidth = _IconSize.Width
            'Cycler alle kolonne separator posisjoner for å se om total kolonne bredde bør være
            'Textarray width alene eller summen av textarrray w og remaining w
            For intColumnSizeIndex = 0 To UBound(_TestListColumnHeader_Name_And_Sizes_Array)
                ' Only column 0 holds the icon, so only its data width gets the icon width added.
                If intColumnSizeIndex = 0 Then
                    intIconWidth = _IconSize.Width
                Else
                    intIconWidth = 0
                End If
                ' When values are at least as wide as the widest piece the values set the width,
                ' and the header goes on one line if the whole name fits too; otherwise the widest
                ' piece sets the width and the header stays split.
                sngMaxNamedColWidth = _TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).TextArrayWidth
                sngMaxDataColWidth = GetMaxDataStringWidth(pev, _mainGALRORENRef.CITS_Data.GetFieldObj_ByName(_TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullText)) + intIconWidth
                'Check if MaxDataWidth exceeds natural full name width
                If sngMaxDataColWidth >= sngMaxNamedColWidth Then
                    If sngMaxDataColWidth >= _TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullTextWidth Then
                        _TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = True
                    Else
                        _TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    End If
                    intTotalColWidth = sngMaxDataColWidth
                Else
                    _TestListColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    intTotalColWidth = sngMaxNamedColWidth
                End If

                'Set _TestListColHeaderSeparatorPos for one ahead (right side of font)
                _TestListColHeaderSeparatorPos(intColumnSizeIndex + 1) = _TestListColHeaderSeparatorPos(0) + sngCurrentSeparPos + intTotalColWidth + _sngColumnHeaderCellPadding * 2
                'Save values if page crash occurs
                If blnColumnOverShootsRightPageMargin = False AndAlso _TestListColHeaderSeparatorPos(intColumnSizeIndex + 1) > _sngRightMargin Then
                    ' Only the first overflowing column is recorded, together with the name of the
                    ' column before it as the last one kept.
                    blnColumnOverShootsRightPageMargin = True
                    intColumnIndexAtCrash = intColumnSizeIndex    'This is the column header array index
                    strSelectedTestListColumnFieldName_AtCrash = _TestListColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash - 1).FullText
                End If

                ' With this running sum each edge is the left margin plus all earlier widths plus
                ' this one: left 75, column 0 data 40 + icon 10 = 50 gives 75 + 50 + 6 = 131, and
                ' a next column 20 wide gives 131 + 26 = 157.
                sngCurrentSeparPos += _TestListColHeaderSeparatorPos(intColumnSizeIndex + 1) - _TestListColHeaderSeparatorPos(intColumnSizeIndex)
            Next
            'See if total width is over the page width available
            Dim sngLastColumnRightEndPos As Single
            ' Right end of all columns; past the right margin the layout is cut.
            sngLastColumnRightEndPos = _sngLeftMargin + sngCurrentSeparPos
            'Chop additional columns and update settings array
            'The user will be informed of crash at first page only
            'The column that overshoots the page width is actually not plottet anything. But the column before it
            'will have extra member indicating where the last page column printout is starting. The other column names 
            'including the the one that overshoots bounds is not used anywhere beyond this code so this member variable
            'for the column that overshoot page width is superflous and not used anywhere.
            'To save on processing time the rows that would fall into page right margin bounds will not be processed
            'wasting unnecessary time
            If sngLastColumnRightEndPos > sngMaxPossiblePageWidth Then

                ' The warning is shown only while page 1 is laid out, so continuation pages stay
                ' silent.
                If _intPageNo = 1 Then
                    strMessage = _locStringResource.GetString("PRINT_PAGEWIDTH_EXCEEDED") & vbNewLine & _
                                 _locStringResource.GetString("PRINTOUT_MESSAGE_REDUCE_COLUMNS_FONTS_CHANGEPAGE")
                    MsgBox(strMessage)
                End If
                ' Keeps header entries 0 to crash − 1 and separators 0 to crash, dropping the
                ' overflowing column and all after it.
                ReDim Preserve _TestListColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash - 1)
                ReDim Preserve _TestListColHeaderSeparatorPos(intColumnIndexAtCrash)

                For intTestList_SelectedFieldCounter = 0 To TestList_SelectedFields_ArrayLstRef.Count - 1
                    ' The last kept field is found by name in the selected list and everything
                    ' after it is removed, so the row loop's field count matches the separators
                    ' when the getter used there hands back this same list.
                    Field = CType(TestList_SelectedFields_ArrayLstRef.Item(intTestList_SelectedFieldCounter), CCITS_DataFieldHeader)
                    If Field.FieldName = strSelectedTestListColumnFieldName_AtCrash Then
                        intTestList_SelectedFieldCounterAtCrash = intTestList_SelectedFieldCounter
                        Exit For
                    End If
                Next
                'Remove fields that wouldn't fit in available page width (print area doesn't go that far)
                TestList_SelectedFields_ArrayLstRef.RemoveRange(intTestList_SelectedFieldCounterAtCrash + 1, TestList_SelectedFields_ArrayLstRef.Count - (intTestList_SelectedFieldCounterAtCrash + 1))
            End If


        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)

        End Try

    End Sub
    ''' <summary>
    ''' Mirrors Print_TestList for the data log, with its own field list, notice text and completion
    ''' flag.
    ''' </summary>
    Private Sub Print_DataLog(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_DataLog()", True)
        Dim arlDataLog_SelectedFields As ArrayList = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion()

        ' With no selected fields the notice is printed and the section completes without a
        ' header.
        If arlDataLog_SelectedFields.Count = 0 Then
            pev.Graphics.DrawString(_locStringResource.GetString("PRINT_NO_DATALOG_FIELDS_SELECTED"), New Font("Arial", 16, FontStyle.Bold), _brshFontBrush, _sngXPos, _sngYPos)
            _blnDataLog_PrintCompleted = True
        Else
            SnapXToLeftMargin()
            SnapYPosToTopMargin()

            Print_DataLog_FieldHeadersBlock(pev)
            Print_DataLog_DataRows(pev)
        End If
    End Sub
    ''' <summary>
    ''' Same drawing steps as the test-list header block, for the data log's fields and arrays; the
    ''' frame and separators here use a local black pen that the Using block disposes once they are
    ''' drawn.
    ''' </summary>
    Private Sub Print_DataLog_FieldHeadersBlock(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("              Print_DataLog_FieldHeadersBlock()", True)
        Dim brshFieldHeaderColor As Drawing2D.LinearGradientBrush
        Dim rctFieldHeaderBlock As RectangleF
        Dim intHeaderFieldIndex As Integer
        Dim intPageLineIndex As Integer
        Dim i As Integer
        Dim sngSectionHeaderHeight As Single
        Dim strDatalogHeader As String

        ' Sizes first, then positions; the positions pass may cut columns and fields that do not
        ' fit across the page.
        Process_DataLog_ColumnHeaderTextsAndSizes_For_CurrentVersion(pev)

        'Establish heading position
        Process_DataLog_MinColHeaderSeparatorPos(pev)

        SnapXToLeftMargin()


        _sngYPos = _sngTopMargin + MConstants._szePOLARLOGOSIZE.Height / 2
        pev.Graphics.DrawString(_locStringResource.GetString("SECTION_DATALOG"), _fntReportSectionHeaderFont, _brshFontBrush, _sngXPos, _sngYPos)
        sngSectionHeaderHeight = pev.Graphics.MeasureString(_locStringResource.GetString("SECTION_DATALOG"), _fntReportSectionHeaderFont).Height
        _sngDataLog_ColHeaderBlockTop = _sngTopMargin + (MConstants._szePOLARLOGOSIZE.Height / 2) + sngSectionHeaderHeight

        _sngDataLog_ColHeaderBlockBottom = _sngDataLog_ColHeaderBlockTop + _sngDataLog_ColHeaderBlockHeight
        _sngYPos = _sngDataLog_ColHeaderBlockTop
        'First fill the color column header, then frame each column

        rctFieldHeaderBlock = New RectangleF(_sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngDataLog_ColHeaderBlockHeight)
        brshFieldHeaderColor = New Drawing2D.LinearGradientBrush(rctFieldHeaderBlock, _clrFieldHeader, CRGB_HSL.ModifyBrightness(_clrFieldHeader, 1.2), Drawing2D.LinearGradientMode.Vertical)
        'Start painting rectangle
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        pev.Graphics.FillRectangle(brshFieldHeaderColor, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngDataLog_ColHeaderBlockHeight)
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
        Using penRule As New Pen(Color.Black, -1)
            pev.Graphics.DrawRectangle(penRule, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngDataLog_ColHeaderBlockHeight)

            'Now, draw vertical column separators
            _sngYPos = _sngDataLog_ColHeaderBlockTop
            'Now draw the vertical lines
            For intPageLineIndex = 0 To UBound(_DataLogColHeaderSeparatorPos)
                _sngXPos = _DataLogColHeaderSeparatorPos(intPageLineIndex)
                pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
                pev.Graphics.DrawLine(penRule, _sngXPos, _sngDataLog_ColHeaderBlockTop, _
                                      _sngXPos, _sngDataLog_ColHeaderBlockBottom)
            Next
        End Using
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        'Write text from bottom upwards
        For intHeaderFieldIndex = 0 To UBound(_DataLogColumnHeader_Name_And_Sizes_Array)
            ' Text is placed bottom-up exactly as in the test-list header.
            _sngYPos = _sngDataLog_ColHeaderBlockBottom - _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
            'Writing text on a single line
            If _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).UseFull_SingleLine_Text = True Then
                _sngYPos = _sngDataLog_ColHeaderBlockBottom - _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                PrintString_CenterJustifiedHeaderTitle(pev, _DataLogColHeaderSeparatorPos(intHeaderFieldIndex), _DataLogColHeaderSeparatorPos(intHeaderFieldIndex + 1), _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullText)
            Else    '(Few possibility is that full text will be 5 lines or more)
                _sngYPos = _sngDataLog_ColHeaderBlockBottom - _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                For i = UBound(_DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray) To 0 Step -1
                    strDatalogHeader = _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray(i)
                    PrintString_CenterJustifiedHeaderTitle(pev, _DataLogColHeaderSeparatorPos(intHeaderFieldIndex), _DataLogColHeaderSeparatorPos(intHeaderFieldIndex + 1), strDatalogHeader)
                    _sngYPos -= _DataLogColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Prints data-log rows that pass the results filter, stopping before a row would reach the
    ''' footer and remembering where to resume.
    ''' </summary>
    Private Sub Print_DataLog_DataRows(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("              Print_DataLog_DataRows()", True)
        Dim arlDataLog_SelectedFields As ArrayList 'loaded inside row loop
        ' Serials of boards with at least one non-pass row, gathered once per page from the whole
        ' table.
        Dim arlFailedBoards As ArrayList = ListFailedBoards()
        Dim dtrCurrentRow As DataRow
        Dim fldHeader As CCITS_DataFieldHeader  'Loaded in field loop
        Dim colDataTable As Integer
        Dim strFieldData As String
        Dim intRowLoopIndex As Integer
        Dim intFieldLoopIndex As Integer
        Dim sngRowHeight As Single
        Dim intMaxNumLines As Integer
        Dim boolDataRowCrossesBottomMargin As Boolean
        Dim strOverAllResult As String
        Dim strBoardSerial As String
        Dim blnPrintCurrentRow As Boolean

        SnapYPosToBottomDataLogColumnHeader()
        _sngDataLog_ColHeaderBottomBlockOffset = (_sngBottomMargin - _sngTopMargin) * 0.01
        _sngYPos += _sngDataLog_ColHeaderBottomBlockOffset     'Add small separator

        'Start writing Data under column headers
        SnapXPos(_sngLeftMargin)
        intMaxNumLines = 1
        'Measure the height from _sngYPos to _sngBottomMargin
        sngRowHeight = pev.Graphics.MeasureString("ABCdefg10293", _fntDataLogFont).Height
        Dim sngTotalDataRowHeight As Single = sngRowHeight * intMaxNumLines

        ' The fit check runs even for rows the filter will skip; skipped rows do not move y, so
        ' they never cause a page break themselves.
        For intRowLoopIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_DataTable.Rows.Count - 1
            'Check if DataRow fits within page bounds
            boolDataRowCrossesBottomMargin = DataRow_MarginCollision(_sngBottomMargin - _sngFooterTopOffset - (_Footer.Height), sngTotalDataRowHeight)
            'If any row does not fit within Bottomsmargin bounds, then get out of the loop and return
            If boolDataRowCrossesBottomMargin = True Then
                pev.HasMorePages = True
                _intDataLogRowIndexToResumeFrom = intRowLoopIndex
                Exit For

            End If
            If _intDataLogRowIndexToResumeFrom > -1 Then
                intRowLoopIndex = _intDataLogRowIndexToResumeFrom
                _intDataLogRowIndexToResumeFrom = -1
            End If

            dtrCurrentRow = _mainGALRORENRef.CITS_Data.DataLog_DataTable.Rows(intRowLoopIndex)
            ' Column 15 is the text ListFailedBoards compares with the pass word, and column 23
            ' identifies the board, so a board is filtered as a whole.
            strOverAllResult = dtrCurrentRow(15).ToString
            strBoardSerial = dtrCurrentRow(23).ToString

            blnPrintCurrentRow = False
            'Whether the row is printed depends on the board being a failed board and on the filter
            If arlFailedBoards.Contains(strBoardSerial) = False Then
                ' Example: board S1 with one Pass row and one Fail row is in the failed list, so
                ' the passed-only filter skips both of its rows and the failed-only filter prints
                ' both.
                If _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnPrintCurrentRow = True
                ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    blnPrintCurrentRow = True
                ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    blnPrintCurrentRow = False    'Don't print passed boards if filter is set to fail only
                End If
            Else    'Failed boards list contains this board
                If _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS Then
                    blnPrintCurrentRow = True
                ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
                    blnPrintCurrentRow = False    'Don't print failed boards if filter is set to pass only
                ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
                    blnPrintCurrentRow = True
                End If
            End If
            'Only print data when Filters apply.
            'When Boardstatus filter = All, print all boards,
            'When boardstatus filter = pass, dont print if failed results
            'and when boardstatus filter = fail, don't print if passed.


            If blnPrintCurrentRow Then
                'Print columns in "typical" Instructions row
                arlDataLog_SelectedFields = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion()
                For intFieldLoopIndex = 0 To arlDataLog_SelectedFields.Count - 1
                    fldHeader = arlDataLog_SelectedFields.Item(intFieldLoopIndex)
                    colDataTable = GetDataLog_DataTable_ColumnIndex(fldHeader.FieldName)
                    strFieldData = dtrCurrentRow.Item(colDataTable).ToString()

                    ' Same formatting rules as the test-list rows, so printed values match the
                    ' widths measured by GetMaxDataStringWidth.
                    If CStringAndBitmapTools.IsNumeric_Int(strFieldData) = True Then
                        'No formatting for integers
                    ElseIf CStringAndBitmapTools.IsNumeric_Float(strFieldData) = True Then
                        If _intNumberPrecision > 0 Then
                            strFieldData = Format(CSng(strFieldData), _strNumberFormat)
                            strFieldData = ForceToDotDecimalSeparator(strFieldData)
                        End If
                    ElseIf CStringAndBitmapTools.HasNumbers(strFieldData) = True Then
                        If _intNumberPrecision > 0 Then
                            If fldHeader.FieldID = MEnums.eCOLUMN_LABEL.Loss_Comp Then
                                strFieldData = FormatNumberContainedInString((strFieldData))
                                strFieldData = ForceToDotDecimalSeparator(strFieldData)
                            End If
                        End If
                    End If
                    ' Icon and offset text in the first column, plain text in the rest.
                    If intFieldLoopIndex = 0 Then
                        PrintIcon_Structure_DataLog(pev, intFieldLoopIndex)
                        PrintString_DataLog_Data_Text_WithIconOffset(pev, intFieldLoopIndex, strFieldData)
                    Else
                        PrintString_DataLog_Data_Text(pev, intFieldLoopIndex, strFieldData)
                    End If
                Next

                SnapXPos(_sngLeftMargin)
                _sngYPos += sngTotalDataRowHeight
            End If
            'Check to see whether this row was the last row
            If intRowLoopIndex = _mainGALRORENRef.CITS_Data.DataLog_DataTable.Rows.Count - 1 Then       'is this the last data row?
                ' The section completes when the table's last row is reached, printed or filtered out.
                _blnDataLog_PrintCompleted = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Formats the first space-separated token to the current precision when IsNumeric accepts it,
    ''' then re-adds every other token followed by a space. Example at precision 2: "5.5 dB" becomes
    ''' "5.50 dB " with a trailing space; a non-numeric first token returns the text unchanged.
    ''' </summary>
    Private Function FormatNumberContainedInString(ByVal strValue As String) As String
        Dim arrSplitArray() As String
        Dim sngFloat As Single
        Dim strFloat8Format As String
        Dim intIndex As Integer

        ' Splitting on single spaces means runs of spaces produce empty tokens, each re-added with
        ' its own space.
        arrSplitArray = strValue.Split(New Char() {" "c})
        If IsNumeric(arrSplitArray(0)) Then
            'The format result above can also parse values containing other letters, e.g 5.5V = 5.5E0
            sngFloat = CSng(arrSplitArray(0))
            strFloat8Format = Format(sngFloat, _strNumberFormat)
            strValue = strFloat8Format & " "
            For intIndex = 1 To arrSplitArray.Length - 1
                strValue = strValue & arrSplitArray(intIndex) & " "
            Next
            Return strValue
        Else
            Return strValue
        End If
    End Function
    ''' <summary>
    ''' Distinct board serials, in table order, of every row whose column-15 text is not the
    ''' localized pass word; any other value counts here, empty text included.
    ''' </summary>
    Private Function ListFailedBoards() As ArrayList
        'Iterate through the data rows from Data table and find all failed boards
        Dim currentRow As DataRow
        Dim intRowNumber As Integer
        Dim strOverallResult As String
        Dim strBoardSerial As String
        Dim arlFailedBoards As New ArrayList

        For intRowNumber = 0 To _mainGALRORENRef.CITS_Data.DataLog_DataTable.Rows.Count - 1
            currentRow = _mainGALRORENRef.CITS_Data.DataLog_DataTable.Rows(intRowNumber)
            strOverallResult = currentRow.Item(15).ToString
            strBoardSerial = currentRow.Item(23).ToString()

            If strOverallResult <> _locStringResource.GetString("RESULT_PASS") Then
                If arlFailedBoards.Contains(strBoardSerial) = False Then
                    arlFailedBoards.Add(strBoardSerial)
                End If
            End If
        Next


        Return arlFailedBoards
    End Function
    ''' <summary>
    ''' Same sizing as the test-list header, reading the data-log field list from the settings
    ''' getter on each use; the entry count is fixed by the first call.
    ''' </summary>
    Private Sub Process_DataLog_ColumnHeaderTextsAndSizes_For_CurrentVersion(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        Dim intColumnNameTextLines_MaxNumber As Integer = 0
        Dim intIndex As Integer
        Dim intDataLog_SelectedFields_Count As Integer
        Dim Field As CCITS_DataFieldHeader

        intDataLog_SelectedFields_Count = _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Count
        ReDim _DataLogColumnHeader_Name_And_Sizes_Array(intDataLog_SelectedFields_Count - 1)

        'Derive number of new lines for each column name
        For intIndex = 0 To _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Count - 1
            Field = CType(_mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Item(intIndex), CCITS_DataFieldHeader)
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).FullText = Field.FieldName
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).TextArray = _
                CStringAndBitmapTools.SplitString(Field.FieldName, 12)
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).TextArrayWidth = _
                CStringAndBitmapTools.GetLongestString(pev, _fntDataLogFont, _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).TextArray)
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).FullTextWidth = pev.Graphics.MeasureString(_DataLogColumnHeader_Name_And_Sizes_Array(intIndex).FullText, _fntDataLogFont).Width
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).FullTextHeight = pev.Graphics.MeasureString(_DataLogColumnHeader_Name_And_Sizes_Array(intIndex).FullText, _fntDataLogFont).Height
            _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).UseFull_SingleLine_Text = False
            'Update the max number of virtual lines of text for header
            'This will set the height of column header rectangle.
            If _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).TextArray.Length >= intColumnNameTextLines_MaxNumber Then
                intColumnNameTextLines_MaxNumber = _DataLogColumnHeader_Name_And_Sizes_Array(intIndex).TextArray.Length
            End If

        Next
        ReDim _DataLogColHeaderSeparatorPos(UBound(_DataLogColumnHeader_Name_And_Sizes_Array) + 1)

        'Get height of the block, based upon amount of text lines and add to _sngColumnHeaderCellPadding
        Dim sngMaxHeightOfTallestColumn As Single = 0
        Dim sngVirtualLineHeight As Single

        ' Block height is the first header's line height times the most pieces in any header, plus
        ' twice the header padding.
        sngVirtualLineHeight = _DataLogColumnHeader_Name_And_Sizes_Array(0).FullTextHeight
        sngMaxHeightOfTallestColumn = sngVirtualLineHeight * intColumnNameTextLines_MaxNumber
        _sngDataLog_ColHeaderBlockHeight = sngMaxHeightOfTallestColumn + (_sngColumnHeaderCellPadding * 2)
    End Sub
    ''' <summary>
    ''' Same width and right-edge rules as the test-list version, applied to the data-log header
    ''' arrays.
    ''' </summary>
    Private Sub Process_DataLog_MinColHeaderSeparatorPos(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        'Adjust fonts later to fit
        Try
            Dim sngCurrentSeparPos As Single
            Dim sngMaxNamedColWidth, sngMaxDataColWidth As Single
            Dim intTotalColWidth As Single
            Dim sngMaxPossiblePageWidth As Single
            Dim blnColumnOverShootsRightPageMargin As Boolean
            Dim intColumnIndexAtCrash As Integer
            Dim strSelectedDatalogColumnFieldName_AtCrash As String
            Dim Field As CCITS_DataFieldHeader
            Dim intDatalog_SelectedFieldCounter As Integer
            Dim intDatalog_SelectedFieldCounterAtCrash As Integer
            Dim strMessage As String

            Dim intColumnSizeIndex As Integer
            Dim intIconWidth As Integer

            ReDim _DataLogColHeaderSeparatorPos(UBound(_DataLogColumnHeader_Name_And_Sizes_Array) + 1)
            'Find max column width
            sngCurrentSeparPos = 0
            'Get max possible page width
            sngMaxPossiblePageWidth = _sngLeftMargin + (_sngRightMargin - _sngLeftMargin)
            blnColumnOverShootsRightPageMargin = False

            'Add extra space on first column to make room for icon
            _DataLogColHeaderSeparatorPos(0) = _sngLeftMargin
            strSelectedDatalogColumnFieldName_AtCrash = ""
            intIconWidth = _IconSize.Width
            'Cycle through all column separator positions to determine which widths to use
            'Textarray width alone or textarrray width + remaining width (or just remaining width)
            'The intColumnSizeIndex iterate through the unique column title header fields.
            For intColumnSizeIndex = 0 To UBound(_DataLogColumnHeader_Name_And_Sizes_Array)
                If intColumnSizeIndex = 0 Then
                    intIconWidth = _IconSize.Width
                Else
                    intIconWidth = 0
                End If
                ' Widest piece against widest value decides both the column width and whether the
                ' header can stay on one line.
                sngMaxNamedColWidth = _DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).TextArrayWidth
                sngMaxDataColWidth = GetMaxDataStringWidth(pev, _mainGALRORENRef.CITS_Data.GetFieldObj_ByName(_DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullText)) + intIconWidth
                'Check if MaxDataWidth is wider than natural full name width
                If sngMaxDataColWidth >= sngMaxNamedColWidth Then
                    If sngMaxDataColWidth >= _DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullTextWidth Then
                        _DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = True
                    Else
                        _DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    End If
                    intTotalColWidth = sngMaxDataColWidth
                Else
                    _DataLogColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    intTotalColWidth = sngMaxNamedColWidth
                End If

                'Set _DataLogColHeaderSeparatorPos for the ahead column (its right side)
                _DataLogColHeaderSeparatorPos(intColumnSizeIndex + 1) = _DataLogColHeaderSeparatorPos(0) + sngCurrentSeparPos + intTotalColWidth + _sngColumnHeaderCellPadding * 2

                'Save values if page crash occurs
                If blnColumnOverShootsRightPageMargin = False AndAlso _DataLogColHeaderSeparatorPos(intColumnSizeIndex + 1) > _sngRightMargin Then
                    blnColumnOverShootsRightPageMargin = True
                    intColumnIndexAtCrash = intColumnSizeIndex    'This is the column header array index
                    strSelectedDatalogColumnFieldName_AtCrash = _DataLogColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash - 1).FullText
                End If
                ' Running sum of column widths, so each right edge follows from the previous one
                ' plus this column's width and padding.
                sngCurrentSeparPos += _DataLogColHeaderSeparatorPos(intColumnSizeIndex + 1) - _DataLogColHeaderSeparatorPos(intColumnSizeIndex)
            Next
            'See if total width is over the page width available
            Dim sngLastColumnRightEndPos As Single
            sngLastColumnRightEndPos = _sngLeftMargin + sngCurrentSeparPos
            'Chop additional columns and update settings array
            'The column that overshoots the page width is actually not plottet anything. But the column before it
            'will have extra member indicating where the last page column printout is starting. The other column names 
            'including the the one that overshoot bounds is not used anywhere beyond this code so this member variable
            'for the column that overshoot page width is superflous and not used anywhere.
            'To save on processing time the rows that would fall into page right margin bounds will not be processed
            'wasting unnecessary time

            If sngLastColumnRightEndPos > sngMaxPossiblePageWidth Then
                ' Unlike the test-list version, this warning has no page-1 check, so it appears on
                ' every page that lays out an overflowing data log.
                strMessage = _locStringResource.GetString("PRINT_PAGEWIDTH_EXCEEDED") & vbNewLine &
                            _locStringResource.GetString("PRINTOUT_MESSAGE_REDUCE_COLUMNS_FONTS_CHANGEPAGE")
                MsgBox(strMessage)
                ReDim Preserve _DataLogColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash - 1)
                ReDim Preserve _DataLogColHeaderSeparatorPos(intColumnIndexAtCrash)
                ' Finds the last kept field by name in the selected list; if no name matches, the
                ' counter keeps 0 and the cut below leaves only the first field.
                For intDatalog_SelectedFieldCounter = 0 To _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Count - 1
                    Field = CType(_mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Item(intDatalog_SelectedFieldCounter), CCITS_DataFieldHeader)
                    If Field.FieldName = strSelectedDatalogColumnFieldName_AtCrash Then
                        intDatalog_SelectedFieldCounterAtCrash = intDatalog_SelectedFieldCounter
                        Exit For
                    End If
                Next
                'Remove fields that wouldn't fit in available page width (print area doesn't go that far)
                _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().RemoveRange(intDatalog_SelectedFieldCounterAtCrash + 1, _mainGALRORENRef.TestListDatalogOptionsSettings.getDataLog_SelectedFields_ArrayList_For_CurrentVersion().Count - (intDatalog_SelectedFieldCounterAtCrash + 1))
            End If


        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)

        End Try

    End Sub
    ''' <summary>
    ''' No value rows means the results section is marked complete without drawing; otherwise the
    ''' header for this page's column set is laid out and drawn and rows follow.
    ''' </summary>
    Private Sub Print_Results(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_Results()", True)
        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count = 0 Then
            _blnResults_PrintCompleted = True
        Else
            SnapXToLeftMargin()
            SnapYPosToTopMargin()
            Print_Results_FieldHeadersBlock(pev)
            Print_Results_DataRows(pev)
        End If
    End Sub

    ''' <summary>
    ''' Same drawing as the other header blocks, but the header covers only this page's column set:
    ''' the two fixed leading columns plus the DataTable columns chosen by
    ''' Process_Results_ColumnHeaderTextsAndSizes and kept by the width pass.
    ''' </summary>
    Private Sub Print_Results_FieldHeadersBlock(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_Results_FieldHeadersBlock()", True)
        'Set up the column header size based upon font sizes used.
        Dim brshFieldHeaderColor As Drawing2D.LinearGradientBrush
        Dim rctFieldHeaderBlock As RectangleF
        Dim intHeaderFieldIndex As Integer
        Dim intPageLineIndex As Integer
        Dim i As Integer
        Dim sngSectionHeaderHeight As Single
        Dim strResultLabel As String

        ' Choosing the columns must come before measuring them, since the width pass reads the
        ' column-set trackers that the first call fills.
        Process_Results_ColumnHeaderTextsAndSizes(pev)

        'Establish heading position
        Process_Results_MinColHeaderSeparatorPos(pev)

        SnapXToLeftMargin()

        _sngYPos = _sngTopMargin + MConstants._szePOLARLOGOSIZE.Height / 2
        pev.Graphics.DrawString(_locStringResource.GetString("SECTION_RESULTS"), _fntReportSectionHeaderFont, _brshFontBrush, _sngXPos, _sngYPos)
        sngSectionHeaderHeight = pev.Graphics.MeasureString(_locStringResource.GetString("SECTION_RESULTS"), _fntReportSectionHeaderFont).Height
        _sngResults_ColHeaderBlockTop = _sngTopMargin + (MConstants._szePOLARLOGOSIZE.Height / 2) + sngSectionHeaderHeight

        _sngResults_ColHeaderBlockBottom = _sngResults_ColHeaderBlockTop + _sngResults_ColHeaderBlockHeight
        _sngYPos = _sngResults_ColHeaderBlockTop
        'First fill the color column header, then frame each column

        rctFieldHeaderBlock = New RectangleF(_sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngResults_ColHeaderBlockHeight)

        brshFieldHeaderColor = New Drawing2D.LinearGradientBrush(rctFieldHeaderBlock, _clrFieldHeader, CRGB_HSL.ModifyBrightness(_clrFieldHeader, 1.2), Drawing2D.LinearGradientMode.Vertical)
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        pev.Graphics.FillRectangle(brshFieldHeaderColor, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngResults_ColHeaderBlockHeight)
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
        pev.Graphics.DrawRectangle(_penLine, _sngXPos, _sngYPos, _sngRightMargin - _sngLeftMargin, _sngResults_ColHeaderBlockHeight)


        'Now, draw vertical column separators
        _sngYPos = _sngResults_ColHeaderBlockTop
        'Draw vertical lines
        For intPageLineIndex = 0 To UBound(_ResultsColHeaderSeparatorPos)
            _sngXPos = _ResultsColHeaderSeparatorPos(intPageLineIndex)
            pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
            pev.Graphics.DrawLine(_penLine, _sngXPos, _sngResults_ColHeaderBlockTop, _
                                  _sngXPos, _sngResults_ColHeaderBlockBottom)
        Next
        pev.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        'Write text from bottom upwards
        For intHeaderFieldIndex = 0 To UBound(_ResultsColumnHeader_Name_And_Sizes_Array)
            _sngYPos = _sngResults_ColHeaderBlockBottom - _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
            If _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).UseFull_SingleLine_Text = True Then
                _sngYPos = _sngResults_ColHeaderBlockBottom - _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                PrintString_CenterJustifiedHeaderTitle(pev, _ResultsColHeaderSeparatorPos(intHeaderFieldIndex), _ResultsColHeaderSeparatorPos(intHeaderFieldIndex + 1), _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullText)
            Else    '(Few possibility is that full text will be 5 lines or more)
                _sngYPos = _sngResults_ColHeaderBlockBottom - _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                For i = UBound(_ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray) To 0 Step -1
                    strResultLabel = _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).TextArray(i)
                    PrintString_CenterJustifiedHeaderTitle(pev, _ResultsColHeaderSeparatorPos(intHeaderFieldIndex), _ResultsColHeaderSeparatorPos(intHeaderFieldIndex + 1), strResultLabel)
                    _sngYPos -= _ResultsColumnHeader_Name_And_Sizes_Array(intHeaderFieldIndex).FullTextHeight
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the results filter to a row's overall-result text: all-results shows every row,
    ''' passed-only shows text equal to the localized pass word, failed-only text equal to the fail
    ''' word; any other filter value shows nothing.
    ''' </summary>
    Private Function ShowDataOrNot(ByVal pstrOverallResult As String) As Boolean
        '  First find out if any color indications should be printed
        '   Then determine if this row of data will be printed at all
        Dim blnShowRow As Boolean = False
        If _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_ALL_RESULTS Then
            blnShowRow = True
        ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_PASSED_RESULTS Then
            'Only show data when variable strOverallResult = "Pass"
            If pstrOverallResult = _locStringResource.GetString("RESULT_PASS") Then
                blnShowRow = True
            End If
        ElseIf _mainGALRORENRef.ResultsOptionsSettings.ResultsFilter = MEnums.eRESULTS_FILTER.SHOW_FAILED_RESULTS Then
            'Only show data when variable strOverallResult = "Fail"
            If pstrOverallResult = _locStringResource.GetString("RESULT_FAIL") Then
                blnShowRow = True
            End If
        End If
        Return blnShowRow
    End Function
    ''' <summary>
    ''' Prints results rows for the current column set until the footer is reached. Rows outside the
    ''' board range from the owner are printed whatever the filter, board rows only when it allows;
    ''' completion needs both the last row of this set and the last column set.
    ''' </summary>
    Private Sub Print_Results_DataRows(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        _mainGALRORENRef.AppendToDebugLogFile("          Print_Results_DataRows_V2()", True)
        Dim dtrCurrentDataTableRow As DataRow
        Dim intMaxNumLines As Integer
        Dim sngRowHeight As Single
        Dim boolDataRowCrossesBottomMargin As Boolean
        Dim strOverAllResult As String
        Dim intDataRowIndex As Integer
        Dim intFirstBoardRowIndex As Integer
        Dim intLastBoardRowIndex As Integer
        Dim blnCurrentRowDataIsToBePrinted As Boolean
        Dim intDataTableColumnIndex As Integer
        Dim intResultColumnIndex As Integer

        Try
            '======================================================================================
            SnapYPosToBottomResultsColumnHeader()
            ' Same 1% gap below the header as in the other sections.
            _sngResults_ColHeaderBottomBlockOffset = (_sngBottomMargin - _sngTopMargin) * 0.01
            _sngYPos += _sngResults_ColHeaderBottomBlockOffset     'Add small separator
            'Start writing Data under column headers
            SnapXPos(_sngLeftMargin)
            'Prepare parameters for covering all Data rows
            intMaxNumLines = 1
            sngRowHeight = pev.Graphics.MeasureString("ABCdefg10293", _fntDataLogFont).Height
            Dim sngTotalDataRowHeight As Single = sngRowHeight * intMaxNumLines

            For intDataRowIndex = 0 To _mainGALRORENRef.CITS_Data.Results_DataTable.Rows.Count - 1
                'Check if DataRow fits within page bounds
                boolDataRowCrossesBottomMargin = DataRow_MarginCollision(_sngBottomMargin - _sngFooterTopOffset - (_Footer.Height), _
                                                                                sngTotalDataRowHeight)
                'If any row does not fit within Bottom margin bounds, then get out of the loop and return
                If boolDataRowCrossesBottomMargin = True Then
                    pev.HasMorePages = True
                    _intResultsRowIndexToResumeFrom = intDataRowIndex
                    Exit For

                End If
                ' Same resume jump as the other row loops: the first iteration on a continuation
                ' page moves straight to the saved row.
                If _intResultsRowIndexToResumeFrom > -1 Then
                    intDataRowIndex = _intResultsRowIndexToResumeFrom
                    _intResultsRowIndexToResumeFrom = -1
                End If


                ' The board range bounds are fetched from the owner on every row.
                intFirstBoardRowIndex = _mainGALRORENRef.GetResultsFirstDataRowIndex()
                intLastBoardRowIndex = _mainGALRORENRef.GetResultsLastDataRowIndex()

                dtrCurrentDataTableRow = _mainGALRORENRef.CITS_Data.Results_DataTable.Rows(intDataRowIndex)
                ' Column 1 of the results table holds the text used both for filtering and for
                ' choosing the result icon.
                strOverAllResult = dtrCurrentDataTableRow(1).ToString
                blnCurrentRowDataIsToBePrinted = ShowDataOrNot(strOverAllResult)
                'blnCurrentRowDataIsToBePrinted will be updated if current row is within XRay measurement boundary.
                'In that case there will always be a data line printed for each measurement on all boards.
                'Then the data "To be printed or not" property does not apply for the XRay measurements.
                'But must show for thr Summary data rows.
                'Only when Boardstatus filter = All, print all boards,
                'When boardstatus filter = pass, don't print if failed results
                'and when boardstatus filter = fail, don't print if passed.
                If intDataRowIndex < intFirstBoardRowIndex OrElse intDataRowIndex > intLastBoardRowIndex Then
                    ' Example with board rows 3 to 10: rows 0 to 2 and from 11 on print whatever
                    ' the filter, rows 3 to 10 only when their column-1 text passes it.
                    blnCurrentRowDataIsToBePrinted = True
                End If
                If blnCurrentRowDataIsToBePrinted = True Then

                    '-Print Data icon if row is within measurement rows bewteen first and last data row                        
                    'Do for every datacell for both measurements and summary
                    For intResultColumnIndex = 0 To _ResultsColumnHeader_Name_And_Sizes_Array.Length - 1
                        'Now building Result Columns
                        'Only print overall result and any icon in very first data column - except for the last summary row
                        intDataTableColumnIndex = GetDataTableColumnIndex(_ResultsColumnHeader_Name_And_Sizes_Array(intResultColumnIndex).FullText)
                        'Do for intDataRowIndex within Measurement boundaries
                        If intDataRowIndex >= intFirstBoardRowIndex AndAlso _
                           intDataRowIndex <= intLastBoardRowIndex Then
                            ' Icons go in slot 0 only: result icons on board rows, the statistics
                            ' icon from two rows after the last board row, and none on the row
                            ' right after the board range. The DataTable column for each slot is
                            ' found by the slot's header name.
                            If intResultColumnIndex = 0 Then
                                PrintIcon_Results(pev, intResultColumnIndex, strOverAllResult)
                            End If
                        ElseIf intDataRowIndex >= (intLastBoardRowIndex + 2) Then
                            If intResultColumnIndex = 0 Then
                                PrintIcon_Stats(pev, intResultColumnIndex)
                            End If
                        End If
                        'Print data for every cell, inclusive icons
                        If intDataRowIndex < intFirstBoardRowIndex Then
                            ' Rows above the first board row are printed bold and centred; all
                            ' others are centred in the regular font.
                            PrintString_Results_Data_Text_CenterJustified_Bold(pev, intResultColumnIndex, _
                                                                               dtrCurrentDataTableRow.Item(intDataTableColumnIndex).ToString)
                        Else
                            PrintString_Results_Data_Text_CenterJustified(pev, intResultColumnIndex, _
                                                                          dtrCurrentDataTableRow.Item(intDataTableColumnIndex).ToString)
                        End If

                    Next

                    ' Only printed rows move y, so filtered rows leave no gap.
                    _sngYPos += sngTotalDataRowHeight
                End If
                SnapXPos(_sngLeftMargin)
                ' After the loop this is True only if the last row was reached; on the next page
                ' Process_Results_ColumnHeaderTextsAndSizes reads it to decide whether to move on
                ' to the next column set.
                If intDataRowIndex = _mainGALRORENRef.CITS_Data.Results_DataTable.Rows.Count - 1 Then
                    _blnResults_AllRowsPrinted_For_Current_Columns = True
                Else
                    _blnResults_AllRowsPrinted_For_Current_Columns = False
                End If

            Next



            ' Once set, the footnote goes under the rows of every results page until the section
            ' completes; its x comes from the first edge of the test-list separator array.
            If _blnIntermediateResultsExist_ResultsPageOnly = True Then
                _sngYPos += sngTotalDataRowHeight 'Add a line
                'Display a line explaining that passed status means intermediate res exists
                PrintString_TestList_Data_Text(pev, 0, _locStringResource.GetString("RESULT_PASS") & " ** :" & _locStringResource.GetString("RESULT_INTERMEDIATE_RES_PRESENT"))
            End If
            ' Both all column sets and all rows of the current set are needed; otherwise the
            ' section continues on another page.
            If _blnResults_AllColumnsPrinted = True AndAlso _blnResults_AllRowsPrinted_For_Current_Columns = True Then
                _blnResults_PrintCompleted = True
                _blnIntermediateResultsExist_ResultsPageOnly = False    'reset to inactive status again
            Else
                _blnResults_PrintCompleted = False
            End If
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & ex.StackTrace, True)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the results table to a text file: one line of column names, then each row the results
    ''' filter keeps, every cell followed by "|" so lines end with a separator. Rows outside the
    ''' board range are written whatever the filter, as in printing. Nothing is written when there
    ''' are no value rows.
    ''' </summary>
    Public Sub ExportResultsToTextFile(ByVal pstrFileName As String)
        Dim objStreamOut As System.IO.StreamWriter
        Dim strLineFeed As String
        Dim intColumn As Integer
        Dim intRow As Integer
        Dim strDataRowString As String
        Dim intCellActualValue As Integer
        Dim currentRow As DataRow
        'Cycle through array of headers

        'Create export text file

        If _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count = 0 Then
            MsgBox(_locStringResource.GetString("NO_DATA_TO_EXPORT"))
        Else
            ' This StreamWriter constructor creates the file or overwrites an existing one,
            ' writing UTF-8.
            objStreamOut = New System.IO.StreamWriter(pstrFileName)
            'Add first line with column headers.
            strLineFeed = ""
            For intColumn = 0 To _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1
                strLineFeed &= _mainGALRORENRef.CITS_Data.Results_DataTable.Columns(intColumn).ColumnName.ToString & "|"
            Next
            objStreamOut.WriteLine(strLineFeed)


            'Now add all datalog lines
            For intRow = 0 To _mainGALRORENRef.CITS_Data.Results_DataTable.Rows.Count - 1
                'Check if current row should be printed or not

                Dim intFirstBoardRowIndex As Integer = _mainGALRORENRef.GetResultsFirstDataRowIndex()
                ' Board range bounds are re-read for every row, as in the print loop.
                Dim intLastBoardRowIndex As Integer = _mainGALRORENRef.GetResultsLastDataRowIndex()
                currentRow = _mainGALRORENRef.CITS_Data.Results_DataTable.Rows(intRow)
                Dim strOverallResult As String = currentRow.Item(1).ToString
                ' The same filter as printing decides which rows reach the file.
                Dim blnCurrentRowDataIsToBePrinted As Boolean = ShowDataOrNot(strOverallResult)

                'blnCurrentRowDataIsToBePrinted will be updated if current row is within XRay measurement boundary.
                'In that case there will always be a data line printed for each measurement on all boards.
                'Then the data "To be printed or not" property does not apply for the XRay measurements.
                'But must show for thr Summary data rows.
                'Only when Boardstatus filter = All, print all boards,
                'When boardstatus filter = pass, don't print if failed results
                'and when boardstatus filter = fail, don't print if passed.
                If intRow < intFirstBoardRowIndex OrElse intRow > intLastBoardRowIndex Then
                    blnCurrentRowDataIsToBePrinted = True
                End If
                If blnCurrentRowDataIsToBePrinted = True Then
                    strDataRowString = ""
                    For intColumn = 0 To _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1
                        intCellActualValue = intColumn
                        If intRow < intFirstBoardRowIndex Then   'Summary info
                            strDataRowString &= currentRow.Item(intCellActualValue).ToString & "|"
                        Else    'In/Out Resistance measurement info
                            strDataRowString &= currentRow.Item(intCellActualValue).ToString & "|"
                        End If
                    Next
                    objStreamOut.WriteLine(strDataRowString)
                End If
            Next
            ' Closing flushes the buffered lines to the file.
            objStreamOut.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns the first results column whose name equals the argument; with no match the function
    ''' ends without Return and yields 0, the Integer default.
    ''' </summary>
    Private Function GetDataTableColumnIndex(ByVal columnName As String) As Integer
        Dim intColumnIndex As Integer
        For intColumnIndex = 0 To _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1
            If _mainGALRORENRef.CITS_Data.Results_DataTable.Columns(intColumnIndex).ColumnName = columnName Then
                Return intColumnIndex
            End If
        Next
    End Function
    ''' <summary>
    ''' Maps localized result words to 0 for untested or incomplete-untested, 1 for pass and 2 for
    ''' fail; any other text yields the Integer default 0.
    ''' </summary>
    Private Function Convert_VerboseResultToNumber(ByVal pstrResult As String) As Integer
        'Note that if ResChecked = 1, then conversion results may differ for the
        'Fail cases that contains failed indicator in a later measurment
        If pstrResult = _locStringResource.GetString("RESULT_INCOMPLETE_UNTESTED") Or _
            pstrResult = _locStringResource.GetString("RESULT_UNTESTED") Then
            Return 0
        ElseIf pstrResult = _locStringResource.GetString("RESULT_PASS") Then
            Return 1
        ElseIf pstrResult = _locStringResource.GetString("RESULT_FAIL") Then
            Return 2
        End If
    End Function
    ''' <summary>
    ''' Maps a numeric result code to its localized word, choosing the code table by the data-log
    ''' version: from 17.05 on, 2 means intermediate and 3 fail; below it, 2 means fail. Unknown
    ''' codes give "?????" and non-numeric input an empty string.
    ''' </summary>
    Private Function Convert_ResultNumberToVerbose(ByVal pstrResult As String) As String
        Dim strResultReturnVerbose As String = ""
        Dim GALRORENDataLogVer As New System.Version(_mainGALRORENRef.CITS_Data.CITS_DataLog_Version)
        If IsNumeric(pstrResult) Then
            If GALRORENDataLogVer >= New System.Version("17.05") Then
                Select Case CInt(pstrResult)
                    Case 0
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_UNTESTED")
                    Case 1
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_PASS")
                    Case 3
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_FAIL")
                    Case 2
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_INTERMEDIATE") 'Is a result intermediate in the results data table?
                    Case Else
                        strResultReturnVerbose = "?????"
                End Select
            ElseIf GALRORENDataLogVer < New System.Version("17.05") Then
                Select Case CInt(pstrResult)
                    Case 0
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_UNTESTED")
                    Case 1
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_PASS")
                    Case 2
                        strResultReturnVerbose = _locStringResource.GetString("RESULT_FAIL")
                    Case Else
                        strResultReturnVerbose = "?????"
                End Select
            End If
        End If
        Return strResultReturnVerbose
    End Function
    ''' <summary>
    ''' Chooses which DataTable columns this results page shows and measures their headers. Slots 0
    ''' and 1 hold DataTable columns 0 and 1 on every page; the remaining slots come from a start
    ''' column that depends on where the previous page left off.
    ''' </summary>
    Private Sub Process_Results_ColumnHeaderTextsAndSizes(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        'Before any calculations check filter change and column mode in order
        'to reduce necessary calculations and define where in datatable to start
        Dim intMaxNumLines As Integer = 0
        Dim intHeaderFieldIndex As Integer
        Dim intArrayIndex As Integer
        Dim strColumnName As String
        Dim intColumnNumber As Integer
        Dim intColumns_TotalCount As Long
        Dim intResults_PreviousPage_TotalFieldNumberToShow As Integer
        Dim intResults_SkipFirstDataColumnIndex As Integer
        Dim intDataTableColumnIndex As Integer


        ' Number of leading columns repeated at the left of every results page.
        intResults_SkipFirstDataColumnIndex = 2     'to skip repeating column prints
        'Once User changes filter a new set of columns would need to start at first column again.
        'Only start at intFieldId >0 when filter mode persists.
        intResults_PreviousPage_TotalFieldNumberToShow = 0
        ' A finished column set moves on: the new set starts after the last column printed.
        ' Example: 12 columns with column 5 last printed give an array of slots 0 to 7, holding
        ' columns 0, 1 and 6 to 11.
        If _blnResults_AllRowsPrinted_For_Current_Columns = True Then
            intResults_PreviousPage_TotalFieldNumberToShow = _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1 - _intResults_LastTestColumnIndexPrinted 'Used to get remaining
            intResults_PreviousPage_TotalFieldNumberToShow += 1 'Add one for bypassing the SKIP_DATA_AND_STATS_COLUMN
            _intResults_PreviousPageTotalFieldIndex = intResults_PreviousPage_TotalFieldNumberToShow
            intDataTableColumnIndex = _intResults_LastTestColumnIndexPrinted + 1 'Next column after the one that overshoot last time
            _intResults_PreviousPageDataTableStartColumn = intDataTableColumnIndex
        ElseIf _blnResults_AllRowsPrinted_For_Current_Columns = False Then
            ' No set has overflowed yet: every column from 2 on is offered, so the array gets one
            ' slot per table column.
            If _intResults_LastTestColumnIndexPrinted = 0 Then                         'First page, there was not yet a crash of pagewidth
                intResults_PreviousPage_TotalFieldNumberToShow = _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1
                _intResults_PreviousPageTotalFieldIndex = intResults_PreviousPage_TotalFieldNumberToShow
                intDataTableColumnIndex = 2 'First Data column between Icon and OverallResult on DataTable
                _intResults_PreviousPageDataTableStartColumn = intDataTableColumnIndex
            Else    'Results section have more than one page
                ' Rows of the current set continue on a new page: the saved size and start column
                ' rebuild the same header.
                intResults_PreviousPage_TotalFieldNumberToShow = _intResults_PreviousPageTotalFieldIndex
                intDataTableColumnIndex = _intResults_PreviousPageDataTableStartColumn
            End If
        End If
        ' ReDim gives indices 0 to the computed value, one more slot than that number.
        ReDim _ResultsColumnHeader_Name_And_Sizes_Array(intResults_PreviousPage_TotalFieldNumberToShow)
        'First Icon column, then Result column then all other datatable columns
        intArrayIndex = 0
        ' The two fixed columns are measured in the same way as the data columns below.
        For intColumnNumber = 0 To intResults_SkipFirstDataColumnIndex - 1
            strColumnName = _mainGALRORENRef.CITS_Data.Results_DataTable.Columns(intColumnNumber).ColumnName
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).FullText = strColumnName
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).TextArray = _
                CStringAndBitmapTools.SplitString(strColumnName, 12)
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).TextArrayWidth = _
                CStringAndBitmapTools.GetLongestString(pev, _fntDataLogFont, _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).TextArray)
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).FullTextWidth = pev.Graphics.MeasureString(_ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).FullText, _fntDataLogFont).Width
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).FullTextHeight = pev.Graphics.MeasureString(_ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).FullText, _fntDataLogFont).Height
            _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).UseFull_SingleLine_Text = False
            'Update the max number of virtual lines of text for header - this will set the height of column header rectangle
            If _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).TextArray.Length >= intMaxNumLines Then
                intMaxNumLines = _ResultsColumnHeader_Name_And_Sizes_Array(intColumnNumber).TextArray.Length
            End If
            intArrayIndex += 1
        Next
        'Sets the Datatable startcolumn to be checked -first one that barely fits on a page, or just the next one
        intColumns_TotalCount = _mainGALRORENRef.CITS_Data.Results_DataTable.Columns.Count - 1
        ' Columns from the start column to the last fill slots 2 onward in order; the width pass
        ' later cuts those that do not fit.
        For intColumnNumber = intDataTableColumnIndex To intColumns_TotalCount
            strColumnName = _mainGALRORENRef.CITS_Data.Results_DataTable.Columns(intColumnNumber).ColumnName
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).FullText = strColumnName
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).TextArray = _
                CStringAndBitmapTools.SplitString(strColumnName, 12)
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).TextArrayWidth = _
                CStringAndBitmapTools.GetLongestString(pev, _fntDataLogFont, _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).TextArray)
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).FullTextWidth = pev.Graphics.MeasureString(_ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).FullText, _fntDataLogFont).Width
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).FullTextHeight = pev.Graphics.MeasureString(_ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).FullText, _fntDataLogFont).Height
            _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).UseFull_SingleLine_Text = False
            'Update the max number of virtual lines of text for header - this will set the height of column header rectangle
            If _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).TextArray.Length >= intMaxNumLines Then
                intMaxNumLines = _ResultsColumnHeader_Name_And_Sizes_Array(intArrayIndex).TextArray.Length
            End If
            intArrayIndex += 1
        Next

        ReDim _ResultsColHeaderSeparatorPos(UBound(_ResultsColumnHeader_Name_And_Sizes_Array) + 1)

        'Get height of the block, based upon amount of text lines and add to _sngColumnHeaderCellPadding
        Dim sngMaxHeightOfTallestColumn As Single = 0
        Dim sngVirtualLineHeight As Single
        ' Block height is the first slot's line height times the most pieces in any slot, plus
        ' twice the header padding.
        sngVirtualLineHeight = _ResultsColumnHeader_Name_And_Sizes_Array(0).FullTextHeight
        sngMaxHeightOfTallestColumn = sngVirtualLineHeight * intMaxNumLines
        _sngResults_ColHeaderBlockHeight = sngMaxHeightOfTallestColumn + (_sngColumnHeaderCellPadding * 2)
    End Sub
    ''' <summary>
    ''' Measures the results columns for this page, finds the first slot past the right margin,
    ''' records the last DataTable column that fits, and cuts the header arrays to the slots that
    ''' fit. It sets _blnResults_AllColumnsPrinted when nothing was cut.
    ''' </summary>
    Private Sub Process_Results_MinColHeaderSeparatorPos(ByRef pev As System.Drawing.Printing.PrintPageEventArgs)
        'Adjust fonts later to fit
        Try
            Dim sngCurrentSeparPos As Single
            Dim sngMaxNamedColWidth, sngMaxDataColWidth As Single
            Dim intTotalColWidth As Single
            Dim sngMaxPossiblePageWidth As Single
            Dim blnColumnOverShootsRightPageMargin As Boolean
            Dim intColumnIndexAtCrash As Integer
            Dim strSelectedResultsColumnFieldName_AtCrash As String

            Dim intSecondDataRowColumnIndex As Integer ' Column 3 is second index in datatable and is the only positon for one board results

            Const intDataTableStartColumnIndex = 2   'One for button icons column and one for overall result column
            Dim strMessage As String

            Dim intColumnSizeIndex As Integer
            Dim intIconWidth As Integer

            ReDim _ResultsColHeaderSeparatorPos(UBound(_ResultsColumnHeader_Name_And_Sizes_Array) + 1)
            'Find max column width
            sngCurrentSeparPos = 0

            'Get max possible page width
            sngMaxPossiblePageWidth = _sngLeftMargin + (_sngRightMargin - _sngLeftMargin)
            blnColumnOverShootsRightPageMargin = False
            'Add extra space on first column to make room for icon

            _ResultsColHeaderSeparatorPos(0) = _sngLeftMargin
            intIconWidth = 0
            ' Slots 0 and 1 are measured from DataTable columns 0 and 1, and slot 0 adds the icon
            ' width; these two are never checked against the right margin.
            For intColumnSizeIndex = 0 To 1  'There is two fields i.e. Icon and Overall result columns
                sngMaxNamedColWidth = _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).TextArrayWidth
                If intColumnSizeIndex = 0 Then
                    intIconWidth = _IconSize.Width
                    sngMaxDataColWidth = GetMaxDataStringWidth_Results(pev, intColumnSizeIndex) + intIconWidth
                Else
                    sngMaxDataColWidth = GetMaxDataStringWidth_Results(pev, intColumnSizeIndex)
                End If
                'Check if MaxDataWidth is wider than natural full name width
                If sngMaxDataColWidth >= sngMaxNamedColWidth Then
                    If sngMaxDataColWidth >= _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullTextWidth Then
                        _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = True
                    Else
                        _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    End If
                    intTotalColWidth = sngMaxDataColWidth
                Else
                    _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    intTotalColWidth = sngMaxNamedColWidth
                End If

                'Set _ResultsColHeaderSeparatorPos for one ahead (right side of font)
                _ResultsColHeaderSeparatorPos(intColumnSizeIndex + 1) = _ResultsColHeaderSeparatorPos(0) + sngCurrentSeparPos + intTotalColWidth + _sngColumnHeaderCellPadding * 2

                sngCurrentSeparPos += _ResultsColHeaderSeparatorPos(intColumnSizeIndex + 1) - _ResultsColHeaderSeparatorPos(intColumnSizeIndex)
            Next
            'OK, rest depends on whether all data is printed or crash occurred at first page
            'In case of page rash in second or more page the intDataTableStartPosistion is where to start

            intSecondDataRowColumnIndex = intDataTableStartColumnIndex
            ' Picks the DataTable column measured for slot 2. While rows are still pending it is
            ' the start column of the set that the header was built from (column 2 on the first
            ' set). Once a column set has finished and LTC is above zero, it is LTC + 1, the first
            ' column of the new set.
            If _blnResults_AllRowsPrinted_For_Current_Columns = False Then    'This blnAllfieldsChecked = true after every page print on Results
                intSecondDataRowColumnIndex = _intResults_PreviousPageDataTableStartColumn
            ElseIf _blnResults_AllRowsPrinted_For_Current_Columns = True AndAlso _intResults_LastTestColumnIndexPrinted > 0 Then
                intSecondDataRowColumnIndex = _intResults_LastTestColumnIndexPrinted + 1
            End If
            ' From slot 2 on, slot i is measured from the DataTable column in
            ' intSecondDataRowColumnIndex, which rises by one per slot, so it follows the column
            ' that slot holds.
            For intColumnSizeIndex = intDataTableStartColumnIndex To UBound(_ResultsColumnHeader_Name_And_Sizes_Array)
                sngMaxNamedColWidth = _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).TextArrayWidth
                sngMaxDataColWidth = GetMaxDataStringWidth_Results(pev, intSecondDataRowColumnIndex)

                If sngMaxDataColWidth >= sngMaxNamedColWidth Then
                    If sngMaxDataColWidth >= _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).FullTextWidth Then
                        _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = True
                    Else
                        _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    End If
                    intTotalColWidth = sngMaxDataColWidth
                Else
                    _ResultsColumnHeader_Name_And_Sizes_Array(intColumnSizeIndex).UseFull_SingleLine_Text = False
                    intTotalColWidth = sngMaxNamedColWidth
                End If

                'Set _ResultsColHeaderSeparatorPos for one ahead (right side of font)
                _ResultsColHeaderSeparatorPos(intColumnSizeIndex + 1) = _ResultsColHeaderSeparatorPos(0) + sngCurrentSeparPos + intTotalColWidth + _sngColumnHeaderCellPadding * 2

                'Save values if page crash occurs
                If blnColumnOverShootsRightPageMargin = False AndAlso _ResultsColHeaderSeparatorPos(intColumnSizeIndex + 1) > _sngRightMargin Then
                    ' Example on a first set: slots 2 to 4 fit and slot 5 does not, so the last
                    ' fitting slot is 4 and, with slot equal to column there, column 4 is
                    ' recorded. On a later set that starts after column 5, slot 5 overflowing
                    ' gives 5 + (4 − 1) = 8, the column sitting in slot 4.
                    blnColumnOverShootsRightPageMargin = True
                    intColumnIndexAtCrash = intColumnSizeIndex - 1    'This is the the last column within header array index and remaining DT column IDs
                    ' While the rows of one set continue over several pages, the recorded column
                    ' was already set on the set's first page and is left unchanged.
                    If _intResults_LastTestColumnIndexPrinted > 0 Then
                        If _blnResults_AllRowsPrinted_For_Current_Columns = True Then
                            _intResults_LastTestColumnIndexPrinted += (intColumnIndexAtCrash - 1)
                        End If
                    Else    'First Run
                        _intResults_LastTestColumnIndexPrinted += intColumnIndexAtCrash
                    End If
                    strSelectedResultsColumnFieldName_AtCrash = _ResultsColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash).FullText 'This should be the last result column that barely will fit
                End If
                sngCurrentSeparPos += _ResultsColHeaderSeparatorPos(intColumnSizeIndex + 1) - _ResultsColHeaderSeparatorPos(intColumnSizeIndex)
                ' Keeps the measured DataTable column in step with the next slot.
                intSecondDataRowColumnIndex += 1
            Next
            'See if total width is over the page width available
            Dim sngLastColumnRightEndPos As Single
            ' Right end of all measured columns; past the right margin the arrays are cut.
            sngLastColumnRightEndPos = _sngLeftMargin + sngCurrentSeparPos
            'Chop additional columns and update settings array
            'The column that overshoots the page width is actually not plottet anything. But the column before it
            'will have extra member indicating where the last page column printout is starting. The other column names 
            'including the the one that overshoots bounds is not used anywhere beyond this code so this member variable
            'for the column that overshoots page width is superflous and not used anywhere.
            'To save on processing time the rows that would fall into page right margin bounds will not be processed
            'wasting unnecessary time
            If sngLastColumnRightEndPos > sngMaxPossiblePageWidth Then  'This means the first data table column index

                ' Keeps slots 0 to the last fitting slot and the separators up to that slot's
                ' right edge.
                ReDim Preserve _ResultsColumnHeader_Name_And_Sizes_Array(intColumnIndexAtCrash)
                ReDim Preserve _ResultsColHeaderSeparatorPos(intColumnIndexAtCrash + 1)

                _blnResults_AllColumnsPrinted = False

            Else
                _blnResults_AllColumnsPrinted = True ' All results fields are printed all columns all rows
            End If

        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & ex.StackTrace, True)
        End Try

    End Sub
    ''' <summary>
    ''' Builds one test-info record per row for the first board: rows are read until Board_Serial
    ''' differs from row 0's, and each record's test number is its row position plus one.
    ''' </summary>
    Private Function BuildTestInfoArrayList() As ArrayList
        Dim strBoardSerialCompareBefore As String
        Dim strBoardSerialCompareAfter As String
        Dim strOverAllResult As String
        Dim arlResultRows As New ArrayList
        Dim i As Integer

        Dim udtCurrentTestInfoRow As MStructs.UDTTestInfo

        strBoardSerialCompareBefore = ""
        strBoardSerialCompareAfter = ""
        strOverAllResult = ""
        Dim strLayer As String = ""
        Dim strNominal_Ohms As String = ""
        Dim strTol_Minus As String = ""
        Dim strTol_Plus As String = ""

        For i = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
            If i = 0 Then
                strBoardSerialCompareBefore = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            End If
            strBoardSerialCompareAfter = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            strLayer = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Layer
            strNominal_Ohms = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Nominal_Ohms
            strTol_Plus = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Tol_Plus
            strTol_Minus = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Tol_Minus
            If strBoardSerialCompareAfter <> strBoardSerialCompareBefore Then
                Exit For
            Else
                'We know we have another testNumber then last round
                udtCurrentTestInfoRow._strTestNumber = CStr(i + 1)
                udtCurrentTestInfoRow._strTestLayer = strLayer
                udtCurrentTestInfoRow._strZ_Nominal = strNominal_Ohms
                udtCurrentTestInfoRow._strZ_Tol_Minus = strTol_Minus
                udtCurrentTestInfoRow._strZ_Tol_Plus = strTol_Plus
                arlResultRows.Add(udtCurrentTestInfoRow)
            End If
        Next
        Return arlResultRows
    End Function
    ''' <summary>
    ''' Lists the serial at each change between consecutive rows, so serials A, A, B, A give A, B,
    ''' A.
    ''' </summary>
    Private Function BuildSerialNumberArray() As ArrayList
        Dim arlSerialNumbers As New ArrayList
        Dim strBoardSerialCompareBefore As String
        Dim strBoardSerialCompareAfter As String
        Dim i As Integer
        strBoardSerialCompareBefore = ""
        strBoardSerialCompareAfter = ""

        For i = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
            strBoardSerialCompareAfter = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl(i).Board_Serial
            If strBoardSerialCompareAfter <> strBoardSerialCompareBefore Then
                arlSerialNumbers.Add(strBoardSerialCompareAfter)
                strBoardSerialCompareBefore = strBoardSerialCompareAfter
            End If
        Next
        Return arlSerialNumbers
    End Function
    ''' <summary>
    ''' Cursor setters; the y versions jump to the top margin or to the bottom of a section's header
    ''' block.
    ''' </summary>
    Private Sub SnapXPos(ByVal PositionX As Single)
        _sngXPos = PositionX
    End Sub
    Private Sub SnapXToLeftMargin()
        _sngXPos = _sngLeftMargin
    End Sub
    ''' <summary>
    ''' Sets x to half the right-margin coordinate.
    ''' </summary>
    Private Sub SnapXToCenterPage()
        _sngXPos = _sngRightMargin / 2
    End Sub
    Private Sub SnapXToRightMargin()
        _sngXPos = _sngRightMargin
    End Sub
    Private Sub SnapYPosToTopMargin()
        _sngYPos = _sngTopMargin
    End Sub
    Private Sub SnapYPosToBottomResultsColumnHeader()
        _sngYPos = _sngResults_ColHeaderBlockBottom
    End Sub
    Private Sub SnapYPosToBottomTestListColumnHeader()
        _sngYPos = _sngTestList_ColHeaderBlockBottom
    End Sub
    Private Sub SnapYPosToBottomDataLogColumnHeader()
        _sngYPos = _sngDataLog_ColHeaderBlockBottom
    End Sub

    ''' <summary>
    ''' Loads the embedded structure icon from the executing assembly on each call and draws it at
    ''' the column's left edge on the current row.
    ''' </summary>
    Private Sub PrintIcon_Structure_TestList(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pintColumn As Integer)
        Dim bmpIcon As Bitmap
        bmpIcon = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.Structure.png"))
        pev.Graphics.DrawImage(bmpIcon, _TestListColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
    End Sub
    Private Sub PrintIcon_Structure_DataLog(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pintColumn As Integer)
        Dim bmpIcon As Bitmap
        bmpIcon = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.Structure.png"))

        pev.Graphics.DrawImage(bmpIcon, _DataLogColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
    End Sub
    ''' <summary>
    ''' Loads the embedded statistics icon on each call and draws it at the results column's left
    ''' edge on the current row.
    ''' </summary>
    Private Sub PrintIcon_Stats(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pintColumn As Integer)
        Dim bmpIcon As Bitmap
        bmpIcon = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.Stats.png"))

        pev.Graphics.DrawImage(bmpIcon, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
    End Sub


    ''' <summary>
    ''' Loads all three result icons on each call and draws the one matching the result text; the
    ''' pass word with "**" appended also draws the pass icon and turns on the intermediate
    ''' footnote. Text that matches no case draws no icon.
    ''' </summary>
    Private Sub PrintIcon_Results(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pintColumn As Integer, ByVal strResult As String)
        Dim bmpIconUntested As Bitmap
        Dim bmpIconPass As Bitmap
        Dim bmpIconFail As Bitmap
        'Remember to repeat loading icons for each page
        bmpIconUntested = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.UnTested.png"))
        bmpIconPass = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.Pass.png"))
        bmpIconFail = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("CITSDRGPro.Fail.png"))


        Select Case strResult
            Case _locStringResource.GetString("RESULT_INCOMPLETE_UNTESTED")
                pev.Graphics.DrawImage(bmpIconUntested, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
            Case _locStringResource.GetString("RESULT_UNTESTED")
                pev.Graphics.DrawImage(bmpIconUntested, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
            Case _locStringResource.GetString("RESULT_PASS")
                pev.Graphics.DrawImage(bmpIconPass, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
            Case _locStringResource.GetString("RESULT_PASS") & "**"
                pev.Graphics.DrawImage(bmpIconPass, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
                _blnIntermediateResultsExist_ResultsPageOnly = True
            Case _locStringResource.GetString("RESULT_FAIL")
                pev.Graphics.DrawImage(bmpIconFail, _ResultsColHeaderSeparatorPos(pintColumn), _sngYPos, _IconSize.Width, _IconSize.Height)
        End Select
    End Sub

    ''' <summary>
    ''' Text starts one icon width right of the column's left edge, leaving room for the icon drawn
    ''' there.
    ''' </summary>
    Private Sub PrintString_TestList_Data_Text_WithIconOffset(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                            ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _TestListColHeaderSeparatorPos(pintColumn) + _IconSize.Width, _TestListColHeaderSeparatorPos(pintColumn + 1), _
                                         pstrData)
    End Sub
    ''' <summary>
    ''' Results counterpart of the offset helper, using the results separators.
    ''' </summary>
    Private Sub PrintString_Result_Data_Text_WithIconOffset(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                            ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _ResultsColHeaderSeparatorPos(pintColumn) + _IconSize.Width, _ResultsColHeaderSeparatorPos(pintColumn + 1), _
                                         pstrData)
    End Sub
    ''' <summary>
    ''' Plain test-list cell text at the column's left edge plus the cell inset; also used for the
    ''' results footnote line.
    ''' </summary>
    Private Sub PrintString_TestList_Data_Text(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                             ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _TestListColHeaderSeparatorPos(pintColumn), _TestListColHeaderSeparatorPos(pintColumn + 1), _
                                      pstrData)
    End Sub
    ''' <summary>
    ''' Left-justified text inside a results column.
    ''' </summary>
    Private Sub PrintString_Results_Data_Text_LeftJustified(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                            ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _ResultsColHeaderSeparatorPos(pintColumn), _ResultsColHeaderSeparatorPos(pintColumn + 1), _
                                    pstrData)
    End Sub
    ''' <summary>
    ''' Centred text inside a results column, in the regular data font.
    ''' </summary>
    Private Sub PrintString_Results_Data_Text_CenterJustified(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                           ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_CenterJustifiedText(pev, _ResultsColHeaderSeparatorPos(pintColumn), _ResultsColHeaderSeparatorPos(pintColumn + 1), _
                                     pstrData)


    End Sub
    ''' <summary>
    ''' Centred bold text inside a results column, used for rows above the first board row.
    ''' </summary>
    Private Sub PrintString_Results_Data_Text_CenterJustified_Bold(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                           ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_CenterJustifiedText_Bold(pev, _ResultsColHeaderSeparatorPos(pintColumn), _ResultsColHeaderSeparatorPos(pintColumn + 1), _
                                     pstrData)
    End Sub

    ''' <summary>
    ''' Data-log first-column text, shifted right by the icon width.
    ''' </summary>
    Private Sub PrintString_DataLog_Data_Text_WithIconOffset(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                          ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _DataLogColHeaderSeparatorPos(pintColumn) + _IconSize.Width, _DataLogColHeaderSeparatorPos(pintColumn + 1), _
                                       pstrData)
    End Sub
    ''' <summary>
    ''' Data-log cell text at the column's left edge plus the cell inset.
    ''' </summary>
    Private Sub PrintString_DataLog_Data_Text(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                       ByVal pintColumn As Integer, ByVal pstrData As String)
        PrintString_LeftJustifiedText(pev, _DataLogColHeaderSeparatorPos(pintColumn), _DataLogColHeaderSeparatorPos(pintColumn + 1), _
                                     pstrData)
    End Sub


    ''' <summary>
    ''' Draws at the left bound plus half the cell padding (2 units with padding 4) on the current
    ''' row; the text is not clipped to the right bound.
    ''' </summary>
    Private Sub PrintString_LeftJustifiedText(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                              ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                              ByVal pstrData As String)
        _brshFontBrush.Color = _clr_Text
        SnapXPos(sngLeftBound)
        pev.Graphics.DrawString(pstrData, _fntDataLogFont, _brshFontBrush, _sngXPos + (_sngCellPadding / 2), _sngYPos)
    End Sub
    ''' <summary>
    ''' Colour overload; the colour stays on the shared brush until another helper sets it again.
    ''' </summary>
    Private Sub PrintString_LeftJustifiedText(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                              ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                              ByVal pstrData As String, ByVal clr As Color)
        _brshFontBrush.Color = clr
        SnapXPos(sngLeftBound)
        pev.Graphics.DrawString(pstrData, _fntDataLogFont, _brshFontBrush, _sngXPos + (_sngCellPadding / 2), _sngYPos)
    End Sub
    ''' <summary>
    ''' Centres text in the bounds: x = left + (width − text width) / 2 + 2. Example with bounds 100
    ''' to 160 and text 20 wide: 100 + 30 − 10 + 2 = 122.
    ''' </summary>
    Private Sub PrintString_CenterJustifiedText(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                              ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                              ByVal pstrData As String)
        Dim sngBoundsWidth As Single
        Dim sFlags As New StringFormat
        ' Trailing spaces are measured too, and the 300 by 300 layout box bounds the measurement.
        sFlags.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        Dim rfSize As New SizeF(300, 300)
        sngBoundsWidth = sngRightBound - sngLeftBound 'This is a constant

        SnapXPos(sngLeftBound)
        _brshFontBrush.Color = _clr_Text
        _sngXPos += (sngBoundsWidth / 2) - (pev.Graphics.MeasureString(pstrData, _fntDataLogFont, rfSize, sFlags).Width / 2)

        pev.Graphics.DrawString(pstrData, _fntDataLogFont, _brshFontBrush, _sngXPos + (_sngCellPadding / 2), _sngYPos)

    End Sub
    Private Sub PrintString_CenterJustifiedText_Bold(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                             ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                             ByVal pstrData As String)

        Dim sngBoundsWidth As Single
        sngBoundsWidth = sngRightBound - sngLeftBound 'This is a constant

        SnapXPos(sngLeftBound)
        _brshFontBrush.Color = _clr_Text
        'Measured with the bold header font, unlike the normal font CenterJust routine.
        _sngXPos += (sngBoundsWidth / 2) - (pev.Graphics.MeasureString(pstrData, _fntDataLogHeaderFont).Width / 2)
        ' Drawn in the bold header font at the position worked out above.
        pev.Graphics.DrawString(pstrData, _fntDataLogHeaderFont, _brshFontBrush, _sngXPos + (_sngCellPadding / 2), _sngYPos)

    End Sub

    ''' <summary>
    ''' Right-aligns: the text ends half a padding (2 units) inside the right bound. Example with
    ''' right bound 200 and text 30 wide: x = 200 − 30 − 2 = 168.
    ''' </summary>
    Private Sub PrintString_RightJustifiedText(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                           ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                           ByVal pstrData As String)
        Dim sngBoundsWidth As Single
        sngBoundsWidth = Math.Abs(sngRightBound - sngLeftBound)

        SnapXPos(sngRightBound)
        _brshFontBrush.Color = _clr_Text
        _sngXPos -= pev.Graphics.MeasureString(pstrData, _fntDataLogFont).Width      'Shift from right edge of column to start of text
        _sngXPos -= (_sngCellPadding / 2)

        pev.Graphics.DrawString(pstrData, _fntDataLogFont, _brshFontBrush, _sngXPos, _sngYPos)
    End Sub
    ''' <summary>
    ''' Same right alignment with a given colour left on the shared brush.
    ''' </summary>
    Private Sub PrintString_RightJustifiedText(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                          ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                          ByVal pstrData As String, ByVal clr As Color)
        Dim sngBoundsWidth As Single
        sngBoundsWidth = Math.Abs(sngRightBound - sngLeftBound)

        SnapXPos(sngRightBound)
        _brshFontBrush.Color = clr
        _sngXPos -= pev.Graphics.MeasureString(pstrData, _fntDataLogFont).Width      'Shift from right edge of column to start of text
        _sngXPos -= (_sngCellPadding / 2)

        pev.Graphics.DrawString(pstrData, _fntDataLogFont, _brshFontBrush, _sngXPos, _sngYPos)
    End Sub

    ''' <summary>
    ''' True when a block of the given height starting at the current y would reach or pass the
    ''' limit.
    ''' </summary>
    Private Function HeaderBlock_MarginCollision(ByVal psngBottomMargin As Single, ByVal psngColHeaderBlockHeight As Single) As Boolean
        Dim sngTempYPos As Single = _sngYPos
        Dim blnCollision As Boolean = False
        If sngTempYPos + psngColHeaderBlockHeight >= psngBottomMargin Then
            blnCollision = True
        End If
        Return blnCollision
    End Function

    ''' <summary>
    ''' True when the next row would reach or pass the limit, so a row ending exactly on the limit
    ''' also goes to the next page.
    ''' </summary>
    Private Function DataRow_MarginCollision(ByVal psngBottomMargin As Single, ByVal psngRowHeight As Single) As Boolean
        Dim sngTempYPos As Single = _sngYPos
        Dim blnCollision As Boolean = False
        If sngTempYPos + psngRowHeight >= psngBottomMargin Then
            blnCollision = True
        Else
            blnCollision = False
        End If
        Return blnCollision
    End Function

    ''' <summary>
    ''' Resets the page count, section flags and every paging tracker; −1 marks no saved resume row
    ''' and no saved column-set values.
    ''' </summary>
    Private Sub NewPrintJobResetVariables()
        _intPageNo = 0
        If _cboPageNoRef Is Nothing = False Then
            _cboPageNoRef.Items.Clear()
        End If
        _blnSummary_PrintCompleted = False
        _blnTestList_PrintCompleted = False
        _blnResults_PrintCompleted = False
        _blnDataLog_PrintCompleted = False
        'Results printing controls
        _intResults_LastTestColumnIndexPrinted = 0
        _blnResults_AllColumnsPrinted = False
        _blnResults_AllRowsPrinted_For_Current_Columns = False
        _intResultsRowIndexToResumeFrom = -1
        _intResults_PreviousPageTotalFieldIndex = -1
        _intResults_PreviousPageDataTableStartColumn = -1
        'Datalog printing control
        _intDataLogRowIndexToResumeFrom = -1
        _intTestListRowIndexToResumeFrom = -1
    End Sub
    ''' <summary>
    ''' Returns whether any section after the given one is still enabled, in the order summary, test
    ''' list, results, data log; the data log is always treated as last.
    ''' </summary>
    Private Function IsCurrentSectionLastToBePrinted(ByVal peSection As MEnums.eDATA_SECTION) As Boolean
        'Sends signal to stop printing at last section activated by user
        Dim blnIsLastSectionToBePrinted As Boolean = True
        'Start to disqualify alternatives regarding Summary section as last section to be printed,
        'and send back True if resp. section is visiable and is not the last one to be printed

        If peSection = MEnums.eDATA_SECTION.SUMMARY Then
            If _mainGALRORENRef.GeneralOptionsSettings.Show_Tests = True OrElse
               _mainGALRORENRef.GeneralOptionsSettings.Show_Results = True OrElse
               _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog = True Then
                blnIsLastSectionToBePrinted = False
            End If
        End If
        If peSection = MEnums.eDATA_SECTION.TESTLIST Then
            If _mainGALRORENRef.GeneralOptionsSettings.Show_Results = True OrElse
               _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog = True Then
                blnIsLastSectionToBePrinted = False
            End If
        End If
        If peSection = MEnums.eDATA_SECTION.RESULTS Then
            If _mainGALRORENRef.GeneralOptionsSettings.Show_Datalog = True Then
                blnIsLastSectionToBePrinted = False
            End If
        End If
        If peSection = MEnums.eDATA_SECTION.DATALOG Then
            blnIsLastSectionToBePrinted = True
        End If
        Return blnIsLastSectionToBePrinted
    End Function
    ''' <summary>
    ''' Finds the widest printed value of one field across the value rows; it sizes both the test
    ''' list and data log columns. Numbers in numeric fields are formatted at the current precision
    ''' first, so the width matches the printed text; an empty or other value is measured as it
    ''' stands. Unknown field IDs and an empty collection give 0,
    ''' leaving the header width to decide.
    ''' </summary>
    Private Function GetMaxDataStringWidth(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal Field As CCITS_DataFieldHeader) As Single
        ' Starts at 0, which is returned when no row gives a value.
        Dim strDataValue As String = ""
        Dim sngMaxDataStringWidth As Single = 0
        Dim intRowIndex As Integer
        For intRowIndex = 0 To _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Count - 1
            'Each testvalueobject in testsrowcoll
            Select Case Field.FieldID
                ' Each field ID reads the matching property of every value row and keeps the
                ' widest measured text in the data font.
                Case MEnums.eCOLUMN_LABEL.Index
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Index
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                ' Station keeps the width of the last row's value, not the largest.
                Case MEnums.eCOLUMN_LABEL.Station
                    'For Station all rows contain the same content.
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Station
                    sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                Case MEnums.eCOLUMN_LABEL.Description
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Description
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Z_Nominal
                    'Format size up to # of numbers specified in property field
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Nominal_Ohms
                    ' Numeric fields like this one are measured after the same Format call used
                    ' when printing, so the width matches the printed digits.
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Layer
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Layer
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Tol_plus
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Tol_Plus
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Tol_minus
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Tol_Minus
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Vp
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Vp
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Loss_Comp
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Loss_Comp
                    ' Loss compensation goes through FormatNumberContainedInString, so its
                    ' measured width includes the trailing space that call adds.
                    If _intNumberPrecision > 0 Then
                        strDataValue = FormatNumberContainedInString((strDataValue))
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Method
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Method
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Differential_Structure
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Differential_Structure
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Horizontal
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Horizontal
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Range_Vertical
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Range_Vertical
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Probe_Length
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Probe_Length
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Test_From
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Test_From
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Test_To
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Test_To
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                ' Result text is measured as stored.
                Case MEnums.eCOLUMN_LABEL.Result
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Result
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Average
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Average
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.SD
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).SD
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Max_Ohms
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Max_Ohms
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Min_Ohms
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Min_Ohms
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Odd_Mode
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Odd_Mode
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Even_Mode
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Even_Mode
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                ' Identity and text fields such as this are measured as stored, without precision
                ' formatting.
                Case MEnums.eCOLUMN_LABEL.Barcode
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Barcode
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Board_Serial
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Board_Serial
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Date_Code
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Date_Code
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Operator_Name
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Operator_Name
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Job_Number
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Job_Number
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Date_d_m_y
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Date_d_m_y
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Time
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Time
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Customer
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Customer
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Board_Type
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Board_Type
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Part_Number
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Part_Number
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.User_Field_1
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).User_Field_1
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.User_Field_2
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).User_Field_2
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.User_Field_3
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).User_Field_3
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.User_Field_4
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).User_Field_4
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Revision_Number
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Revision_Number
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Instrument_CITS_Serial
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Instrument_CITS_Serial
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Channel
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Channel
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Side
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Side
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Group
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Group
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Spread_Z
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Spread_Z
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Zs
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Zs
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Unbalance_Limit
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Unbalance_Limit
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Unbalance
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Unbalance
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Probe_ID
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Probe_ID
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Loss_Comp_Start
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Loss_Comp_Start
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.XTalk
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).XTalk
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Valid_Cal
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Valid_Cal
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Instrument_TDRType
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Instrument_TDRType
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Crosstalk_Limit
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Crosstalk_Limit
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Crosstalk_Test
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Crosstalk_Test
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Coupon_Length
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Coupon_Length
                    If _intNumberPrecision > 0 AndAlso IsNumeric(strDataValue) Then
                        strDataValue = Format(CSng(strDataValue), _strNumberFormat)
                    End If
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Instrument_Class
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Instrument_Class
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE1En
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE1En
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE2En
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE2En
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE1ZNom
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE1ZNom
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE2ZNom
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE2ZNom
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE1At
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE1At
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE2At
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE2At
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPEZ1
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPEZ1
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPEZ2
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPEZ2
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE1TolPlus
                    ' The LPE tolerance fields are measured as stored, without precision
                    ' formatting.
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE1_TolPlus
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE1TolMinus
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE1_TolMinus
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE2TolPlus
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE2_TolPlus
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LPE2TolMinus
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE2_TolMinus
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.LossMethod
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Loss_Method
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.SpringStructNumber
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).StructNum
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.IntTolEnabled_En
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Int_Tol_En
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.IntTolPass
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Int_Tol_Pass
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.IntTolFail
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Int_Tol_Fail
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.COND_LowFreq_ImpTol1Pass
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE_I_Tol1Pass
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.COND_LowFreq_ImpTol1Fail
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE_I_Tol1Fail
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.COND_HighFreq_ImpTol2Pass
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE_I_Tol2Pass
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.COND_HighFreq_ImpTol2Fail
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).LPE_I_Tol2Fail
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.CommonZ
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).CommonZ
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Max_Min_Tol
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Max_Min_Tol
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.Max_Min
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).Max_Min
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.SPC1
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).SPC1
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case MEnums.eCOLUMN_LABEL.SPC2
                    strDataValue = _mainGALRORENRef.CITS_Data.DataLog_ValuesRowColl.Item(intRowIndex).SPC2
                    If pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width >= sngMaxDataStringWidth Then
                        sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
                    End If
                Case Else
                    Dim st As New StackTrace()
                    Dim sf As StackFrame = st.GetFrame(0)
            End Select
        Next
        ' With an empty collection the loop does not run and 0 comes back.
        Return sngMaxDataStringWidth
    End Function
    ''' <summary>
    ''' Widest text of one results DataTable column over all rows, header and summary rows included,
    ''' measured in the regular font although rows above the first board row are printed bold.
    ''' </summary>
    Private Function GetMaxDataStringWidth_Results(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, ByVal pintColumnIndex As Integer) As Single
        'This routine is used only for the Results tab printout. (Not needed for other Data columns 
        'With different data content in the different columns) - results tab is a speciality when it comes to width
        'change depending upon if all Fields can be printed out or not for one single page.
        'Thus, results tab is column width dynamic
        Dim strDataValue As String = ""
        Dim sngMaxDataStringWidth As Single = 0
        Dim intRowIndex As Integer
        Dim dtrCurrentRow As DataRow
        For intRowIndex = 0 To (_mainGALRORENRef.CITS_Data.Results_DataTable.Rows.Count - 1)
            'Each testvalueobject in testsrowcoll
            dtrCurrentRow = _mainGALRORENRef.CITS_Data.Results_DataTable.Rows(intRowIndex)
            strDataValue = dtrCurrentRow.Item(pintColumnIndex).ToString
            Dim strdataSize As SizeF = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont)
            If strdataSize.Width >= sngMaxDataStringWidth Then
                sngMaxDataStringWidth = pev.Graphics.MeasureString(strDataValue, _fntDataLogFont).Width
            End If

        Next
        Return sngMaxDataStringWidth
    End Function

    ''' <summary>
    ''' When the culture's decimal separator is not a dot, every comma becomes a dot, e.g. "3,50"
    ''' becomes "3.50"; in a dot culture the text is returned as is.
    ''' </summary>
    Private Function ForceToDotDecimalSeparator(ByVal pstrNumber As String) As String
        Dim strReturnValue As String = ""
        If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator <> "." Then
            strReturnValue = pstrNumber.Replace(",", ".")
        Else
            strReturnValue = pstrNumber
        End If
        Return strReturnValue
    End Function
    ''' <summary>
    ''' Shows the print dialog on the document without page-range choices, then copies the
    ''' document's landscape setting into the stored orientation whichever button closed the dialog.
    ''' </summary>
    Public Function ShowPrintSetupDialog() As DialogResult
        Dim diaSetup As New PrintDialog()
        diaSetup.AllowSelection = False
        diaSetup.AllowSomePages = False
        diaSetup.ShowNetwork = True
        diaSetup.Document = _docDataDocument
        ShowPrintSetupDialog = diaSetup.ShowDialog()
        If _docDataDocument.DefaultPageSettings.Landscape = True Then
            _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.LANDSCAPE
        Else
            _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.PORTRAIT
        End If
    End Function
    ''' <summary>
    ''' Stored margins are in hundredths of an inch. In metric regions they are converted to tenths
    ''' of a millimetre before Windows' dialog is shown, so 100 (one inch) becomes 254 and the minimum
    ''' of 10 becomes about 25. Mono's dialog shows hundredths of an inch in millimetres itself, so it
    ''' is handed them unconverted.
    ''' </summary>
    Public Function ShowPageSetupDialog() As DialogResult
        Try
            Dim diaSetup As New PageSetupDialog
            Dim DiaResult As DialogResult
            'Update pagesettings to inchmargins from drgobject ( pagesettings details are
            'overwritten ny system to local default pagesettings)
            diaSetup.Document = _docDataDocument
            diaSetup.AllowOrientation = True
            diaSetup.ShowNetwork = True
            diaSetup.AllowPrinter = True
            diaSetup.PageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
            ' The minimum margins go back to 10 each time, before any metric conversion.
            _inchMinMargins.Top = 10
            _inchMinMargins.Left = 10
            _inchMinMargins.Right = 10
            _inchMinMargins.Bottom = 10
            ' The type Mono.Runtime exists only under Mono, which is how its dialog is told apart
            ' from the Windows one.
            Dim blnMonoDialog As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
            If System.Globalization.RegionInfo.CurrentRegion.IsMetric = True AndAlso Not blnMonoDialog Then
                'If not using inch, but mm as unit
                Dim tenMm_MetricMargins As New Printing.Margins
                Dim tenmm_MinMargins As New Printing.Margins

                ' Display units are hundredths of an inch, so a stored margin of 100 becomes 254
                ' tenths of a millimetre.
                tenMm_MetricMargins = Printing.PrinterUnitConvert.Convert(_mainGALRORENRef.PrintOptionsSettings.InchMargins, Printing.PrinterUnit.Display, Printing.PrinterUnit.TenthsOfAMillimeter)
                tenmm_MinMargins = Printing.PrinterUnitConvert.Convert(_inchMinMargins, Printing.PrinterUnit.Display, Printing.PrinterUnit.TenthsOfAMillimeter)
                diaSetup.PageSettings.Margins = tenMm_MetricMargins
                diaSetup.Document.DefaultPageSettings.Margins = tenMm_MetricMargins
                diaSetup.MinMargins = tenmm_MinMargins
                If _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.PORTRAIT Then
                    diaSetup.PageSettings.Landscape = False
                Else
                    diaSetup.PageSettings.Landscape = True
                End If

            Else    ' Region is not metric
                ' Outside a metric region, or under Mono, the stored margins and minimum go in
                ' unchanged.
                diaSetup.PageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins     'Initialize pagesetupDialog with current values from drgobject
                diaSetup.Document.DefaultPageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
                diaSetup.MinMargins = _inchMinMargins
                If _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.PORTRAIT Then
                    diaSetup.PageSettings.Landscape = False
                Else
                    diaSetup.PageSettings.Landscape = True
                End If
            End If

            DiaResult = diaSetup.ShowDialog()
            Application.DoEvents()
            ' Stored margins and orientation are updated only when the dialog closes with OK.
            If DiaResult = DialogResult.OK Then
                ' Mono's dialog gives back the whole millimetres (or tenths of an inch) it shows, so
                ' where it shows the margins as it was handed them the stored ones stay.
                Dim unitShown As Printing.PrinterUnit = If(System.Globalization.RegionInfo.CurrentRegion.IsMetric, Printing.PrinterUnit.TenthsOfAMillimeter, Printing.PrinterUnit.Display)
                ' Both margin sets pass through one identical conversion, so when they come out
                ' equal the stored, unrounded margins are written back into the document.
                If blnMonoDialog AndAlso Printing.PrinterUnitConvert.Convert(diaSetup.Document.DefaultPageSettings.Margins, Printing.PrinterUnit.ThousandthsOfAnInch, unitShown).Equals( _
                        Printing.PrinterUnitConvert.Convert(_mainGALRORENRef.PrintOptionsSettings.InchMargins, Printing.PrinterUnit.ThousandthsOfAnInch, unitShown)) Then
                    diaSetup.Document.DefaultPageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
                End If
                ' The stored margins take whatever the document now holds after the dialog.
                _mainGALRORENRef.PrintOptionsSettings.InchMargins = diaSetup.Document.DefaultPageSettings.Margins
                If diaSetup.PageSettings.Landscape = True Then
                    _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.LANDSCAPE
                Else
                    _mainGALRORENRef.PrintOptionsSettings.PageOrientation = MEnums.ePAGE_ORIENTATION.PORTRAIT
                End If
            Else
                'Get back stored values in drgobject to reset values if user cancels
                diaSetup.Document.DefaultPageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
                diaSetup.PageSettings.Margins = _mainGALRORENRef.PrintOptionsSettings.InchMargins
            End If
            ShowPageSetupDialog = DiaResult
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)

        End Try
    End Function

    ''' <summary>
    ''' Returns the installed printer count; on an exception it logs and returns the Integer default
    ''' 0.
    ''' </summary>
    Public Function Init_CheckNumberOfInstalledPrinters() As Integer
        Try

            Dim intNumberOfPrinters As Integer
            intNumberOfPrinters = Printing.PrinterSettings.InstalledPrinters.Count
            'Return number of installed printers
            Return intNumberOfPrinters
        Catch ex As Exception
            _mainGALRORENRef.AppendToDebugLogFile("!!----> An EXCEPTION occurred in " & Me.GetType().Name & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name & " = " & ex.Message, True)
        End Try

    End Function

    ''' <summary>
    ''' Header-font counterpart of the left-justified helper, inset by half the header padding.
    ''' </summary>
    Private Sub PrintString_LeftJustifiedHeaderTitle(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                              ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                              ByVal pstrData As String)
        _brshFontBrush.Color = _clr_Text
        SnapXPos(sngLeftBound)
        pev.Graphics.DrawString(pstrData, _fntDataLogHeaderFont, _brshFontBrush, _sngXPos + (_sngColumnHeaderCellPadding / 2), _sngYPos)
    End Sub

    ''' <summary>
    ''' Centres a header piece between two separators: its width is measured in the regular data
    ''' font while it is drawn in the bold header font, and the text is inset by half the header
    ''' padding.
    ''' </summary>
    Private Sub PrintString_CenterJustifiedHeaderTitle(ByRef pev As System.Drawing.Printing.PrintPageEventArgs, _
                                             ByVal sngLeftBound As Single, ByVal sngRightBound As Single, _
                                             ByVal pstrData As String)

        Dim sngBoundsWidth As Single
        sngBoundsWidth = sngRightBound - sngLeftBound 'This is a constant

        SnapXPos(sngLeftBound)
        _brshFontBrush.Color = _clr_Text
        _sngXPos += (sngBoundsWidth / 2) - (pev.Graphics.MeasureString(pstrData, _fntDataLogFont).Width / 2)


        pev.Graphics.DrawString(pstrData, _fntDataLogHeaderFont, _brshFontBrush, _sngXPos + (_sngColumnHeaderCellPadding / 2), _sngYPos)

    End Sub

    ''' <summary>
    ''' Rebuilds both data-log fonts from the given size without reading the settings; the next
    ''' page's layout is measured with them.
    ''' </summary>
    Public Sub SetFontSize(ByVal pFontSize As Single)
        _sngDataLogFontSize = pFontSize
        _fntDataLogFont = New Font("Courier New", _sngDataLogFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
        _fntDataLogHeaderFont = New Font("Courier New", _sngDataLogFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
    End Sub

End Class
End Namespace
