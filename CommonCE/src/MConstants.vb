' Declares the shared string and integer constants the rest of the program reads: registry key
' segments, full registry subkey paths, registry value names, log file version strings, file
' extensions, log data markers, and paired text and numeric codes for each transmission line
' layout. Nothing here is computed at run time except through two mutable logo size fields and one
' function. CheckPossibleVersion links two groups of constants. It takes a count, matches it
' against the integer V constants, and returns the matching log file version string from the log
' file version region. Option Strict On applies to the whole module.
Option Strict On
Imports System.Drawing

''' <summary>
''' A Module makes every Public member reachable from other code without qualification or an
''' instance. Renaming a constant therefore breaks every caller that uses it by name, while changing
''' a constant's value silently changes every registry key, file name or comparison built on it.
''' </summary>
Public Module MConstants

    '... string constants for other modules
    'These defines should be synced with the v7 SC implementation
    Public Const FLX_CITSDRG_PRO_UI_FEATURE As String = "CITSDRG_PRO"
    ''' <summary>
    ''' Held as a five-character String so the leading zeros survive; converting it to a number
    ''' would collapse them.
    ''' </summary>
    Public Const FLX_CITSDRG_UI_VERSION As String = "00000"
#Region "Registry Constants"
    ''' <summary>
    ''' The segment constants from here to the version keys are single path parts without
    ''' separators. Callers that join them must add the backslashes themselves.
    ''' </summary>
    Public Const _strREGKEY_SOFTWARE As String = "Software"
    ''' <summary>
    ''' This segment and the application name segment below are also spelled out literally inside
    ''' every full path constant in the Registry Key Paths region, rather than being built from
    ''' these constants. Editing one set does not carry to the other, so both must be changed
    ''' together.
    ''' </summary>
    Public Const _strREGKEY_COMPANY_NAME As String = "Polar"
    ''' <summary>
    ''' Contains spaces, so any code that splits registry paths on whitespace would break on this
    ''' segment.
    ''' </summary>
    Public Const _strREGKEY_APPLICATION_NAME As String = "CITS GALROREN Pro"
    ''' <summary>
    ''' Each full path in the Registry Key Paths region starts with the software, company and
    ''' application segments in that order, followed by this one.
    ''' </summary>
    Public Const _strREGKEY_SETTINGS As String = "Settings"
    ''' <summary>
    ''' Each single-word group name below matches the last segment of one full path constant. For
    ''' example, General ends the path held by _STR_REGKEY_PATH_GENERAL.
    ''' </summary>
    Public Const _strREGKEY_GENERAL As String = "General"
    Public Const _strREGKEY_SUMMARY As String = "Summary"
    Public Const _strREGKEY_RESULTS As String = "Results"
    Public Const _strREGKEY_IMPORT As String = "Import"
    ''' <summary>
    ''' The test field and data log field groups are each split further by a version subkey, unlike
    ''' the other groups, which are flat.
    ''' </summary>
    Public Const _strREGKEY_TEST_FIELDS As String = "TestFields"
    Public Const _strREGKEY_DATALOG_FIELDS As String = "DataLogFields"
    Public Const _strREGKEY_PRINTING As String = "Printing"
    Public Const _strREGKEY_MRU_LIST As String = "MRUList"
    Public Const _strREGKEY_LANGUAGE As String = "Language"
    ''' <summary>
    ''' The value names that are stored under this group are declared in the DATASTAMP region
    ''' further down.
    ''' </summary>
    Public Const _strREGKEY_HEADER_DATA_STAMP As String = "HeaderDataStamp"

    'Version Consts
    Public Const _strREGKEY_v1_10 As String = "v1.10"
    ''' <summary>
    ''' The version segments carry a leading "v", while the matching log file version strings
    ''' further down do not. For example, this segment is "v1.20" and the log version is "1.20", so
    ''' the two groups cannot be swapped for each other.
    ''' </summary>
    Public Const _strREGKEY_v1_20 As String = "v1.20"
    Public Const _strREGKEY_v1_40 As String = "v1.40"
    Public Const _strREGKEY_v1_50 As String = "v1.50"
    Public Const _strREGKEY_v1_60 As String = "v1.60"
    Public Const _strREGKEY_v1_61 As String = "v1.61"
    Public Const _strREGKEY_v1_80 As String = "v1.80"
    ''' <summary>
    ''' One registry segment serves two log versions, so settings saved under it are shared by both
    ''' 1.90 and 1.91 data. The log file version region keeps them as two separate strings.
    ''' </summary>
    Public Const _strREGKEY_v1_91_AND_v1_90 As String = "v1.91_v1.90"
    Public Const _strREGKEY_v2_00 As String = "v2.00"
    ''' <summary>
    ''' From this point the version numbering jumps from 2.00 to 14.11. String comparison of these
    ''' segments does not follow numeric order, because "v14.11" sorts before "v2.00" as text.
    ''' </summary>
    Public Const _strREGKEY_v14_11 As String = "v14.11"
    Public Const _strREGKEY_v15_01 As String = "v15.01"
    Public Const _strREGKEY_v17_05 As String = "v17.05"
    Public Const _strREGKEY_v17_10 As String = "v17.10"
    Public Const _strREGKEY_v18_05 As String = "v18.05"
    Public Const _strREGKEY_v21_11 As String = "v21.11"
#End Region

#Region "Registry Key Paths"
    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\General]
    Public Const _STR_REGKEY_PATH_GENERAL As String = "Software\Polar\CITS GALROREN Pro\Settings\General"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\Summary]
    Public Const _STR_REGKEY_PATH_SUMMARY As String = "Software\Polar\CITS GALROREN Pro\Settings\Summary"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\Results]
    Public Const _STR_REGKEY_PATH_RESULTS As String = "Software\Polar\CITS GALROREN Pro\Settings\Results"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_10 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.10"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_10 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.10"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_20 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.20"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_20 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.20"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_40 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.40"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_40 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.40"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_50 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.50"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_50 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.50"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_60 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.60"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_60 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.60"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_61 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.61"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_61 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.61"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_80 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.80"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_80 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.80"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v1_91_AND_v1_90 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v1.91_v1.90"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v1_91_AND_v1_90 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v1.91_v1.90"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v2_00 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v2.00"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v2_00 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v2.00"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v14_11 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v14.11"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v14_11 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v14.11"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v15_01 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v15.01"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v15_01 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v15.01"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v17_05 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.05"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v17_05 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.05"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v17_10 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v17.10"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v17_10 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v17.10"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v18_05 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v18.05"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v18_05 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v18.05"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\TestFields\vX.XX]
    Public Const _STR_REGKEY_PATH_TEST_FIELDS_v21_11 As String = "Software\Polar\CITS GALROREN Pro\Settings\TestFields\v21.11"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\DataLogFields\vX.XX]
    Public Const _STR_REGKEY_PATH_DATALOG_FIELDS_v21_11 As String = "Software\Polar\CITS GALROREN Pro\Settings\DataLogFields\v21.11"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\Import]
    Public Const _STR_REGKEY_PATH_IMPORT As String = "Software\Polar\CITS GALROREN Pro\Settings\Import"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\Printing]
    Public Const _STR_REGKEY_PATH_PRINTING As String = "Software\Polar\CITS GALROREN Pro\Settings\Printing"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\MRUList]
    Public Const _STR_REGKEY_PATH_MRULIST As String = "Software\Polar\CITS GALROREN Pro\Settings\MRUList"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\Language]
    Public Const _STR_REGKEY_PATH_LANGUAGE As String = "Software\Polar\CITS GALROREN Pro\Settings\Language"

    '[HKEY_CURRENT_USER\Software\...\CITS GALROREN Pro\Settings\HeaderDataStamp]
    Public Const _STR_REGKEY_PATH_HEADER_DATA_STAMP As String = "Software\Polar\CITS GALROREN Pro\Settings\HeaderDataStamp"

#End Region

#Region "Logfile versions"

    '... the log file versions
    Public Const _STR_LOGFILE_VERS_1_10 As String = "1.10"
    ''' <summary>
    ''' These are bare version strings with two decimal places kept as text, so "1.60" keeps its
    ''' trailing zero. CheckPossibleVersion returns some of these directly.
    ''' </summary>
    Public Const _STR_LOGFILE_VERS_1_20 As String = "1.20"
    Public Const _STR_LOGFILE_VERS_1_40 As String = "1.40"
    Public Const _STR_LOGFILE_VERS_1_50 As String = "1.50"
    Public Const _STR_LOGFILE_VERS_1_60 As String = "1.60"
    Public Const _STR_LOGFILE_VERS_1_61 As String = "1.61"
    Public Const _STR_LOGFILE_VERS_1_80 As String = "1.80"
    ''' <summary>
    ''' The 1.90 string has no V count constant, so CheckPossibleVersion never returns it. A count
    ''' of 58 yields the 1.91 string instead.
    ''' </summary>
    Public Const _STR_LOGFILE_VERS_1_90 As String = "1.90"
    Public Const _STR_LOGFILE_VERS_1_91 As String = "1.91"
    Public Const _STR_LOGFILE_VERS_2_00 As String = "2.00"
    ''' <summary>
    ''' This version and 15.01 share one count value among the V constants, so CheckPossibleVersion
    ''' cannot tell them apart and returns a combined literal rather than either of these two
    ''' strings.
    ''' </summary>
    Public Const _STR_LOGFILE_VERS_14_11 As String = "14.11"
    Public Const _STR_LOGFILE_VERS_15_01 As String = "15.01"
    Public Const _STR_LOGFILE_VERS_17_05 As String = "17.05"
    Public Const _STR_LOGFILE_VERS_17_10 As String = "17.10"
    Public Const _STR_LOGFILE_VERS_18_05 As String = "18.05"
    ''' <summary>
    ''' CheckPossibleVersion returns this string for a count of 70.
    ''' </summary>
    Public Const _STR_LOGFILE_VERS_21_11 As String = "21.11"

#End Region

#Region "SUMMARY Registry Constants"

    ''' <summary>
    ''' Value names in this and the following regions are the names of entries inside a registry
    ''' key. They are not subkeys, and they only take effect when read or written under the matching
    ''' path constant. For example, this one is meant for the Summary path.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_REPORT_TITLE As String = "Report_Title"
    Public Const _strREGVAL_SUMMARY_COMPANYINFO_NAME As String = "Company_Name"
    Public Const _strREGVAL_SUMMARY_COMPANYINFO_TELEPHONE As String = "Company_Telephone"
    Public Const _strREGVAL_SUMMARY_COMPANYINFO_FAX As String = "Company_Fax"
    Public Const _strREGVAL_SUMMARY_COMPANYINFO_EMAIL As String = "Company_Email"
    Public Const _strREGVAL_SUMMARY_COMPANYINFO_WEBSITE As String = "Company_Web"
    ''' <summary>
    ''' The five numbered address lines are separate values. Code that loops over them must build
    ''' the names from "Address" plus a number from 1 to 5, or list all five constants.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_ADDRESS1 As String = "Address1"
    Public Const _strREGVAL_SUMMARY_ADDRESS2 As String = "Address2"
    Public Const _strREGVAL_SUMMARY_ADDRESS3 As String = "Address3"
    Public Const _strREGVAL_SUMMARY_ADDRESS4 As String = "Address4"
    Public Const _strREGVAL_SUMMARY_ADDRESS5 As String = "Address5"
    ''' <summary>
    ''' Holds a file path as a registry value. This module keeps no check that the file exists.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_LOGO_PATH As String = "Logo_Path"
    ''' <summary>
    ''' Each of the three fonts (title, heading, content) is saved as three separate values for
    ''' name, size and style. A reader needs all three of a group to rebuild one font.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_FONT_TITLE_NAME As String = "Font_Title_Name"
    Public Const _strREGVAL_SUMMARY_FONT_TITLE_SIZE As String = "Font_Title_Size"
    Public Const _strREGVAL_SUMMARY_FONT_TITLE_STYLE As String = "Font_Title_Style"
    Public Const _strREGVAL_SUMMARY_FONT_HEADING_NAME As String = "Font_Heading_Name"
    Public Const _strREGVAL_SUMMARY_FONT_HEADING_SIZE As String = "Font_Heading_Size"
    Public Const _strREGVAL_SUMMARY_FONT_HEADING_STYLE As String = "Font_Heading_Style"
    Public Const _strREGVAL_SUMMARY_FONT_CONTENT_NAME As String = "Font_Content_Name"
    Public Const _strREGVAL_SUMMARY_FONT_CONTENT_SIZE As String = "Font_Content_Size"
    Public Const _strREGVAL_SUMMARY_FONT_CONTENT_STYLE As String = "Font_Content_Style"
    ''' <summary>
    ''' From here the value names use underscores between words, as the rest of the Summary group
    ''' does. The Printing and DATASTAMP groups use run-together words instead, so a name cannot be
    ''' inferred from one group's pattern.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_SHOW_TEST_TIMES As String = "Show_Test_Times"
    Public Const _strREGVAL_SUMMARY_PASS_FAILED_BOARDS_MODE As String = "Pass_Failed_Board_Mode"
    Public Const _strREGVAL_SUMMARY_SHOW_UNTESTED_BOARDS As String = "Show_Untested_Boards"
    ''' <summary>
    ''' The value name is spelled out in full words to match this constant.
    ''' </summary>
    Public Const _strREGVAL_SUMMARY_LOCK_SUMMARY_DATA_TEXT_POSITION As String = "Lock_Summary_Data_Text_Position"

#End Region

#Region "RESULTS Registry Constants"

    ''' <summary>
    ''' The three Results value names are read and written under the Results path constant.
    ''' </summary>
    Public Const _strREGVAL_RESULTS_SHOW_Z_MIN_MAX As String = "Show_Z_Min_Max"
    Public Const _strREGVAL_RESULTS_SHOW_CP_CPK As String = "Show_Cp_Cpk"
    ''' <summary>
    ''' A single value name that holds the whole filter setting.
    ''' </summary>
    Public Const _strREGVAL_RESULTS_FILTER As String = "Results_Filter"

#End Region

#Region "IMPORT Registry Constants"

    ''' <summary>
    ''' The five Import option names live under the Import path constant. The read and mark options
    ''' work alongside the two log data marker strings defined further down.
    ''' </summary>
    Public Const _strREGVAL_IMPORT_READ_NEW_DATA_ONLY As String = "Read_New_Data_Only"
    Public Const _strREGVAL_IMPORT_MARK_READ_DATA_OLD As String = "Mark_Read_Data_As_Old"
    Public Const _strREGVAL_IMPORT_CLEAR_LOG_FILE As String = "Clear_Log_File"
    ''' <summary>
    ''' This option and the next one both decide how import options are chosen, so each is stored
    ''' under its own value name.
    ''' </summary>
    Public Const _strREGVAL_IMPORT_USE_DEFAULTS As String = "Use_Import_Defaults"
    Public Const _strREGVAL_IMPORT_ASK_EVERY_TIME As String = "Ask_Import_Options_Every_Time"

#End Region

#Region "GENERAL Registry Constants"

    ''' <summary>
    ''' The four Show values each belong to one data view. They are grouped under the General path
    ''' rather than under each view's own group.
    ''' </summary>
    Public Const _strREGVAL_GENERAL_SHOW_SUMMARY As String = "Show_Summary"
    Public Const _strREGVAL_GENERAL_SHOW_TESTS As String = "Show_Tests"
    Public Const _strREGVAL_GENERAL_SHOW_RESULTS As String = "Show_Results"
    Public Const _strREGVAL_GENERAL_SHOW_DATALOG As String = "Show_DataLog"
    ''' <summary>
    ''' Stored with the general settings, not as a separate group.
    ''' </summary>
    Public Const _strREGVAL_GENERAL_DEBUG_LOGGER_ON As String = "Debug_Logger_On"
    ''' <summary>
    ''' The value name string and the constant name differ: the string is "LastUsedImportDir".
    ''' Anything that reads the registry directly must use the string.
    ''' </summary>
    Public Const _strREGVAL_GENERAL_LAST_USED_DIR As String = "LastUsedImportDir"
    Public Const _strREGVAL_GENERAL_DATA_FONTSIZE As String = "Data_Font_Size"
    ''' <summary>
    ''' The window's left, top, width and height are stored as four separate values. A reader that
    ''' restores the form needs all four, plus the state value below.
    ''' </summary>
    Public Const _strREGVAL_GENERAL_APPLICATION_FORM_LEFT As String = "Application_Form_Left"
    Public Const _strREGVAL_GENERAL_APPLICATION_FORM_TOP As String = "Application_Form_Top"
    Public Const _strREGVAL_GENERAL_APPLICATION_FORM_WIDTH As String = "Application_Form_Width"
    Public Const _strREGVAL_GENERAL_APPLICATION_FORM_HEIGHT As String = "Application_Form_Height"
    ''' <summary>
    ''' Stored separately from the four bounds values.
    ''' </summary>
    Public Const _strREGVAL_GENERAL_APPLICATION_FORM_STATE As String = "Application_Form_State"

#End Region

#Region "PRINTING Registry Constants"

    ''' <summary>
    ''' The four margin values are named for the side they apply to. Each name holds the "Inch"
    ''' prefix exactly as written, and a caller must use the constant rather than retyping it.
    ''' </summary>
    Public Const _strREGVAL_PRINTING_MARGIN_LEFT As String = "InchMarginLeft"
    Public Const _strREGVAL_PRINTING_MARGIN_TOP As String = "InchMarginTop"
    Public Const _strREGVAL_PRINTING_MARGIN_RIGHT As String = "InchMarginRight"
    Public Const _strREGVAL_PRINTING_MARGIN_BOTTOM As String = "InchMarginBottom"
    ''' <summary>
    ''' One value for page orientation.
    ''' </summary>
    Public Const _strREGVAL_PRINTING_PAGE_ORIENTATION As String = "PageOrientation"
    ''' <summary>
    ''' The two logo switches are separate value names. The user logo's file path is kept under its
    ''' own name two lines below.
    ''' </summary>
    Public Const _strREGVAL_PRINTING_SHOW_POLAR_LOGO As String = "ShowPolarLogo"
    Public Const _strREGVAL_PRINTING_SHOW_USER_LOGO As String = "ShowUserLogo"
    ''' <summary>
    ''' This is distinct from the Summary group's Logo_Path value, even though both hold a logo
    ''' path. The two live under different registry keys.
    ''' </summary>
    Public Const _strREGVAL_PRINTING_USER_LOGO_PATH As String = "UserLogoPath"
    Public Const _strREGVAL_PRINTING_DOUBLE_LINE_SPACING As String = "DoubleLineSpacing"
    Public Const _strREGVAL_PRINTING_SHOW_MARGIN_GUIDES As String = "ShowMarginGuides"

#End Region

    ''' <summary>
    ''' The only language value name. It is read and written under the Language path constant.
    ''' </summary>
    Public Const _strREGVAL_CURRENT_UI_LANGUAGE As String = "CurrentUILanguage"

    ''' <summary>
    ''' Unlike everything above, this is a mutable Public field, not a Const. It is shared
    ''' program-wide and starts as a zero-width, zero-height SizeF until some code assigns it.
    ''' </summary>
    Public _szePOLARLOGOSIZE As SizeF
    ''' <summary>
    ''' This is also a shared mutable field with the same zero default. Any code reading it before
    ''' assignment gets an empty size.
    ''' </summary>
    Public _szeUSERLOGOSIZE As SizeF

    'Spaces
    Public Const _SPACE_X1 As String = " "
    ''' <summary>
    ''' Each of the space constants holds exactly as many spaces as the number in its name. For
    ''' example, _SPACE_X3 is three characters long.
    ''' </summary>
    Public Const _SPACE_X2 As String = "  "
    Public Const _SPACE_X3 As String = "   "
    Public Const _SPACE_X4 As String = "    "
    Public Const _SPACE_X5 As String = "     "


#Region "File Extensions"

    ''' <summary>
    ''' Every extension includes its leading dot. Appending one to a base name gives a full file
    ''' name directly, for example "data" plus this constant gives "data.clf".
    ''' </summary>
    Public Const _strCITS_LOG_FILE_EXTENSION As String = ".clf"
    ''' <summary>
    ''' The backup extension differs from the log extension only in its last letter, so a check on
    ''' the first two letters alone would match both.
    ''' </summary>
    Public Const _strCITS_LOG_FILE_BACKUP_EXTENSION As String = ".clb"
    ''' <summary>
    ''' The untitled file name below ends with this same text.
    ''' </summary>
    Public Const _strGALROREN_FILE_EXTENSION As String = ".galroren"
    ''' <summary>
    ''' Also includes the leading dot.
    ''' </summary>
    Public Const _strTXT_FILE_EXTENSION As String = ".txt"

#End Region


#Region "Untitled Filename"

    ''' <summary>
    ''' Ends with the same ".galroren" as _strGALROREN_FILE_EXTENSION. Keep the two in step.
    ''' </summary>
    Public Const _strUNTITLED_FILENAME As String = "Untitled.galroren"

#End Region


#Region "LOG FILE DATA FILTERS"

    ''' <summary>
    ''' The two markers are four-character strings. A comparison against them must use the full
    ''' padded text: "0" or "1" alone will not match.
    ''' </summary>
    Public Const _strLOGFILE_DATA_NOT_READ As String = "0000"
    ''' <summary>
    ''' This marker differs from the not-read marker only in its last character.
    ''' </summary>
    Public Const _strLOGFILE_DATA_MARKED_AS_READ As String = "0001"

#End Region

#Region "DATASTAMP"
    ''' <summary>
    ''' The DATASTAMP value names are read and written under the HeaderDataStamp path constant.
    ''' Unlike the other groups, they use run-together words with no underscores.
    ''' </summary>
    Public Const _strREGVAL_HEADERDATASTAMP_ENABLE As String = "EnableDataStamp"
    ''' <summary>
    ''' The three Val entries each store a value for one part of the document identity.
    ''' </summary>
    Public Const _strREGVAL_HEADERDATASTAMP_DOCCLASS_VAL As String = "DocClassVal"
    Public Const _strREGVAL_HEADERDATASTAMP_DOCTYPE_VAL As String = "DocTypeVal"
    Public Const _strREGVAL_HEADERDATASTAMP_DOCNAME_VAL As String = "DocNameVal"
    ''' <summary>
    ''' Each Select entry is a separate value name, one for each header field the stamp can include.
    ''' The last two form a from and to pair.
    ''' </summary>
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_JOBNUMBER As String = "SelectJobNumber"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_BOARDTYPE As String = "SelectBoardType"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_PARTNUMBER As String = "SelectPartNumber"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_DATECODE As String = "SelectDateCode"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_OPERATOR As String = "SelectOperator"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_TESTFROM As String = "SelectTestFrom"
    Public Const _strREGVAL_HEADERDATASTAMP_SELECT_TESTTO As String = "SelectTestTo"
    ''' <summary>
    ''' Font size and color are stored as two plain values, unlike the Summary fonts, which also
    ''' store a name and a style.
    ''' </summary>
    Public Const _strREGVAL_HEADERDATASTAMP_FONTSIZE As String = "FontSize"
    ''' <summary>
    ''' The constant only names the value. The color format written under it is decided by the code
    ''' that reads and writes it.
    ''' </summary>
    Public Const _strREGVAL_HEADERDATASTAMP_FONTCOLOR As String = "FontColor"
#End Region

#Region "STRING TEST TYPE DESCRIPTION CONSTANTS"

    ''' <summary>
    ''' Each description string here has the same text as its constant name after the "_str" prefix,
    ''' with spaces restored. Most have a matching integer code in the remapping region below,
    ''' paired only through the shared name suffix.
    ''' </summary>
    Public Const _strBROADSIDESTRIPLINE2S As String = "Broadside Stripline 2S"
    Public Const _strBROADSIDESTRIPLINE3S As String = "Broadside Stripline 3S"
    Public Const _strCOATEDCOPLANARSTRIPS1B As String = "Coated Coplanar Strips 1B"
    Public Const _strCOATEDCOPLANARSTRIPS2B As String = "Coated Coplanar Strips 2B"
    Public Const _strCOATEDCOPLANARSTRIPSWITHLOWERGND2B As String = "Coated Coplanar Strips With Lower GND 2B"
    Public Const _strCOATEDCOPLANARSTRIPSWITHLOWERGND1B As String = "Coated Coplanar Strips With Lower GND 1B"
    Public Const _strCOATEDCOPLANARWAVEGUIDE1B As String = "Coated Coplanar Waveguide 1B"
    Public Const _strCOATEDCOPLANARWAVEGUIDE2B As String = "Coated Coplanar Waveguide 2B"
    Public Const _strCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B As String = "Coated Coplanar Waveguide With Lower GND 1B"
    Public Const _strCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B As String = "Coated Coplanar Waveguide With Lower GND 2B"
    Public Const _strCOATEDMICROSTRIP1B As String = "Coated Microstrip 1B"
    Public Const _strCOATEDMICROSTRIP2B As String = "Coated Microstrip 2B"
    Public Const _strDIFFCOATEDCOPLANARSTRIPS1B As String = "Diff Coated Coplanar Strips 1B"
    Public Const _strDIFFCOATEDCOPLANARSTRIPS2B As String = "Diff Coated Coplanar Strips 2B"
    Public Const _strDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B As String = "Diff Coated Coplanar Strips With Lower GND 1B"
    Public Const _strDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B As String = "Diff Coated Coplanar Strips With Lower GND 2B"
    Public Const _strDIFFCOATEDCOPLANARWAVEGUIDE1B As String = "Diff Coated Coplanar Waveguide 1B"
    Public Const _strDIFFCOATEDCOPLANARWAVEGUIDE2B As String = "Diff Coated Coplanar Waveguide 2B"
    Public Const _strDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B As String = "Diff Coated Coplanar Waveguide With Lower GND 1B"
    Public Const _strDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B As String = "Diff Coated Coplanar Waveguide With Lower GND 2B"
    Public Const _strDIFFEMBEDDEDCOPLANARSTRIPS1B1A As String = "Diff Embedded Coplanar Strips 1B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARSTRIPS2B1A As String = "Diff Embedded Coplanar Strips 2B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A As String = "Diff Embedded Coplanar Strips With Lower GND 1B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A As String = "Diff Embedded Coplanar Strips With Lower GND 2B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A As String = "Diff Embedded Coplanar Waveguide 1B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A As String = "Diff Embedded Coplanar Waveguide 2B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A As String = "Diff Embedded Coplanar Waveguide With Lower GND 1B1A"
    Public Const _strDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A As String = "Diff Embedded Coplanar Waveguide With Lower GND 2B1A"
    Public Const _strDIFFOFFSETCOPLANARSTRIPS1B1A As String = "Diff Offset Coplanar Strips 1B1A"
    Public Const _strDIFFOFFSETCOPLANARSTRIPS2B1A As String = "Diff Offset Coplanar Strips 2B1A"
    Public Const _strDIFFOFFSETCOPLANARWAVEGUIDE1B1A As String = "Diff Offset Coplanar Waveguide 1B1A"
    Public Const _strDIFFOFFSETCOPLANARWAVEGUIDE2B1A As String = "Diff Offset Coplanar Waveguide 2B1A"
    Public Const _strDIFFSURFACECOPLANARSTRIPS1B As String = "Diff Surface Coplanar Strips 1B"
    Public Const _strDIFFSURFACECOPLANARSTRIPS2B As String = "Diff Surface Coplanar Strips 2B"
    Public Const _strDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B As String = "Diff Surface Coplanar Strips With Lower GND 1B"
    Public Const _strDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B As String = "Diff Surface Coplanar Strips With Lower GND 2B"
    Public Const _strDIFFSURFACECOPLANARWAVEGUIDE1B As String = "Diff Surface Coplanar Waveguide 1B"
    Public Const _strDIFFSURFACECOPLANARWAVEGUIDE2B As String = "Diff Surface Coplanar Waveguide 2B"
    Public Const _strDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B As String = "Diff Surface Coplanar Waveguide With Lower GND 1B"
    Public Const _strDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B As String = "Diff Surface Coplanar Waveguide With Lower GND 2B"
    ''' <summary>
    ''' Unlike its neighbours, this description has no _int constant in this module that shares its
    ''' name suffix.
    ''' </summary>
    Public Const _strEDGECOUPLEDMICROCOAX1B1A As String = "Edge Coupled MicroCoax 1B1A"
    Public Const _strEDGECOUPLEDCOATEDMICROSTRIP1B As String = "Edge Coupled Coated Microstrip 1B"
    Public Const _strEDGECOUPLEDCOATEDMICROSTRIP2B As String = "Edge Coupled Coated Microstrip 2B"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A As String = "Edge Coupled Embedded Microstrip 1B1A"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R As String = "Edge Coupled Embedded Microstrip 1B1A1R"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A As String = "Edge Coupled Embedded Microstrip 1B2A"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A As String = "Edge Coupled Embedded Microstrip 1E1B2A"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A As String = "Edge Coupled Embedded Microstrip 2B1A"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R As String = "Edge Coupled Embedded Microstrip 2B1A1R"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A As String = "Edge Coupled Embedded Microstrip 2B2A"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R As String = "Edge Coupled Embedded Microstrip 2B2A1R"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE1B1A As String = "Edge Coupled Offset Stripline 1B1A"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE1B1A1R As String = "Edge Coupled Offset Stripline 1B1A1R"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE1B2A As String = "Edge Coupled Offset Stripline 1B2A"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE1B2A1R As String = "Edge Coupled Offset Stripline 1B2A1R"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE2B1A As String = "Edge Coupled Offset Stripline 2B1A"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE2B1A1R As String = "Edge Coupled Offset Stripline 2B1A1R"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE2B2A As String = "Edge Coupled Offset Stripline 2B2A"
    Public Const _strEDGECOUPLEDOFFSETSTRIPLINE2B2A1R As String = "Edge Coupled Offset Stripline 2B2A1R"
    Public Const _strEDGECOUPLEDSURFACEMICROSTRIP1B As String = "Edge Coupled Surface Microstrip 1B"
    Public Const _strEDGECOUPLEDSURFACEMICROSTRIP2B As String = "Edge Coupled Surface Microstrip 2B"
    ''' <summary>
    ''' These two entries sit out of the alphabetical order the rest of the region follows. Any code
    ''' that relies on declaration order must not assume sorting.
    ''' </summary>
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R As String = "Edge Coupled Embedded Microstrip 1B2A1R"
    Public Const _strEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A As String = "Edge Coupled Embedded Microstrip 1E1B1A"
    Public Const _strEMBEDDEDCOPLANARSTRIPS1B1A As String = "Embedded Coplanar Strips 1B1A"
    Public Const _strEMBEDDEDCOPLANARSTRIPS2B1A As String = "Embedded Coplanar Strips 2B1A"
    Public Const _strEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A As String = "Embedded Coplanar Strips With Lower GND 1B1A"
    Public Const _strEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A As String = "Embedded Coplanar Strips With Lower GND 2B1A"
    Public Const _strEMBEDDEDCOPLANARWAVEGUIDE1B1A As String = "Embedded Coplanar Waveguide 1B1A"
    Public Const _strEMBEDDEDCOPLANARWAVEGUIDE2B1A As String = "Embedded Coplanar Waveguide 2B1A"
    Public Const _strEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A As String = "Embedded Coplanar Waveguide With Lower GND 1B1A"
    Public Const _strEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A As String = "Embedded Coplanar Waveguide With Lower GND 2B1A"
    Public Const _strEMBEDDEDMICROSTRIP1B1A As String = "Embedded Microstrip 1B1A"
    Public Const _strEMBEDDEDMICROSTRIP1B2A As String = "Embedded Microstrip 1B2A"
    Public Const _strEMBEDDEDMICROSTRIP1E1B1A As String = "Embedded Microstrip 1E1B1A"
    Public Const _strEMBEDDEDMICROSTRIP1E1B2A As String = "Embedded Microstrip 1E1B2A"
    Public Const _strEMBEDDEDMICROSTRIP2B1A As String = "Embedded Microstrip 2B1A"
    Public Const _strEMBEDDEDMICROSTRIP2B2A As String = "Embedded Microstrip 2B2A"
    Public Const _strOFFSETCOPLANARSTRIPS1B1A As String = "Offset Coplanar Strips 1B1A"
    Public Const _strOFFSETCOPLANARSTRIPS2B1A As String = "Offset Coplanar Strips 2B1A"
    Public Const _strOFFSETCOPLANARWAVEGUIDE1B1A As String = "Offset Coplanar Waveguide 1B1A"
    Public Const _strOFFSETCOPLANARWAVEGUIDE2B1A As String = "Offset Coplanar Waveguide 2B1A"
    Public Const _strOFFSETSTRIPLINE1B1A As String = "Offset Stripline 1B1A"
    Public Const _strOFFSETSTRIPLINE1B2A As String = "Offset Stripline 1B2A"
    Public Const _strOFFSETSTRIPLINE2B1A As String = "Offset Stripline 2B1A"
    Public Const _strOFFSETSTRIPLINE2B2A As String = "Offset Stripline 2B2A"
    Public Const _strSURFACECOPLANARSTRIPS1B As String = "Surface Coplanar Strips 1B"
    Public Const _strSURFACECOPLANARSTRIPS2B As String = "Surface Coplanar Strips 2B"
    Public Const _strSURFACECOPLANARSTRIPSWITHLOWERGND1B As String = "Surface Coplanar Strips With Lower GND 1B"
    Public Const _strSURFACECOPLANARSTRIPSWITHLOWERGND2B As String = "Surface Coplanar Strips With Lower GND 2B"
    Public Const _strSURFACECOPLANARWAVEGUIDE1B As String = "Surface Coplanar Waveguide 1B"
    Public Const _strSURFACECOPLANARWAVEGUIDE2B As String = "Surface Coplanar Waveguide 2B"
    Public Const _strSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B As String = "Surface Coplanar Waveguide With Lower GND 1B"
    Public Const _strSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B As String = "Surface Coplanar Waveguide With Lower GND 2B"
    Public Const _strSURFACEMICROSTRIP1B As String = "Surface Microstrip 1B"
    ''' <summary>
    ''' This is the last description in the region.
    ''' </summary>
    Public Const _strSURFACEMICROSTRIP2B As String = "Surface Microstrip 2B"

#End Region


#Region "REMAPPING NEW STANDARDS - 170105"
    ''' <summary>
    ''' Each integer code pairs with the _str description that has the same suffix. All values in
    ''' this region are distinct, so a code maps back to exactly one name. A new code must keep that
    ''' true.
    ''' </summary>
    Public Const _intBROADSIDESTRIPLINE2S As Integer = 1132
    Public Const _intBROADSIDESTRIPLINE3S As Integer = 1133
    Public Const _intSURFACEMICROSTRIP1B As Integer = 11
    Public Const _intSURFACEMICROSTRIP2B As Integer = 12
    Public Const _intCOATEDMICROSTRIP1B As Integer = 51
    Public Const _intCOATEDMICROSTRIP2B As Integer = 52
    Public Const _intEMBEDDEDMICROSTRIP1B1A As Integer = 22
    Public Const _intEMBEDDEDMICROSTRIP2B1A As Integer = 23
    Public Const _intEMBEDDEDMICROSTRIP1B2A As Integer = 25
    ''' <summary>
    ''' The 2B2A code here is lower than the 1B2A code above it. Codes do not follow the order of
    ''' the names, so no rule can compute one from another, and each must be looked up.
    ''' </summary>
    Public Const _intEMBEDDEDMICROSTRIP2B2A As Integer = 24
    Public Const _intEMBEDDEDMICROSTRIP1E1B1A As Integer = 64
    Public Const _intEMBEDDEDMICROSTRIP1E1B2A As Integer = 65
    Public Const _intOFFSETSTRIPLINE1B1A As Integer = 32
    Public Const _intOFFSETSTRIPLINE2B1A As Integer = 33
    Public Const _intOFFSETSTRIPLINE1B2A As Integer = 35
    ''' <summary>
    ''' The same inversion as in the embedded microstrip pair: 2B2A is 34 and 1B2A is 35.
    ''' </summary>
    Public Const _intOFFSETSTRIPLINE2B2A As Integer = 34
    Public Const _intEDGECOUPLEDSURFACEMICROSTRIP1B As Integer = 111
    Public Const _intEDGECOUPLEDSURFACEMICROSTRIP2B As Integer = 112
    Public Const _intEDGECOUPLEDCOATEDMICROSTRIP1B As Integer = 151
    Public Const _intEDGECOUPLEDCOATEDMICROSTRIP2B As Integer = 152
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A As Integer = 122
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A As Integer = 123
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A As Integer = 125
    ''' <summary>
    ''' The 1R variants are declared in a different order from their numbering. For example, this
    ''' one is 127 while 1B1A1R below is 128.
    ''' </summary>
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R As Integer = 127
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A As Integer = 124
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A As Integer = 164
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A As Integer = 165
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE1B1A As Integer = 132
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE2B1A As Integer = 133
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE1B2A As Integer = 135
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE2B2A As Integer = 134
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R As Integer = 128
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R As Integer = 129
    ''' <summary>
    ''' This value lies well outside the 120s and 130s range used by the neighbouring edge coupled
    ''' codes. A range check on these codes would leave it out.
    ''' </summary>
    Public Const _intEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R As Integer = 194
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE1B1A1R As Integer = 137
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE2B1A1R As Integer = 138
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE1B2A1R As Integer = 139
    Public Const _intEDGECOUPLEDOFFSETSTRIPLINE2B2A1R As Integer = 140
    Public Const _intSURFACECOPLANARSTRIPS1B As Integer = 811
    Public Const _intSURFACECOPLANARSTRIPS2B As Integer = 812
    Public Const _intSURFACECOPLANARSTRIPSWITHLOWERGND1B As Integer = 411
    Public Const _intSURFACECOPLANARSTRIPSWITHLOWERGND2B As Integer = 412
    Public Const _intSURFACECOPLANARWAVEGUIDE1B As Integer = 611
    Public Const _intSURFACECOPLANARWAVEGUIDE2B As Integer = 612
    Public Const _intSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B As Integer = 211
    Public Const _intSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B As Integer = 212
    Public Const _intCOATEDCOPLANARSTRIPS1B As Integer = 851
    Public Const _intCOATEDCOPLANARSTRIPS2B As Integer = 852
    Public Const _intCOATEDCOPLANARSTRIPSWITHLOWERGND1B As Integer = 451
    Public Const _intCOATEDCOPLANARSTRIPSWITHLOWERGND2B As Integer = 452
    Public Const _intCOATEDCOPLANARWAVEGUIDE1B As Integer = 651
    Public Const _intCOATEDCOPLANARWAVEGUIDE2B As Integer = 652
    Public Const _intCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B As Integer = 251
    Public Const _intCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B As Integer = 252
    Public Const _intEMBEDDEDCOPLANARSTRIPS1B1A As Integer = 822
    Public Const _intEMBEDDEDCOPLANARSTRIPS2B1A As Integer = 823
    Public Const _intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A As Integer = 422
    Public Const _intEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A As Integer = 423
    Public Const _intEMBEDDEDCOPLANARWAVEGUIDE1B1A As Integer = 622
    Public Const _intEMBEDDEDCOPLANARWAVEGUIDE2B1A As Integer = 623
    Public Const _intEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A As Integer = 222
    Public Const _intEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A As Integer = 223
    Public Const _intOFFSETCOPLANARSTRIPS1B1A As Integer = 432
    Public Const _intOFFSETCOPLANARSTRIPS2B1A As Integer = 433
    Public Const _intOFFSETCOPLANARWAVEGUIDE1B1A As Integer = 232
    Public Const _intOFFSETCOPLANARWAVEGUIDE2B1A As Integer = 233
    Public Const _intDIFFCOATEDCOPLANARSTRIPS1B As Integer = 951
    Public Const _intDIFFCOATEDCOPLANARSTRIPS2B As Integer = 952
    Public Const _intDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B As Integer = 551
    Public Const _intDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B As Integer = 552
    Public Const _intDIFFCOATEDCOPLANARWAVEGUIDE1B As Integer = 751
    Public Const _intDIFFCOATEDCOPLANARWAVEGUIDE2B As Integer = 752
    Public Const _intDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B As Integer = 351
    Public Const _intDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B As Integer = 352
    Public Const _intDIFFSURFACECOPLANARSTRIPS1B As Integer = 911
    Public Const _intDIFFSURFACECOPLANARSTRIPS2B As Integer = 912
    Public Const _intDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B As Integer = 511
    Public Const _intDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B As Integer = 512
    Public Const _intDIFFSURFACECOPLANARWAVEGUIDE1B As Integer = 711
    Public Const _intDIFFSURFACECOPLANARWAVEGUIDE2B As Integer = 712
    Public Const _intDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B As Integer = 311
    Public Const _intDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B As Integer = 312
    Public Const _intDIFFEMBEDDEDCOPLANARSTRIPS1B1A As Integer = 922
    Public Const _intDIFFEMBEDDEDCOPLANARSTRIPS2B1A As Integer = 923
    Public Const _intDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A As Integer = 522
    Public Const _intDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A As Integer = 523
    Public Const _intDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A As Integer = 722
    Public Const _intDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A As Integer = 723
    Public Const _intDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A As Integer = 322
    Public Const _intDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A As Integer = 323
    Public Const _intDIFFOFFSETCOPLANARSTRIPS1B1A As Integer = 532
    Public Const _intDIFFOFFSETCOPLANARSTRIPS2B1A As Integer = 533
    Public Const _intDIFFOFFSETCOPLANARWAVEGUIDE1B1A As Integer = 332
    ''' <summary>
    ''' This is the last code in the remapping region.
    ''' </summary>
    Public Const _intDIFFOFFSETCOPLANARWAVEGUIDE2B1A As Integer = 333
#End Region

    ''' <summary>
    ''' The V constants are the counts CheckPossibleVersion takes as its arrayLength argument. Each
    ''' count selects one log version. They are not version numbers themselves, and they do not rise
    ''' with the version: V21_11 is 70, which is below V18_05 at 79.
    ''' </summary>
    Public Const V1_10 As Integer = 42
    Public Const V1_60 As Integer = 52
    Public Const V1_61 As Integer = 54
    Public Const V1_91 As Integer = 58
    Public Const V2_00 As Integer = 63
    Public Const V14_11 As Integer = 67
    ''' <summary>
    ''' This has the same count as V14_11. Because of that, CheckPossibleVersion has no separate
    ''' case for it, and a count of 67 returns the combined text "14.11 or 15.01".
    ''' </summary>
    Public Const V15_01 As Integer = 67
    Public Const V17_05 As Integer = 76
    Public Const V17_10 As Integer = 77
    Public Const V18_05 As Integer = 79
    ''' <summary>
    ''' This is lower than several earlier versions' counts. A count of 70 returns "21.11".
    ''' </summary>
    Public Const V21_11 As Integer = 70

    ''' <summary>
    ''' Maps a count to a version string by exact match on the V constants. For example, 58 gives
    ''' "1.91", 63 gives "2.00", and any count with no matching constant, such as 50, 0 or a
    ''' negative number, gives "Unknown". Only the versions that have a V constant can be returned,
    ''' so the 1.20, 1.40, 1.50, 1.80 and 1.90 strings never appear.
    ''' </summary>
    Public Function CheckPossibleVersion(ByVal arrayLength As Integer) As String
        ' Every path through the Select below assigns PosVer, including Case Else, so its initial
        ' value is never returned.
        Dim PosVer As String = ""

        ' Select Case tests the cases from the top and takes the first match. If a new V constant
        ' shared a value with an earlier one, its case could never be reached, and the earlier
        ' version would be returned.
        Select Case arrayLength
            Case V1_10
                PosVer = _STR_LOGFILE_VERS_1_10
            Case V1_60
                PosVer = _STR_LOGFILE_VERS_1_60
            Case V1_61
                PosVer = _STR_LOGFILE_VERS_1_61
            Case V1_91
                PosVer = _STR_LOGFILE_VERS_1_91
            Case V2_00
                PosVer = _STR_LOGFILE_VERS_2_00
            ' Covers V15_01 as well, since both constants are 67. The result is a literal rather
            ' than either log version constant, so callers comparing the result with
            ' _STR_LOGFILE_VERS_14_11 or _STR_LOGFILE_VERS_15_01 will never get a match here.
            Case V14_11
                PosVer = "14.11 or 15.01"
            Case V17_05
                PosVer = _STR_LOGFILE_VERS_17_05
            Case V17_10
                PosVer = _STR_LOGFILE_VERS_17_10
            Case V18_05
                PosVer = _STR_LOGFILE_VERS_18_05
            ' This case is last, so any count that matches it has already failed every
            ' higher-count case above.
            Case V21_11
                PosVer = _STR_LOGFILE_VERS_21_11
            ' Any count not listed above falls through to here, so the function never returns an
            ' empty result and never throws.
            Case Else
                PosVer = "Unknown"
        End Select

        ' The result is either one of the log version strings, the combined 14.11 and 15.01
        ' literal, or "Unknown". Callers must treat the last two as possible results.
        Return PosVer
    End Function

End Module
