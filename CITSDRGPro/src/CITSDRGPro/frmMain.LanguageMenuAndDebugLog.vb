' Keeps the language menu in step with the installed language folders and the stored UI language,
' and handles print-preview paging, the header data-stamp command and debug logging.
' Init_CheckAvailableLanguages_And_Populate_Language_Menu shows or hides language items, while
' Init_UpdateLanguageMenuSelection checks one of them. Each Check…Selection helper first clears
' every item through UncheckAllLanguageSelections, so only one item stays checked. The stored
' language, the debug flag and log file creation are all reached through _mainGALRORENRef.
#Region " Imports "

Imports System.IO


#End Region

Namespace CITSDRGPro
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region " Class Declarations "

	'================================================================================================================
	'   MainGALROREN Reference
	'================================================================================================================

#End Region


#Region " Language Selection Options Methods "

	''' <summary>
	''' Maps the saved language code to its menu item: "en", "de", "de-ch", "ja-jp", "zh-sg" and
	''' "zh-tw" each select one item, and any other value falls to English. Checking an item does
	''' not change its visibility, so the checked item can be one that the folder scan has hidden.
	''' </summary>
	Private Sub Init_UpdateLanguageMenuSelection()

		Dim strCurrentLanguageSetting As String = _mainGALRORENRef.LanguageOptionsSettings.Read_UI_LanguageSetting()

		Select Case strCurrentLanguageSetting
			Case "en"
				CheckEnglishLanguageMenuSelection()
			Case "de"
				CheckGermanLanguageMenuSelection()
			Case "de-ch"
				CheckEnglishGermanMiltiLanguageMenuSelection()
			Case "ja-jp"
				CheckJapaneseLanguageMenuSelection()
			Case "zh-sg"
				CheckChineseSimplifiedLanguageMenuSelection()
			Case "zh-tw"
				CheckChineseTraditionalLanguageMenuSelection()
			Case Else
				' Default to English
				CheckEnglishLanguageMenuSelection()
		End Select

	End Sub

	Private Sub CheckEnglishLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_English.Checked = True
	End Sub

	Private Sub CheckGermanLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_German.Checked = True
	End Sub

	Private Sub CheckEnglishGermanMiltiLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_EnglishGermanMulti.Checked = True
	End Sub


	Private Sub CheckJapaneseLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_Japanese.Checked = True
	End Sub

	Private Sub CheckChineseSimplifiedLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_ChineseSimplified.Checked = True
	End Sub

	Private Sub CheckChineseTraditionalLanguageMenuSelection()
		UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_ChineseTraditional.Checked = True
	End Sub

	Private Sub UncheckAllLanguageSelections()
		TSMenuItem_Options_Language_English.Checked = False
		TSMenuItem_Options_Language_ChineseSimplified.Checked = False
		TSMenuItem_Options_Language_ChineseTraditional.Checked = False
		TSMenuItem_Options_Language_German.Checked = False
		TSMenuItem_Options_Language_EnglishGermanMulti.Checked = False
		TSMenuItem_Options_Language_Japanese.Checked = False
	End Sub
	
	''' <summary>
	''' Folder names do not always match the stored codes: Japanese is probed as "ja" while its
	''' setting is "ja-jp", and the English/German multi item follows the "de-CH" folder. Both
	''' branches set Visible, so calling this again also shows an item whose folder has appeared
	''' since the last call.
	''' </summary>
	Private Sub Init_CheckAvailableLanguages_And_Populate_Language_Menu()

		Dim strLangFolder_Eng As String = Application.StartupPath & "\en\"
		Dim strLangFolder_Ger As String = Application.StartupPath & "\de\"
		Dim strLangFolder_GerSwiss As String = Application.StartupPath & "\de-CH\"
		Dim strLangFolder_Japan As String = Application.StartupPath & "\ja\"
		Dim strLangFolder_ChineseSing As String = Application.StartupPath & "\zh-sg\"
		Dim strLangFolder_ChineseTwn As String = Application.StartupPath & "\zh-tw\"

		If (CheckLanguageAvailable(strLangFolder_Eng)) Then
			Me.TSMenuItem_Options_Language_English.Visible = True
		Else
			Me.TSMenuItem_Options_Language_English.Visible = False
		End If

		If (CheckLanguageAvailable(strLangFolder_Ger)) Then
			Me.TSMenuItem_Options_Language_German.Visible = True
		Else
			Me.TSMenuItem_Options_Language_German.Visible = False
		End If

		If (CheckLanguageAvailable(strLangFolder_GerSwiss)) Then
			Me.TSMenuItem_Options_Language_EnglishGermanMulti.Visible = True
		Else
			Me.TSMenuItem_Options_Language_EnglishGermanMulti.Visible = False
		End If

		If (CheckLanguageAvailable(strLangFolder_Japan)) Then
			Me.TSMenuItem_Options_Language_Japanese.Visible = True
		Else
			Me.TSMenuItem_Options_Language_Japanese.Visible = False
		End If

		If (CheckLanguageAvailable(strLangFolder_ChineseSing)) Then
			Me.TSMenuItem_Options_Language_ChineseSimplified.Visible = True
		Else
			Me.TSMenuItem_Options_Language_ChineseSimplified.Visible = False
		End If

		If (CheckLanguageAvailable(strLangFolder_ChineseTwn)) Then
			Me.TSMenuItem_Options_Language_ChineseTraditional.Visible = True
		Else
			Me.TSMenuItem_Options_Language_ChineseTraditional.Visible = False
		End If

	End Sub

    ''' <summary>
    ''' A language counts as available only if its directory exists. The folder's contents are not
    ''' inspected, so an empty folder still makes the item visible.
    ''' </summary>
    Private Function CheckLanguageAvailable(ByVal pstrLangPath As String) As Boolean

        Dim aSuccess As Boolean = False

        If Directory.Exists(pstrLangPath) Then
            aSuccess = True
        End If

        Return aSuccess

    End Function

#End Region


#Region " PrintPreview Functions "

	''' <summary>
	''' Wheel up (positive Delta) moves cboPageNumber to the previous page and wheel down to the
	''' next, stopping at the first and last entries, and a zero Delta does nothing. Example: with 5
	''' pages at index 4, wheel down fails the test 4 &lt; 4 and stays on that page. With nothing
	''' selected (index -1), wheel down selects index 0.
	''' </summary>
	Private Sub PrintPreviewCtrl_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrintPreviewCtrl.MouseWheel

		If e.Delta > 0 Then
			If cboPageNumber.SelectedIndex > 0 Then
				cboPageNumber.SelectedIndex = cboPageNumber.SelectedIndex - 1
			End If
		ElseIf e.Delta < 0 Then
			If cboPageNumber.SelectedIndex < cboPageNumber.Items.Count - 1 Then
				cboPageNumber.SelectedIndex = cboPageNumber.SelectedIndex + 1
			End If
		End If

	End Sub


	''' <summary>
	''' The preview is refreshed after DisplayHeaderDataStampOptions returns, so any header option
	''' it changed shows in the pages.
	''' </summary>
	Private Sub TS_MenuItem_Header_DataStampOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_MenuItem_Header_DataStampOptions.Click

		DisplayHeaderDataStampOptions()

		'	Refresh the PrintPreview Control
		RefreshPrintPreviewControl()

	End Sub

#End Region


#Region " Debug Logging Menu Items Handling Functions "

	''' <summary>DEBUG LOGGING ON/OFF TOGGLE</summary>
	Private Sub TS_MenuItem_DebugLoggingToggle_Click(sender As Object, e As EventArgs) Handles TS_MenuItem_DebugLoggingToggle.Click
		' The menu check mark is kept equal to GeneralOptionsSettings.DebugLoggerOn. Switching on
		' stores the flag before calling CreateDebugLogFile. Switching off only clears the flag
		' and the check mark, with no call that closes or removes the log file.
		If Not _mainGALRORENRef.GeneralOptionsSettings.DebugLoggerOn Then
			TS_MenuItem_DebugLoggingToggle.Checked = True
			_mainGALRORENRef.GeneralOptionsSettings.DebugLoggerOn = True
			_mainGALRORENRef.CreateDebugLogFile()
		ElseIf _mainGALRORENRef.GeneralOptionsSettings.DebugLoggerOn Then
			TS_MenuItem_DebugLoggingToggle.Checked = False
			_mainGALRORENRef.GeneralOptionsSettings.DebugLoggerOn = False
		End If
	End Sub


	''' <summary>Opens Windows Explorer to the current debug log directory. </summary>
	Private Sub TS_MenuItem_DebugLogFileShow_Click(sender As Object, e As EventArgs) Handles TS_MenuItem_DebugLogFileShow.Click

		' Path to the debug log folder
		Dim strLoggerPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Examplesoft", "CITS GALROREN Pro") & IO.Path.DirectorySeparatorChar
		' The path ends with a directory separator and is passed to Process.Start, which opens the
		' folder in the shell rather than running a program.
		Diagnostics.Process.Start(strLoggerPath)

	End Sub

#End Region


End Class
End Namespace
