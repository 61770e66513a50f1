' Drives a five-column feed pipe calculation form: it fills the form's header and unit captions,
' passes key presses and button clicks from the form into the shared clsFeedPar object, and
' redraws output columns when that object or the chosen load case changes. InitializeFeedForm has
' to run first, because it creates the form, the parameter object and the helpers that the other
' methods use. The current load case (design, minimum or maximum) is held in two flags, which the
' display and print code pass down to clsFeedPar. Printing fills a copy of an Excel template with
' one column per zone and load case, and starts a new 67-row page block after every six columns.
' Edits set a changed flag, which is handed back to the caller through the ExitFeed event when the
' form is hidden.
Option Strict Off
Option Explicit On
Imports AlleRio
Imports VelteRio
Imports QuanoTro
Imports DRAVILORSupport

Namespace QualaNex
Partial Public Class FeedCalc

    ''' <summary>
    ''' Declared WithEvents so that its UpdateAndCalculate event reaches
    ''' mFeedPar_UpdateAndCalculate. When a new object is assigned here, in InitializeFeedForm or
    ''' through the FeedPar property, that handler moves to the new object.
    ''' </summary>
    Dim WithEvents mFeedPar As clsFeedPar
    ''' <summary>
    ''' Holds the quote header data that CopyQuoteInfo fills in InitializeFeedForm. It is read for
    ''' the form header and for the printed report header.
    ''' </summary>
    Dim mQuote As Quote
    ''' <summary>
    ''' Its SetCursor, ExitFeedCalc, PrintFeedReport, DisplayGraph, ActivateEvenflow,
    ''' LoadFieldAction, OptChange and ExportKGDS events are the entry points for user actions.
    ''' Per-column controls are mostly reached through the lookup functions further down.
    ''' </summary>
    Dim WithEvents mfrmFeed As DRAVILORSupport.frmFeed
    Dim mTFunc As TrayFunc
    ''' <summary>
    ''' Supplies unit names by unit index, used for the form captions and for the report row labels.
    ''' </summary>
    Dim WithEvents mUConv As UConv
    ''' <summary>
    ''' Global settings filled by CopyGlobalInfo. isPLMMode picks the header layout, strKGDesignPath
    ''' is the folder of the print template, and isA4Paper sets the report paper size.
    ''' </summary>
    Dim mGlob As GlobalInfo
    ''' <summary>
    ''' Sheet-picking dialog opened by cmdKGDS_Click; its ReturnFromLoadDele event comes back to
    ''' mfrmLoadDele_ReturnFromLoadDele.
    ''' </summary>
    Dim WithEvents mfrmLoadDele As frmLoadDele
    ''' <summary>
    ''' Index 0 holds the last report row in use (48 after SetColumnHeadings). Indexes 1 to 50 map a
    ''' sheet row to a parameter code, and 0 means nothing is written to that row.
    ''' </summary>
    Dim mOutItem(0 To 51) As Short  'array to hold the variables to output to excel
    ''' <summary>
    ''' Column 0 to 4 last chosen through ActivatePipeLabel, i.e. the column whose caption is
    ''' marked.
    ''' </summary>
    Dim mCursorColumn As Short
    ''' <summary>
    ''' Set when a key is typed into a field. It is also the storage behind the mResetPipe property,
    ''' so "a key was typed" and "a reset is pending" are the same flag.
    ''' </summary>
    Dim mBeeping As Boolean
    ''' <summary>
    ''' True after F2 until Enter or Down is pressed. While it is True, the Left and Right keys do
    ''' not move between columns.
    ''' </summary>
    Dim mFocus As Boolean
    ''' <summary>
    ''' Reported through ExitFeed when the form is hidden. Captured edits, the pipe orientation
    ''' toggle and the mResetPipe setter set it.
    ''' </summary>
    Dim mChanged As Boolean
    ''' <summary>
    ''' Load-case flags: cmdDes_Click, cmdMin_Click and cmdMax_Click leave at most one of them True,
    ''' and both False means the design case.
    ''' </summary>
    Dim mIsMinA As Boolean
    Dim mIsMaxA As Boolean

    'events
    Public Event ExitFeed(ByVal isChange As Boolean)
    ''' <summary>
    ''' Raised with the column index when a column's graph button is clicked.
    ''' </summary>
    Public Event DisplayEffGraph(ByVal intZone As Short)
    ''' <summary>
    ''' Raised by cmdYEV_Click only when the feed momentum of the currently shown load case does not
    ''' exceed 15000.
    ''' </summary>
    Public Event ActivateEvenflowForm(ByVal intZone As Short, ByVal TwrDiaM As Double,
            ByVal NozzleIDM As Double, ByVal FeedMomentumKgMS2 As Double)

    ''' <summary>
    ''' Creates fresh form, parameter and helper objects, so a clsFeedPar set earlier through
    ''' FeedPar is replaced by a new one. The caller's quote and global data are moved into the
    ''' private objects with CopyQuoteInfo and CopyGlobalInfo. int1stColumn offsets the column
    ''' captions: 5 gives captions 6 to 10. strDate is used only in the quote-mode header.
    ''' </summary>
    Public Sub InitializeFeedForm(ByVal pQuote As Quote, ByVal strDate As String,
            ByVal pGlobalInfo As GlobalInfo, ByVal int1stColumn As Short, ByVal isDesignCall As Boolean)
        Dim I As Short

        'clear the module variables
        mFeedPar = New clsFeedPar
        mQuote = New Quote
        mGlob = New GlobalInfo
        mfrmFeed = New DRAVILORSupport.frmFeed
        mUConv = New UConv
        mTFunc = New TrayFunc
        ' The UtType helper has to exist before the Copy calls below and before ActivatePipeLabel
        ' and SetOutItems run, because all of them go through it.
        mUtType = New UtType
        mfrmLoadDele = New frmLoadDele

        'copy the public variables
        mUtType.CopyQuoteInfo(pQuote, mQuote)
        mUtType.CopyGlobalInfo(pGlobalInfo, mGlob)

        'initialize the form

        mfrmFeed.Top = 0
        mfrmFeed.Left = 0

        With mfrmFeed
            .Show()
            ' Each of the five caption labels gets int1stColumn + I + 1, so with int1stColumn = 0
            ' they read 1 to 5.
            For I = 0 To 4
                'Label carries the column ID
                'Buttons carry the column TAG number
                lblColumnID(I).Text = Format(int1stColumn + I + 1, "#0")
            Next I

            ' PLM mode shows the panel header with folder, document, login, customer, vessel and
            ' case; otherwise the framed quote header is shown. The two containers are switched so
            ' that only one of them is visible.
            If mGlob.isPLMMode Then
                'plm version
                .fraHeader.Visible = False
                .pnlHeader.Visible = True

                'plm
                .lblFolder.Text = mQuote.strFolderMain
                .lblDocument.Text = mQuote.strDocumentID
                ' In PLM mode the lowercased Windows login name serves as the user ID, while the
                ' quote header shows the stored case user initials instead.
                .lblUserIDP.Text = System.Environment.UserName.ToLower
                .lblCustomerP.Text = mQuote.Customer
                .lblVesselName.Text = mQuote.TwrName
                .lblCaseNameP.Text = mQuote.CaseName
            Else
                'quote version
                .fraHeader.Visible = True
                .pnlHeader.Visible = False

                'quote title
                .txtQuote.Text = mQuote.strQuoteNumber
                .txtCustomer.Text = mQuote.Customer
                .txtDate.Text = strDate
                .txtRevision.Text = mQuote.strRevision
                .txtUserID.Text = mQuote.strCaseUserInitials
                .txtTower.Text = mQuote.TwrName
                .txtCase.Text = mQuote.CaseName
            End If

            ' Keeps the warning frame drawn above the other controls now that the form is shown.
            .fraFeedWarning.BringToFront()
        End With

        'set the units on the form
        SetUnitLabels()

        'reset the design case
        'and the output table
        cmdDes_Click()

        ' Cleared last, after the initial refresh through cmdDes_Click, so setting up the form is
        ' not reported as a user change.
        mChanged = False

    End Sub

    ''' <summary>
    ''' Maps a column index to its caption label. Any value other than 0 to 3 gives column 4,
    ''' whereas the text box lookups further down fall back to column 0.
    ''' </summary>
    Private Function lblColumnID(ByVal intColumn As Short) As Label
        Select Case intColumn
            Case 0
                Return mfrmFeed.lblColumnID0
            Case 1
                Return mfrmFeed.lblColumnID1
            Case 2
                Return mfrmFeed.lblColumnID2
            Case 3
                Return mfrmFeed.lblColumnID3
            Case Else
                Return mfrmFeed.lblColumnID4
        End Select

    End Function

    ''' <summary>
    ''' Entry point for a change of unit system. It relabels the unit captions and redraws all five
    ''' columns, so values and captions show the same units.
    ''' </summary>
    Public Sub ResetUnits()

        'reset the units on the form
        SetUnitLabels()

        'and the output table
        RefreshAllZones()

    End Sub


    ''' <summary>
    ''' Reads each unit name from UConv by its unit index and copies it to the matching caption.
    ''' Captions that share a quantity with another (the pipe diameters with the tower diameter, the
    ''' outlet and vapor velocities with the pipe velocity, the three momentum captions) copy the
    ''' caption that was already set, so they must come after it.
    ''' </summary>
    Private Sub SetUnitLabels()

        With mfrmFeed

            .lblTwrDiaUnit.Text = mUConv.strCurUnitName(13)
            .lblTwrAreaUnit.Text = mUConv.strCurUnitName(14)
            .lblCFacUnit.Text = mUConv.strCurUnitName(19)
            .lblPipeDiaUnit.Text = .lblTwrDiaUnit.Text
            .lblPipeDiaUnit2.Text = .lblTwrDiaUnit.Text
            .lblPipeAreaUnit.Text = .lblTwrAreaUnit.Text
            .lblPipeOutAreaUnit.Text = .lblTwrAreaUnit.Text
            .lblPipeVelocUnit.Text = mUConv.strCurUnitName(18)
            .lblPipeOutVelocUnit.Text = .lblPipeVelocUnit.Text
            .lblAvgDensUnit.Text = mUConv.strCurUnitName(4)
            .lblInletDPUnit.Text = mUConv.strCurUnitName(22)
            .lblOutletDPUnit.Text = .lblInletDPUnit.Text
            .lblInletMomUnit.Text = mUConv.strCurUnitName(64)
            .lblInletMomUnit1.Text = .lblInletMomUnit.Text
            .lblInletMomUnit2.Text = .lblInletMomUnit.Text
            .lblVapVelocUnit.Text = .lblPipeVelocUnit.Text
            .lblLEntrUnit.Text = mUConv.strCurUnitName(3)
            .lblEntrUnit2.Text = .lblLEntrUnit.Text

        End With

    End Sub
    ''' <summary>
    ''' Stores the chosen column and calls SetLabelFont with True for that column's caption and
    ''' False for the other four, so exactly one caption is marked. An index outside 0 to 4 marks
    ''' none.
    ''' </summary>
    Private Sub ActivatePipeLabel(ByVal intColumn As Short) Handles mfrmFeed.SetCursor

        With mfrmFeed

            mCursorColumn = intColumn

            mUtType.SetLabelFont(.lblColumnID0, mCursorColumn = 0, False)
            mUtType.SetLabelFont(.lblColumnID1, mCursorColumn = 1, False)
            mUtType.SetLabelFont(.lblColumnID2, mCursorColumn = 2, False)
            mUtType.SetLabelFont(.lblColumnID3, mCursorColumn = 3, False)
            mUtType.SetLabelFont(.lblColumnID4, mCursorColumn = 4, False)

        End With

    End Sub
    ''' <summary>
    ''' Redraws the five output columns with SetOutData, moving the column marker to each column
    ''' first so that mCursorColumn equals the column being drawn. The marker then returns to column
    ''' 0, and SetOutItems updates the load-case buttons.
    ''' </summary>
    Public Sub RefreshAllZones()
        'reset the units on the form
        'and the output table
        Dim I As Short

        For I = 0 To 4
            ActivatePipeLabel(I)
            SetOutData(I)
        Next I

        'reset to the 1st column
        ActivatePipeLabel(0)

        'set the min and max buttons
        SetOutItems()

    End Sub
    ''' <summary>
    ''' Raised by clsFeedPar for one zone. Only that column is redrawn, and the column marker stays
    ''' where it is.
    ''' </summary>
    Private Sub mFeedPar_UpdateAndCalculate(ByVal intZone As Short) Handles mFeedPar.UpdateAndCalculate

        'reset the output table
        SetOutData(intZone)

    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so it can be shown again. The caller learns through ExitFeed
    ''' whether anything was edited.
    ''' </summary>
    Private Sub cmdExit_Click() Handles mfrmFeed.ExitFeedCalc

        'exit feed form
        mfrmFeed.Hide()
        RaiseEvent ExitFeed(mChanged)

    End Sub

    ''' <summary>
    ''' Builds the report in a copy of FeedPrint.xls. Header cells come first, then the row labels
    ''' from SetColumnHeadings, then one value column per zone and load case in intSortIndex order.
    ''' Zones without a valid load, or with no inlet nozzle diameter, are left out. Columns 1 to 6
    ''' fill a 67-row block, and a seventh column starts a new block with a page break. Each block
    ''' then gets its page number, and the sheet is either shown or printed.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal ShowOnScreen As Boolean) Handles mfrmFeed.PrintFeedReport
        Dim intCol As Short
        Dim intPageBase As Short
        Dim intColStart As Short
        Dim I As Short
        Dim J As Short
        Dim intRowCount As Short
        Dim intPageCount As Short
        Dim intPageNo As Short
        Dim strCol As String
        Dim strRow As String
        Dim intOutRows As Short
        Dim intItem As Short
        Dim excelWorkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim AppCulture As System.Globalization.CultureInfo
        Dim strDelim As String
        Dim strResult As String

        Dim strName As String = ""
        Dim strUnitName As String = ""

        'save the current culture
        AppCulture = System.Threading.Thread.CurrentThread.CurrentCulture

        ' Changing to the design folder makes the CurDir() calls below point at the folder that
        ' holds FeedPrint.xls, and the working copy FeedPrintT.xls is written there.
        ChDir(mGlob.strKGDesignPath)
        ' From here on a failing statement is skipped and the next one runs, so the culture is
        ' still restored at the end when an Excel call fails.
        On Error Resume Next

        ' Format and the values handed to Excel then use en-US number formatting, whatever the
        ' user's regional settings are. The saved culture is put back at the end.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' Each report page is a block of 67 rows. Page n, counted from 0, starts at row n × 67 +
        ' 1, so the third page starts at row 135.
        intOutRows = 67

        'load the excel headings
        FileCopy(CurDir() & "\FeedPrint.xls", CurDir() & "\FeedPrintT.xls")

        'open the excel spread sheet.template
        excelWorkbook = mUtType.OpenExcelNew(CurDir() & "\FeedPrintT.xls")

        ' intPageCount stays 0 through the method, so the total page count printed below is
        ' intPageNo + 1. intPageBase also stays 0, so page numbers start at 1.
        intPageCount = 0
        intPageBase = 0

        With excelWorkbook.Application
            'activate the current sheet
            .Sheets("Sheet1").Activate()

            ' A1 is relabelled for orders, while C1 holds the quote output text in both cases.
            If mQuote.isOrder Then
                .Range("A1").Value = "Order No"
            Else
                .Range("A1").Value = "Quote No"
            End If
            .Range("C1").Value = mQuote.strQuoteOutputText
            ' In PLM mode B6 gets the main folder, and the two formulas below join it with F8 into
            ' file paths.
            If mGlob.isPLMMode Then .Range("$B$6").Value = mQuote.strFolderMain
            ' The formula text is built with Chr(34) quotes and reads
            ' =LookupPage4Value($B$6&"\"&$F$8&"\Page4Data.txt", 27); Excel evaluates it inside the
            ' workbook.
            .Range("$F$9").Value = "=LookupPage4Value($B$6&" & Chr(34) & "\" & Chr(34) & "&$F$8&" & Chr(34) & "\Page4Data.txt" & Chr(34) & ", 27)"
            ' Same pattern for STAG, with the Page1Data.txt path under the same folder.
            .Range("$F$10").Value = "=STAG($B$6&" & Chr(34) & "\" & Chr(34) & "&$F$8&" & Chr(34) & "\Page1Data.txt" & Chr(34) & ")"
            .Range("B12").Value = mQuote.Customer     'customer

            .Range("B13").Value = mQuote.EndUser
            .Range("B14").Value = mQuote.TwrPrintName
            .Range("B15").Value = mQuote.CaseName
            .Range("B16").Value = System.Environment.UserName.ToLower
            ' K16 gets the current date and time as formatted by strOutputDateFormat.
            .Range("K16").Value = mUtType.strOutputDateFormat(Now)

            'set the column headings for output
            SetColumnHeadings()

            ' Writes the row labels into column A. Each row with a non-zero code gets its name,
            ' followed by " ; " and the unit when the unit is not empty; for example, code 201
            ' gives "Vapor Density ; " plus UConv unit name 3.
            For I = 1 To mOutItem(0)

                If mOutItem(I) > 0 Then

                    'get the parameter name and unit
                    GetParameterName(mOutItem(I), strName, strUnitName, False)
                    If strUnitName <> "" Then
                        .Range("A" & Format(I, "#0")).Value = strName & " ; " & strUnitName
                    Else
                        .Range("A" & Format(I, "#0")).Value = strName
                    End If

                    ' For code 757 the label cell is selected and its characters are restyled:
                    ' characters 1 to 4 and from 11 on become bold, and characters from 9 on get
                    ' font size 8.
                    If mOutItem(I) = 757 Then
                        .Range("A" & Format(I, "#0")).Select()
                        .Selection.Characters(Start:=1, Length:=4).Font.Bold = True
                        .Selection.Characters(Start:=11, Length:=50).Font.Bold = True
                        .Selection.Characters(Start:=9, Length:=100).Font.Size = 8
                    End If

                End If

            Next I

            ' intCol counts the value columns on the current block, intPageNo counts the blocks
            ' added after the first, and intRowCount is the row just above the current block.
            intCol = 0
            intPageNo = 0
            intRowCount = 0


            'check each pipe
            For J = 1 To 100

                ' intSortIndex gives the zone to print in the J-th place. A negative value skips
                ' that place, so 100 places are scanned whatever the number of zones.
                I = mFeedPar.intSortIndex(J)

                If I >= 0 Then

                        'allow the user to chose either vapor or liquid phase for min or max zones
                        Dim isMin As Boolean = False
                        Dim isMax As Boolean = False
                        ' A zone gets a minimum column when either its vapor or its liquid minimum
                        ' percentage is positive, and a maximum column under the same rule for the
                        ' maximum percentages.
                        If (mFeedPar.pctMinLoadVap(I) > 0) Or (mFeedPar.pctMinLoadLiq(I) > 0) Then
                            isMin = True
                        End If
                        If (mFeedPar.pctMaxLoadVap(I) > 0) Or (mFeedPar.pctMaxLoadLiq(I) > 0) Then
                            isMax = True
                        End If


                        ' Pass 0 prints the design case, pass 1 the minimum case and pass 2 the
                        ' maximum case, so one zone takes one to three adjacent columns.
                        For intColStart = 0 To 2

                        If intColStart = 0 Or (intColStart = 1 And isMin) Or (intColStart = 2 And isMax) Then

                            ' A zone with no valid load or a zero inlet nozzle diameter produces
                            ' no column in any case, and it does not advance intCol.
                            If mFeedPar.isValidLoad(I) And mFeedPar.InletNozzleDiaM(I) > 0 Then
                                intCol = intCol + 1
                                ' A seventh column would run past the six value columns of a
                                ' block, so a new block is started and the value goes into its
                                ' column 1. At the first overflow, with intPageNo 0, the break
                                ' goes before row 68, rows 1 to 67 are pasted at A68, A76:M117 is
                                ' cleared, and values go to row 67 + item row.
                                If intCol = 7 Then

                                    'keep track of the row break
                                    intRowCount = intPageNo * intOutRows

                                    'page break after each page with 5 max zones x 2 columns output
                                    strRow = Format(intRowCount + intOutRows + 1, "#0")
                                    strDelim = strRow & ":" & strRow
                                    ' The row is selected so that the active cell, before which
                                    ' HPageBreaks.Add places the break, lies on that row.
                                    .Rows(strDelim).Select()
                                    .ActiveWindow.SelectedSheets.HPageBreaks.Add(Before:=.ActiveCell)

                                    'keep track of the row break
                                    intRowCount = (intPageNo + 1) * intOutRows

                                    'copy the template
                                    strRow = "1" & ":" & Format(intOutRows, "#0")
                                    ' Rows 1 to 67 of the first block are copied into the new
                                    ' block, e.g. rows 68 to 134 for the second page, so its
                                    ' layout matches the first page.
                                    .Rows(strRow).Select()
                                    .Selection.Copy()

                                    'past the template on the sheet
                                    strDelim = "A" & Format(intRowCount + 1, "#0")
                                    .Range(strDelim).Select()

                                    .ActiveSheet.Paste()

                                    'set the IDs and units
                                    strDelim = "$A$" & Format(intRowCount + 9, "#0") & ":$M$" & Format(intRowCount + 50, "#0")
                                    ' Rows 9 to 50 of the new block are emptied in columns A to M
                                    ' (A76:M117 for the second block), so only the copied rows
                                    ' outside that range keep their content.
                                    .Range(strDelim).Select()
                                    ' Ends Excel's copy mode after the paste, before the cleared
                                    ' range is worked on.
                                    .Application.CutCopyMode = False

                                    .Selection.ClearContents()

                                    'count this page
                                    intPageNo = intPageNo + 1
                                    intCol = 1
                                End If

                                .Sheets("Sheet1").Activate()
                                For intItem = 1 To mOutItem(0)

                                    'print as long as there is a parameter
                                    If mOutItem(intItem) > 0 Then
                                        'get the output text as a strings
                                        SetOutputCell(mOutItem(intItem), I, strResult, (intColStart = 1), (intColStart = 2))

                                        'calculate the column to print to
                                        strCol = mUtType.strColumnChar(intCol)
                                        ' The row is the block offset plus the item row: item row
                                        ' 28 on the second block lands on row 67 + 28 = 95.
                                        .Range(strCol & Format(intRowCount + intItem, "#0")).Value = strResult

                                    End If
                                Next intItem

                            End If
                        End If

                        Next intColStart


                    End If

                Next J

            'print end page
            If intPageCount = 0 Then
                ' With intPageCount still 0, the total is the number of blocks used, so two blocks
                ' give 2.
                strResult = Format(intPageNo + 1, 0)
            Else
                strResult = Format(intPageCount, 0)
            End If

            'print the page X of Y
            For J = 0 To intPageNo
                ' Each block gets its page number, the Chr(5) character and the total, written to
                ' column J on row 5 of that block (J72 for the second block).
                strRow = Format(intPageBase + J + 1, "#0") & Chr(5) & strResult
                strCol = "J" & Format(J * intOutRows + 5, "#0")
                .Range(strCol).Value = strRow
            Next J

            'setup the output page
            If mGlob.isA4Paper Then
                .ActiveSheet.PageSetup.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperA4
            Else
                .ActiveSheet.PageSetup.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperLetter
            End If

            'select the first page
            .Range("A1").Select()

            'print all the pages
            If ShowOnScreen Then
                ' On-screen mode leaves Excel open, maximised and visible. Print mode prints one
                ' collated copy and quits, with alerts turned off so Excel closes without asking
                ' to save the filled copy.
                .ActiveWindow.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMaximized
                .Visible = True
            Else
                .ActiveWindow.SelectedSheets.PrintOut(Copies:=1, Collate:=True)
                .DisplayAlerts = False
                .Quit()
            End If

        End With


        ' The workbook reference and the helper's Excel references are set to Nothing. In
        ' on-screen mode Excel itself keeps running for the user.
        excelWorkbook = Nothing

        'release the object from the module variable
        mUtType.mExcel = Nothing
        mUtType.mExcel1 = Nothing

        'reset the app language
        System.Threading.Thread.CurrentThread.CurrentCulture = AppCulture

    End Sub
    ''' <summary>
    ''' Lets the caller read or replace the shared clsFeedPar. Because the field is WithEvents, a
    ''' replacement object's UpdateAndCalculate events reach this class and the old object's no
    ''' longer do. InitializeFeedForm overwrites the field with a new object, so a value set before
    ''' that call is lost.
    ''' </summary>
    Public Property FeedPar() As clsFeedPar
        Get
            Return mFeedPar
        End Get
        Set(ByVal Value As clsFeedPar)
            mFeedPar = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes the clicked column on to the owner through DisplayEffGraph.
    ''' </summary>
    Private Sub cmdGraph_Click(ByVal intZone As Short) Handles mfrmFeed.DisplayGraph

        RaiseEvent DisplayEffGraph(intZone)

    End Sub
    ''' <summary>
    ''' Uses the load case currently shown (mIsMinA, mIsMaxA) both for the momentum check and for
    ''' the value passed on. A momentum of 16000 stops with the message and raises no event, while
    ''' 12000 raises ActivateEvenflowForm with the tower diameter, the inlet nozzle diameter and
    ''' that momentum.
    ''' </summary>
    Private Sub cmdYEV_Click(ByVal intIndex As Short) Handles mfrmFeed.ActivateEvenflow
        'display the results of the current zone

        With mFeedPar

            'disable YEV flow if the momentun is higher than 15000
            If .FeedMomentumKgMS2(intIndex, mIsMinA, mIsMaxA) > 15000 Then
                MsgBox("Liquid momentum > 15,000 kg/m/s." & vbCrLf _
                       & "Evenflow can no longer control the feed.", MsgBoxStyle.OkOnly)
                Return
            End If

            RaiseEvent ActivateEvenflowForm(intIndex, .TwrDiaM(intIndex), .InletNozzleDiaM(intIndex),
                    .FeedMomentumKgMS2(intIndex, mIsMinA, mIsMaxA))
        End With

    End Sub

    ''' <summary>
    ''' Single handler for LoadFieldAction. intControl 71 stores a field's text in clsFeedPar, 72
    ''' handles a typed key, 73 handles editing and navigation keys by KeyCode, and 123 toggles the
    ''' pipe orientation; other values do nothing. intRowNo is the field's row code (1 zone, 2
    ''' description, 13 diameter, 38 area, 67 inlet nozzle, 104 outlet pipe) and intIndex is the
    ''' column.
    ''' </summary>
    Private Sub KeyPressActionZone(ByVal intControl As Short, ByVal intRowNo As Short,
                ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmFeed.LoadFieldAction

        Select Case intControl

            Case 71
                'a parameter was captured
                ActivatePipeLabel(intIndex)

                With mFeedPar
                    Select Case intRowNo
                        Case 1
                            ' Names are compared with leading blanks removed, so adding only
                            ' leading spaces is not a change. The new text is stored exactly as
                            ' typed.
                            If LTrim(.ZoneName(intIndex)) <> LTrim(txtZone(intIndex).Text) Then
                                .ZoneName(intIndex) = txtZone(intIndex).Text
                                mChanged = True
                            End If

                        Case 2
                            If .Description(intIndex) <> txtDescription(intIndex).Text Then
                                .Description(intIndex) = txtDescription(intIndex).Text
                                mChanged = True
                            End If

                        Case 13
                            ' Numeric rows are written only when mResetPipe, i.e. mBeeping, is
                            ' True, after a key was typed or after Delete, Backspace or F2.
                            ' Clearing it through the property also sets mChanged. Val reads the
                            ' leading number, so "12.5mm" stores 12.5 and text without a number
                            ' stores 0.
                            If mResetPipe Then
                                'pipe diameter
                                .TwrDia(intIndex) = Val(txtDiam(intIndex).Text)
                                mResetPipe = False
                            End If

                        Case 38
                            If mResetPipe Then
                                'pipe area
                                .TwrArea(intIndex) = Val(txtArea(intIndex).Text)
                                mResetPipe = False
                            End If

                        Case 67
                            'nozzle DIA = index 67
                            If mResetPipe Then
                                .InletNozzleDia(intIndex) = Val(txtNozzleID(intIndex).Text)
                                mResetPipe = False
                            End If

                        Case 104
                            If mResetPipe Then
                                .OutletNozzleDia(intIndex) = Val(txtOutPipeID(intIndex).Text)
                                mResetPipe = False
                            End If

                    End Select
                End With

            Case 72
                'when a key is hit inside the box, set mBeeping
                If intRowNo = 1 Or intRowNo = 2 Then
                    ' Text rows only need the flag set. Numeric rows go through vbKeyPrs, which
                    ' receives mBeeping, the key code and the field's text box.
                    mBeeping = True
                Else
                    'prevent numeric keys from going beyond the allowed number of decimals
                    'conform that numbers are entered only in numeric key fields
                    mUtType.vbKeyPrs(mBeeping, KeyCode, txtControl(intRowNo, intIndex))
                End If

            Case 73
                Select Case KeyCode
                    'F2 key
                    Case Keys.F2
                        ' F2 arms the reset only when no key has been typed yet. It also sets
                        ' mFocus, which keeps Left and Right from leaving the field until Enter or
                        ' Down is pressed.
                        If Not mBeeping Then
                            'when F2 key is pressed, clear all boxes for repopulation
                            'the beeping indicates the user has pressed a numeric key
                            'and wants to correct the existing numeric entry
                            ' a flag will skip the deletion (i.e. will blockm beeping)
                            ' until another parameter is selected or tab is hit
                            'i.e. displaying an empty box when a number is pressed in the first key
                            mResetPipe = True
                            mFocus = True
                        End If

                    'delete or backspace key
                    Case Keys.Delete, Keys.Back
                        'when delete key is pressed, clear all boxes for repopulation
                        mResetPipe = True

                    'enter or key down
                    Case Keys.Enter, Keys.Down

                        'go to the control below
                        txtControlDown(intRowNo, intIndex).Focus()

                        ' Moving down ends the F2 state, so Left and Right move between columns
                        ' again.
                        mFocus = False


                    ' Up changes focus only; it leaves mFocus as it is.
                    Case Keys.Up
                        'key up
                        txtControlUp(intRowNo, intIndex).Focus()

                    ' Right moves to the same row in the next column when that text box is
                    ' visible, and from column 4 it drops to the row below. A hidden neighbour
                    ' leaves the cursor where it is.
                    Case Keys.Right
                        'key right

                        If mFocus = False Then

                            If intIndex < 4 Then
                                'allow cursor to goto the next column
                                'if one right column exists
                                If txtControl(intRowNo, intIndex + 1).Visible Then
                                    txtControl(intRowNo, intIndex + 1).Focus()
                                End If
                            Else
                                'at the last column, go to the control below
                                txtControlDown(intRowNo, intIndex).Focus()
                            End If
                        End If


                    ' Left mirrors Right: it moves to the previous visible column, or drops to the
                    ' row below from column 0.
                    Case Keys.Left
                        If mFocus = False Then
                            ' key left
                            If intIndex > 0 Then
                                'allow cursor to goto the next column
                                'if one left column exists
                                If txtControl(intRowNo, intIndex - 1).Visible Then
                                    txtControl(intRowNo, intIndex - 1).Focus()
                                End If
                            Else
                                'at the first column, go to the control below
                                txtControlDown(intRowNo, intIndex).Focus()
                            End If
                        End If

                End Select

            ' Focus moves to that column's nozzle box, the column is marked, and the vertical flag
            ' is inverted. The toggle is counted as a change every time.
            Case 123
                'toggle the pipe orientation of the current zone
                txtNozzleID(intIndex).Focus()
                ActivatePipeLabel(intIndex)

                If mFeedPar.isPipeVertical(intIndex) Then
                    mFeedPar.isPipeVertical(intIndex) = False
                Else
                    mFeedPar.isPipeVertical(intIndex) = True
                End If
                mChanged = True

        End Select

    End Sub
    ''' <summary>
    ''' Maps a row code to that column's text box: 1 zone, 2 description, 13 diameter, 38 area and
    ''' 104 outlet pipe. Any other code, 67 included, gives the inlet nozzle box.
    ''' </summary>
    Private Function txtControl(ByVal intControl As Short, ByVal intIndex As Short) As TextBox

        Select Case intControl
            Case 1
                Return Me.txtZone(intIndex)

            Case 2
                Return Me.txtDescription(intIndex)

            Case 13
                Return Me.txtDiam(intIndex)

            Case 38
                Return Me.txtArea(intIndex)

            Case 104
                Return Me.txtOutPipeID(intIndex)

            Case Else
                'Case 67
                Return Me.txtNozzleID(intIndex)

        End Select

    End Function
    ''' <summary>
    ''' Returns the next box down in the order zone, description, diameter, area, inlet nozzle,
    ''' outlet pipe. From the outlet pipe row (104), or from an unlisted code, it returns the inlet
    ''' nozzle box.
    ''' </summary>
    Private Function txtControlDown(ByVal intControl As Short, ByVal intIndex As Short) As TextBox

        Select Case intControl

            Case 1
                Return txtDescription(intIndex)

            Case 2
                Return txtDiam(intIndex)

            Case 34
                Return txtDiam(intIndex)

            Case 13
                Return txtArea(intIndex)

            Case 38
                Return txtNozzleID(intIndex)

            Case 67
                Return txtOutPipeID(intIndex)

            Case Else
                Return txtNozzleID(intIndex)

        End Select


    End Function
    ''' <summary>
    ''' Returns the box above in the same order. From the zone row (1) it returns the description
    ''' box, and from the inlet nozzle row (67) or an unlisted code it returns the area box.
    ''' </summary>
    Private Function txtControlUp(ByVal intControl As Short, ByVal intIndex As Short) As TextBox

        Select Case intControl
            Case 2
                Return txtZone(intIndex)

            Case 13, 1
                Return txtDescription(intIndex)

            Case 38
                Return txtDiam(intIndex)

            Case 104
                Return txtNozzleID(intIndex)

            Case Else
                Return txtArea(intIndex)

        End Select

    End Function

    ''' <summary>
    ''' Uses mBeeping as its value. The setter marks the data as changed whenever mBeeping was True
    ''' before the assignment. For example, typing a digit (mBeeping True) and then capturing the
    ''' field sets it to False and flags mChanged, while going from False to True does not.
    ''' </summary>
    Private Property mResetPipe() As Boolean
        Get
            Return mBeeping
        End Get
        Set(ByVal Value As Boolean)
            If mBeeping Then
                mChanged = True
            End If
            mBeeping = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills mOutItem for the report: each assigned index is a sheet row, and its value is a
    ''' parameter code that GetParameterName and SetOutputCell understand, with index 0 set to 48 as
    ''' the last row. Rows left at 0 (1 to 9, 12 to 15, 20, 25, 35, 40, 49 and 50) are skipped by
    ''' the print loops.
    ''' </summary>
    Private Sub SetColumnHeadings()
        Dim I As Short

        'clear the outputs
        For I = 1 To 50
            mOutItem(I) = 0
        Next I

        'set the output items
        mOutItem(10) = 231
        mOutItem(11) = 230
        mOutItem(16) = 201
        mOutItem(17) = 202
        mOutItem(18) = 203
        mOutItem(19) = 205
        mOutItem(21) = 206
        mOutItem(22) = 207
        mOutItem(23) = 208
        mOutItem(24) = 214
        mOutItem(26) = 215
        mOutItem(27) = 216
        mOutItem(28) = 831
        mOutItem(29) = 832
        mOutItem(30) = 833
        mOutItem(31) = 875
        mOutItem(32) = 834
        mOutItem(33) = 835
        mOutItem(34) = 836
        mOutItem(36) = 879
        mOutItem(37) = 880
        mOutItem(38) = 881
        mOutItem(39) = 876
        mOutItem(41) = 837
        mOutItem(42) = 566
        mOutItem(43) = 839
        mOutItem(44) = 565
        mOutItem(45) = 840
        mOutItem(46) = 841
        mOutItem(47) = 842
        mOutItem(48) = 843

        'set the number of columns
        mOutItem(0) = 48

    End Sub

    ''' <summary>
    ''' Returns the label and unit for a report code through the ByRef arguments. Both start empty,
    ''' so an unknown code yields two empty strings, and a code without a unit leaves the unit
    ''' empty; the print loop checks for that to leave out the " ; " separator.
    ''' Unit-system-dependent units come from UConv, and the rest are fixed text such as cP or
    ''' dyn/cm.
    ''' </summary>
    Public Sub GetParameterName(ByVal intCode As Short, ByRef strName As String,
                ByRef strUnitName As String, Optional isScreenOutput As Boolean = False)

        strName = ""
        strUnitName = ""

        Select Case intCode

            Case 231
                strName = "Zone"
            Case 230
                strName = "Description"
            Case 201
                strName = "Vapor Density"
                strUnitName = mUConv.strCurUnitName(3)
            Case 202
                strName = "Vapor Spc Volume"
                strUnitName = mUConv.strCurUnitName(4)
            Case 203
                strName = "Vapor Volumetric"
                strUnitName = mUConv.strCurUnitName(5)
            Case 205
                strName = "Vapor Viscosity"
                strUnitName = "cP"
            Case 206
                strName = "Liquid Density"
                strUnitName = mUConv.strCurUnitName(3)
            Case 207
                strName = "Liquid Spc Volume"
                strUnitName = mUConv.strCurUnitName(2)
            Case 208
                strName = "Liquid Volume"
                strUnitName = mUConv.strCurUnitName(8)
            Case 214
                strName = "Surface Tension"
                strUnitName = "dyn/cm"
            Case 215
                strName = "Pipe Diameter"
                strUnitName = mUConv.strCurUnitName(13)
            Case 216
                strName = "Pipe Area"
                strUnitName = mUConv.strCurUnitName(14)

            Case 831
                strName = "Feed Pipe ID"
                strUnitName = mUConv.strCurUnitName(13)
            Case 832
                strName = "Feed Pipe Area"
                strUnitName = mUConv.strCurUnitName(14)
            Case 833
                strName = "Feed Pipe Velocity"
                strUnitName = mUConv.strCurUnitName(18)
            Case 875
                strName = "Inlet Friction Loss"
                strUnitName = mUConv.strCurUnitName(22)
            Case 879
                strName = "Outlet Pipe ID"
                strUnitName = mUConv.strCurUnitName(13)
            Case 880
                strName = "Outlet Pipe Area"
                strUnitName = mUConv.strCurUnitName(14)
            Case 881
                strName = "Outlet Vap Velocity"
                strUnitName = mUConv.strCurUnitName(18)
            Case 876
                strName = "Outlet Friction Loss"
                strUnitName = mUConv.strCurUnitName(22)
            Case 834
                strName = "Feed Density"
                strUnitName = mUConv.strCurUnitName(4)
            Case 835
                strName = "Feed Momentum"
                strUnitName = mUConv.strCurUnitName(64)
            Case 836
                strName = "Feed Device"

            Case 837
                strName = "Max drop size"
                strUnitName = "microns"
            Case 566
                strName = "Liquid Entrainmt"
                strUnitName = "%"
            Case 839
                strName = "Vapor Load"
                strUnitName = mUConv.strCurUnitName(3)
            Case 565
                strName = "Liquid Load"
                strUnitName = mUConv.strCurUnitName(3)
            Case 840
                strName = "Inlet Pipe Style"
            Case 841
                strName = "Entrance Froud No"
                strUnitName = "-"
            Case 842
                strName = "Inlet Mix FroudNo"
                strUnitName = "-"
            Case 843
                strName = "Flow Type"
        End Select

    End Sub

    ''' <summary>
    ''' Returns the report text for one code, zone and load case through strOutCell, which starts
    ''' empty so that an unknown code prints nothing. The vapor and liquid rate ratios for the
    ''' chosen case scale the mass and volume rates. Densities, viscosity, surface tension and
    ''' geometry are printed unscaled, and case-dependent values are requested from clsFeedPar with
    ''' the case flags.
    ''' </summary>
    Private Sub SetOutputCell(ByVal intOutCode As Short, ByVal intIndex As Short,
                ByRef strOutCell As String, ByVal isMinA As Boolean, ByVal isMaxA As Boolean)

        Dim dblRatioVap As Double
        Dim dblRatioLiq As Double
        Dim strZone As String

        strOutCell = ""
        With mFeedPar

            dblRatioVap = .rtVapRate(intIndex, isMinA, isMaxA)
            dblRatioLiq = .rtLiqRate(intIndex, isMinA, isMaxA)

            Select Case intOutCode

                ' Minimum and maximum columns get fixed titles. The design column uses the trimmed
                ' zone name, or the column number from Str when the name is empty; index 2 gives "
                ' 3", with the leading space that Str adds.
                Case 231
                    If isMinA Then
                        strOutCell = "Min Vap Zone"
                    ElseIf isMaxA Then
                        strOutCell = "Max Vap Zone"
                    Else
                        strZone = Trim(.ZoneName(intIndex))
                        If Len(strZone) = 0 Then
                            strZone = Str(intIndex + 1)
                        End If
                        strOutCell = strZone
                    End If
                Case 230


                    ' For minimum and maximum columns the description cell shows the load
                    ' percentages. It shows one value with gDLR appended when vapor and liquid
                    ' agree (50 and 50), and otherwise both values joined by gCOM (50 and 60).
                    If isMinA Then
                        If .pctMinLoadVap(intIndex) = .pctMinLoadLiq(intIndex) Then
                            strOutCell = Format(.pctMinLoadVap(intIndex), "#0") & gDLR
                        Else
                            strOutCell = Format(.pctMinLoadVap(intIndex), "#0")
                            strOutCell = strOutCell & gCOM & Format(.pctMinLoadLiq(intIndex), "#0")
                        End If
                    ElseIf isMaxA Then
                        If .pctMaxLoadVap(intIndex) = .pctMaxLoadLiq(intIndex) Then
                            strOutCell = Format(.pctMaxLoadVap(intIndex), "#0") & gDLR
                        Else
                            strOutCell = Format(.pctMaxLoadVap(intIndex), "#0")
                            strOutCell = strOutCell & gCOM & Format(.pctMaxLoadLiq(intIndex), "#0")
                        End If
                    Else
                        strOutCell = .Description(intIndex)
                    End If

                Case 201
                    ' Rates are multiplied by the case ratio, so a ratio of 0.6 prints 60 % of the
                    ' stored rate.
                    strOutCell = Format(.VapMassRate(intIndex) * dblRatioVap, gFMT8)
                Case 202
                    strOutCell = Format(.VapDens(intIndex), gFMT8)
                Case 203
                    strOutCell = Format(.VapVolRate(intIndex) * dblRatioVap, gFMT7)
                Case 205
                    strOutCell = Format(.VapViscCp(intIndex), gFMT5)
                Case 206
                    strOutCell = Format(.LiqMassRate(intIndex) * dblRatioLiq, gFMT8)
                Case 207
                    strOutCell = Format(.LiqDens(intIndex), gFMT7)
                Case 208
                    strOutCell = Format(.LiqVolRate(intIndex) * dblRatioLiq, gFMT6)

                Case 214
                    strOutCell = Format(.SurfTensionDynCm2(intIndex), gFMT7)
                Case 215
                    strOutCell = Format(.TwrDia(intIndex), gFMT7)
                Case 216
                    strOutCell = Format(.TwrArea(intIndex), gFMT5)

                Case 831
                    strOutCell = Format(.InletNozzleDia(intIndex), gFMT7)
                Case 879
                    strOutCell = Format(.OutletNozzleDia(intIndex), gFMT7)
                Case 832
                    strOutCell = Format(.InletNozzleArea(intIndex), gFMT5)
                Case 880
                    strOutCell = Format(.OutletNozzleArea(intIndex), gFMT5)
                Case 833
                    strOutCell = Format(.InletNozzleVelocity(intIndex, isMinA, isMaxA), gFMT7)
                Case 881
                    strOutCell = Format(.OutletVapVelocity(intIndex, isMinA, isMaxA), gFMT7)

                Case 875
                    strOutCell = Format(.InletNozzleDP(intIndex, isMinA, isMaxA), gFMT7)
                Case 876
                    strOutCell = Format(.OutletNozzleDP(intIndex, isMinA, isMaxA), gFMT7)
                Case 834
                    strOutCell = Format(.AvgFeedDensity(intIndex, isMinA, isMaxA), gFMT5)
                Case 835
                    strOutCell = Format(.FeedMomentum(intIndex, isMinA, isMaxA), gFMT7)
                Case 836
                    strOutCell = .strInletDevice(intIndex, isMinA, isMaxA)

                Case 837
                    strOutCell = Format(.MaxDropletSizeMicron(intIndex, isMinA, isMaxA), gFMT7)
                Case 566
                    ' The fraction is multiplied by 100 to match the "%" unit given for code 566,
                    ' so 0.025 becomes 2.5 before formatting.
                    strOutCell = Format(.EntrainmentFraction(intIndex, isMinA, isMaxA) * 100, gFMT7)

                Case 839
                    ' Codes 839 and 565 read the same Entrainment call, with True for the
                    ' vapor-load row and False for the liquid-load row.
                    strOutCell = Format(.Entrainment(intIndex, isMinA, isMaxA, True), gFMT7)
                Case 565
                    strOutCell = Format(.Entrainment(intIndex, isMinA, isMaxA, False), gFMT7)

                Case 840
                    strOutCell = .strPipeStyle(intIndex)
                Case 841
                    strOutCell = Format(.VapFroudNumber(intIndex, isMinA, isMaxA), gFMT5)
                Case 842
                    strOutCell = Format(.LiqFroudNumber(intIndex, isMinA, isMaxA), gFMT5)
                Case 843
                    strOutCell = .strFlowType(intIndex, isMinA, isMaxA)
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Enables Min when any of the five zones has a positive minimum vapor or liquid percentage,
    ''' and enables Max the same way for the maximum percentages. The frame holding the buttons is
    ''' shown when either one is enabled. SetButtonFont then marks the button of the current case,
    ''' which is design when neither flag is set.
    ''' </summary>
    Private Sub SetOutItems()

        Dim I As Short
        Dim isMin As Boolean

        'clear all the zones
        With mfrmFeed

            .fraMinMax.Visible = False
            .btnMin.Enabled = False
            .btnMax.Enabled = False

            isMin = False

            For I = 0 To 4
                If (mFeedPar.pctMinLoadVap(I) > 0) Or (mFeedPar.pctMinLoadLiq(I) > 0) Then
                    .btnMin.Enabled = True
                    isMin = True
                    Exit For
                End If
            Next I

            For I = 0 To 4
                If (mFeedPar.pctMaxLoadVap(I) > 0) Or (mFeedPar.pctMaxLoadLiq(I) > 0) Then
                    .btnMax.Enabled = True
                    isMin = True
                    Exit For
                End If
            Next I

            If isMin Then .fraMinMax.Visible = True


            mUtType.SetButtonFont(.btnDes, (Not mIsMinA) And (Not mIsMaxA))
            mUtType.SetButtonFont(.btnMin, mIsMinA)
            mUtType.SetButtonFont(.btnMax, mIsMaxA)

        End With

    End Sub

    ''' <summary>
    ''' Option codes 104, 105 and 106 select the design, minimum and maximum case; other codes do
    ''' nothing.
    ''' </summary>
    Private Sub cmdSetLoadOut_Click(ByVal intCase As Short,
                ByVal intIndex As Short) Handles mfrmFeed.OptChange

        Select Case intCase
            Case 104
                'case des, min, max
                cmdDes_Click()

            Case 105
                cmdMin_Click()

            Case 106
                cmdMax_Click()

        End Select

    End Sub


    ''' <summary>
    ''' Marks the column, places the dialog at the position of the first zone box, and shows the
    ''' wait cursor while GetKGDSSheetNames runs.
    ''' </summary>
    Private Sub cmdKGDS_Click(ByVal intIndex As Short) Handles mfrmFeed.ExportKGDS

        Call ActivatePipeLabel(intIndex)

        'disable the form
        mfrmFeed.Cursor = Cursors.WaitCursor

        mfrmLoadDele.Top = mfrmFeed.txtZone0.Top
        mfrmLoadDele.Left = mfrmFeed.txtZone0.Left

        'open the design file list
        Call mfrmLoadDele.GetKGDSSheetNames()

        'enable the form
        mfrmFeed.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Switches to the design case by clearing both flags, updating the buttons and redrawing every
    ''' column. InitializeFeedForm calls it to set the starting state.
    ''' </summary>
    Private Sub cmdDes_Click()

        mIsMaxA = False
        mIsMinA = False

        SetOutItems()

        'reset the units on the form
        'and the output table
        RefreshAllZones()


    End Sub

    ''' <summary>
    ''' Same sequence, with only the minimum flag set.
    ''' </summary>
    Private Sub cmdMin_Click()

        mIsMaxA = False
        mIsMinA = True

        SetOutItems()

        'reset the units on the form
        'and the output table
        RefreshAllZones()


    End Sub

    ''' <summary>
    ''' Same sequence, with only the maximum flag set.
    ''' </summary>
    Private Sub cmdMax_Click()

        mIsMaxA = True
        mIsMinA = False

        SetOutItems()

        'reset the units on the form
        'and the output table
        RefreshAllZones()

    End Sub

    ''' <summary>
    ''' Like the other column lookups below, it maps 1 to 4 to the matching numbered form control,
    ''' and any other index, 0 included, to the column 0 control.
    ''' </summary>
    Private Function txtZone(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtZone = .txtZone4
                Case 3
                    txtZone = .txtZone3
                Case 2
                    txtZone = .txtZone2
                Case 1
                    txtZone = .txtZone1
                Case Else
                    txtZone = .txtZone0
            End Select
        End With

    End Function

    Private Function txtDescription(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtDescription = .txtDescription4
                Case 3
                    txtDescription = .txtDescription3
                Case 2
                    txtDescription = .txtDescription2
                Case 1
                    txtDescription = .txtDescription1
                Case Else
                    txtDescription = .txtDescription0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Returns the txtDiameterN box; the key handler's row code 13 refers to it.
    ''' </summary>
    Private Function txtDiam(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtDiam = .txtDiameter4
                Case 3
                    txtDiam = .txtDiameter3
                Case 2
                    txtDiam = .txtDiameter2
                Case 1
                    txtDiam = .txtDiameter1
                Case Else
                    txtDiam = .txtDiameter0
            End Select
        End With

    End Function

    Private Function txtArea(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtArea = .txtArea4
                Case 3
                    txtArea = .txtArea3
                Case 2
                    txtArea = .txtArea2
                Case 1
                    txtArea = .txtArea1
                Case Else
                    txtArea = .txtArea0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Returns the inlet nozzle box. It is also the fallback of txtControl and the focus target of
    ''' the orientation toggle.
    ''' </summary>
    Private Function txtNozzleID(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtNozzleID = .txtNozzleID4
                Case 3
                    txtNozzleID = .txtNozzleID3
                Case 2
                    txtNozzleID = .txtNozzleID2
                Case 1
                    txtNozzleID = .txtNozzleID1
                Case Else
                    txtNozzleID = .txtNozzleID0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Returns the outlet pipe box behind row code 104.
    ''' </summary>
    Private Function txtOutPipeID(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtOutPipeID = .txtOutPipeID4
                Case 3
                    txtOutPipeID = .txtOutPipeID3
                Case 2
                    txtOutPipeID = .txtOutPipeID2
                Case 1
                    txtOutPipeID = .txtOutPipeID1
                Case Else
                    txtOutPipeID = .txtOutPipeID0
            End Select
        End With

    End Function
    ''' <summary>
    ''' Returns a column's graph button; clicks on these buttons arrive through cmdGraph_Click.
    ''' </summary>
    Private Function cmdGraph(ByVal intIndex As Short) As Button

        With mfrmFeed
            Select Case intIndex
                Case 4
                    cmdGraph = .btnGraph4
                Case 3
                    cmdGraph = .btnGraph3
                Case 2
                    cmdGraph = .btnGraph2
                Case 1
                    cmdGraph = .btnGraph1
                Case Else
                    cmdGraph = .btnGraph0
            End Select
        End With

    End Function
    ''' <summary>
    ''' Returns a column's YEV button, whose clicks are handled by cmdYEV_Click.
    ''' </summary>
    Private Function cmdYEV(ByVal intIndex As Short) As Button
        With mfrmFeed
            Select Case intIndex
                Case 4
                    cmdYEV = .btnYEV4
                Case 3
                    cmdYEV = .btnYEV3
                Case 2
                    cmdYEV = .btnYEV2
                Case 1
                    cmdYEV = .btnYEV1
                Case Else
                    cmdYEV = .btnYEV0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Same index mapping as the other lookups, for the txtKN boxes.
    ''' </summary>
    Private Function txtK(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtK = .txtK4
                Case 3
                    txtK = .txtK3
                Case 2
                    txtK = .txtK2
                Case 1
                    txtK = .txtK1
                Case Else
                    txtK = .txtK0
            End Select
        End With

    End Function

    Private Function txtFeedPipe(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtFeedPipe = .txtFeedPipe4
                Case 3
                    txtFeedPipe = .txtFeedPipe3
                Case 2
                    txtFeedPipe = .txtFeedPipe2
                Case 1
                    txtFeedPipe = .txtFeedPipe1
                Case Else
                    txtFeedPipe = .txtFeedPipe0
            End Select
        End With

    End Function

    Private Function txtVEntr(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtVEntr = .txtVEntr4
                Case 3
                    txtVEntr = .txtVEntr3
                Case 2
                    txtVEntr = .txtVEntr2
                Case 1
                    txtVEntr = .txtVEntr1
                Case Else
                    txtVEntr = .txtVEntr0
            End Select
        End With

    End Function

    Private Function txtPipeVeloc(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtPipeVeloc = .txtPipeVeloc4
                Case 3
                    txtPipeVeloc = .txtPipeVeloc3
                Case 2
                    txtPipeVeloc = .txtPipeVeloc2
                Case 1
                    txtPipeVeloc = .txtPipeVeloc1
                Case Else
                    txtPipeVeloc = .txtPipeVeloc0
            End Select
        End With

    End Function

    Private Function txtOutPipeVeloc(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtOutPipeVeloc = .txtOutPipeVeloc4
                Case 3
                    txtOutPipeVeloc = .txtOutPipeVeloc3
                Case 2
                    txtOutPipeVeloc = .txtOutPipeVeloc2
                Case 1
                    txtOutPipeVeloc = .txtOutPipeVeloc1
                Case Else
                    txtOutPipeVeloc = .txtOutPipeVeloc0
            End Select
        End With

    End Function
    Private Function txtInletDP(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtInletDP = .txtInletDP4
                Case 3
                    txtInletDP = .txtInletDP3
                Case 2
                    txtInletDP = .txtInletDP2
                Case 1
                    txtInletDP = .txtInletDP1
                Case Else
                    txtInletDP = .txtInletDP0
            End Select
        End With

    End Function

    Private Function txtOutletDP(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtOutletDP = .txtOutletDP4
                Case 3
                    txtOutletDP = .txtOutletDP3
                Case 2
                    txtOutletDP = .txtOutletDP2
                Case 1
                    txtOutletDP = .txtOutletDP1
                Case Else
                    txtOutletDP = .txtOutletDP0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Returns a Label rather than a TextBox, with the same fallback to column 0.
    ''' </summary>
    Private Function lblNozzleStyle(ByVal intIndex As Short) As System.Windows.Forms.Label

        With mfrmFeed
            Select Case intIndex
                Case 4
                    lblNozzleStyle = .lblNozzleStyle4
                Case 3
                    lblNozzleStyle = .lblNozzleStyle3
                Case 2
                    lblNozzleStyle = .lblNozzleStyle2
                Case 1
                    lblNozzleStyle = .lblNozzleStyle1
                Case Else
                    lblNozzleStyle = .lblNozzleStyle0
            End Select
        End With

    End Function

    Private Function txtPipeArea(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtPipeArea = .txtPipeArea4
                Case 3
                    txtPipeArea = .txtPipeArea3
                Case 2
                    txtPipeArea = .txtPipeArea2
                Case 1
                    txtPipeArea = .txtPipeArea1
                Case Else
                    txtPipeArea = .txtPipeArea0
            End Select
        End With

    End Function

    Private Function txtOutPipeArea(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtOutPipeArea = .txtOutPipeArea4
                Case 3
                    txtOutPipeArea = .txtOutPipeArea3
                Case 2
                    txtOutPipeArea = .txtOutPipeArea2
                Case 1
                    txtOutPipeArea = .txtOutPipeArea1
                Case Else
                    txtOutPipeArea = .txtOutPipeArea0
            End Select
        End With

    End Function
    Private Function txtMomentum(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtMomentum = .txtMomentum4
                Case 3
                    txtMomentum = .txtMomentum3
                Case 2
                    txtMomentum = .txtMomentum2
                Case 1
                    txtMomentum = .txtMomentum1
                Case Else
                    txtMomentum = .txtMomentum0
            End Select
        End With

    End Function
    Private Function txtMaxSize(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtMaxSize = .txtMaxSize4
                Case 3
                    txtMaxSize = .txtMaxSize3
                Case 2
                    txtMaxSize = .txtMaxSize2
                Case 1
                    txtMaxSize = .txtMaxSize1
                Case Else
                    txtMaxSize = .txtMaxSize0
            End Select
        End With

    End Function
    Private Function txtFroudVap(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtFroudVap = .txtFroudVap4
                Case 3
                    txtFroudVap = .txtFroudVap3
                Case 2
                    txtFroudVap = .txtFroudVap2
                Case 1
                    txtFroudVap = .txtFroudVap1
                Case Else
                    txtFroudVap = .txtFroudVap0
            End Select
        End With

    End Function
    Private Function txtFroudLiq(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtFroudLiq = .txtFroudLiq4
                Case 3
                    txtFroudLiq = .txtFroudLiq3
                Case 2
                    txtFroudLiq = .txtFroudLiq2
                Case 1
                    txtFroudLiq = .txtFroudLiq1
                Case Else
                    txtFroudLiq = .txtFroudLiq0
            End Select
        End With

    End Function
    Private Function txtFlowType(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtFlowType = .txtFlowType4
                Case 3
                    txtFlowType = .txtFlowType3
                Case 2
                    txtFlowType = .txtFlowType2
                Case 1
                    txtFlowType = .txtFlowType1
                Case Else
                    txtFlowType = .txtFlowType0
            End Select
        End With

    End Function
    Private Function txtFeedDens(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtFeedDens = .txtFeedDens4
                Case 3
                    txtFeedDens = .txtFeedDens3
                Case 2
                    txtFeedDens = .txtFeedDens2
                Case 1
                    txtFeedDens = .txtFeedDens1
                Case Else
                    txtFeedDens = .txtFeedDens0
            End Select
        End With

    End Function

    Private Function txtEntFraction(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtEntFraction = .txtEntFraction4
                Case 3
                    txtEntFraction = .txtEntFraction3
                Case 2
                    txtEntFraction = .txtEntFraction2
                Case 1
                    txtEntFraction = .txtEntFraction1
                Case Else
                    txtEntFraction = .txtEntFraction0
            End Select
        End With

    End Function
    Private Function txtDevice(ByVal intIndex As Short) As TextBox

        With mfrmFeed
            Select Case intIndex
                Case 4
                    txtDevice = .txtDevice4
                Case 3
                    txtDevice = .txtDevice3
                Case 2
                    txtDevice = .txtDevice2
                Case 1
                    txtDevice = .txtDevice1
                Case Else
                    txtDevice = .txtDevice0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Returns a column's vapor outlet momentum label; lblLiqOutMomentum below does the same for
    ''' the liquid labels.
    ''' </summary>
    Private Function lblVapOutMomentum(ByVal intIndex As Short) As Label

        With mfrmFeed
            Select Case intIndex
                Case 4
                    lblVapOutMomentum = .lblVapOutMomentum4
                Case 3
                    lblVapOutMomentum = .lblVapOutMomentum3
                Case 2
                    lblVapOutMomentum = .lblVapOutMomentum2
                Case 1
                    lblVapOutMomentum = .lblVapOutMomentum1
                Case Else
                    lblVapOutMomentum = .lblVapOutMomentum0
            End Select
        End With

    End Function
    Private Function lblLiqOutMomentum(ByVal intIndex As Short) As Label

        With mfrmFeed
            Select Case intIndex
                Case 4
                    lblLiqOutMomentum = .lblLiqOutMomentum4
                Case 3
                    lblLiqOutMomentum = .lblLiqOutMomentum3
                Case 2
                    lblLiqOutMomentum = .lblLiqOutMomentum2
                Case 1
                    lblLiqOutMomentum = .lblLiqOutMomentum1
                Case Else
                    lblLiqOutMomentum = .lblLiqOutMomentum0
            End Select
        End With

    End Function

    ''' <summary>
    ''' Handles the dialog's return. Only the file name KCSDES.XLS loads the feed data through
    ''' LoadKcsDesFeed and resets the cursor; strSheetName is not read here, and other file names
    ''' are ignored.
    ''' </summary>
    Private Sub mfrmLoadDele_ReturnFromLoadDele(ByVal strFileName As String, ByVal strSheetName As String) Handles mfrmLoadDele.ReturnFromLoadDele

        If strFileName = "KCSDES.XLS" Then
            LoadKcsDesFeed()
            mfrmFeed.Cursor = System.Windows.Forms.Cursors.Default

        End If

    End Sub


End Class
End Namespace
