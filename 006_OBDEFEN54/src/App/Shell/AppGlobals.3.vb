' Drives the quote-file browser and the simulation import for the shell. LoadQuoteFile reads the
' quote files in the default folder into a quote-info object and sorts them by the last key kept
' in _gridWidth. RefreshRows then lays the sorted entries across a fixed bank of label rows,
' starting at _gridTop, on whichever of the two views _isExpanded selects. SortByColumn re-sorts
' and redraws, and ApplyRowStyle highlights the row whose file name matches the active file name
' set by OpenQuoteFile, StartNewProject or ImportSimulation. ImportSimulation reads a sim or
' loadings file and builds the tower view's selection buttons, while SaveSettingsAndExit records
' the time of use and ends the program.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Namespace App.Shell
Partial Module AppGlobals
    ''' <summary>
    ''' Folder that LoadQuoteFile reads quote files from and that StartNewProject hands to the new
    ''' loadings object; a failed read swaps it to the current directory once.
    ''' </summary>
    Private _defaultPath As String 'default path
    ''' <summary>
    ''' Name of the last imported sim or loadings file, as returned by SplitFileName with its last
    ''' four characters removed.
    ''' </summary>
    Private _importFileName As String
    ''' <summary>
    ''' Grid row of the highlighted entry, or -1 when none; SortByColumn clears it and RefreshRows
    ''' sets it when a row matches the active file.
    ''' </summary>
    Private _selectedRow As Short
    ''' <summary>
    ''' Bolds or unbolds every label in one grid row and paints silver only the label whose column
    ''' code matches: 0 customer, 10 file name, 1 revision, 2 tower, 3 case. The created, user and
    ''' modified labels only get the font change, and an unselected row always ends with white
    ''' backgrounds.
    ''' </summary>
    Private Sub ApplyRowStyle(ByVal column As Short, ByVal row As Short, ByVal selected As Boolean)
        ' A row outside 0 to 26, such as the -1 used for no selection, is ignored.
        If row >= 0 And row < 27 Then
            _utilities.SetLabelFont(GetCustomerLabel(row), selected, False)
            If selected = True And column = 0 Then GetCustomerLabel(row).BackColor = System.Drawing.Color.Silver Else GetCustomerLabel(row).BackColor = System.Drawing.Color.White
            _utilities.SetLabelFont(GetCreatedLabel(row), selected, False)
            _utilities.SetLabelFont(GetFileNameLabel(row), selected, False)
            If selected = True And column = 10 Then GetFileNameLabel(row).BackColor = System.Drawing.Color.Silver Else GetFileNameLabel(row).BackColor = System.Drawing.Color.White
            _utilities.SetLabelFont(GetRevisionLabel(row), selected, False)
            If selected = True And column = 1 Then GetRevisionLabel(row).BackColor = System.Drawing.Color.Silver Else GetRevisionLabel(row).BackColor = System.Drawing.Color.White
            _utilities.SetLabelFont(GetUserIdLabel(row), selected, False)
            _utilities.SetLabelFont(GetTowerLabel(row), selected, False)
            If selected = True And column = 2 Then GetTowerLabel(row).BackColor = System.Drawing.Color.Silver Else GetTowerLabel(row).BackColor = System.Drawing.Color.White

            _utilities.SetLabelFont(GetCaseLabel(row), selected, False)
            If selected = True And column = 3 Then GetCaseLabel(row).BackColor = System.Drawing.Color.Silver Else GetCaseLabel(row).BackColor = System.Drawing.Color.White
            _utilities.SetLabelFont(GetModifiedLabel(row), selected, False)
        End If
    End Sub
    ''' <summary>
    ''' Re-sorts the quote list by a column key and redraws it. Column 5 toggles direction through
    ''' the project button's Tag ("a" or "d") and passes -5 for descending; any other column always
    ''' sorts with its own code.
    ''' </summary>
    Private Sub SortByColumn(ByVal column As Short)
        Dim xlView As App.RevisionViewer.MainForm, view As App.Forms.MainForm
        ' Both branches are the same except for which form's project button holds the direction,
        ' so each view keeps its own toggle.
        If _isExpanded = True Then
            xlView = GetQuotesXLView()
            If column = 5 Then 'project name or rev
                If xlView.btnProject.Tag = "a" Then
                    _quoteInfo.SortQuotes(-5, _fourthColumn)
                    xlView.btnProject.Tag = "d"
                Else
                    _quoteInfo.SortQuotes(5, _fourthColumn)
                    xlView.btnProject.Tag = "a"
                End If
            Else
                _quoteInfo.SortQuotes(column, _fourthColumn)
            End If
            ' _gridWidth remembers the last sort key so LoadQuoteFile can reapply it after a
            ' reload. Example: clicking column 5 while the Tag is "a" sorts with -5, sets the Tag
            ' to "d" and stores -5.
            If column = 5 And xlView.btnProject.Tag = "d" Then _gridWidth = -5 Else _gridWidth = column
            ' The highlight is cleared before the redraw because row positions change; RefreshRows
            ' sets it again if the active file is still on screen.
            _selectedRow = -1
            RefreshRows()
            xlView = Nothing
        Else
            view = GetQuotesView()
            If column = 5 Then 'project name or rev
                If view.btnProject.Tag = "a" Then
                    _quoteInfo.SortQuotes(-5, _fourthColumn)
                    view.btnProject.Tag = "d"
                Else
                    _quoteInfo.SortQuotes(5, _fourthColumn)
                    view.btnProject.Tag = "a"
                End If
            Else
                _quoteInfo.SortQuotes(column, _fourthColumn)
            End If
            If column = 5 And view.btnProject.Tag = "d" Then _gridWidth = -5 Else _gridWidth = column
            _selectedRow = -1
            RefreshRows()
            view = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Fills grid rows 0 to _firstColumn with entries starting at index _gridTop, hides rows with
    ''' no entry, and counts the entries shown into _itemCount. An entry with a long file, tower,
    ''' customer or case name gets a double-height row, and the next slot is hidden without
    ''' advancing the entry index so the tall row has room.
    ''' </summary>
    Private Sub RefreshRows()
        Dim row As Short
        Dim index As Short
        Dim rowHeight As Short
        Dim shown As Short
        Dim singleLine As Boolean
        Dim folder As String = ""
        Dim fileName As String = ""
        ' Starts one before _gridTop because the index is advanced at the top of each single-line
        ' pass.
        index = _gridTop - 1
        shown = 0
        singleLine = True
        For row = 0 To _firstColumn
            ' singleLine False means the previous row was tall; this slot falls through to the
            ' hiding branch and uses no entry.
            If singleLine = True Then
                index = index + 1
                ' An index past the last file, or a blank file name, hides the whole row.
                If index > _fileTotal - 1 Or Trim(_quoteInfo.TxFileName(index)) = "" Then
                    GetFileNameLabel(row).Visible = False
                    GetCustomerLabel(row).Visible = False
                    GetCreatedLabel(row).Visible = False
                    GetRevisionLabel(row).Visible = False
                    GetUserIdLabel(row).Visible = False
                    GetTowerLabel(row).Visible = False
                    GetCaseLabel(row).Visible = False
                    GetModifiedLabel(row).Visible = False
                Else
                    GetFileNameLabel(row).Text = _utilities.strTextFilter(_quoteInfo.TxFileName(index))
                    GetFileNameLabel(row).Visible = True
                    GetCustomerLabel(row).Text = _utilities.strTextFilter(_quoteInfo.Customer(index))
                    GetCustomerLabel(row).Visible = True
                    GetCreatedLabel(row).Text = _utilities.strIntDateFormat(_quoteInfo.DayCreated(index), _quoteInfo.MonthCreated(index), _quoteInfo.YearCreated(index))
                    GetCreatedLabel(row).Visible = True
                    GetRevisionLabel(row).Text = _quoteInfo.strRevision(index)
                    GetRevisionLabel(row).Visible = True
                    GetUserIdLabel(row).Text = _utilities.strTextFilter(_quoteInfo.strUserID(index))
                    GetUserIdLabel(row).Visible = True
                    GetTowerLabel(row).Text = _utilities.strTextFilter(_quoteInfo.TowerName(index))
                    GetTowerLabel(row).Visible = True
                    ' Entries whose equipment type is "ERI" show a fixed caption instead of their
                    ' case name.
                    If _quoteInfo.EquipType(index) = "ERI" Then
                        GetCaseLabel(row).Text = "ERI Project"
                    Else
                        GetCaseLabel(row).Text = _utilities.strTextFilter(_quoteInfo.CaseName(index))
                    End If
                    GetCaseLabel(row).Visible = True
                    GetModifiedLabel(row).Text = _utilities.strIntDateFormat(_quoteInfo.DayModified(index), _quoteInfo.MonthModified(index), _quoteInfo.YearModified(index))
                    GetModifiedLabel(row).Visible = True
                    ' Each label's Tag holds how many entries were shown above this row. For
                    ' example, the third displayed entry gets 2 even when a hidden slot sits above
                    ' it.
                    GetFileNameLabel(row).Tag = shown
                    GetCustomerLabel(row).Tag = shown
                    GetTowerLabel(row).Tag = shown
                    GetCaseLabel(row).Tag = shown
                    GetRevisionLabel(row).Tag = shown
                    If _isExpanded = True Then
                        With GetQuotesXLView()
                            .QuoteToolTip.SetToolTip(GetFileNameLabel(row), GetFileNameLabel(row).Text)
                            .QuoteToolTip.SetToolTip(GetCustomerLabel(row), GetCustomerLabel(row).Text)
                            .QuoteToolTip.SetToolTip(GetUserIdLabel(row), GetUserIdLabel(row).Text)
                            .QuoteToolTip.SetToolTip(GetTowerLabel(row), GetTowerLabel(row).Text)
                            .QuoteToolTip.SetToolTip(GetCaseLabel(row), GetCaseLabel(row).Text)
                            ' In the expanded view any name over its limit (file 30, tower 25,
                            ' customer 20, case 25) doubles the row to twice the Tab20 height.
                            ' Example: a 31-character file name in row 0 leaves row 1 blank, and
                            ' the next entry appears in row 2.
                            If VB.Len(_quoteInfo.TxFileName(index)) > 30 Or VB.Len(_quoteInfo.TowerName(index)) > 25 Or VB.Len(_quoteInfo.Customer(index)) > 20 Or VB.Len(_quoteInfo.CaseName(index)) > 25 Then
                                rowHeight = .Tab20.Height * 2
                                singleLine = False
                            Else
                                rowHeight = .Tab20.Height
                                singleLine = True
                            End If
                        End With
                    Else
                        With GetQuotesView()
                            .ToolTipHelp.SetToolTip(GetFileNameLabel(row), GetFileNameLabel(row).Text)
                            .ToolTipHelp.SetToolTip(GetCustomerLabel(row), GetCustomerLabel(row).Text)
                            .ToolTipHelp.SetToolTip(GetUserIdLabel(row), GetUserIdLabel(row).Text)
                            .ToolTipHelp.SetToolTip(GetTowerLabel(row), GetTowerLabel(row).Text)
                            .ToolTipHelp.SetToolTip(GetCaseLabel(row), GetCaseLabel(row).Text)
                            ' The normal view uses tighter tower and case limits of 23 and takes
                            ' its two heights from the Tab34 and Tab18 controls.
                            If VB.Len(_quoteInfo.TxFileName(index)) > 30 Or VB.Len(_quoteInfo.TowerName(index)) > 23 Or VB.Len(_quoteInfo.Customer(index)) > 20 Or VB.Len(_quoteInfo.CaseName(index)) > 23 Then
                                rowHeight = .Tab34.Height
                                singleLine = False
                            Else
                                rowHeight = .Tab18.Height
                                singleLine = True
                            End If
                        End With
                    End If
                    GetFileNameLabel(row).Height = rowHeight
                    GetCustomerLabel(row).Height = rowHeight
                    GetTowerLabel(row).Height = rowHeight
                    GetCaseLabel(row).Height = rowHeight
                    GetRevisionLabel(row).Height = rowHeight
                    GetCreatedLabel(row).Height = rowHeight
                    GetUserIdLabel(row).Height = rowHeight
                    GetModifiedLabel(row).Height = rowHeight
                    ' Compares the label with the part of the active file name after its last
                    ' character 147 or double quote; an empty active name never highlights a row.
                    SplitFileName(GetActiveFileName(), folder, fileName)
                    If fileName = GetFileNameLabel(row).Text And fileName <> "" Then
                        ' The matched row is highlighted in the column held by _currentDirection,
                        ' which LoadQuoteFile resets to 0 (customer) when it opens a file.
                        ApplyRowStyle(_currentDirection, row, True)
                        _selectedRow = row
                    Else
                        ApplyRowStyle(0, row, False)
                    End If
                    shown = shown + 1
                End If
            Else
                GetFileNameLabel(row).Visible = False
                GetCustomerLabel(row).Visible = False
                GetCreatedLabel(row).Visible = False
                GetRevisionLabel(row).Visible = False
                GetUserIdLabel(row).Visible = False
                GetTowerLabel(row).Visible = False
                GetCaseLabel(row).Visible = False
                GetModifiedLabel(row).Visible = False
                ' Tag 100 marks a slot hidden for a tall row, unlike the display counts stored on
                ' shown rows.
                GetFileNameLabel(row).Tag = 100
                singleLine = True
            End If
        Next row
        ' LoadQuoteFile compares this count with _fileTotal to decide whether the scroll bar is
        ' needed.
        _itemCount = shown
    End Sub
    ''' <summary>
    ''' Reloads the list from the default folder and redraws it without choosing a file.
    ''' </summary>
    Private Sub ReloadQuotes()
        LoadQuoteFile(True)
    End Sub
    ''' <summary>
    ''' Rebuilds the quote list from _defaultPath, shows or hides the no-quotes frame and reapplies
    ''' the last sort. When refresh is True it redraws the grid from the top and sizes the scroll
    ''' bar. A non-empty fileName also shows the view's open menu item and resets the highlight
    ''' column to 0.
    ''' </summary>
    Private Sub LoadQuoteFile(ByVal refresh As Boolean, Optional ByVal fileName As String = "")
        Dim folder As String = ""
        Dim shortName As String = ""
        Dim retried As Boolean = False
        Dim configuredPath As String = _defaultPath
        ShowWaitCursor()
        _quoteInfo = New AlleRio.clsQinfo
        ' Any error before the exit jumps to TryAgain2, which allows one retry from the current
        ' directory.
        On Error GoTo TryAgain2
TryAgain:
        Call ReadTowerFolder(_defaultPath, _quoteInfo, _fileTotal)
        ' After a warning the count is capped at 5000, so RefreshRows and the scroll bar never go
        ' past the 5000th entry.
        If _fileTotal > 5000 Then
            MsgBox("Quote files in this folder exceeds the current Kooltherm maximum.  Only the first 5000 will be shown in the Kooltherm Menu.")
            _fileTotal = 5000
        End If
        If _isExpanded = True Then
            With GetQuotesXLView().fraNoQuote
                ' The no-quote frame is brought in front of the grid only when the folder held no
                ' files, and the frame caption always shows the folder actually read.
                If _fileTotal = 0 Then
                    .BringToFront()
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            GetQuotesXLView().Frame1.Text = _defaultPath
        Else
            With GetQuotesView().fraNoQuote
                If _fileTotal = 0 Then
                    .BringToFront()
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            GetQuotesView().Frame1.Text = _defaultPath
        End If
        ' Reapplies the key stored by SortByColumn, so a reload keeps the last chosen ordering and
        ' direction.
        _quoteInfo.SortQuotes(_gridWidth, _fourthColumn)
        If VB.Len(fileName) > 0 Then
            SplitFileName(fileName, folder, shortName)
            ' Only the name part after the separator is looked up. The index is overwritten with
            ' -1 below whenever refresh is True, and RefreshRows then reselects the row by name.
            _selectedRow = _quoteInfo.GetIndex(True, shortName, "", "", "")
            _currentDirection = 0
            If _isExpanded = True Then
                GetQuotesXLView().GetClickMenuItem().Visible = True
            Else
                GetQuotesView().OpenMenuItem.Visible = True
            End If
        Else
            If _isExpanded = True Then
                GetQuotesXLView().GetClickMenuItem().Visible = False
            Else
                GetQuotesView().OpenMenuItem.Visible = False
            End If
        End If
        ' Every load redraws from the first entry.
        _gridTop = 0
        _isLoading = True
        _isLoading = False
        If refresh = True Then
            If VB.Len(fileName) > 0 Then _selectedRow = -1
            RefreshRows()
            ' The scroll bar appears only when fewer entries are shown than exist, and its Maximum
            ' is one past the total. Example: 40 files with 27 shown gives Maximum 41 and Value 0.
            If _itemCount < _fileTotal Then
                GetScrollBar().Visible = True
                GetScrollBar().Maximum = _fileTotal + 1
                GetScrollBar().Value = _gridTop
            Else
                GetScrollBar().Visible = False
            End If
        End If
        ShowDefaultCursor()
        Exit Sub
' On the first failure the user is told and the current directory is tried. On a second failure
' the configured folder is restored and the routine exits without redrawing.
TryAgain2:
        If retried = True Then
            _defaultPath = configuredPath
            ShowDefaultCursor()
            Exit Sub
        End If
        retried = True
        MsgBox("Incorrect path,  Please update in the setup option of the Utilities menu.")
        _defaultPath = CurDir()
        Resume TryAgain
    End Sub
    ''' <summary>
    ''' Returns the vertical scroll bar of whichever view _isExpanded marks as active.
    ''' </summary>
    Private Function GetScrollBar() As VScrollBar
        If _isExpanded = True Then
            GetScrollBar = GetQuotesXLView().VScroll1
        Else
            GetScrollBar = GetQuotesView().VScroll1
        End If
    End Function
    ''' <summary>
    ''' Clears the active file name and creates a fresh loadings object. The global settings are
    ''' copied into it before InitializeMain runs with the default folder. The routine then marks
    ''' the work as changed and hides the active quote view.
    ''' </summary>
    Private Sub StartNewProject() 'start a new project
        ShowWaitCursor()
        Call SetActiveFileName("")
        Call SetLoadingsMain(New DalroTia.LoadingsMain)
        _globalInfo.strActiveFileName = ""

        Call CopyGlobalSettings(GetLoadingsMain().mGlobalInfo)
        _isDirty2 = True
        Call GetLoadingsMain().InitializeMain(_defaultPath)
        If _isExpanded = True Then
            GetQuotesXLView().Hide()
        Else
            GetQuotesView().Hide()
        End If
        ShowDefaultCursor()
    End Sub
    ''' <summary>
    ''' Records the name as the active file before loading, so RefreshRows can highlight its row.
    ''' </summary>
    Private Sub OpenQuoteFile(ByVal fileName As String)
        _globalInfo.strActiveFileName = fileName
        LoadQuoteFile(True, fileName)
    End Sub
    ''' <summary>
    ''' Hides both views and stores, as program settings, the current month, the year less 1946, the
    ''' day, the hour and the minute, then ends the program. VB.Str adds a leading space to
    ''' non-negative values, so each stored value starts with a space.
    ''' </summary>
    Public Sub SaveSettingsAndExit()
        GetQuotesView().Hide()
        GetQuotesXLView().Hide()
        'save now
        SaveSetting("VB and VBA Program Settings", "koolotherm", "last month used", VB.Str(VB.DateAndTime.Month(VB.DateAndTime.Now)))
        SaveSetting("VB and VBA Program Settings", "koolotherm", "last year time used", VB.Str(VB.DateAndTime.Year(VB.DateAndTime.Now) - 1946))
        SaveSetting("VB and VBA Program Settings", "koolotherm", "last day used", VB.Str(VB.DateAndTime.Day(VB.DateAndTime.Now)))
        SaveSetting("VB and VBA Program Settings", "koolotherm", "last hour used", VB.Str(VB.DateAndTime.Hour(VB.DateAndTime.Now)))
        SaveSetting("VB and VBA Program Settings", "koolotherm", "last minutes used", VB.Str(VB.DateAndTime.Minute(VB.DateAndTime.Now)))
        End
    End Sub
    ''' <summary>
    ''' Splits a name at its last character 147 or double quote: fileName gets the text after it and
    ''' folder the text before it. Example: dir"x.q gives folder dir and fileName x.q. The first
    ''' character is never tested, and with no separator folder becomes "" while fileName keeps its
    ''' incoming value.
    ''' </summary>
    Private Sub SplitFileName(ByVal fullName As String, ByRef folder As String, ByRef fileName As String)
        'takes a company name and splits it into general company and branch
        'if there is a branch specified
        Dim i As Integer
        Dim ch As String
        Dim prefix As String = ""
        Dim remainder As String = ""
        Dim shortened As String
        Dim length As Integer
        Dim limit1 As Integer
        Dim limit2 As Integer
        Dim limit3 As Integer
        length = VB.Len(fullName)
        If length = 0 Then
            folder = ""
            fileName = ""
            Exit Sub
        End If
        limit1 = length - 1
        For i = 1 To limit1
            ch = VB.Left(VB.Right(fullName, i), 1)
            If ch = Chr(147) Or ch = Chr(34) Then
                fileName = VB.Right(fullName, i - 1)
                remainder = VB.Left(fullName, length - i)
                Exit For
            End If
        Next i
        folder = remainder 'assume no branch
        ' Names of 38 characters or fewer return here with the results above.
        If length <= 38 Then Exit Sub
        limit2 = length - 1
        For i = 1 To limit2
            ch = VB.Right(VB.Left(fullName, i), 1)
            If ch = Chr(147) Or ch = Chr(34) Then
                prefix = VB.Left(fullName, i)
                Exit For
            End If
        Next i

        'now test the remainder of the name minus branch to see if it is to long
        limit3 = VB.Len(remainder) - 1
        For i = 1 To limit3
            ch = VB.Left(VB.Right(remainder, i), 1)
            If ch = Chr(147) Or ch = Chr(34) Then
                remainder = VB.Right(remainder, i - 1)
                Exit For
            End If
            If ch = " " Then
                remainder = ""
                Exit For
            End If
        Next i

        If VB.Len(remainder) > 15 Then
            remainder = VB.Left(remainder, 12) + "..."
        End If

        shortened = prefix + " for branch " + remainder + Chr(147) + fileName
        If VB.Len(shortened) > 38 Then
            shortened = VB.Left(shortened, 38) + "..."
        End If
    End Sub
    ''' <summary>
    ''' These two accessors read and write the active file name held in _globalInfo, which
    ''' RefreshRows matches rows against.
    ''' </summary>
    Private Function GetActiveFileName() As String
        Return _globalInfo.strActiveFileName
    End Function
    Private Sub SetActiveFileName(ByVal value As String)
        _globalInfo.strActiveFileName = value
    End Sub
    ''' <summary>
    ''' Lets the user pick a sim file (isSim True) or a loadings file, imports it into a new sim
    ''' case, then fills the tower view's selection buttons and shows that view modally. A cancelled
    ''' dialog returns before anything is imported.
    ''' </summary>
    Private Sub ImportSimulation(ByVal isSim As Boolean)
        'if imported data remains simce or cable loadings sheet and it can be reloaded
        Dim buttonIndex As Short
        Dim towerIndex As Short
        Dim stripperIndex As Short
        Dim fileName As String
        Dim folder As String = ""
        ShowWaitCursor()
        IncludeUntrayedTowers = False 'never reload sim data so by pass letting View if quotation
        'exists to use as a source
        With _globalMenus.OpenFileDialog1
            .FileName = ""
            If isSim = True Then '2 sim files
                .Title = "Load SimFile Quote File"
                .DefaultExt = "sim"
                .Filter = "Sim Files (*.Sim)|*.sim"
            Else
                .Title = "Load Tempo Quote Loadings File"
                .DefaultExt = "tlq"
                .Filter = "(*.tlq)|*.tlq"
            End If
            .ShowDialog()
            fileName = .FileName
        End With
        ' A cancelled dialog leaves FileName empty, which VB treats as equal to Nothing; a path
        ' starting with "A" is also refused.
        If fileName = Nothing Or VB.Left(fileName, 1) = "A" Then
            ShowDefaultCursor()
            Exit Sub
        End If
        Call SplitFileName(fileName, folder, _importFileName)
        ' Drops the last four characters, the length of ".sim" or ".tlq". Example: run1.sim
        ' becomes run1.
        _importFileName = VB.Left(_importFileName, VB.Len(_importFileName) - 4)
        _simCase = New BrivaRix.SimCase
        Dim simImport As BrivaRix.SimImport = New BrivaRix.SimImport()
        Call simImport.ImportSimFile(fileName, isSim, _simCase)

        ' With the active name cleared, RefreshRows will highlight no row afterwards.
        Call SetActiveFileName("")
        With GetTowerView()
            ' All 24 buttons are hidden first, so none from an earlier import stay visible.
            For buttonIndex = 0 To 23
                .btnMainSelection(buttonIndex).Visible = False
            Next
            ' Starts at -1 so the first visible button is index 0. Towers with no trays get no
            ' button, and towers and strippers together stop at index 21, leaving 22 and 23 for
            ' the two fixed buttons.
            buttonIndex = -1 'conter
            For towerIndex = 1 To _simCase.intNumberOfTowers
                If _simCase.TowerP(towerIndex).intTrayNum > 0 And buttonIndex < 21 Then
                    buttonIndex = buttonIndex + 1
                    .btnMainSelection(buttonIndex).Visible = True
                    ' Tower buttons share button 0's left edge, while stripper buttons take
                    ' Label1's left edge instead.
                    .btnMainSelection(buttonIndex).Left = .btnMainSelection(0).Left
                    .btnMainSelection(buttonIndex).Text = "Tower: " + _simCase.TowerP(towerIndex).TwrName
                    If _simCase.TowerP(towerIndex).NumberOfStrippers > 0 Then
                        For stripperIndex = 1 To _simCase.TowerP(towerIndex).NumberOfStrippers
                            If buttonIndex >= 21 Then Exit For
                            buttonIndex = buttonIndex + 1
                            .btnMainSelection(buttonIndex).Visible = True
                            .btnMainSelection(buttonIndex).Left = .Label1.Left
                            .btnMainSelection(buttonIndex).Text = "Stripper: " + _simCase.TowerP(towerIndex).StripperD(stripperIndex).TwrName
                        Next
                    End If
                End If
            Next
            ' Example: one trayed tower with two strippers uses indexes 0 to 2, so Common Data is
            ' 3 and RM Data is 4. With no trayed towers they are 0 and 1.
            buttonIndex = buttonIndex + 1
            .btnMainSelection(buttonIndex).Visible = True
            .btnMainSelection(buttonIndex).Left = .btnMainSelection(0).Left
            .btnMainSelection(buttonIndex).Text = "Common Data"
            ' _lastButtonIndex points at the RM Data button, the last one shown, whose Top sets
            ' the form height below.
            _lastButtonIndex = buttonIndex + 1 'for file
            buttonIndex = buttonIndex + 1
            .btnMainSelection(buttonIndex).Visible = True
            .btnMainSelection(buttonIndex).Left = .btnMainSelection(0).Left
            .btnMainSelection(buttonIndex).Text = "RM Data"
            .fraTwr.Visible = False
            .Height = .btnMainSelection(_lastButtonIndex).Top + (.lblH1.Height * 60)
            .isSimFile = False
            .fraSave.Visible = False
            .lblClick.Text = "Please Select the Category To Be Loaded For This Spreadsheet"
            .Label1.Text = "Once you have completed a sheet,  click on the slide at the top of the screen to" & vbCr & " return to this menu.  Please note the left and right arrows to the right of the title allow" & vbCr & " you to scroll from one sheet to the next"

            ' The view is shown modally, so the wait cursor is restored only after the user closes
            ' it.
            .ShowDialog()
        End With
        ShowDefaultCursor()
    End Sub
End Module
End Namespace
