' Routes numeric menu and help commands, moves a paged window of rows, lets the user pick a data
' folder, and parses a simulation text file into towers, strippers and sections that are then
' shown as a column of selection buttons. Module state is shared across these routines:
' _dataFolder seeds the folder dialog and the loadings form, while _gridTop, _itemCount and
' _fileTotal describe the visible row window that ScrollTo moves. ScrollTo ignores requests while
' _isLoading is True until ResetScrolling clears it. LoadSimFile rebuilds _simCase and the button
' list from scratch before it shows the tower view.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace App.Shell
Partial Module AppGlobals
	
	''' <summary>
	''' Data folder path. BrowseDataFolder replaces it only with a non-empty path that differs from
	''' the current one, and commands 1 and 11 pass it to InitializeMain.
	''' </summary>
	Private _dataFolder As String
	
	'*********************************************************************************************
	' modMain     (contains main code for EVROVEL-TOWER)
    Public Sub HandleMenuCommand(ByVal formId As Short, ByVal commandId As Short, ByVal activeFile As String)
        Dim pathPart As String = ""
        Dim namePart As String = ""

        ' Dispatches on commandId alone; formId is not read, and ids not listed do nothing.
        Select Case commandId
            Case 6
                ' Reloads only when the quote data is flagged dirty or a different file is
                ' requested, so re-showing the same clean file skips the disk read.
                If _isDirty2 Or GetActiveFileName() <> activeFile Then
                    SetActiveFileName(activeFile)
                    LoadQuoteFile(True, GetActiveFileName())
                End If
                ' _isExpanded chooses which of the two quote layouts is shown; both show the data
                ' just loaded.
                If _isExpanded Then
                    GetQuotesXLView().Show()
                Else
                    GetQuotesView().Show()
                End If
            ' Selects the file's name part in _quoteInfo, then builds a fresh LoadingsMain and
            ' copies global settings into it before InitializeMain, so initialization runs with
            ' those settings in place.
            Case 1, 11
                SetActiveFileName(activeFile)
                SplitFileName(GetActiveFileName(), pathPart, namePart)
                SetSelection(0, _quoteInfo.GetIndex(True, namePart, "", "", ""))
                SetLoadingsMain(New DalroTia.LoadingsMain)
                CopyGlobalSettings(GetLoadingsMain().mGlobalInfo)
                GetLoadingsMain().InitializeMain(_dataFolder)

            ' Unlike command 6, this always reloads the file, whatever the dirty flag says.
            Case 25
                SetActiveFileName(activeFile)
                LoadQuoteFile(True, GetActiveFileName())
                If _isExpanded Then
                    GetQuotesXLView().Show()
                Else
                    GetQuotesView().Show()
                End If
            Case 28
                BrowseSimFile()
            Case 20
                SaveSettingsAndExit()
        End Select
    End Sub

    ''' <summary>
    ''' While _isLoading is True, ScrollTo returns at once; clearing it lets the next scroll request
    ''' move the window.
    ''' </summary>
    Public Sub ResetScrolling()
        _isLoading = False
    End Sub
    ''' <summary>
    ''' Moves _gridTop toward target by a bounded step, then redraws the rows.
    ''' </summary>
    Private Sub ScrollTo(ByVal target As Short)
        Dim stepSize As Short
        ' Nothing to do when the top is requested and the window is already there.
        If target = 0 And _gridTop = 0 Then Exit Sub
        ' Nothing to do when target is the current top and the window already ends at the last
        ' row.
        If target = _gridTop And _gridTop + _itemCount = _fileTotal Then Exit Sub
        If _isLoading = True Then Exit Sub
        ' Downward moves happen only while rows remain below the window. The step is the distance,
        ' capped at _itemCount+2 and at least 1: with top 10, _itemCount 20 and target 50, the
        ' step 40 is cut to 22 and the new top is 32.
        If target >= _gridTop Then
            If _gridTop + _itemCount < _fileTotal Then
                stepSize = target - _gridTop
                If stepSize > _itemCount + 2 Then stepSize = _itemCount + 2
                If stepSize < 1 Then stepSize = 1
                _gridTop = _gridTop + stepSize
            End If
        ElseIf target < _gridTop Then
            ' An upward target below zero pins the top at 0 with a zero step; otherwise the step
            ' is capped at _itemCount. With top 50, _itemCount 20 and target 5, the step 45
            ' becomes 20 and the new top is 30.
            stepSize = _gridTop - target
            If _gridTop - stepSize < 0 Then
                _gridTop = 0
                stepSize = _gridTop
            ElseIf stepSize > _itemCount Then
                stepSize = _itemCount
            End If
            _gridTop = _gridTop - stepSize

        End If
        ' Runs on every call that passes the early exits, even when the downward branch did not
        ' move the top.
        RefreshRows()

    End Sub

    ''' <summary>
    ''' Absolute row of the selection: the window top plus the offset held in the selected row
    ''' control's Tag. With Option Strict Off, Tag is converted implicitly, so a non-numeric Tag
    ''' fails at runtime.
    ''' </summary>
    Private ReadOnly Property GetScrollOffset() As Short
        Get
            Return _gridTop + GetRowControl(_selectedRow).Tag
        End Get
    End Property


	Public Sub HandleExtraCommand(ByVal commandId As Short, ByVal subId As Short)
		' Dispatches on commandId alone; subId is not read.
		Select Case commandId

            ' Reuses the renewal form as a plain dialog by hiding its quit, renewal, expiry and OK
            ' controls and showing only the help OK button.
            Case 162
                SetDisclaimerView(New LicenseRenewal.RenewalForm)
                GetDisclaimerView().cmdQuit.Visible = False
                GetDisclaimerView().cmdRenewal.Visible = False
                GetDisclaimerView().pnlExpDate.Visible = False
                GetDisclaimerView().cmdOK.Visible = False
                GetDisclaimerView().btnHelpOK.Visible = True
                GetDisclaimerView().ShowDialog()
            ' Opens an address held in the resource table in the shared browser host form.
            Case 242
                'FAQs
                BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate(StringTable.ResourceStrings.GetString(2818), True)
            Case 241
                'AboutHelp
                BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate(StringTable.ResourceStrings.GetString(2686), True)

            Case 115
                ' Launches the file under the application path when it exists. Otherwise it tells
                ' the user, lets them locate the file with the shared open dialog, and launches
                ' only a path that names an existing file; any other result ends the command
                ' quietly.
                If _utilities.isFile(_appPath & StringTable.ResourceStrings.GetString(27980)) Then
                    Process.Start(_appPath & StringTable.ResourceStrings.GetString(27980))

                Else
                    MsgBox(StringTable.ResourceStrings.GetString(32426))
                    Dim fileName As String = ""
                    With _globalMenus.OpenFileDialog1
                        .Title = StringTable.ResourceStrings.GetString(32576)
                        .FileName = StringTable.ResourceStrings.GetString(32646)
                        .DefaultExt = StringTable.ResourceStrings.GetString(32704)
                        .Filter = StringTable.ResourceStrings.GetString(32714)
                        .ShowDialog()
                        fileName = .FileName
                    End With
                    If _utilities.isFile(fileName) = False Then Exit Sub
                    Process.Start(fileName)
                End If

            ' The version label is a resource prefix followed by GetVersionText. The preferred
            ' label is shown only when isKGHPAccess is set, and the form opens modeless.
            Case 116
                SetAboutView(New WebLinkDialogs.AboutForm)
                GetAboutView().lblVersion.Text = StringTable.ResourceStrings.GetString(32766) + GetVersionText()
                    With GetAboutView()
                        If _globalInfo.isKGHPAccess Then .lblPreferred.Visible = True Else .lblPreferred.Visible = False
                    End With
                    GetAboutView().Show()

            Case 117
                'StartWebPage
                BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate(StringTable.ResourceStrings.GetString(2744), True)
            Case 118
                ' Command 118 opens a new MainForm through ShowAboutForm.
                ShowAboutForm()
        End Select
    End Sub
    Private Sub BrowseDataFolder()
        Dim selectedPath As String
        ' The dialog is seeded with the current folder, so a cancelled dialog returns that same
        ' path and the check below leaves everything unchanged.
        Dim dialog As System.Windows.Forms.FolderBrowserDialog = GetQuotesView().GetFolderDialog()
        With dialog
            .Description = StringTable.ResourceStrings.GetString(32786)
            .SelectedPath = _dataFolder
            .ShowDialog()
            selectedPath = .SelectedPath
        End With

        If selectedPath <> "" And selectedPath <> _dataFolder Then
            _dataFolder = selectedPath
            ' Reloads the quote list from the new folder with no file name, then asks whether to
            ' store the folder with SaveSetting so later sessions can read it back.
            LoadQuoteFile(True, "")
            If MsgBox(StringTable.ResourceStrings.GetString(32836), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveSetting(StringTable.ResourceStrings.GetString(27772), StringTable.ResourceStrings.GetString(27788), StringTable.ResourceStrings.GetString(28628), _dataFolder)

            End If
        End If
    End Sub


	Public ReadOnly Property GetVersionText() As String
		Get
            Return StringTable.ResourceStrings.GetString(32948)
		End Get
	End Property
    ''' <summary>
    ''' Replaces the stored assist view with a new MainForm and shows it modeless.
    ''' </summary>
    Private Sub ShowAboutForm()
        SetAssistView(New MainForm)
        GetAssistView().Show()
    End Sub


    ''' <summary>
    ''' Parses a key/value simulation file. Leading blank lines are skipped and the first non-blank
    ''' line is consumed without being parsed. After that, each line is dispatched by key until an
    ''' end key, end of file or 10000 lines.
    ''' </summary>
    Public Sub LoadSimFile(ByVal simFileName As String)
        Dim lineIndex, stripperIndex, sectionIndex, intValue As Short
        Dim dblValue As Double
        Dim lineCount As Short
        Dim key As String = ""
        Dim buttonIndex, towerLoop, towerIndex, strippersLeft, stripperLoop As Short
        Dim lineText As String = ""
        Dim textValue As String = ""
        IncludeUntrayedTowers = True

        ' FreeFile gives an unused file number. The Finally block closes it even when parsing
        ' throws, but a failure inside FileOpen throws before the Try is entered.
        Dim fileNumber As Short = CShort(VB.FileSystem.FreeFile())
        VB.FileSystem.FileOpen(fileNumber, simFileName, OpenMode.Input)
        Try

        ' Reads at most 10 lines here. The first non-empty line is discarded, so with two blank
        ' lines before a header, parsing starts on the line after the header.
        lineCount = 1
        Do While VB.FileSystem.EOF(fileNumber) = False
            lineText = VB.FileSystem.LineInput(fileNumber)
            If VB.Len(lineText) > 0 Then Exit Do
            lineCount = lineCount + 1
            If lineCount > 10 Then Exit Do
        Loop

        ' towerIndex stays 0 until the first tower key, so keys seen before it write to TowerP(0).
        _simCase = New BrivaRix.SimCase
        towerIndex = 0
        strippersLeft = 0
        lineCount = 1
        Do While VB.FileSystem.EOF(fileNumber) = False
            lineText = VB.FileSystem.LineInput(fileNumber)
            _utilities.GetLineInfo(lineText, key, lineIndex, intValue, dblValue, textValue)
            If key = StringTable.ResourceStrings.GetString(32958) Then Exit Do

            ' stripperIndex 0 means the current unit is the main tower, and values go to its
            ' current section. Otherwise they go to the current stripper's single SectD.
            Select Case key
                Case StringTable.ResourceStrings.GetString(32970)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).VapProductName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.VapProductName = textValue
                Case StringTable.ResourceStrings.GetString(32982)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).VapFeedName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.VapFeedName = textValue
                Case StringTable.ResourceStrings.GetString(32994)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).Feed2Name = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.Feed2Name = textValue
                Case StringTable.ResourceStrings.GetString(33006)
                    ' On the main tower this sets the section's trays to run from 1 to intValue;
                    ' on a stripper it sets NumberOfTrays.
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).intFirstTray = 1 : _simCase.TowerP(towerIndex).SectD(sectionIndex).intLastTray = intValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).NumberOfTrays = intValue
                Case StringTable.ResourceStrings.GetString(33018)
                    ' Reflux and heat-stream flags always go to the main tower's section, even
                    ' while a stripper is current.
                    _simCase.TowerP(towerIndex).SectD(sectionIndex).isReflux = True
                Case StringTable.ResourceStrings.GetString(33030)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).StripFeedName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.StripFeedName = textValue
                Case StringTable.ResourceStrings.GetString(33042)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).StripProdName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.StripProdName = textValue
                Case StringTable.ResourceStrings.GetString(33054)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).LiqFeedName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.LiqFeedName = textValue

                Case StringTable.ResourceStrings.GetString(33066)
                    ' Pumparound codes other than 1 to 3 are ignored.
                    Select Case intValue
                        Case 1
                            _simCase.TowerP(towerIndex).SectD(sectionIndex).isPumparoundDown = True
                        Case 2
                            _simCase.TowerP(towerIndex).SectD(sectionIndex).isPumparoundIn = True
                        Case 3
                            _simCase.TowerP(towerIndex).SectD(sectionIndex).isPumparoundOut = True
                    End Select

                Case StringTable.ResourceStrings.GetString(33078)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).intType = intValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.intType = intValue
                Case StringTable.ResourceStrings.GetString(33090)
                    ' With no strippers pending, the key starts a new tower, calling SetNewTower
                    ' before TowerP is indexed. Otherwise it fills the next pending stripper. For
                    ' example, tower A with a stripper count of 2, followed by units B, C and D,
                    ' makes B and C strippers of A and D tower 2.
                    If strippersLeft = 0 Then
                        towerIndex = towerIndex + 1
                        _simCase.SetNewTower()
                        _simCase.TowerP(towerIndex).TwrName = textValue

                        stripperIndex = 0
                    Else
                        stripperIndex = stripperIndex + 1
                        strippersLeft = strippersLeft - 1
                        _simCase.TowerP(towerIndex).SetNewStripper()
                        _simCase.TowerP(towerIndex).StripperD(stripperIndex).TwrName = textValue
                    End If
                    sectionIndex = 0
                Case StringTable.ResourceStrings.GetString(33102)
                    If stripperIndex = 0 Then _simCase.TowerP(towerIndex).SectD(sectionIndex).LiqProductName = textValue Else _simCase.TowerP(towerIndex).StripperD(stripperIndex).SectD.LiqProductName = textValue
                Case StringTable.ResourceStrings.GetString(33114)
                    _simCase.TowerP(towerIndex).SectD(sectionIndex).isHeatStream = True

                Case StringTable.ResourceStrings.GetString(33126)
                    ' Only the main tower advances sectionIndex; a stripper gets SetNewSection but
                    ' its values keep going to its single SectD.
                    If stripperIndex = 0 Then
                        sectionIndex = sectionIndex + 1
                        _simCase.TowerP(towerIndex).SetNewSection()
                    Else
                        _simCase.TowerP(towerIndex).StripperD(stripperIndex).SetNewSection()
                    End If

                Case StringTable.ResourceStrings.GetString(33138)
                    ' Sets how many of the following unit keys become strippers of the current
                    ' tower.
                    _simCase.TowerP(towerIndex).NumberOfStrippers = intValue
                    strippersLeft = intValue

            End Select


            lineCount = lineCount + 1
            If lineCount > 10000 Then Exit Do
        Loop

        Finally
            VB.FileSystem.FileClose(fileNumber)
        End Try

        ' Tower count equals the number of tower keys that were not used up as strippers.
        _simCase.intNumberOfTowers = towerIndex
        Dim view As TowerView = GetTowerView()
        'Clear buttons
        For buttonIndex = 0 To 23
            ' Hides all 24 buttons (indices 0 to 23) before laying out the new list.
            view.btnMainSelection(buttonIndex).Visible = False
        Next
        buttonIndex = -1
        ' Buttons follow file order: each tower is aligned with button 0, and its strippers are
        ' indented to lblStrip.Left.
        For towerLoop = 1 To _simCase.intNumberOfTowers
            buttonIndex = buttonIndex + 1
            view.btnMainSelection(buttonIndex).Visible = True
            view.btnMainSelection(buttonIndex).Left = view.btnMainSelection(0).Left
            view.btnMainSelection(buttonIndex).Text = StringTable.ResourceStrings.GetString(33150) & _simCase.TowerP(towerLoop).TwrName

            If _simCase.TowerP(towerLoop).NumberOfStrippers > 0 Then
                For stripperLoop = 1 To _simCase.TowerP(towerLoop).NumberOfStrippers
                    buttonIndex = buttonIndex + 1
                    view.btnMainSelection(buttonIndex).Visible = True
                    view.btnMainSelection(buttonIndex).Left = view.lblStrip.Left
                    view.btnMainSelection(buttonIndex).Text = StringTable.ResourceStrings.GetString(30454) & _simCase.TowerP(towerLoop).StripperD(stripperLoop).TwrName

                Next

            End If

        Next
        ' One index is left hidden as a gap, and the closing button goes at the next one, which is
        ' also _lastButtonIndex. One tower with two strippers uses buttons 0 to 2, leaves 3
        ' hidden, and puts the closing button at 4.
        buttonIndex = buttonIndex + 1
        _lastButtonIndex = buttonIndex + 1
        buttonIndex = buttonIndex + 1

        view.btnMainSelection(buttonIndex).Visible = True
        view.btnMainSelection(buttonIndex).Left = view.btnMainSelection(0).Left
        view.btnMainSelection(buttonIndex).Text = StringTable.ResourceStrings.GetString(30490)

        view.fraTwr.Visible = False
        ' Sizes the dialog to reach the last button plus lblH1.Height times 60.
        view.Height = view.btnMainSelection(_lastButtonIndex).Top + (view. _
                                                                    lblH1.Height * 60)

        view.lblClick.Text = StringTable.ResourceStrings.GetString(33174)
        view.cmdExport.Visible = False
        ' Marks the view as showing a simulation file; export and save are hidden for this mode.
        view.isSimFile = True

        view.fraSave.Visible = False
        view.Label1.Text = StringTable.ResourceStrings.GetString(33236)

        ' Opens modally, so LoadSimFile returns only after the tower view is closed.
        view.ShowDialog()
    End Sub

End Module
End Namespace
