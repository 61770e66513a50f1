' Handles shared menu events for printer choice, help and about actions and the working directory,
' and loads a simulation case file as a tree of main towers, strippers and sections. LoadSimCase
' parses the case file into mSimCase, then fills the tower form with one button per main tower and
' per stripper and shows it modally. Choosing an entry raises that form's LoadSection event, which
' maps the choice back to a tower and section and copies that section's zone records into a
' companion .kgs file. It then hands that file to a new loadings object. LoadSection matches names
' held in mSimCase against lines of the file in mstrSimFileName, so both must describe the same
' case.
Option Strict Off
Option Explicit On

Namespace OBDEFEN54

    Partial Module ObdeFenMain

        'Project constants and variables

        'form-level information saved from frmTwr

        Public Sub SelectPrinter() Handles mLoadings.SelectPrinter

            ' A new PrintDocument starts on the system default printer, so strCurPrt captures the
            ' current default before the dialog can change anything.
            Dim PrtDoc As New System.Drawing.Printing.PrintDocument()
            Dim strCurPrt As String

            Dim objNetwork As Object
            Dim strNewPrinter As String
            strCurPrt = PrtDoc.PrinterSettings.PrinterName
            frmQuotes.DefInstance.PrintDialog1.Document = PrtDoc
            frmQuotes.DefInstance.PrintDialog1.ShowDialog()
            ' If the dialog is cancelled the document keeps its printer, so strNewPrinter is
            ' simply the old default and the later calls set it again.
            PrtDoc.PrinterSettings.PrinterName = frmQuotes.DefInstance.PrintDialog1.Document.PrinterSettings.PrinterName

            strNewPrinter = frmQuotes.DefInstance.PrintDialog1.Document.PrinterSettings.PrinterName

            ' The handler is armed only from here, so failures in the dialog steps above are not
            ' routed to SelPrtError.
            On Error GoTo SelPrtError
            ' WScript.Network is created late-bound, which Option Strict Off allows, and its
            ' SetDefaultPrinter changes the system-wide default printer, not just this document.
            objNetwork = CreateObject("WScript.Network")

            objNetwork.SetDefaultPrinter(strNewPrinter)
            PrtDoc.PrinterSettings.PrinterName = strNewPrinter
            ' A valid printer is the only way out before the label; an invalid one falls straight
            ' through into the SelPrtError text below with no jump needed, just as a raised error
            ' would.
            If PrtDoc.PrinterSettings.IsValid Then
                objNetwork = Nothing
                PrtDoc = Nothing
                On Error Resume Next
                Exit Sub
            End If

' This line runs both for a printer that failed IsValid and for any runtime error after the
' handler was armed, and both paths restore the previous default.
SelPrtError: MsgBox(" Selected printer: " & strNewPrinter & " is not valid. Original printer: " & strCurPrt & " restored.")

            ' Resume Next lets the cleanup go on even when objNetwork was never created, for
            ' example if CreateObject itself failed.
            On Error Resume Next
            objNetwork.SetDefaultPrinter(strCurPrt)
            objNetwork = Nothing
            PrtDoc = Nothing

        End Sub
        ''' <summary>
        ''' The current row label's Tag holds an offset that is added to mintTopIndex and converted
        ''' to Short; with Option Strict Off the Tag object is converted late-bound.
        ''' </summary>
        Private ReadOnly Property mintQuoteIndex() As Short
            Get
                mintQuoteIndex = CShort(mintTopIndex + lblFile(mintRowIndex).Tag)
            End Get
        End Property

        ''' <summary>
        ''' One handler serves the help requests of both quotes forms and of the loadings object,
        ''' and intCode alone picks the action; codes with no matching Case do nothing.
        ''' </summary>
        Public Sub ActivateHelp(ByVal intCode As Short, ByVal intHelpIndex As Short) Handles mfrmQuotesXL.ActivateHelp, mfrmQuotes.ActivateHelp, mLoadings.ActivateHelp

            Select Case intCode
                Case 115
                    ' The help file is first looked for beside the program under a fixed name;
                    ' only when it is missing is the user asked to find it.
                    If MySup.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") Then
                        Process.Start(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm")
                    Else
                        MsgBox("Unable to locate help file. Please locate the file EVROVEL-TOWER.chm manually.")
                        Dim strFileName As String = ""
                        With mfrmGlobalMenus.OpenFileDialog1
                            .Title = "Open EVROVEL-TOWER® Software Help file"
                            ' The suggested file name is built from strVersionNumber, while the
                            ' fixed path above spells the version out in the literal.
                            .FileName = "EVROVEL-TOWER Software v " & strVersionNumber & ".chm"
                            .DefaultExt = "chm"
                            .Filter = "Help files (*.chm)|*.chm"

                            .ShowDialog()
                            strFileName = .FileName
                        End With
                        ' Cancelling leaves FileName as the suggested name, so the isFile check is
                        ' what stops a launch when nothing real was chosen.
                        If MySup.isFile(strFileName) Then Process.Start(strFileName)
                    End If
                Case 116
                    ' A new about form is made on each request; the preferred label is shown only
                    ' when the global info grants access by isKGHPAccess.
                    mfrmAbout = New frmAbout
                    mfrmAbout.lblVersion.Text = "Version " & strVersionNumber
                    With mfrmAbout
                        If mGlobalInfo.isKGHPAccess Then
                            .lblPreferred.Visible = True
                        Else
                            .lblPreferred.Visible = False
                        End If
                    End With
                    mfrmAbout.Show()
                Case 118
                    ShowAssistance()
                Case 117
                    ' Passing True to WebBrowser.Navigate asks for the page in a new browser
                    ' window instead of inside frmWeb.
                    frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example/contact", True)
                Case 242
                    frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example/mass-transfer-school", True)
                Case 241
                    frmWeb.DefInstance.WebBrowser1.Navigate("http://www.vendor.example", True)
                Case 162
                    ' The disclaimer form is reused as a read-only view: its quit, renewal, expiry
                    ' and OK controls are hidden and only the help OK button remains to close the
                    ' modal dialog.
                    mfrmDisclaimer = New frmDisclaimer
                    With mfrmDisclaimer
                        .cmdQuit.Visible = False
                        .cmdRenewal.Visible = False
                        .pnlExpDate.Visible = False
                        .cmdOK.Visible = False
                        .btnHelpOK.Visible = True
                    End With
                    mfrmDisclaimer.ShowDialog()

            End Select
        End Sub
        ''' <summary>
        ''' The folder dialog of the standard quotes form is used even when the large-font form
        ''' raises the event.
        ''' </summary>
        Private Sub ChangeDirectory() Handles mfrmQuotes.ChangeDirectory, mfrmQuotesXL.ChangeDirectory

            Dim strCurDir As String

            With mfrmQuotes.FolderBrowserDialog1
                .Description = "Select a new directory."
                .SelectedPath = mTextFilesPath
                .ShowDialog()
                strCurDir = .SelectedPath

                ' A cancelled dialog keeps SelectedPath at mTextFilesPath, so this test leaves the
                ' path, list and stored setting untouched; the quotes are reloaded before the user
                ' is asked about the default.
                If strCurDir <> "" And strCurDir <> mTextFilesPath Then
                    mTextFilesPath = strCurDir
                    LoadAndRefreshQuotes(True, "")
                    ' Only a Yes answer stores the path through SaveSetting, so it can be restored
                    ' in a later session; otherwise the change lasts only for this run.
                    If MsgBox("Use the selected directory as your default directory ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        'Record current directory in registry . . . 
                        SaveSetting("KGHPCV", "Param", "CurDir", mTextFilesPath)
                    End If
                End If
            End With
        End Sub

        ''' <summary>
        ''' Fixed version text used in the help file prompt, the about label and the VERSION header
        ''' of each new .kgs file.
        ''' </summary>
        Public ReadOnly Property strVersionNumber() As String
            Get
                strVersionNumber = "5.4"
            End Get
        End Property

        ''' <summary>
        ''' A new assistance form is made and shown non-modally each time, so repeated requests can
        ''' open several copies.
        ''' </summary>
        Private Sub ShowAssistance() Handles mfrmAbout.ShowAssistance

            mfrmAssist = New frmAssist
            mfrmAssist.Show()
        End Sub

        ''' <summary>
        ''' Reads a case file keyword by keyword into a fresh mSimCase, then lays out the tower
        ''' form's selection buttons and shows it modally.
        ''' </summary>
        Public Sub LoadSimCase(ByVal strFileName As String)

            Dim station As String = ""
            Dim length As Short
            Dim value As Double
            Dim comment As String = ""
            Dim counter As Short
            Dim LineNum As Short
            Dim strLine As String = ""
            Dim intSketchIndex, intSectionIndex, intStripperIndex As Short
            Dim intNumberOfStrippers As Short

            isSavedSimFile = True

            ' Legacy VB file numbers are used; the Finally below closes this one even when parsing
            ' throws.
            LineNum = FreeFile()
            FileOpen(LineNum, strFileName, OpenMode.Input)
            Try

            ' Up to ten leading empty lines are skipped; the first non-empty line is read here and
            ' left unparsed, so it acts as a header line.
            For counter = 1 To 10
                If EOF(LineNum) Then Exit For
                strLine = LineInput(LineNum)
                If Len(strLine) > 0 Then Exit For
            Next counter

            mSimCase = New BrivaRix.SimCase
            intSketchIndex = 0
            intNumberOfStrippers = 0

            ' GetLineInfo splits each line into a keyword in station, an integer in length and
            ' text in comment; $OUT or end of file ends parsing, and at most 10000 lines are read.
            For counter = 1 To 10000
                If EOF(LineNum) Then Exit For
                Dim intStationNumber As Short

                strLine = LineInput(LineNum)
                MySup.GetLineInfo(strLine, station, intStationNumber, length, value, comment)

                If station = "$OUT" Then Exit For

                Select Case station
                    ' NTNS sets how many of the NMTX records that follow are strippers of the
                    ' current tower. For example NMTX A, NTNS 2, NMTX B, NMTX C, NMTX D makes B
                    ' and C strippers 1 and 2 of A, and D a second main tower.
                    Case "NMTX"

                        ' Each tower or stripper record resets intSectionIndex, and a new main
                        ' tower also resets intStripperIndex to 0, which sends the section
                        ' keywords back to main tower sections.
                        If intNumberOfStrippers = 0 Then
                            intSketchIndex = intSketchIndex + 1
                            mSimCase.SetNewTower()
                            mSimCase.TowerP(intSketchIndex).TwrName = comment
                            intStripperIndex = 0
                        Else
                            intStripperIndex = intStripperIndex + 1
                            intNumberOfStrippers = intNumberOfStrippers - 1
                            mSimCase.TowerP(intSketchIndex).SetNewStripper()
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).TwrName = comment
                        End If

                        intSectionIndex = 0

                    Case "NTNS"

                        mSimCase.TowerP(intSketchIndex).NumberOfStrippers = length
                        intNumberOfStrippers = length

                    ' Main tower sections are numbered from 1 per tower, while a stripper takes
                    ' sections without an index and holds a single SectD.
                    Case "NMCX"

                        If intStripperIndex = 0 Then
                            intSectionIndex = intSectionIndex + 1
                            mSimCase.TowerP(intSketchIndex).SetNewSection()
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SetNewSection()
                        End If

                    Case "NCTP"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).intType = length
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.intType = length
                        End If

                    ' For a main tower section the count becomes a tray range starting at 1; for a
                    ' stripper it is stored as its number of trays.
                    Case "NCNT"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).intFirstTray = 1
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).intLastTray = length
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).NumberOfTrays = length
                        End If

                    Case "NCVF"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).VapFeedName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.VapFeedName = comment
                        End If

                    Case "NCLF"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).LiqFeedName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.LiqFeedName = comment
                        End If

                    Case "NCF2"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).Feed2Name = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.Feed2Name = comment
                        End If

                    Case "NCVP"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).VapProductName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.VapProductName = comment
                        End If

                    Case "NCLP"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).LiqProductName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.LiqProductName = comment
                        End If

                    Case "NCSF"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).StripFeedName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.StripFeedName = comment
                        End If

                    Case "NCSP"

                        If intStripperIndex = 0 Then
                            mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).StripProdName = comment
                        Else
                            mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).SectD.StripProdName = comment
                        End If

                    ' Only length values 1, 2 and 3 set a pumparound flag; any other value leaves
                    ' all three unset.
                    Case "NCPP"

                        With mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex)
                            Select Case length
                                Case 1 : .isPumparoundDown = True
                                Case 2 : .isPumparoundIn = True
                                Case 3 : .isPumparoundOut = True
                            End Select
                        End With

                    Case "NCHS"

                        mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).isHeatStream = True

                    Case "NCRX"

                        mSimCase.TowerP(intSketchIndex).SectD(intSectionIndex).isReflux = True

                End Select

            Next counter

            Finally
                ' The file is closed on both success and failure; the tower count and the form are
                ' set up only after a successful parse.
                FileClose(LineNum)
            End Try

            ' Set main tower index
            mSimCase.intNumberOfTowers = intSketchIndex

            ' mSimCase.intNumberOfTowers was set just above from the last main tower index
            ' reached, and the buttons below are built from it.
            With mfrmTwr
                Dim intSketchSecNumber As Short

                ' All 24 selection buttons are hidden first, so entries left over from an earlier
                ' case do not stay visible.
                For LineNum = 0 To 23
                    .btnMainSelection(LineNum).Visible = False
                Next LineNum

                intSketchSecNumber = -1
                ' Buttons are numbered from 0 in file order: each main tower lines up with button
                ' 0 and is followed by its strippers, which line up with lblStrip.
                For intSketchIndex = 1 To mSimCase.intNumberOfTowers
                    intSketchSecNumber = intSketchSecNumber + 1
                    .btnMainSelection(intSketchSecNumber).Visible = True
                    .btnMainSelection(intSketchSecNumber).Left = .btnMainSelection(0).Left
                    .btnMainSelection(intSketchSecNumber).Text = "Main twr: " & mSimCase.TowerP(intSketchIndex).TwrName

                    If mSimCase.TowerP(intSketchIndex).NumberOfStrippers > 0 Then

                        For intStripperIndex = 1 To mSimCase.TowerP(intSketchIndex).NumberOfStrippers
                            intSketchSecNumber = intSketchSecNumber + 1
                            .btnMainSelection(intSketchSecNumber).Visible = True
                            .btnMainSelection(intSketchSecNumber).Left = .lblStrip.Left
                            .btnMainSelection(intSketchSecNumber).Text = "Stripper: " & mSimCase.TowerP(intSketchIndex).StripperD(intStripperIndex).TwrName
                        Next intStripperIndex

                    End If
                Next intSketchIndex

                ' One slot is skipped and the Cancel button goes in the next one. For one tower
                ' with two strippers, buttons 0 to 2 are used, 3 stays hidden and Cancel is 4,
                ' which equals intSaveButtonNumber.
                intSketchSecNumber = intSketchSecNumber + 1

                intSaveButtonNumber = intSketchSecNumber + 1
                intSketchSecNumber = intSketchSecNumber + 1
                .btnMainSelection(intSketchSecNumber).Visible = True
                .btnMainSelection(intSketchSecNumber).Left = .btnMainSelection(0).Left
                .btnMainSelection(intSketchSecNumber).Text = "Cancel"
                .fraTwr.Visible = False
                ' The form height is fitted to the Cancel button's top, plus 60 times the height
                ' of lblH1.
                .Height = .btnMainSelection(intSaveButtonNumber).Top + (.lblH1.Height * 60)
                .lblClick.Text = "Click a section to load data."
                .cmdExport.Visible = False
                .isSimFile = True
                .fraSave.Visible = False
                .Label1.Text = "Click a tower to select section."

                ' isSimFile and the hidden export and save frames set the form up for section
                ' picking, and the modal ShowDialog returns only once it closes.
                .ShowDialog()
            End With

        End Sub
        ''' <summary>
        ''' Maps the chosen button back to a main tower and a section or stripper, makes sure the
        ''' matching .kgs extract exists, then starts a new loadings object on it.
        ''' </summary>
        Public Sub LoadSection(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short) Handles mfrmTwr.LoadSection

            Dim limit As Short
            Dim value As Double
            Dim station As String = ""
            Dim comment As String = ""
            Dim counter As Short
            Dim strLine As String = ""
            Dim intStripperIndex, intMainTowerIndex As Short
            Dim strKGTFileName, strTwrName, strSectName As String
            Dim intStationNumber As Short
            Dim bGoodPrintSection As Boolean

            ' intStripperIndex is read back after this call, and a non-zero value selects the
            ' stripper path; a zero main tower index closes the form without loading.
            intMainTowerIndex = intTowerIndex(intSketchIndex, True, intStripperIndex)
            If intMainTowerIndex = 0 Then
                mfrmTwr.Close()
                Exit Sub
            End If

            With mfrmTwr

                .Cursor = Cursors.WaitCursor
                'Record section info
                'Get input file name corresponding to tower and section
                'Save file with generic name matching output file names from EVROVEL-TOWER

                If intStripperIndex = 0 Then
                    ' The last four characters of the case file name are replaced. For example
                    ' run1.sim with tower 2 and section 3 gives run1Twr2S3.kgs, and stripper 1
                    ' gives run1Twr2St1.kgs.
                    strKGTFileName = Left(mstrSimFileName, Len(mstrSimFileName) - 4) & "Twr" & Format(intMainTowerIndex, "0") & "S" & Format(intSectionIndex, "0") & ".kgs"
                    ' Str puts a leading space before a positive number, so the section name here
                    ' carries two spaces before the digit, and the NMCX match below compares
                    ' against this exact text.
                    strSectName = "Section " & Str(intSectionIndex)
                Else
                    strKGTFileName = Left(mstrSimFileName, Len(mstrSimFileName) - 4) & "Twr" & Format(intMainTowerIndex, "0") & "St" & Format(intStripperIndex, "0") & ".kgs"
                    strSectName = mSimCase.TowerP(intMainTowerIndex).StripperD(intStripperIndex).TwrName
                End If


                ' An existing extract is reused as is, so the case file is read only the first
                ' time a section is chosen.
                If Not MySup.isFile(strKGTFileName) Then
                    'Create a new file
                    strTwrName = mSimCase.TowerP(intMainTowerIndex).TwrName

                    Dim fs As IO.FileStream = IO.File.Create(strKGTFileName)

                    fs.Close()

                    Dim intLineNumb As Short

                    intLineNumb = FreeFile()
                    ' FileSystem.WriteLine writes each string wrapped in double quotes, so every
                    ' line of the new file is a quoted string.
                    FileOpen(intLineNumb, strKGTFileName, OpenMode.Output)
                    Dim intFileNumb As Short
                    Try

                    ' First record the header section
                    WriteLine(intLineNumb, "VERSION = EVROVEL-TOWER®(" & strVersionNumber & ")")
                    WriteLine(intLineNumb, "DSGN = D1")

                    If intStripperIndex = 0 Then
                        WriteLine(intLineNumb, "NMPX = ST" & Format(intMainTowerIndex, "0") & "S" & Format(intSectionIndex, "0"))
                    Else
                        WriteLine(intLineNumb, "NMPX = ST" & Format(intMainTowerIndex, "0") & "St" & Format(intStripperIndex, "0"))
                    End If

                    WriteLine(intLineNumb, "NMTX = " & strTwrName)
                    WriteLine(intLineNumb, "NMCX = " & strSectName)
                    WriteLine(intLineNumb, "NCDX = " & Now)
                    WriteLine(intLineNumb, "NCDD = " & Day(Today))
                    WriteLine(intLineNumb, "NCDM = " & Month(Today))
                    WriteLine(intLineNumb, "NCDY = " & Year(Today))

                    ' The date fields above and the shared case header written by
                    ' WriteCaseHeaderInfo come before any zone data copied from the case file.
                    WriteCaseHeaderInfo(intLineNumb)

                    intFileNumb = FreeFile()

                    FileOpen(intFileNumb, mstrSimFileName, OpenMode.Input)

                    Dim bInMainTower, bInSection As Boolean
                    bInMainTower = False
                    bInSection = False

                    ' The case file is read again with the same leading-line skip as LoadSimCase,
                    ' so lines are matched in the same order.
                    For counter = 1 To 10
                        If EOF(intFileNumb) Then Exit For
                        strLine = LineInput(intFileNumb)
                        If Len(strLine) > 0 Then Exit For
                    Next counter

                    ' read an intro of 10 lines followed by the selected section
                    For counter = 1 To 10000
                        If EOF(intFileNumb) Then Exit For

                        strLine = LineInput(intFileNumb)
                        MySup.GetLineInfo(strLine, station, intStationNumber, limit, value, comment)

                        If station = "$OUT" Then Exit For

                        Select Case station
                            Case "NMTX"
                                ' For a stripper, once its main tower name has been seen, the next
                                ' NMTX whose name equals the stripper name starts copying; any
                                ' other NMTX name later clears both flags, which stops copying at
                                ' the next tower record.
                                If bInMainTower And intStripperIndex > 0 And Not bInSection Then
                                    If comment = strSectName Then
                                        bInSection = True
                                    Else
                                        bInSection = False
                                    End If
                                Else
                                    ' extract main section
                                    If comment = strTwrName Then
                                        bInMainTower = True
                                    Else
                                        bInMainTower = False
                                        bInSection = False
                                    End If
                                End If
                            Case "NMCX"
                                ' For a main tower section, the trimmed NMCX name must equal
                                ' strSectName; bGoodPrintSection marks that no zone has been
                                ' opened yet.
                                If bInMainTower And intStripperIndex = 0 Then
                                    If Trim(comment) = strSectName Then
                                        bInSection = True
                                        bGoodPrintSection = True
                                    Else
                                        bInSection = False
                                    End If
                                End If

                            ' Zones are closed lazily: the first ZONE after a match writes only
                            ' its header, and each later one first writes $ENDZONE for the zone
                            ' before it.
                            Case "ZONE"
                                If bInSection Then
                                    If bGoodPrintSection Then
                                        bGoodPrintSection = False
                                    Else
                                        WriteLine(intLineNumb, "$ENDZONE")
                                    End If
                                    WriteLine(intLineNumb, "ZONE = " & comment)
                                End If
                            ' Only these keywords are copied, and only while inside the chosen
                            ' section; every other record is dropped.
                            Case "ZOID", "ZDSC", "ZTBN", "WVXX", "DVXX", "VVXX", "WLXX", "DLXX", "XMUV", "XMUL", "TAUX", "TEMX", "PRSX"
                                If bInSection Then WriteLine(intLineNumb, station & " = " & comment)

                            Case Else

                        End Select

                    Next counter

                    ' The last open zone and the file itself are closed with these closing
                    ' markers.
                    WriteLine(intLineNumb, "$ENDZONE")
                    WriteLine(intLineNumb, "$ENDF")

                    FileClose(intFileNumb)
                    FileClose(intLineNumb)
                    Catch
                        ' The input file number is non-zero only once FreeFile has given it out,
                        ' so it is closed only if the case file may have been opened.
                        FileClose(intLineNumb)
                        If intFileNumb <> 0 Then FileClose(intFileNumb)
                        ' The partial extract is deleted before the error is rethrown, because the
                        ' existence check above would otherwise reuse an incomplete file on the
                        ' next attempt.
                        IO.File.Delete(strKGTFileName)
                        Throw
                    End Try


                End If

                'Set pointer to selected section and read data for that section.
                strActiveFileName = strKGTFileName

                ' mLoadings is the source of handled events such as SelectPrinter and
                ' ActivateHelp, so assigning a new instance moves those handlers to it;
                ' CopyGlobalInfo fills its global info before it starts.
                mLoadings = New DalroTia.LoadingsMain
                CopyGlobalInfo(mLoadings.mGlobalInfo)

                ' Whichever quotes form matches the font setting is hidden while the loadings
                ' object takes over the screen.
                If isLargeFonts Then
                    mfrmQuotesXL.Hide()
                Else
                    mfrmQuotes.Hide()
                End If

                ' The loadings object starts from the text files directory, and strActiveFileName,
                ' set above, points to the extract; the tower form is closed last, which ends the
                ' modal dialog opened in LoadSimCase.
                mLoadings.InitializeMain(mTextFilesPath)
                mfrmTwr.Cursor = Cursors.Default
                mfrmTwr.Close()
            End With
        End Sub

    End Module

End Namespace
