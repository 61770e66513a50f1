' Runs the case list for the two quotes forms. The normal form (mfrmQuotes) or the large-font form
' (mfrmQuotesXL) is picked each time by isLargeFonts. LoadAndRefreshQuotes reads the case files of
' the working folder into a new mQuotes and sorts them. DisplayQuotes then writes one page,
' starting at mintTopIndex, into parallel label arrays. Both forms raise the same events and share
' mintRowIndex, mintColIndex and mintSortRuleID. Opening or creating a case gives a new
' LoadingsMain a copy of the global settings and hides the list. A simulation import fills a
' SimCase and lists its towers as buttons on mfrmTwr.
Namespace OBDEFEN54
Partial Module ObdeFenMain

    ''' <summary>
    ''' The row argument only decides whether anything happens and is stored in mintRowIndex. The
    ''' file name and modified date come from the quote at mintQuoteIndex, so that index must
    ''' already point at the chosen quote.
    ''' </summary>
    Private Sub LoadCase(ByVal intRowIndex As Short, ByVal isPrintOnly As Boolean)
        SetCursorToWait()
        If intRowIndex >= 0 Then
            mintRowIndex = intRowIndex
            strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mintQuoteIndex)
            mintDayModified = mQuotes.DayModified(mintQuoteIndex)
            mintMonthModified = mQuotes.MonthModified(mintQuoteIndex)
            mintYearModified = mQuotes.YearModified(mintQuoteIndex)

            ' Cases whose equipment type is SIMF are opened by LoadSimCase. Every other case is
            ' handed to a fresh LoadingsMain.
            If isSimFile(mintQuoteIndex) Then
                mstrSimFileName = strActiveFileName
                LoadSimCase(strActiveFileName)
            Else
                mLoadings = New DalroTia.LoadingsMain
                ' Global settings are copied in before InitializeMain, so the active file name,
                ' units and paper size are in place when it runs.
                CopyGlobalInfo(mLoadings.mGlobalInfo)
                mLoadings.InitializeMain(mTextFilesPath)
                If isLargeFonts Then mfrmQuotesXL.Hide() Else mfrmQuotes.Hide()
            End If

            ' EnterNewCase sets this flag True instead, so opening an existing case and starting a
            ' new one can be told apart.
            isRefreshNeeded = False
        Else
            ' A negative row index means no grid row is selected.
            MsgBox("Please select a row (case) first.")
            Beep()
        End If
        SetCursortoDefault()
    End Sub

    Private Function isSimFile(ByVal intIndex As Short) As Boolean
        ' This is an exact comparison: a value with padding or a different letter case does not
        ' count as a simulation file.
        If mQuotes.EquipType(intIndex) = "SIMF" Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Deletes the main case file and the .kgs files that share its base name, then reloads the
    ''' list. The reload also runs when the user answers No.
    ''' </summary>
    Private Sub DeleteItem() Handles mfrmQuotes.DeleteItem, mfrmQuotesXL.DeleteItem
        If mintRowIndex < 0 Then Exit Sub
        Dim strSubject, strTxFileName, strPureFileName As String
        Dim intFile As Short

        ' Label tags hold the position of a quote among those shown on the current page. For
        ' example, a top index of 40 and a tag of 3 select quote 43.
        intFile = mintTopIndex + lblFile(mintRowIndex).Tag
        strSubject = "Delete permanently the Selected file " & mQuotes.TxFileName(intFile) & " ?"
        If MsgBox(strSubject, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strTxFileName = mQuotes.TxFileName(intFile)
            'delete .kgt file
            FileSystem.Kill(mTextFilesPath & "\" & strTxFileName)
            ' delete .kgs files
            strPureFileName = Left(strTxFileName, Len(strTxFileName) - 4)
            ' From here on, errors such as finding no matching .kgs files are ignored, so the list
            ' is still reloaded.
            On Error Resume Next
            FileSystem.Kill(mTextFilesPath & "\" & strPureFileName & "Twr*.kgs")
        End If

        ' The selection is reset before the reload because the deleted row no longer exists.
        mintRowIndex = 0
        LoadAndRefreshQuotes(True)
    End Sub

    ''' <summary>
    ''' Copies a file the user picks into the working folder and reloads the list with that file
    ''' highlighted.
    ''' </summary>
    Private Sub ImportFile() Handles mfrmQuotes.ImportFile, mfrmQuotesXL.ImportFile
        Dim strSourceFileName, strTargetFileName, strPureFileName, strSubject As String
        strTargetFileName = ""
        strPureFileName = ""
        With mfrmGlobalMenus.OpenFileDialog1
            .Title = "Select EVROVEL-TOWER® Software input file"
            .FileName = ""
            .DefaultExt = "kgt"
            .Filter = "EVROVEL-TOWER® Software files (*.kgt)|*.kgt|Text files (*.txt)|*.txt"
            .ShowDialog()
            strSourceFileName = .FileName
        End With
        ' An empty name means the dialog was cancelled. A name starting with "*" is a leftover
        ' pattern, not a file.
        If strSourceFileName = vbNullString Or Left(strSourceFileName, 1) = "*" Then Exit Sub
        ' A name that still ends in the pattern "*.txt" has those five characters replaced by
        ' "txt".
        If Right(Trim(strSourceFileName), 5) = "*.txt" Then
            strSourceFileName = Left(strSourceFileName, Len(strSourceFileName) - 5) & "txt"
        End If

        ' Only the bare file name is kept from GetName; the target path is rebuilt from it under
        ' mTextFilesPath.
        GetName(strSourceFileName, strTargetFileName, strPureFileName)
        strTargetFileName = IO.Path.Combine(mTextFilesPath, strPureFileName)

        If MySup.isFile(strTargetFileName) Then
            ' This is a plain string comparison, so the same folder written in a different form is
            ' not caught here.
            If strSourceFileName = strTargetFileName Then
                MsgBox("Cannot copy existing file within the same directory. Please use cloning for creating an extra copy.")
                Exit Sub
            Else
                strSubject = "File " & strPureFileName & " already exists in the current directory. Overwrite?"
                If MsgBox(strSubject, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    MsgBox(" No file imported. Action cancelled by user.")
                    Exit Sub
                End If
            End If
            ' The existing target is removed before FileCopy, once the user has agreed to
            ' overwrite it.
            FileSystem.Kill(strTargetFileName)
        End If

        FileSystem.FileCopy(strSourceFileName, strTargetFileName)

        ' LoadAndRefreshQuotes uses only the bare name of this path. It therefore matches the
        ' copied file in the working folder, and that row is highlighted.
        strActiveFileName = strSourceFileName
        LoadAndRefreshQuotes(True, strActiveFileName)
    End Sub

    Private ReadOnly Property isA4Paper() As Boolean
        Get
            ' Only a paper size ID of 1 counts as A4; any other value gives False.
            If mintPaperSizeID = 1 Then Return True Else Return False
        End Get
    End Property

    Private ReadOnly Property isMetricDefaultUnits() As Boolean
        Get
            ' Only a unit ID of 1 gives True; any other value gives False.
            If intUnitID = 1 Then Return True Else Return False
        End Get
    End Property

    ''' <summary>
    ''' Fills the given GlobalInfo from this module's current settings. The active file name is read
    ''' through the property that wraps mGlobalInfo.
    ''' </summary>
    Private Sub CopyGlobalInfo(ByRef pGlobalInfo As AlleRio.GlobalInfo)
        With pGlobalInfo
            .isMetricDefaultUnits = isMetricDefaultUnits
            .isA4Paper = isA4Paper
            .isKGHPAccess = mGlobalInfo.isKGHPAccess
            .strActiveFileName = strActiveFileName
            .strVersionNumber = strVersionNumber
            .isLargeFonts = isLargeFonts
            .strKGDesignPath = mstrObdeFenPath
        End With
    End Sub

    ''' <summary>
    ''' First redraws the currently selected row unbolded with the old column, then selects the row
    ''' that carries the clicked label's tag.
    ''' </summary>
    Private Sub SelectLineFromGrid(ByVal intColIndex As Short, ByVal intTagIndex As Short) Handles mfrmQuotes.SelectLine, mfrmQuotesXL.SelectLine
        DisplayLine(mintColIndex, mintRowIndex)
        SelectLine(intColIndex, intRowIndexFromTag(intTagIndex))
    End Sub

    ''' <summary>
    ''' The column is stored first, so the old row is cleared and the new row highlighted with the
    ''' same column. When the row is unchanged, only the bold repaint runs, which moves the silver
    ''' highlight to the new column.
    ''' </summary>
    Private Sub SelectLine(ByVal intColIndex As Short, ByVal intRowIndex As Short)
        mintColIndex = intColIndex
        If mintRowIndex <> intRowIndex Then
            DisplayLine(mintColIndex, mintRowIndex)
            mintRowIndex = intRowIndex
        End If
        DisplayLine(mintColIndex, mintRowIndex, True)
    End Sub

    Private Function intTagIndex(ByVal intRowIndex As Short) As Short
        Dim i As Short
        ' Scans the 28 file labels for one whose tag equals the given value. If none matches, 0 is
        ' returned, which points at the first row.
        For i = 0 To 27
            If lblFile(i).Tag = intRowIndex Then Return i
        Next
        Return 0
    End Function

    Private Function intRowIndexFromTag(ByVal intTagIndex As Short) As Short
        Dim i As Short
        ' Tag 100 marks the hidden second line of a double-height row. It is passed through
        ' unchanged, and DisplayLine ignores it because it is outside 0 to 26.
        If intTagIndex = 100 Then Return 100
        For i = 0 To 27
            If lblFile(i).Tag = intTagIndex Then Return i
        Next
        Return 0
    End Function

    Private Sub DisplayLine(ByVal intColIndex As Short, ByVal intRowIndex As Short, Optional ByVal isBold As Boolean = False)
        ' Only label rows 0 to 26 are repainted; any other index leaves the grid unchanged.
        If intRowIndex >= 0 And intRowIndex < 27 Then

            MySup.SetLabelFont(lblCustomer(intRowIndex), isBold, False)
            ' Column codes: 0 is customer, 1 is revision, 2 is tower, 3 is case and 10 is file.
            ' Only the selected column of a bold row turns silver; the other labels just change
            ' font.
            If isBold And intColIndex = 0 Then
                lblCustomer(intRowIndex).BackColor = Color.Silver
            Else
                lblCustomer(intRowIndex).BackColor = Color.White
            End If

            MySup.SetLabelFont(lblCreated(intRowIndex), isBold, False)

            MySup.SetLabelFont(lblFile(intRowIndex), isBold, False)
            If isBold And intColIndex = 10 Then
                lblFile(intRowIndex).BackColor = Color.Silver
            Else
                lblFile(intRowIndex).BackColor = Color.White
            End If

            MySup.SetLabelFont(lblRevision(intRowIndex), isBold, False)
            If isBold And intColIndex = 1 Then
                lblRevision(intRowIndex).BackColor = Color.Silver
            Else
                lblRevision(intRowIndex).BackColor = Color.White
            End If

            MySup.SetLabelFont(lblUserID(intRowIndex), isBold, False)

            MySup.SetLabelFont(lblTower(intRowIndex), isBold, False)
            If isBold And intColIndex = 2 Then
                lblTower(intRowIndex).BackColor = Color.Silver
            Else
                lblTower(intRowIndex).BackColor = Color.White
            End If

            MySup.SetLabelFont(lblCase(intRowIndex), isBold, False)
            If isBold And intColIndex = 3 Then
                lblCase(intRowIndex).BackColor = Color.Silver
            Else
                lblCase(intRowIndex).BackColor = Color.White
            End If

            MySup.SetLabelFont(lblModified(intRowIndex), isBold, False)
        End If
    End Sub

    ''' <summary>
    ''' Rule 5 is a toggle, with each form's btnProject.Tag holding the state. If the tag is "1",
    ''' the list is sorted by -5 and the tag set to "0"; otherwise it is sorted by 5 and the tag set
    ''' to "1". Other rules are sorted as given.
    ''' </summary>
    Private Sub TopClick(ByVal intSortRuleID As Short) Handles mfrmQuotes.TopClick, mfrmQuotesXL.TopClick

        If isLargeFonts Then
            With mfrmQuotesXL
                If intSortRuleID <> 5 Then
                    mQuotes.SortQuotes(intSortRuleID, intQuotes)
                ElseIf .btnProject.Tag = "1" Then
                    mQuotes.SortQuotes(-5, intQuotes)
                    .btnProject.Tag = "0"
                Else
                    mQuotes.SortQuotes(5, intQuotes)
                    .btnProject.Tag = "1"
                End If
                ' The rule actually applied is remembered so LoadAndRefreshQuotes sorts the same
                ' way. For example, clicking rule 5 twice from tag "0" first stores 5, then -5.
                If intSortRuleID = 5 And .btnProject.Tag = "0" Then mintSortRuleID = -5 Else mintSortRuleID = intSortRuleID
                ' Rows move after a sort, so the selection is cleared before the page is redrawn.
                mintRowIndex = -1
                DisplayQuotes()
            End With
        Else
            With mfrmQuotes

                If intSortRuleID <> 5 Then
                    mQuotes.SortQuotes(intSortRuleID, intQuotes)
                ElseIf .btnProject.Tag = "1" Then
                    mQuotes.SortQuotes(-5, intQuotes)
                    .btnProject.Tag = "0"
                Else
                    mQuotes.SortQuotes(5, intQuotes)
                    .btnProject.Tag = "1"
                End If
                If intSortRuleID = 5 And .btnProject.Tag = "0" Then mintSortRuleID = -5 Else mintSortRuleID = intSortRuleID

                mintRowIndex = -1
                DisplayQuotes()

            End With
        End If

    End Sub

    Private Sub DisplayQuotes()
        Dim k, m, intIndex, intLabelHeight As Short
        Dim bIsSingle As Boolean

        Dim strFullPath, strPureName As String : strPureName = "" : strFullPath = ""
        ' m walks the quote list from mintTopIndex. k walks label rows. intIndex counts the quotes
        ' actually shown and becomes each row's tag.
        m = mintTopIndex - 1
        intIndex = 0
        bIsSingle = True
        For k = 0 To intMaxLines
            ' After a double-height row, the next label row is hidden and tagged 100 in the Else
            ' branch below. The quote index is not advanced for it.
            If bIsSingle Then
                m = m + 1
                ' Rows past the loaded count or with a blank file name are hidden but do not stop
                ' the loop.
                If m > intMaxCases - 1 Or Trim(mQuotes.TxFileName(m)) = "" Then
                    lblFile(k).Visible = False
                    lblCustomer(k).Visible = False
                    lblCreated(k).Visible = False
                    lblRevision(k).Visible = False
                    lblUserID(k).Visible = False
                    lblTower(k).Visible = False
                    lblCase(k).Visible = False
                    lblModified(k).Visible = False
                Else
                    lblFile(k).Text = MySup.strTextFilter(mQuotes.TxFileName(m))
                    lblFile(k).Visible = True
                    lblCustomer(k).Text = MySup.strTextFilter(mQuotes.Customer(m))
                    lblCustomer(k).Visible = True
                    lblCreated(k).Text = MySup.strIntDateFormat(mQuotes.DayCreated(m), mQuotes.MonthCreated(m), mQuotes.YearCreated(m))
                    lblCreated(k).Visible = True
                    lblRevision(k).Text = mQuotes.strRevision(m)
                    lblRevision(k).Visible = True
                    lblUserID(k).Text = MySup.strTextFilter(mQuotes.strUserID(m))
                    lblUserID(k).Visible = True
                    lblTower(k).Text = MySup.strTextFilter(mQuotes.TowerName(m))
                    lblTower(k).Visible = True
                    If mQuotes.EquipType(m) = "SIMF" Then
                        lblCase(k).Text = "By section selection"
                    Else
                        lblCase(k).Text = MySup.strTextFilter(mQuotes.CaseName(m))
                    End If
                    lblCase(k).Visible = True
                    lblModified(k).Text = MySup.strIntDateFormat(mQuotes.DayModified(m), mQuotes.MonthModified(m), mQuotes.YearModified(m))
                    lblModified(k).Visible = True

                    ' The tag is the quote's ordinal on this page. DeleteItem adds it to
                    ' mintTopIndex to find the quote.
                    lblFile(k).Tag = intIndex
                    lblCustomer(k).Tag = intIndex
                    lblTower(k).Tag = intIndex
                    lblCase(k).Tag = intIndex
                    lblRevision(k).Tag = intIndex

                    If isLargeFonts Then
                        With mfrmQuotesXL
                            .ToolTip1.SetToolTip(lblFile(k), lblFile(k).Text)
                            .ToolTip1.SetToolTip(lblCustomer(k), lblCustomer(k).Text)
                            .ToolTip1.SetToolTip(lblUserID(k), lblUserID(k).Text)
                            .ToolTip1.SetToolTip(lblTower(k), lblTower(k).Text)
                            .ToolTip1.SetToolTip(lblCase(k), lblCase(k).Text)

                            ' Long texts get a double-height row on the large-font form: a file
                            ' name over 30 characters, tower over 25, customer over 20 or case
                            ' over 25. For example, a 35-character file name doubles the height
                            ' and hides the next label row.
                            If Len(mQuotes.TxFileName(m)) > 30 Or Len(mQuotes.TowerName(m)) > 25 Or _
                            Len(mQuotes.Customer(m)) > 20 Or Len(mQuotes.CaseName(m)) > 25 Then
                                intLabelHeight = .Tab20.Height * 2
                                bIsSingle = False
                            Else
                                intLabelHeight = .Tab20.Height
                                bIsSingle = True
                            End If
                        End With
                    Else
                        With mfrmQuotes
                            .ToolTip1.SetToolTip(lblFile(k), lblFile(k).Text)
                            .ToolTip1.SetToolTip(lblCustomer(k), lblCustomer(k).Text)
                            .ToolTip1.SetToolTip(lblUserID(k), lblUserID(k).Text)
                            .ToolTip1.SetToolTip(lblTower(k), lblTower(k).Text)
                            .ToolTip1.SetToolTip(lblCase(k), lblCase(k).Text)

                            ' The normal form uses limits of 23 for tower and case, and takes its
                            ' double and single heights from Tab34 and Tab18.
                            If Len(mQuotes.TxFileName(m)) > 30 Or Len(mQuotes.TowerName(m)) > 23 Or _
                            Len(mQuotes.Customer(m)) > 20 Or Len(mQuotes.CaseName(m)) > 23 Then
                                intLabelHeight = .Tab34.Height
                                bIsSingle = False
                            Else
                                intLabelHeight = .Tab18.Height
                                bIsSingle = True
                            End If
                        End With
                    End If
                    lblFile(k).Height = intLabelHeight
                    lblCustomer(k).Height = intLabelHeight
                    lblTower(k).Height = intLabelHeight
                    lblCase(k).Height = intLabelHeight
                    lblRevision(k).Height = intLabelHeight
                    lblCreated(k).Height = intLabelHeight
                    lblUserID(k).Height = intLabelHeight
                    lblModified(k).Height = intLabelHeight

                    ' The row whose filtered file name equals the active file's bare name is drawn
                    ' bold, and its label row becomes mintRowIndex.
                    GetName(strActiveFileName, strFullPath, strPureName)
                    If strPureName = lblFile(k).Text And strPureName <> "" Then
                        DisplayLine(mintColIndex, k, True)
                        mintRowIndex = k
                    Else
                        DisplayLine(0, k, False)
                    End If
                    intIndex = intIndex + 1
                End If
            Else
                lblFile(k).Visible = False
                lblCustomer(k).Visible = False
                lblCreated(k).Visible = False
                lblRevision(k).Visible = False
                lblUserID(k).Visible = False
                lblTower(k).Visible = False
                lblCase(k).Visible = False
                lblModified(k).Visible = False
                lblFile(k).Tag = 100
                bIsSingle = True
            End If
        Next k
        ' The shown count is compared with the total in LoadAndRefreshQuotes to decide whether the
        ' scroll bar is needed.
        intDisplayedCases = intIndex
    End Sub

    Private Sub LoadAndRefreshQuotesFromGrid() Handles mfrmQuotes.LoadAndRefreshQuotes, mfrmQuotesXL.LoadAndRefreshQuotes
        LoadAndRefreshQuotes(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the case list from disk, sorts it, and optionally redraws it. When a file name is
    ''' given, its row is highlighted and the option menu is shown.
    ''' </summary>
    Private Sub LoadAndRefreshQuotes(ByVal isDisplay As Boolean, Optional ByVal strFileName As String = "")
        Dim strFullPath, strPureName As String : strPureName = "" : strFullPath = ""

        SetCursorToWait()
        ' A new list object is made every time, so nothing from the previous folder is kept.
        mQuotes = New AlleRio.clsQinfo
        ' On the normal path, the GoTo skips the message. If LoadAllQuotes raises an error,
        ' control jumps back to MsgAndContinue, which switches to the current directory and loads
        ' again.
        On Error GoTo MsgAndContinue
        GoTo WorkingDirectory
MsgAndContinue:
        MsgBox("The recent directory with input files was not found. Default folder applies. Use Change Directory option to set a new folder.")
        mTextFilesPath = CurDir()
WorkingDirectory:
        ' intMaxCases is passed in here and is used below as the loaded case count.
        LoadAllQuotes(mTextFilesPath, mQuotes, intMaxCases)

        ' The count is capped at 5000 so the display and scroll range stay within that many cases.
        If intMaxCases > 5000 Then
            MsgBox("Program can display up to 5000 cases. Please save some cases in another directory.")
            intMaxCases = 5000
        End If

        If isLargeFonts Then
            With mfrmQuotesXL.fraNoQuote
                ' An empty folder brings the no-quote frame to the front in place of the grid.
                If intMaxCases = 0 Then
                    .BringToFront()
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            mfrmQuotesXL.Frame1.Text = mTextFilesPath
        Else
            With mfrmQuotes.fraNoQuote
                If intMaxCases = 0 Then
                    .BringToFront()
                    .Visible = True
                Else
                    .Visible = False
                End If

            End With
            mfrmQuotes.Frame1.Text = mTextFilesPath
        End If

        ' The stored sort rule is reused so a reload keeps the order the user chose.
        mQuotes.SortQuotes(mintSortRuleID, intQuotes)
        If Len(strFileName) > 0 Then
            GetName(strFileName, strFullPath, strPureName)
            ' This is an index into the case list. When the list is displayed it is cleared first,
            ' and DisplayQuotes sets the grid row when that file is visible.
            mintRowIndex = mQuotes.GetIndex(True, strPureName, "", "", "")
            mintColIndex = 0
            If isLargeFonts Then
                mfrmQuotesXL.mnuOptionMain.Visible = True
            Else
                mfrmQuotes.mnuOptionMain.Visible = True
            End If
        Else
            If isLargeFonts Then
                mfrmQuotesXL.mnuOptionMain.Visible = False
            Else
                mfrmQuotes.mnuOptionMain.Visible = False
            End If
        End If

        ' Every reload starts the grid at the first case.
        mintTopIndex = 0
        misAutomaticScrollAction = True
        misAutomaticScrollAction = False

        If isDisplay Then
            If Len(strFileName) > 0 Then mintRowIndex = -1
            DisplayQuotes()
            ' The scroll bar appears only when not all cases fit. For example, 60 cases with 20
            ' shown gives a visible bar with Maximum 61 and Value 0.
            If intDisplayedCases < intMaxCases Then
                ScrollBar.Visible = True
                ScrollBar.Maximum = intMaxCases + 1
                ScrollBar.Value = mintTopIndex
            Else
                ScrollBar.Visible = False
            End If
        End If

        SetCursortoDefault()
    End Sub

    Private Function ScrollBar() As VScrollBar
        ' Returns the scroll bar of whichever form is in use, so callers need not check
        ' isLargeFonts.
        If isLargeFonts Then Return mfrmQuotesXL.VScroll1 Else Return mfrmQuotes.VScroll1
    End Function

    Private Sub EnterNewCase() Handles mfrmQuotes.EnterNewCase, mfrmQuotesXL.EnterNewCase
        SetCursorToWait()
        ' The property and mGlobalInfo share one storage, so both lines clear the same value. The
        ' new loadings object therefore starts with no file.
        strActiveFileName = ""
        mLoadings = New DalroTia.LoadingsMain
        mGlobalInfo.strActiveFileName = ""
        CopyGlobalInfo(mLoadings.mGlobalInfo)
        isRefreshNeeded = True
        mLoadings.InitializeMain(mTextFilesPath)
        If isLargeFonts Then mfrmQuotesXL.Hide() Else mfrmQuotes.Hide()
        SetCursortoDefault()
    End Sub

    ''' <summary>
    ''' Raised by the loadings object with a file name. That file becomes active, and the reload
    ''' highlights its row.
    ''' </summary>
    Private Sub RefreshQuotes(ByVal strFileName As String) Handles mLoadings.RefreshQuotes
        mGlobalInfo.strActiveFileName = strFileName
        LoadAndRefreshQuotes(True, strFileName)
    End Sub

    Public Sub ExitObdeFen() Handles mfrmQuotes.ExitObdeFen, mfrmQuotesXL.ExitObdeFen
        ' Hides both forms, stores the month, year minus a fixed offset, day, hour and minute of
        ' the current time under the KGKey settings, and then ends the process with End.
        mfrmQuotes.Hide()
        mfrmQuotesXL.Hide()
        SaveSetting("KGKey", "User", "PW1", Str(Month(Now)))
        SaveSetting("KGKey", "User", "PW2", Str(Year(Now) - 1946))
        SaveSetting("KGKey", "User", "PW3", Str(Day(Now)))
        SaveSetting("KGKey", "User", "PW4", Str(Hour(Now)))
        SaveSetting("KGKey", "User", "PW5", Str(Minute(Now)))
        End
    End Sub

    ''' <summary>
    ''' Splits a path at its last "\" or "/" into a folder without the trailing separator and a bare
    ''' name. For example, "C:\Cases\T1.kgt" gives "C:\Cases" and "T1.kgt".
    ''' </summary>
    Private Sub GetName(ByVal strFullName As String, ByRef strFullPathName As String, ByRef strPureName As String)
        Dim i As Integer
        Dim strTempString As String
        Dim strSeparator, strFirstPart, strPath As String
        strPath = ""
        strSeparator = ""
        Dim intTotalLen As Integer = Len(strFullName)
        ' Empty input clears both outputs and returns at once.
        If intTotalLen = 0 Then
            strFullPathName = ""
            strPureName = ""
            Exit Sub
        End If
        ' The scan runs backwards from the end and never checks the first character. With no
        ' separator, the folder is "" and strPureName keeps whatever the caller passed in.
        For i = 1 To intTotalLen - 1
            strTempString = Left(Right(strFullName, i), 1)
            If strTempString = "\" Or strTempString = "/" Then
                strPureName = Right(strFullName, i - 1)
                strPath = Left(strFullName, intTotalLen - i)
                Exit For
            End If
        Next i
        strFullPathName = strPath

        If intTotalLen > 38 Then
            For i = 1 To intTotalLen - 1
                strTempString = Right(Left(strFullName, i), 1)
                If strTempString = "\" Or strTempString = "/" Then
                    strSeparator = Left(strFullName, i)
                    Exit For
                End If
            Next i
            For i = 1 To Len(strPath) - 1
                strTempString = Left(Right(strPath, i), 1)
                If strTempString = "\" Or strTempString = "/" Then
                    strPath = Right(strPath, i - 1)
                    Exit For
                ElseIf strTempString = ":" Then
                    strPath = ""
                    Exit For
                End If
            Next i
            If Len(strPath) > 15 Then strPath = Left(strPath, 12) & "..."
            strFirstPart = strSeparator & "...\" & strPath & "\" & strPureName
            If Len(strFirstPart) > 38 Then strFirstPart = Left(strFirstPart, 38) & "..."
        End If
    End Sub

    ''' <summary>
    ''' The active file name lives in mGlobalInfo, so setting it here also changes what
    ''' CopyGlobalInfo copies and what EnterNewCase clears.
    ''' </summary>
    Private Property strActiveFileName() As String
        Get
            Return mGlobalInfo.strActiveFileName
        End Get
        Set(ByVal Value As String)
            mGlobalInfo.strActiveFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Imports a simulation output file of one of two formats (.out or .rep) into a new SimCase. It
    ''' then shows a button per tower and stripper, plus Save and Cancel, on mfrmTwr as a modal
    ''' dialog.
    ''' </summary>
    Private Sub ImportSimFile(ByVal isProIIFile As Boolean) Handles mfrmQuotes.ImportSimFile, mfrmQuotesXL.ImportSimFile

        Dim i, j, k As Short
        Dim strTargetFileName As String

        Dim strFullPathName As String = ""

        SetCursorToWait()
        isSavedSimFile = False
        Dim objSimImport As BrivaRix.SimImport
        With mfrmGlobalMenus.OpenFileDialog1
            .FileName = ""
            If isProIIFile Then
                .Title = "PRO/II® Simulation File Import"
                .DefaultExt = "out"
                .Filter = "PRO/II® output files (*.out)|*.out"
            Else
                .Title = "Aspen Plus® Simulation File Import"
                .DefaultExt = "rep"
                .Filter = "Aspen Plus® output files (*.rep)|*.rep"
            End If
            .ShowDialog()
            strTargetFileName = .FileName
        End With
        ' A cancelled dialog or a leftover "*" pattern restores the cursor and leaves without
        ' importing.
        If strTargetFileName = vbNullString Or Left(strTargetFileName, 1) = "*" Then
            SetCursortoDefault()
            Exit Sub
        End If
        GetName(strTargetFileName, strFullPathName, mstrSimFileName)
        ' The four-character extension is dropped, so "run1.out" gives "run1".
        mstrSimFileName = Left(mstrSimFileName, Len(mstrSimFileName) - 4)
        mSimCase = New BrivaRix.SimCase
        objSimImport = New BrivaRix.SimImport
        objSimImport.ImportSimFile(strTargetFileName, isProIIFile, mSimCase)

        ' The active file is cleared, so the case list does not highlight any row for this import.
        strActiveFileName = ""

        With mfrmTwr

            ' All 24 buttons are hidden first, so buttons left over from an earlier import do not
            ' stay visible.
            For i = 0 To 23
                .btnMainSelection(i).Visible = False
            Next

            ' k is the last used button. Only towers with trays get a button, each followed by its
            ' strippers set at Label1's left edge. Stopping at 21 keeps indexes 22 and 23 free for
            ' Save and Cancel.
            k = -1
            For j = 1 To mSimCase.intNumberOfTowers
                If mSimCase.TowerP(j).intTrayNum > 0 Then
                    If k >= 21 Then Exit For
                    k = k + 1
                    .btnMainSelection(k).Visible = True
                    .btnMainSelection(k).Left = .btnMainSelection(0).Left
                    .btnMainSelection(k).Text = "Main tower: " & mSimCase.TowerP(j).TwrName
                    If mSimCase.TowerP(j).NumberOfStrippers > 0 Then
                        For i = 1 To mSimCase.TowerP(j).NumberOfStrippers
                            If k >= 21 Then Exit For
                            k = k + 1
                            .btnMainSelection(k).Visible = True
                            .btnMainSelection(k).Left = .Label1.Left
                            .btnMainSelection(k).Text = "Stripper: " & mSimCase.TowerP(j).StripperD(i).TwrName
                        Next i
                    End If
                End If
            Next j
            k = k + 1
            .btnMainSelection(k).Visible = True
            .btnMainSelection(k).Left = .btnMainSelection(0).Left
            .btnMainSelection(k).Text = "Save"
            ' This holds the Save index plus one, which is the Cancel button. For example, one
            ' tower with two strippers puts Save at 3 and Cancel at 4, and stores 4.
            intSaveButtonNumber = k + 1

            k = k + 1
            .btnMainSelection(k).Visible = True
            .btnMainSelection(k).Left = .btnMainSelection(0).Left
            .btnMainSelection(k).Text = "Cancel"

            .fraTwr.Visible = False
            ' The form height is set from the top of the button at intSaveButtonNumber, which is
            ' the Cancel button.
            .Height = .btnMainSelection(intSaveButtonNumber).Top + .lblH1.Height * 60
            .isSimFile = False
            .fraSave.Visible = False
            .lblClick.Text = "Click a section to modify the sketch."
            .Label1.Text = "Click a tower to see (modify) the sketch."
            .ShowDialog()

        End With

        ' ShowDialog is modal, so the cursor is restored only after the tower form closes.
        SetCursortoDefault()
    End Sub
End Module
End Namespace
