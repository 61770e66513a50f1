' Starts the application and holds the state of its main case-list window. InitializeOBDEFEN
' creates the forms and reads the user, company, units, paper and font settings from the registry.
' It then finds the install folder by probing for its help file, and either opens a file named on
' the command line or loads the case list into the small or large-font form. GetPreferences shows
' the tools dialog, whose CloseClicked event runs SetPreferences to store the choices and swap
' forms when the font size changes. Both grid forms raise KeyAction and LoadCase, and these
' handlers share the module-level row and column indices to move the selection or open a case.
Option Strict Off
Option Explicit On
Namespace OBDEFEN54
Partial Friend Module ObdeFenMain
	'=
	'= 	Title:			ObdeFenMain.bas
	'= 	Date:			Original 02/03/2013
	'= 	Comments:		EVROVEL-TOWER in VB Code
	'=
	'= 	Modified May 10th 2006 for Version 3.3
	'= 	Modified September 22nd, 2010 for Version 4.6 (Adding Disclaimer)
	'= 	Modified November 27th 2018 for Version 5.4 (Adding new user info)
	
	Dim MySup As AlleRio.UtType '=== Support class module
	Dim mGlobalInfo As AlleRio.GlobalInfo
	Dim mfrmGlobalMenus As AlleRio.frmGlobalMenus

	''' <summary>
	''' Handlers below are attached to these WithEvents fields by Handles clauses, so an event is
	''' only received while the field holds the instance that raised it.
	''' </summary>
	Private WithEvents mLoadings As DalroTia.LoadingsMain
	''' <summary>
	''' Only one of the two case-list forms is shown at a time; isLargeFonts decides which, and
	''' SetPreferences hides one and shows the other when the font choice changes.
	''' </summary>
	Private WithEvents mfrmQuotes As frmQuotes
	Private WithEvents mfrmQuotesXL As frmQuotesXL
	Private WithEvents mfrmTools As frmTools
	Private WithEvents mUConv As VelteRio.UConv
	
	Dim strUserName As String
	Dim strCompany As String
	Dim intUnitID As Short
	Dim mintPaperSizeID As Short
	''' <summary>
	''' Fields below are module-wide, so their values carry over between the event handlers.
	''' </summary>
	Dim isExtractor, isStripperAlt As Boolean
	Dim intMaxLines As Short
	Dim intMaxCases As Short
	Dim intDisplayedCases As Short
	Dim intQuotes As Short
	Dim mTextFilesPath As String
	Dim mQuotes As AlleRio.clsQinfo
	Dim mSimCase As BrivaRix.SimCase
	Private WithEvents mfrmTwr As BrivaRix.frmTwr
	Private WithEvents mfrmAbout As frmAbout
	Public WithEvents mfrmReportViewer As frmReportViewer
	Private WithEvents mfrmDisclaimer As frmDisclaimer
	Private WithEvents mfrmAssist As frmAssist
	Dim intSaveButtonNumber As Short
	Dim mKGHPPath As String
	Dim mstrSimFileName As String
	Dim mstrObdeFenPath As String
	Dim isCutsOpen As Boolean
	''' <summary>
	''' mintRowIndex and mintColIndex hold the grid cell taken as selected; the key and load
	''' handlers read them as the starting point.
	''' </summary>
	Dim mintActionCode, mintRowIndex, mintColIndex, mintTopIndex As Short
	Dim mintSortRuleID As Short
	Dim intYTwips As Double
	Dim misAutomaticScrollAction As Boolean
    ''' <summary>
    ''' True selects frmQuotesXL, False selects frmQuotes; it is set from the stored Fonts value,
    ''' where 1 means small.
    ''' </summary>
    Dim isLargeFonts As Boolean
    Dim isRefreshNeeded As Boolean
    Dim isSavedSimFile As Boolean
    Dim mintDayModified, mintMonthModified, mintYearModified As Short
    ''' <summary>
    ''' When True, the company text box on the tools form is read-only, and GetPreferences accepts
    ''' an empty user name.
    ''' </summary>
    Dim isPrirarex As Boolean
	''' <summary>
	''' True only while InitializeOBDEFEN runs GetPreferences for a user with no stored name;
	''' SetPreferences reads it to avoid swapping forms before either one has been shown.
	''' </summary>
	Dim isNewUser As Boolean
	
	'****************************************************************************
	'=	Main Program - Form registry
	'****************************************************************************
	Public Sub InitializeOBDEFEN(ByVal intUserPref As Short)
		
		Dim intFonts As Short
		Dim intTimerInSeconds As Integer
		
		''===========Set default parameters==============
		intMaxLines = 26
		intYTwips = 15.4 '=== 12 twips for 26 lines
		
		''=========== Allocate memory for classes ==============
		MySup = New AlleRio.UtType
        mUConv = New VelteRio.UConv
		mfrmQuotes = New frmQuotes
		mfrmQuotesXL = New frmQuotesXL
		mfrmTools = New frmTools

		''============ Check if the company name is fixed for this user =========
		If intUserPref > 1 Then
			isPrirarex = True
			mfrmTools.txtCompany.ReadOnly = True
			mfrmTools.txtCompany.BackColor = System.Drawing.Color.Silver
		Else
			isPrirarex = False
			mfrmTools.txtCompany.ReadOnly = False
			mfrmTools.txtCompany.BackColor = System.Drawing.Color.White
		End If

		mfrmGlobalMenus = New AlleRio.frmGlobalMenus
		mGlobalInfo = New AlleRio.GlobalInfo
		mfrmTwr = New BrivaRix.frmTwr
		
		' Any command-line argument is taken as a file to open at start-up.
		strActiveFileName = Trim(Command())
		
		''==========Retieve User and Company Name Parameters if set
		strUserName = GetSetting("KGHPCV", "Param", "UserName", "")
		strCompany = GetSetting("KGHPCV", "Param", "CompanyName", "")
		
        '''=========Search for EVROVEL-TOWER version
        Dim strVersionName As String
        strVersionName = GetSetting("ObdeFen50", "User", "Version", "")
        ' Access is granted only when the version stored in the registry equals strVersionNumber
        ' exactly; an empty or missing value denies it.
        If Not (strVersionName = strVersionNumber) Then
            mGlobalInfo.isKGHPAccess = False
        Else
            mGlobalInfo.isKGHPAccess = True
        End If
        ''''==========Retrieve New User and Units if not set
        isNewUser = False
        ' A missing user name triggers the preferences dialog, except when the company is locked.
        ' Otherwise the stored units, paper size and font size are read, and the units are copied
        ' into a second registry key.
        If (Len(strUserName) = 0) And Not isPrirarex Then
            isNewUser = True
            frmDisclaimer.DefInstance.Visible = False
			GetPreferences()
		Else
			intUnitID = intSystemNumber("Units")
			SaveSetting("KGHPUsId1", "Pack1", "KGHPUserUnits", CStr(intUnitID))
			mintPaperSizeID = intSystemNumber("PaperSize")
			intFonts = intSystemNumber("Fonts")
			If intFonts = 1 Then
				isLargeFonts = False
			Else
				isLargeFonts = True
			End If
		End If
		
		''==========Search to Prog Files (x86) for the right directory
		mstrObdeFenPath = GetSetting("KGHPCV", "Param", "DefDir", "")
		' The folder counts as valid only if it contains the help file. If it does not, a fixed
		' list of install folders is tried in turn, then the user is asked to pick one. A folder
		' that still fails ends the program, and a folder that passes is written back to DefDir.
		If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
			If mstrObdeFenPath = "" Then
				mstrObdeFenPath = "C:/Program Files (x86)/EVROVEL-TOWER Software v 5.4"
			Else
				If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
					mstrObdeFenPath = "C:/Program Files (x86)/EVROVEL-TOWER Software v 5.4"
				End If
			End If
			If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
				mstrObdeFenPath = "C:/Program Files/EVROVEL-TOWER Software v 5.4"
				If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
					mstrObdeFenPath = "C:/Program Files(x86)/EVROVEL-TOWER Software v 5.4"
					If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
                        With frmQuotes.DefInstance.FolderBrowserDialog1
                            .Description = "Please locate your EVROVEL-TOWER® Software directory."
                            .SelectedPath = "C:"
							.ShowDialog()
							mstrObdeFenPath = .SelectedPath
							If Not MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
								MsgBox("The selected directory is not valid for EVROVEL-TOWER® Software. Please restart the program and try again.")
								ExitObdeFen()
							Else
							End If
						End With
					Else
					End If
				Else
				End If
			End If
			SaveSetting("KGHPCV", "Param", "DefDir", mstrObdeFenPath)
		Else
		End If
        ' Cleared here so that later preference changes, made after a form is shown, swap between
        ' the small and large forms.
        isNewUser = False
        ChDir(mstrObdeFenPath)
		mGlobalInfo.strKGDesignPath = mstrObdeFenPath
		mfrmTools.lblNote.Visible = False
		
		'=
		'=== Retrieve Path from registry
		'=
		mintSortRuleID = 2 '=== Chronological Date
		mTextFilesPath = GetSetting("KGHPCV", "Param", "CurDir", "")
		' With no saved folder, the current directory is used; ChDir above makes that the install
		' folder.
		If mTextFilesPath = "" Then
			mTextFilesPath = CurDir()
		End If
		intTimerInSeconds = Minute(TimeOfDay) * 60 + Second(TimeOfDay)
		If Not (strActiveFileName = "") Then
			Dim intStrLength As Short = Len(strActiveFileName)
			' A path wrapped in double quotes is trimmed at both ends. For example, the
			' 7-character "a.txt" in quotes becomes 6 characters after Left and then the
			' 5-character a.txt after Right.
			If Asc(Left(strActiveFileName, 1)) = 34 Then
				strActiveFileName = Left(strActiveFileName, intStrLength - 1)
				strActiveFileName = Right(strActiveFileName, intStrLength - 2)
			End If
            mLoadings = New DalroTia.LoadingsMain
            CopyGlobalInfo(mLoadings.mGlobalInfo)
            mLoadings.InitializeMain(mTextFilesPath)
			isRefreshNeeded = True
		Else
			' Without a start-up file, the case list is loaded and today's day, month and year are
			' kept as the modification date before the chosen form is shown.
			LoadAndRefreshQuotes(True, "")
			isRefreshNeeded = False
			mintDayModified = DateAndTime.Day(Now)
			mintMonthModified = DateAndTime.Month(Now)
			mintYearModified = DateAndTime.Year(Now)
			If isLargeFonts = True Then
				mfrmQuotesXL.Frame1.Text = mTextFilesPath
				mfrmQuotesXL.Show()
			Else
				mfrmQuotes.Frame1.Text = mTextFilesPath
				mfrmQuotes.Show()
			End If
		End If
		
	End Sub
	
	'=
	'= Get EVROVEL Tower Preferences (from User)  NOTE:  This Routine CANNOT be run silently!
	'=
    Private Sub GetPreferences() Handles mfrmQuotes.GetPreferences, mfrmQuotesXL.GetPreferences
        Dim intCounter As Short

        With mfrmTools
            ' The dialog is shown again, up to 20 times, until a non-blank name is given, or shown
            ' just once when the company is locked. Without a name on the 20th pass, End
            ' terminates the whole program.
            For intCounter = 1 To 20
                If isMetricDefaultUnits Then
                    .optMetric.Checked = True
                Else
                    .optEnglish.Checked = True
                End If
                If isA4Paper Then
                    .optA4.Checked = True
                Else
                    .optLetter.Checked = True
                End If
                If isLargeFonts = True Then
                    .optLarge.Checked = True
                Else
                    .optSmall.Checked = True
                End If
                .txtName.Text = strUserName
                .txtCompany.Text = strCompany
                .ShowDialog()
                If Len(Trim(.txtName.Text)) > 0 Or isPrirarex Then
                    Exit For
                Else
                    If intCounter = 20 Then End
                    MsgBox("Please specify your name.")
                End If
            Next
        End With
    End Sub
	
    Private Sub SetPreferences() Handles mfrmTools.CloseClicked
        With mfrmTools

            ' Runs when the tools form raises CloseClicked. It trims and stores the name and
            ' company, then encodes each option as 1 or 2: metric or English, A4 or Letter, small
            ' or large fonts.
            strUserName = Trim(.txtName.Text)
            SaveSetting("KGHPCV", "Param", "UserName", strUserName)
            strCompany = Trim(.txtCompany.Text)
            SaveSetting("KGHPCV", "Param", "CompanyName", strCompany)
            If .optMetric.Checked = True Then
                intUnitID = 1
            Else
                intUnitID = 2
            End If
            SaveSetting("KGHPCV", "Param", "Units", CStr(intUnitID))
            SaveSetting("KGHPUsId1", "Pack1", "KGHPUserUnits", CStr(intUnitID))
            If .optA4.Checked = True Then
                mintPaperSizeID = 1
            Else
                mintPaperSizeID = 2
            End If
            SaveSetting("KGHPCV", "Param", "PaperSize", CStr(mintPaperSizeID))
            If .optSmall.Checked = True Then
                ' Outside first-time setup, switching font size reloads the list into the other
                ' form. That form's frame caption is reset to the case folder, and nothing is
                ' reloaded when the size is unchanged.
                If isNewUser Then 'Added to skip the following code
                    isLargeFonts = False
                Else
                    If isLargeFonts = True Then
                        mfrmQuotesXL.Hide()
                        isLargeFonts = False
                        LoadAndRefreshQuotes(True, "")
                        mfrmQuotes.Frame1.Text = mTextFilesPath
                        mfrmQuotes.Show()
                    End If
                End If
                SaveSetting("KGHPCV", "Param", "Fonts", "1")
            Else
                If isNewUser Then 'Added to skip the following code
                    isLargeFonts = True
                Else
                    If isLargeFonts = False Then
                        mfrmQuotes.Hide()
                        isLargeFonts = True
                        LoadAndRefreshQuotes(True, "")
                        mfrmQuotesXL.Frame1.Text = mTextFilesPath
                        mfrmQuotesXL.Show()
                    End If
                End If
                SaveSetting("KGHPCV", "Param", "Fonts", "2")
            End If
            .Close()
        End With
    End Sub
	
	'= Process Arrow, Delete, Enter key commands from Main Case Form Grid
	Private Sub KeyActionFromGrid(ByVal KeyCode As Short) Handles mfrmQuotes.KeyAction, mfrmQuotesXL.KeyAction
		If KeyCode = 40 Then '=== Down Arrow
			' The move happens only while the current row's Tag is below the last displayed case.
			' The row is redrawn unselected and the next row is selected, or the one after it when
			' that row's Tag is 100 or more. At the bottom row, only the active file name advances
			' to the next quote, and only if one exists.
			If lblFile(mintRowIndex).Tag < intDisplayedCases - 1 Then
				misAutomaticScrollAction = True
				DisplayLine(mintColIndex, mintRowIndex, False)
				If lblFile(mintRowIndex + 1).Tag < 100 Then
					SelectLine(mintColIndex, mintRowIndex + 1)
				Else
					SelectLine(mintColIndex, mintRowIndex + 2)
				End If
				' Read after SelectLine, so the name comes from the label at mintRowIndex as it
				' stands once the selection has moved.
				strActiveFileName = lblFile(mintRowIndex).Text
			Else
				If mintQuoteIndex < intMaxCases - 1 Then
					misAutomaticScrollAction = False
					strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mintQuoteIndex + 1)
				End If
			End If
		ElseIf KeyCode = 13 Then '=== Enter Key
			LoadCase((mintRowIndex), False)
		ElseIf KeyCode = System.Windows.Forms.Keys.Delete Then 
			DeleteItem()
		ElseIf KeyCode = 38 Then '=== Up Arrow
			' This mirrors the Down Arrow branch: it steps back one or two rows, or at the top row
			' points the active file at the previous quote when mintQuoteIndex is above 0.
			If mintRowIndex > 0 Then
				misAutomaticScrollAction = True
				DisplayLine(mintColIndex, mintRowIndex, False)
				If lblFile(mintRowIndex - 1).Tag < 100 Then
					SelectLine(mintColIndex, mintRowIndex - 1)
				Else
					SelectLine(mintColIndex, mintRowIndex - 2)
				End If
				strActiveFileName = lblFile(mintRowIndex).Text
			Else
				misAutomaticScrollAction = False
				If mintQuoteIndex > 0 Then
					strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mintQuoteIndex - 1)
				End If
			End If
		ElseIf KeyCode = 39 Then '=== Right Arrow
			' Columns run in the order 0, 10, 2, 3, 1. Right Arrow moves one step along this order
			' and Left Arrow one step back, and nothing happens at either end.
			Select Case mintColIndex
				Case 0 '=== From File Name to Date
					SelectLine(10, mintRowIndex)
				Case 10 '=== From Date to User Name
					SelectLine(2, mintRowIndex)
				Case 2 '=== From User Name to Company Name
					SelectLine(3, mintRowIndex)
				Case 3 '=== From Company Name to Pressure
					SelectLine(1, mintRowIndex)
				Case 1 '=== From Pressure to nowhere
			End Select
		ElseIf KeyCode = 37 Then '=== Left Arrow
			Select Case mintColIndex
				Case 1 '=== From Pressure to Company Name
					SelectLine(3, mintRowIndex)
				Case 3 '=== From Company Name to User Name
					SelectLine(2, mintRowIndex)
				Case 2 '=== From User Name to Date
					SelectLine(10, mintRowIndex)
				Case 10 '=== From Date to File Name
					SelectLine(0, mintRowIndex)
				Case 0 '=== From File Name to Nowhere
			End Select
		End If
	End Sub
	
	'= Process File load from Main Coordinate Form Grid
	Private Sub LoadCaseFromGrid(ByVal intTagIndex As Short) Handles mfrmQuotes.LoadCase, mfrmQuotesXL.LoadCase
		' A negative tag means the event carries no row, so the row already selected is loaded.
		' Otherwise the tag is turned into a grid row by intRowIndexFromTag.
		If intTagIndex < 0 Then
			LoadCase(mintRowIndex, False)
		Else
			LoadCase(intRowIndexFromTag(intTagIndex), False)
		End If
	End Sub
End Module
End Namespace
