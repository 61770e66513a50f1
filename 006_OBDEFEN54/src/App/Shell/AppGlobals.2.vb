' Starts up the quoting shell and keeps the list of project files that the user moves through.
' InitializeApplication runs first: it builds the shared views and helpers, reads the user's
' registration and preferences from the registry, finds the install folder, and then either opens
' a file named on the command line or shows the quote list. The setup dialog and SaveSetupSettings
' share the unit, paper and font-size fields with CopyGlobalSettings, which passes them to each
' new LoadingsMain before InitializeMain runs. Key handling, SetSelection and the tag lookups work
' on one highlighted row, made of _currentDirection and _selectedIndex, in a grid of file labels.
Imports DalroTia

Namespace App.Shell
    Partial Friend Module AppGlobals

        Private _userName As String
        Private _companyName As String
        ''' <summary>
        ''' 1 means A4 and 2 means letter; IsA4Paper and SaveSetupSettings both rely on these codes.
        ''' </summary>
        Private _paperType As Short
        ''' <summary>
        ''' Folder that holds the listed quote files; the file names built when opening or moving to
        ''' a file start with this path.
        ''' </summary>
        Private _perfPath As String
        Private _simFullName As String
        ''' <summary>
        ''' Label position of the highlighted row; SetSelection and OpenFileAt keep it updated.
        ''' </summary>
        Private _selectedIndex As Short
        Private _scaleFactor As Double

        ''' <summary>
        ''' When count is above 1, the company field is locked and _isBusy is set, so the setup
        ''' dialog is skipped even if no user name is saved. The install path is settled before
        ''' ChDir and before any file is opened.
        ''' </summary>
        Sub InitializeApplication(ByVal count As Short)

            _firstColumn = 26
            _scaleFactor = 15.4

            '=== SET UP MODULE LEVEL OBJECTS/VARIABLES ======
            _utilities = New AlleRio.UtType
            SetUnitConverter(New VelteRio.UConv)
            SetQuotesView(New App.Forms.MainForm)
            SetQuotesXLView(New App.RevisionViewer.MainForm)
            SetToolsView(New App.Dialogs.PageSetupForm)

            'determine whether to make "Company" read-only or not
            If count > 1 Then
                _isBusy = True
                GetToolsView().txtCompany.ReadOnly = True
                GetToolsView().txtCompany.BackColor = Color.Silver
            Else
                _isBusy = False
                GetToolsView().txtCompany.ReadOnly = False
                GetToolsView().txtCompany.BackColor = Color.White
            End If

            _globalMenus = New AlleRio.frmGlobalMenus
            _globalInfo = New AlleRio.GlobalInfo
            SetTowerView(New BrivaRix.TowerView)

            ' The raw command line is taken as the file to open and may still be wrapped in
            ' quotes; those are stripped further down.
            SetActiveFileName(Trim(Command()))

            _userName = GetSetting(AppName, strSecName, sName, "")
            _companyName = GetSetting(AppName, strSecName, sCompany, "")

            ' KGHP access is granted only when the stored "Srcpath" value equals the current
            ' version text.
            Dim strSrcInfo As String = GetSetting(AppName, My.Application.Info.CompanyName, "Srcpath", "")
            If strSrcInfo = GetVersionText() Then
                _globalInfo.isKGHPAccess = True
            Else
                _globalInfo.isKGHPAccess = False
            End If

            ' Do we have registration info for this user? If not, get it.
            _isFirstRun2 = False
            ' With no saved user name, the setup dialog gathers name and preferences. Otherwise
            ' the stored units, paper and font codes are loaded, and the units value is written
            ' back at once.
            If (Len(_userName) = 0 And Not _isBusy) Then
                _isFirstRun2 = True
                LicenseRenewal.RenewalForm.GetInstance().Visible = False
                Call ShowSetupDialog()  ' Show registration info
            Else
                _primaryIndex = ReadSettingAsShort(sUnitsType)
                SaveSetting(AppName, strSecName, sUnitsType, CStr(_primaryIndex))

                _paperType = ReadSettingAsShort(sPaper)

                ' Font size code 1 selects the small list view; any other value, including a
                ' missing setting, selects the expanded view. This matches the "1" and "2" written
                ' by SaveSetupSettings.
                Dim pType As Short = ReadSettingAsShort(sFontSize)
                If (pType = 1) Then
                    _isExpanded = False
                Else
                    _isExpanded = True
                End If
            End If

            _appPath = GetSetting(AppName, strSecName, sSimDesPath, "")

            Dim k As Integer
            ' Search order when the saved folder has no sGLDS file: c:\kgo60, then two Program
            ' Files folders, then a folder the user browses to. If that also fails, the settings
            ' are saved and the program exits. The path is written back only when this search ran.
            If Not _utilities.isFile(_appPath & sGLDS) Then
                If _appPath = "" Then
                    _appPath = "c:\kgo60"
                Else
                    If Not _utilities.isFile(_appPath & sGLDS) Then
                        ' Not in selected search path
                        _appPath = "c:\kgo60"
                    End If
                End If
                ' If the default path is not there, see if it's installed somewhere
                ' under "Program Files"
                If Not _utilities.isFile(_appPath & sGLDS) Then
                    _appPath = "c:\Program Files\kgo"
                    If Not _utilities.isFile(_appPath & sGLDS) Then
                        _appPath = "c:\Program Files\kgo60"
                        If Not _utilities.isFile(_appPath & sGLDS) Then
                            ' Not in selected search path
                            With App.Forms.MainForm.GetInstance().FolderDialog
                                .Description = ("Use the Browse button to find the " _
                                    & "ObdeFen installation folder and missing .GLD files if necessary.")
                                .SelectedPath = "C:\"
                                .ShowDialog()
                                _appPath = .SelectedPath
                                ' Try with this path now
                                If Not _utilities.isFile(_appPath & sGLDS) Then
                                    MsgBox("Cannot find correct directory with file names.", MsgBoxStyle.OkOnly)
                                    Call SaveSettingsAndExit()
                                End If
                            End With
                        End If
                    End If
                End If
                SaveSetting(AppName, strSecName, sSimDesPath, _appPath)
            End If

            _isFirstRun2 = False
            ' The working directory is moved to the install folder, so later relative file access
            ' resolves there.
            ChDir(_appPath)
            _globalInfo.strKGDesignPath = _appPath

            GetToolsView().lblNote.Visible = False
            _gridWidth = 2
            ' With no saved file folder, the list defaults to the directory just set by ChDir,
            ' which is the install path.
            _perfPath = GetSetting(AppName, strSecName, sPerfPath, "")
            If _perfPath = "" Then
                _perfPath = CurDir()  ' Default to current path
            End If
            k = Minute(TimeOfDay) * 60 + Second(TimeOfDay)
            If (GetActiveFileName() <> "") Then
                Dim pathLength As Short
                pathLength = Len(GetActiveFileName())
                ' Code 34 is a double quote. For "\"C:\a.kgt\"" of length 10, Left keeps 9
                ' characters and drops the closing quote, and Right then keeps 8 and drops the
                ' opening one.
                If Asc(Left(GetActiveFileName(), 1)) = 34 Then
                    ' Strip off quotes
                    SetActiveFileName(Left(GetActiveFileName(), pathLength - 1))
                    SetActiveFileName(Right(GetActiveFileName(), pathLength - 2))
                End If
                ' A file given on the command line opens straight into a new LoadingsMain.
                ' Settings are copied before InitializeMain, and the file is marked dirty.
                SetLoadingsMain(New DalroTia.LoadingsMain)
                Call CopyGlobalSettings(GetLoadingsMain().mGlobalInfo)
                GetLoadingsMain().InitializeMain(_perfPath)
                _isDirty2 = True
            Else  ' Show startup dialog box
                ' Without a command-line file, the list loads and the modified date fields are
                ' seeded from today, so they hold the current day, month and year.
                LoadQuoteFile(True, "")
                _isDirty2 = False
                _dayModified = Day(Now) ' Make sure these are initialized for being current
                _endIndex = Month(Now)
                _stepIndex = Year(Now)
                If (_isExpanded) Then
                    GetQuotesXLView().Frame1.Text = _perfPath
                    GetQuotesXLView().Show()
                Else
                    GetQuotesView().Frame1.Text = _perfPath
                    GetQuotesView().Show()
                End If
            End If

        End Sub

        ''' <summary>
        ''' Fills the dialog from the current settings and shows it modally, up to 20 times. It
        ''' stops as soon as a non-blank name is entered or _isBusy is set. On the 20th failed try,
        ''' End stops the whole program at once.
        ''' </summary>
        Private Sub ShowSetupDialog()
            Dim openCount As Short

            With GetToolsView()
                For openCount = 1 To 20
                    If IsMetricUnits Then
                        .optMetric.Checked = True
                    Else
                        .optEnglish.Checked = True
                    End If

                    If IsA4Paper Then
                        .optA4.Checked = True
                    Else  'letter
                        .optLetter.Checked = True
                    End If

                    If _isExpanded Then
                        .optLarge.Checked = True
                    Else
                        .optSmall.Checked = True
                    End If

                    .txtName.Text = _userName : .txtCompany.Text = _companyName
                    .ShowDialog()  'shows form modal

                    If Len(Trim(.txtName.Text)) > 0 Or _isBusy Then Exit For
                    If openCount = 20 Then End  ' quit the program
                    MsgBox("Because that file isn't in the simulation folder, please select another file.", MsgBoxStyle.OkOnly)
                Next
            End With

        End Sub

        ''' <summary>
        ''' Reads the dialog back into the fields and the registry. Units are stored as 1 for metric
        ''' and 2 for English, paper as 1 for A4 and 2 for letter, and font size as "1" for small
        ''' and "2" for large.
        ''' </summary>
        Private Sub SaveSetupSettings()

            With GetToolsView()
                _userName = Trim(.txtName.Text)
                SaveSetting(AppName, strSecName, sName, _userName)
                _companyName = Trim(.txtCompany.Text)
                SaveSetting(AppName, strSecName, sCompany, _companyName)

                If (.optMetric.Checked) Then
                    _primaryIndex = 1
                Else
                    _primaryIndex = 2
                End If
                SaveSetting(AppName, strSecName, sUnitsType, CStr(_primaryIndex))
                SaveSetting(AppName, strSecName, sUnitsType, CStr(_primaryIndex))

                If .optA4.Checked Then
                    _paperType = 1
                Else
                    _paperType = 2
                End If
                SaveSetting(AppName, strSecName, sPaper, CStr(_paperType))

                ' During the first run only the flag changes, since no list view is shown yet.
                ' Later, a change of size hides the open list view, reloads the list and shows the
                ' other view with the same folder caption.
                If .optSmall.Checked Then
                    If _isFirstRun2 Then
                        _isExpanded = False
                    ElseIf _isExpanded Then
                        GetQuotesXLView().Hide()
                        _isExpanded = False
                        LoadQuoteFile(True, "")
                        GetQuotesView().Frame1.Text = _perfPath
                        GetQuotesView().Show()
                    End If
                    SaveSetting(AppName, strSecName, sFontSize, "1")
                Else
                    If _isFirstRun2 Then
                        _isExpanded = True
                    ElseIf Not _isExpanded Then
                        GetQuotesView().Hide()
                        _isExpanded = True
                        LoadQuoteFile(True, "")
                        GetQuotesXLView().Frame1.Text = _perfPath
                        GetQuotesXLView().Show()
                    End If
                    SaveSetting(AppName, strSecName, sFontSize, "2")
                End If

                .Hide()
            End With

        End Sub

        ''' <summary>
        ''' keyCode holds standard Windows key codes: 46 Delete, 37 Left, 38 Up, 39 Right, 40 Down
        ''' and 13 Enter. Left and Right change the column (_currentDirection), Up and Down change
        ''' the row, and Enter opens the highlighted row.
        ''' </summary>
        Private Sub HandleKeyNavigation(ByVal keyCode As Short)

            Select Case keyCode
                Case 46
                    DeleteCurrentFile()
                ' Left steps through columns in the order 1→3, 3→2, 2→0, 0→10. From column 10 it
                ' does nothing.
                Case 37
                    Select Case _currentDirection
                        Case 0
                            SetSelection(10, _selectedIndex)
                        Case 1
                            SetSelection(3, _selectedIndex)
                        Case 2
                            SetSelection(0, _selectedIndex)
                        Case 3
                            SetSelection(2, _selectedIndex)
                    End Select
                Case 38
                    ' A label whose Tag is 100 or more is skipped, so the move is two rows. At row
                    ' 0 the highlight stays put, and the active file becomes the entry one place
                    ' before the scroll offset, if there is one.
                    If _selectedIndex > 0 Then
                        _isLoading = True
                        ApplyRowStyle(_currentDirection, _selectedIndex, False)
                        If GetFileLabel(_selectedIndex - 1).Tag < 100 Then
                            SetSelection(_currentDirection, _selectedIndex - 1)
                        Else
                            SetSelection(_currentDirection, _selectedIndex - 2)
                        End If
                        SetActiveFileName(GetFileLabel(_selectedIndex).Text)
                    Else
                        _isLoading = False
                        If GetScrollOffset() > 0 Then
                            SetActiveFileName(_perfPath & sFilesArray & _quoteInfo.TxFileName(GetScrollOffset() - 1))
                        End If
                    End If
                Case 39
                    ' Right is the reverse of Left: 10→0, 0→2, 2→3, 3→1. Column 1 is the
                    ' rightmost, so its empty case leaves the selection as it is.
                    Select Case _currentDirection
                        Case 1
                        Case 10
                            SetSelection(0, _selectedIndex)
                        Case 0
                            SetSelection(2, _selectedIndex)
                        Case 2
                            SetSelection(3, _selectedIndex)
                        Case 3
                            SetSelection(1, _selectedIndex)
                    End Select
                Case 40
                    ' A move down is allowed while the current label's Tag is below _itemCount -
                    ' 1. Past that point, the active file becomes the next entry by scroll offset,
                    ' as long as one remains before _fileTotal.
                    If GetFileLabel(_selectedIndex).Tag < _itemCount - 1 Then
                        _isLoading = True
                        ApplyRowStyle(_currentDirection, _selectedIndex, False)
                        If GetFileLabel(_selectedIndex + 1).Tag < 100 Then
                            SetSelection(_currentDirection, _selectedIndex + 1)
                        Else
                            SetSelection(_currentDirection, _selectedIndex + 2)
                        End If
                        SetActiveFileName(GetFileLabel(_selectedIndex).Text)
                    Else
                        If GetScrollOffset() < _fileTotal - 1 Then
                            _isLoading = False
                            SetActiveFileName(_perfPath & sFilesArray & _quoteInfo.TxFileName(GetScrollOffset() + 1))
                        End If
                    End If
                Case 13
                    OpenFileAt(_selectedIndex, False)
            End Select

        End Sub

        ''' <summary>
        ''' A negative number opens the current row again. Any other value is treated as a label Tag
        ''' and turned into a row position first.
        ''' </summary>
        Private Sub SelectFileIndex(ByVal indexNo As Short)

            If (indexNo < 0) Then
                Call OpenFileAt(_selectedIndex, False)
            Else
                Call OpenFileAt(FindTagPosition(indexNo), False)  'determine the index by the index number
            End If

        End Sub

        ''' <summary>
        ''' The file name and its day, month and year all come from _quoteInfo at the current scroll
        ''' offset; iChoice only updates the highlighted row. Equipment entries go to LoadSimFile.
        ''' Other entries get a new LoadingsMain with copied settings, and the list view is hidden.
        ''' </summary>
        Private Sub OpenFileAt(ByVal iChoice As Short, ByVal precisionfixed As Boolean)

            ShowWaitCursor()

            If (iChoice >= 0) Then
                _selectedIndex = iChoice
                SetActiveFileName(_perfPath & sFilesArray & _quoteInfo.TxFileName(GetScrollOffset()))
                _dayModified = _quoteInfo.DayModified(GetScrollOffset())
                _endIndex = _quoteInfo.MonthModified(GetScrollOffset())
                _stepIndex = _quoteInfo.YearModified(GetScrollOffset())

                If IsEquipmentFile(GetScrollOffset()) Then
                    _simFullName = GetActiveFileName()
                    LoadSimFile(GetActiveFileName())
                Else
                    SetLoadingsMain(New DalroTia.LoadingsMain)
                    Call CopyGlobalSettings(GetLoadingsMain().mGlobalInfo)
                    GetLoadingsMain().InitializeMain(_perfPath)
                    If _isExpanded Then
                        GetQuotesXLView().Hide()
                    Else
                        GetQuotesView().Hide()
                    End If
                End If
                _isDirty2 = False
            Else  ' Invalid index number
                MsgBox("Error in OBDEFEN file scrollbar")
                Beep()
            End If

            ShowDefaultCursor()

        End Sub

        ''' <summary>
        ''' An entry counts as an equipment file only when its EquipType equals singlePT.
        ''' </summary>
        Private Function IsEquipmentFile(ByVal indexNo As Short) As Boolean
            If _quoteInfo.EquipType(indexNo) = singlePT Then
                IsEquipmentFile = True
            Else
                IsEquipmentFile = False
            End If
        End Function

        'Opens a file Open dialog and copies the selected file into the working folder.

        Private Sub ImportDesignFile()
            Dim strKGFilePath As String
            Dim strValue As String = ""  ' Initialize return string to nothing as default
            Dim strFileName As String = ""

            ' The chosen .kgt file is copied into _perfPath. A file that is already at that exact
            ' path is refused. A different file with the same name is deleted only after the user
            ' agrees to overwrite it.
            With _globalMenus.OpenFileDialog1
                .Title = "Choose a KG File to Open"
                .FileName = ""
                .DefaultExt = ".kgt"
                .Filter = "Simulation Problem Files (*.kgt)|*.kgt"
                .ShowDialog()
                strKGFilePath = .FileName
            End With

            ' An empty path means the dialog was cancelled, and nothing happens.
            If Not (strKGFilePath = Nothing Or Left(strKGFilePath, 1) = "") Then
                If Right(Trim(strKGFilePath), 5) = ".KGT" Then
                    strKGFilePath = Left(strKGFilePath, Len(strKGFilePath) - 5) & ".KGT"
                End If
                Call SplitFileName(strKGFilePath, strValue, strFileName)  ' Parse the path into components
                strValue = _perfPath & "\" & strFileName
                ' Now check if the file is already there
                If _utilities.isFile(strValue) Then
                    If strKGFilePath = strValue Then
                        MsgBox("Can not open a file already in the directory")
                        Exit Sub
                    Else  ' Files name already there
                        If MsgBox("A file with the name " & strFileName & " is already in this folder. Overwrite?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            MsgBox("Null file selected.")
                            Exit Sub
                        Else
                            Kill(strValue)
                        End If
                    End If
                End If
                ' The active file name is set to the source path picked in the dialog, not to the
                ' copy in _perfPath. The list is then reloaded with that name.
                FileCopy(strKGFilePath, strValue)
                SetActiveFileName(strKGFilePath)
                Call LoadQuoteFile(True, GetActiveFileName())
            End If

        End Sub

        Private ReadOnly Property IsA4Paper() As Boolean
            Get
                If _paperType = 1 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        Private ReadOnly Property IsMetricUnits() As Boolean
            Get
                If _primaryIndex = 1 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        ''' <summary>
        ''' Both places that create a LoadingsMain call this before InitializeMain, so the new
        ''' object starts with the current units, paper, font, access flag, active file and install
        ''' path.
        ''' </summary>
        Private Sub CopyGlobalSettings(ByRef gInfoObj As AlleRio.GlobalInfo)

            With gInfoObj
                .isMetricDefaultUnits = IsMetricUnits
                .isA4Paper = IsA4Paper
                .isKGHPAccess = _globalInfo.isKGHPAccess
                .strActiveFileName = GetActiveFileName()
                .strVersionNumber = GetVersionText()
                .isLargeFonts = _isExpanded
                .strKGDesignPath = _appPath
            End With
        End Sub

        ''' <summary>
        ''' Clears the highlight with the current column first, then selects the row holding the
        ''' given Tag in the new column.
        ''' </summary>
        Private Sub MoveToFile(ByVal direction As Short, ByVal tagNo As Short)

            Call ApplyRowStyle(_currentDirection, _selectedIndex, False)
            Call SetSelection(direction, FindTagPosition(tagNo))

        End Sub

        ''' <summary>
        ''' The old row is un-styled using the new direction, and then the target row is styled as
        ''' selected. When the row does not change, only its styling is redone for the new column.
        ''' </summary>
        Private Sub SetSelection(ByVal direction As Short, ByVal rowIndex As Short)
            _currentDirection = direction
            If _selectedIndex <> rowIndex Then
                Call ApplyRowStyle(_currentDirection, _selectedIndex, False)
                _selectedIndex = rowIndex
            End If
            Call ApplyRowStyle(_currentDirection, _selectedIndex, True)
        End Sub

        ''' <summary>
        ''' Checks labels 0 through 27 for a matching Tag. If none matches, it returns 0, which
        ''' looks the same as a match at row 0.
        ''' </summary>
        Private Function FindTagIndex(ByVal LoadNum As Short) As Short

            Dim loadindex As Short

            'assign index based on type
            loadindex = 0
            Do Until (GetFileLabel(loadindex).Tag = LoadNum)
                loadindex = loadindex + 1
                If loadindex > 27 Then FindTagIndex = 0 : Exit Function
            Loop

            FindTagIndex = loadindex
        End Function

        Private Function FindTagPosition(ByVal tagNo As Short) As Short

            Dim position As Short

            ' Tag 100 passes through unchanged as position 100. Other tags are looked up the same
            ' way as in FindTagIndex, so a missing tag also gives 0.
            If tagNo = 100 Then
                FindTagPosition = 100
            Else
                position = 0
                Do Until (GetFileLabel(position).Tag = tagNo)
                    position = position + 1
                    If position > 27 Then FindTagPosition = 0 : Exit Function
                Loop
                FindTagPosition = position
            End If
        End Function

    End Module
End Namespace
