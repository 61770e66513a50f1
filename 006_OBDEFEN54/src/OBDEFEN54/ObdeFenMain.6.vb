Imports AlleRio
Imports System.IO

Namespace OBDEFEN54
Partial Module ObdeFenMain


    ''' <summary>
    ''' The parameters mQuotes and intMaxCases hide the module fields of the same names, so only the
    ''' caller's arguments are changed. mQuotes must be able to hold one entry per .kgt file in
    ''' mPath, with indexes starting at 0.
    ''' </summary>
    Private Sub LoadAllQuotes(ByVal mPath As String, ByRef mQuotes As clsQinfo, ByRef intMaxCases As Short)
        'Purpose: Basically same as original BWRS, except that only partial info is required for listing the quotes. In this version
        'All files in the current Prompt directory will be listed in the ListBox. All other
        'information such as tower name, user id and case name are retrieved from the data file.
        'Also, this is the only procedure that needs to be changed to implement this form in another program
        '(i.e.. just change the appropriate file stream.)

        'On entry: mPath is always the current Project directory.
        'On exit:  mQuotes will be updated with the information found in each quote.
        'Note: mQuotes is passed byRef because it has been originally Dim(ensioned) outside this procedure (in the parent).
        'since mQuotes is being passed byref and the Dim is arround 50 it now has 51 already assigned positions
        'as opposed to none being passed and Dim having to make room for 50.

        Dim strTestData As String = "" 'Contents of $OUT or $MDUI command
        Dim intDay, intMonth, intYear As Short 'temp variable each
        Dim intModDay, intModMonth, intModYear As Short 'Date last modified
        Dim dblDummy As Double 'used in call to GetLineInfo

        Dim strFileName As String
        Dim StrTxDivision As String = ""

        'Add the names of the data (file) to the list
        Dim qinfo, Qnum As Short
        Dim strLine As String
        Dim ctrlNameIn As Short    'GetLine control. Not used now.
        Dim QID As String = ""

        ' A path that does not exist makes GetFiles throw DirectoryNotFoundException.
        Dim di As New IO.DirectoryInfo(mPath)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.kgt")
        Dim fi As IO.FileInfo
        Dim intLineCnt As Short    'Counts the number of lines read in from the file.

        'intMaxCases is the variable passed ByRef that holds a count of the quotes in the current project.
        intMaxCases = -1
        For Each fi In aryFi
            strFileName = fi.FullName
            ' GetFiles with a three-letter extension pattern also returns files whose extension
            ' only begins with "kgt", such as ".kgtx". This test keeps only names ending in KGT,
            ' in any letter case.
            If UCase(Microsoft.VisualBasic.Right(Trim(strFileName), 3)) = "KGT" Then
                Qnum = FreeFile()
                'Open selected data file
                FileOpen(Qnum, strFileName, OpenMode.Input)

                ' intMaxCases starts at -1 and is raised before each file is filled, so the first
                ' file lands at index 0. The +1 after the loop turns the last index into a count,
                ' giving 0 for a folder with no case files.
                intMaxCases = intMaxCases + 1
                mQuotes.SetTxFileName(intMaxCases, fi.Name)
                ' Every file starts as STND; an NSIM line anywhere in the first 100 header lines
                ' switches it to SIMF.
                mQuotes.SetEquipType(intMaxCases, "STND") 'Default to standard tower
                intDay = 0 : intMonth = 0 : intYear = 0 : StrTxDivision = ""

                For intLineCnt = 1 To 100
                    If EOF(Qnum) Then Exit For

                    'Read in next line of code and decode
                    strLine = LineInput(Qnum)
                    MySup.GetLineInfo(strLine, QID, ctrlNameIn, qinfo, dblDummy, strTestData)
                    Select Case QID

                        ' Nothing after the header is parsed here; the $OUT or MDUI line ends it.
                        Case "$OUT", "MDUI"
                            'If we have reached the results part of the file then that's all we need so get out.
                            Exit For

                        Case "NMPX" 'Quote Number Determined by (Filename)
                            mQuotes.SetCustomer(intMaxCases, strTestData)

                        Case "NMTX" 'Get Tower Name
                            mQuotes.SetTowerName(intMaxCases, strTestData)

                        Case "NMCX" 'Get Case Name
                            mQuotes.SetCaseName(intMaxCases, strTestData)

                        Case "NMBX" 'Get User ID
                            mQuotes.SetUserID(intMaxCases, strTestData)

                        Case "NMRX"
                            mQuotes.SetRevision(intMaxCases, strTestData)

                        Case "NSIM" 'accounts for a simfile
                            mQuotes.SetEquipType(intMaxCases, "SIMF")

                        Case "NMDX"
                            StrTxDivision = strTestData

                        ' Years before 1990 are raised to 1990, so once a year tag is read intYear
                        ' is not 0. The test after the loop then takes the NMDX path only when no
                        ' year tag was seen.
                        Case "NCDY", "YRDX"
                            ' Val returns a Double; assigning a value outside the Short range
                            ' raises an overflow.
                            intYear = Val(strTestData)
                            If intYear < 1990 Then intYear = 1990

                        Case "NCDM", "MODX"
                            intMonth = Val(strTestData)
                            If intMonth < 1 Then intMonth = 1
                            If intMonth > 12 Then intMonth = 12

                        ' Only the lower bound is applied to the day. A day beyond the month's
                        ' length is stored as read.
                        Case "NCDD", "DYDX"
                            intDay = Val(strTestData)
                            If intDay < 1 Then intDay = 1

                        Case "NCDX"
                            'Test for Y2K bug. Some xdata files with a 1995/1996 designation, stored 
                            'NCDX as (mm/dd/yy). If yy > 95 then dd and mm were reversed.
                            ConvertOldDate(strTestData, intModDay, intModMonth, intModYear)
                            ' NCDX sets the whole modified date at once. Any NDDD, NDDM or NDDY
                            ' tag that follows it in the file overwrites that single part.
                            mQuotes.SetDateModified(intMaxCases, intModDay, intModMonth, intModYear)

                        Case "NDDY", "YRDM"
                            mQuotes.YearModified(intMaxCases) = Val(strTestData)

                        Case "NDDM", "MODM"
                            mQuotes.MonthModified(intMaxCases) = Val(strTestData)

                        Case "NDDD", "DYDM"
                            mQuotes.DayModified(intMaxCases) = Val(strTestData)
                    End Select

                Next intLineCnt

                'If the Year Created is 0 then check to see if the files being read a r***h files from 2.0 or 3.x
                'if they are then assume that the year is either 1995 or 1996 and account for the error (user made in case)
                'in designating Month/Day/Year

                If intYear = 0 Then
                    ' With no year tag, the created date is parsed from the NMDX text. If that
                    ' text is shorter than 5 characters the date becomes 1/1/1990.
                    ConvertOldDate(StrTxDivision, intDay, intMonth, intYear)
                    mQuotes.SetDateCreated(intMaxCases, intDay, intMonth, intYear)
                Else
                    mQuotes.YearCreated(intMaxCases) = intYear
                    mQuotes.MonthCreated(intMaxCases) = intMonth
                    mQuotes.DayCreated(intMaxCases) = intDay
                End If

                ' Closing here releases the FreeFile number before the next file is opened.
                FileClose(Qnum)

            End If
        Next

        'Add one so that it accounts for the actual number of files not counting the 0 element (confusing i know)
        intMaxCases = intMaxCases + 1
    End Sub

    ''' <summary>
    ''' Parses a date text whose first field is the day and second the month. For example,
    ''' "12/05/1995" gives day 12, month 5, year 1995. When the second field is above 12 the two are
    ''' swapped, so "3/15/1996" gives month 3, day 15. Text shorter than 5 characters yields
    ''' 1/1/1990.
    ''' </summary>
    Private Sub ConvertOldDate(ByVal strDate As String, ByRef intDay As Short, ByRef intMonth As Short, ByRef intYear As Short)
        Dim strDD As String = ""
        Dim strMM As String = ""
        Dim strYY As String = ""

        'If the length of the created date field is less than 5 set the date to the defaul
        'of 1/1/1990. 

        If Len(strDate) < 5 Then
            intDay = 1
            intMonth = 1
            intYear = 1990
        Else
            strDD = Left(strDate, 2)
            ' A one-digit first field leaves "/" as its second character, so the month starts at
            ' position 3 instead of 4. For example, "3/15/1996" gives day "3" and month "15".
            If Right(strDD, 1) = "/" Then
                strDD = Left(strDate, 1)
                strMM = Left(Right(strDate, Len(strDate) - 2), 2)
            Else
                strMM = Left(Right(strDate, Len(strDate) - 3), 2)
            End If
            ' Trims the slash when the month has one digit. For example, "15/3/1996" takes "3/"
            ' and keeps "3".
            If Right(strMM, 1) = "/" Then strMM = Left(strMM, 1)

            ' The year is the last four of the first ten characters: "12/05/1995" gives "1995".
            ' A two-digit year leaves a slash in them, as "5/96" from "03/15/96", and gives 1996.
            strYY = Right(Left(strDate, 10), 4)
            If InStr(strYY, "/") > 0 Then strYY = "19" & Mid(strYY, InStrRev(strYY, "/") + 1)

            ' Val reads only the leading digits. Since no month is above 12, a value above 12 here
            ' can only be a day.
            If Val(strMM) > 12 Then
                intMonth = Val(strDD)
                intDay = Val(strMM)
            Else
                intMonth = Val(strMM)
                intDay = Val(strDD)
            End If
            intYear = Val(strYY)
        End If

    End Sub

    ''' <summary>
    ''' WriteLine encloses each string in double quotes, so every header line is written quoted, and
    ''' whatever reads the file must accept that. The caller must have opened intFileNum for output
    ''' or append.
    ''' </summary>
    Private Sub WriteSimFileHeader(ByVal intFileNum As Short)
        'Purpose: Writes the current default header to the Simfile.(kgt)

        WriteLine(intFileNum, "VERSION = EVROVEL-TOWER(" & strVersionNumber & ")")
        WriteLine(intFileNum, "DSGN = D1")
        WriteLine(intFileNum, "NMPX = Simfile")
        ' NCDD, NCDM and NCDY are the created-date tags LoadAllQuotes reads, and the NSIM line
        ' makes it list the file as SIMF.
        WriteLine(intFileNum, "NCDD = " & Day(Today))
        WriteLine(intFileNum, "NCDM = " & Month(Today))
        WriteLine(intFileNum, "NCDY = " & Year(Today))
        WriteLine(intFileNum, "NSIM = 1")
        WriteLine(intFileNum, "NMBX = KGT")

    End Sub

    ''' <summary>
    ''' Writes today's date as the modified date. LoadAllQuotes reads NDDD, NDDM and NDDY back into
    ''' DayModified, MonthModified and YearModified. Strings are written quoted by WriteLine, as in
    ''' WriteSimFileHeader.
    ''' </summary>
    Private Sub WriteCaseHeaderInfo(ByVal intFileNum As Short)
        'Purpose: Writes the current Units of measure designations to a file
        'intCurrentUnitID holds the coded values as designated in function: BuildUnitNumArrays

        WriteLine(intFileNum, "NDDD = " & Day(Today))
        WriteLine(intFileNum, "NDDM = " & Month(Today))
        WriteLine(intFileNum, "NDDY = " & Year(Today))

        ' Format "0" writes each unit ID as a whole number with no decimals or separators.
        WriteLine(intFileNum, "MRUI = " & Format(mUConv.intCurrentMassRateUnitID, "0"))
        WriteLine(intFileNum, "DSUI = " & Format(mUConv.intCurrentVapDensityUnitID, "0"))
        WriteLine(intFileNum, "VVUI = " & Format(mUConv.intCurrentVapVolRateUnitID, "0"))
        WriteLine(intFileNum, "LVUI = " & Format(mUConv.intCurrentLiqVolRateUnitID, "0"))
        WriteLine(intFileNum, "VLUI = " & Format(mUConv.intCurrentVapLoadUnitID, "0"))
        WriteLine(intFileNum, "QLUI = " & Format(mUConv.intCurrentLiqLoadUnitID, "0"))
        WriteLine(intFileNum, "SRUI = " & Format(mUConv.intCurrentVapStdRateUnitID, "0"))
        WriteLine(intFileNum, "SMUI = " & Format(mUConv.intCurrentMassRatePerAreaUnitID, "0"))
        WriteLine(intFileNum, "TMUI = " & Format(mUConv.intCurrentTemperatureUnitID, "0"))
        WriteLine(intFileNum, "PRUI = " & Format(mUConv.intCurrentPressureUnitID, "0"))
        WriteLine(intFileNum, "TDUI = " & Format(mUConv.intCurrentTwrDiaUnitID, "0"))
        WriteLine(intFileNum, "ARUI = " & Format(mUConv.intCurrentAreaUnitID, "0"))
        WriteLine(intFileNum, "THUI = " & Format(mUConv.intCurrentHeightUnitID, "0"))
        WriteLine(intFileNum, "TLUI = " & Format(mUConv.intCurrentLengthUnitID, "0"))
        WriteLine(intFileNum, "VDUI = " & Format(mUConv.intCurrentSmallDimUnitID, "0"))
        WriteLine(intFileNum, "EVUI = " & Format(mUConv.intCurrentVelocityUnitID, "0"))
        WriteLine(intFileNum, "CVUI = " & Format(mUConv.intCurrentCFactorUnitID, "0"))
        WriteLine(intFileNum, "FSUI = " & Format(mUConv.intCurrentFFactorUnitID, "0"))
        WriteLine(intFileNum, "PDUI = " & Format(mUConv.intCurrentPDropTrayUnitID, "0"))
        WriteLine(intFileNum, "PPUI = " & Format(mUConv.intCurrentPDropPackUnitID, "0"))
        WriteLine(intFileNum, "ADUI = " & Format(mUConv.intCurrentPDropAbsUnitID, "0"))
        WriteLine(intFileNum, "WLUI = " & Format(mUConv.intCurrentWeirLoadUnitID, "0"))
        WriteLine(intFileNum, "ENUI = " & Format(mUConv.intCurrentEnthalpyUnitID, "0"))

    End Sub

    ''' <summary>
    ''' Only the form chosen by isLargeFonts is touched, so that form must be assigned before this
    ''' call.
    ''' </summary>
    Private Sub SetCursorToWait()
        If isLargeFonts = True Then
            mfrmQuotesXL.Cursor = Cursors.WaitCursor
        Else
            mfrmQuotes.Cursor = Cursors.WaitCursor
        End If

    End Sub

    ''' <summary>
    ''' Must pick the same form as SetCursorToWait, or the wait cursor stays on the other form.
    ''' </summary>
    Private Sub SetCursortoDefault()
        If isLargeFonts = True Then
            mfrmQuotesXL.Cursor = Cursors.Default
        Else
            mfrmQuotes.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' GetSetting reads the strType value under KGHPCV, Param. When the setting is missing it
    ''' returns the default argument, which Val turns into 0.
    ''' </summary>
    Private Function intSystemNumber(ByVal strType As String) As Short
        'Purpose:  Returns a number corresponding to the type of system to
        'be selected. See bwrsmain.bas for more information.

        intSystemNumber = Val(GetSetting("KGHPCV", "Param", strType, ""))
    End Function

    ''' <summary>
    ''' Rows 1 to 26 map to the label with the same number. Row 0, negative rows and any row above
    ''' 26 all return label 0. Both forms must carry lblTower0 to lblTower26, and a new row needs a
    ''' case in both branches.
    ''' </summary>
    Private Function lblTower(ByVal intIndex As Short) As System.Windows.Forms.Label
        'Purpose: This Fucntion was developed to minimize the number
        'of loops required for case 0 to case 20 by allowing lblCaseNum(intCaseCnt)
        'instead of lblCaseNum0       Lbl1...CaseNum2, etc...

        'On Entry: Case count is passed inIndex
        'On Exit:  Appropriate label pointer is returned as IblCaseNum

        If isLargeFonts = True Then
            With mfrmQuotesXL
                Select Case intIndex
                    Case 26
                        lblTower = .lblTower26
                    Case 25
                        lblTower = .lblTower25
                    Case 24
                        lblTower = .lblTower24
                    Case 23
                        lblTower = .lblTower23
                    Case 22
                        lblTower = .lblTower22
                    Case 21
                        lblTower = .lblTower21
                    Case 20
                        lblTower = .lblTower20
                    Case 19
                        lblTower = .lblTower19
                    Case 18
                        lblTower = .lblTower18
                    Case 17
                        lblTower = .lblTower17
                    Case 16
                        lblTower = .lblTower16
                    Case 15
                        lblTower = .lblTower15
                    Case 14
                        lblTower = .lblTower14
                    Case 13
                        lblTower = .lblTower13
                    Case 12
                        lblTower = .lblTower12
                    Case 11
                        lblTower = .lblTower11
                    Case 10
                        lblTower = .lblTower10
                    Case 9
                        lblTower = .lblTower9
                    Case 8
                        lblTower = .lblTower8
                    Case 7
                        lblTower = .lblTower7
                    Case 6
                        lblTower = .lblTower6
                    Case 5
                        lblTower = .lblTower5
                    Case 4
                        lblTower = .lblTower4
                    Case 3
                        lblTower = .lblTower3
                    Case 2
                        lblTower = .lblTower2
                    Case 1
                        lblTower = .lblTower1
                    Case Else
                        lblTower = .lblTower0
                End Select
            End With
        Else
            With mfrmQuotes
                Select Case intIndex
                    Case 26
                        lblTower = .lblTower26
                    Case 25
                        lblTower = .lblTower25
                    Case 24
                        lblTower = .lblTower24
                    Case 23
                        lblTower = .lblTower23
                    Case 22
                        lblTower = .lblTower22
                    Case 21
                        lblTower = .lblTower21
                    Case 20
                        lblTower = .lblTower20
                    Case 19
                        lblTower = .lblTower19
                    Case 18
                        lblTower = .lblTower18
                    Case 17
                        lblTower = .lblTower17
                    Case 16
                        lblTower = .lblTower16
                    Case 15
                        lblTower = .lblTower15
                    Case 14
                        lblTower = .lblTower14
                    Case 13
                        lblTower = .lblTower13
                    Case 12
                        lblTower = .lblTower12
                    Case 11
                        lblTower = .lblTower11
                    Case 10
                        lblTower = .lblTower10
                    Case 9
                        lblTower = .lblTower9
                    Case 8
                        lblTower = .lblTower8
                    Case 7
                        lblTower = .lblTower7
                    Case 6
                        lblTower = .lblTower6
                    Case 5
                        lblTower = .lblTower5
                    Case 4
                        lblTower = .lblTower4
                    Case 3
                        lblTower = .lblTower3
                    Case 2
                        lblTower = .lblTower2
                    Case 1
                        lblTower = .lblTower1
                    Case Else
                        lblTower = .lblTower0
                End Select
            End With
        End If
    End Function


    ''' <summary>
    ''' Same mapping as lblTower, for lblCase0 to lblCase26. Out-of-range rows also fall back to
    ''' label 0.
    ''' </summary>
    Private Function lblCase(ByVal intIndex As Short) As System.Windows.Forms.Label
        'Purpose: This Fucntion was developed to minimize the number
        'of loops required for case 0 to case 20 by allowing lblCaseNum(intCaseCnt)
        'instead of lblCaseNum0       Lbl1...CaseNum2, etc...

        'On Entry: Case count is passed inIndex
        'On Exit:  Appropriate label pointer is returned as IblCaseNum

        If isLargeFonts = True Then
            With mfrmQuotesXL
                Select Case intIndex
                    Case 26
                        lblCase = .lblCase26
                    Case 25
                        lblCase = .lblCase25
                    Case 24
                        lblCase = .lblCase24
                    Case 23
                        lblCase = .lblCase23
                    Case 22
                        lblCase = .lblCase22
                    Case 21
                        lblCase = .lblCase21
                    Case 20
                        lblCase = .lblCase20
                    Case 19
                        lblCase = .lblCase19
                    Case 18
                        lblCase = .lblCase18
                    Case 17
                        lblCase = .lblCase17
                    Case 16
                        lblCase = .lblCase16
                    Case 15
                        lblCase = .lblCase15
                    Case 14
                        lblCase = .lblCase14
                    Case 13
                        lblCase = .lblCase13
                    Case 12
                        lblCase = .lblCase12
                    Case 11
                        lblCase = .lblCase11
                    Case 10
                        lblCase = .lblCase10
                    Case 9
                        lblCase = .lblCase9
                    Case 8
                        lblCase = .lblCase8
                    Case 7
                        lblCase = .lblCase7
                    Case 6
                        lblCase = .lblCase6
                    Case 5
                        lblCase = .lblCase5
                    Case 4
                        lblCase = .lblCase4
                    Case 3
                        lblCase = .lblCase3
                    Case 2
                        lblCase = .lblCase2
                    Case 1
                        lblCase = .lblCase1
                    Case Else
                        lblCase = .lblCase0
                End Select
            End With
        Else
            With mfrmQuotes
                Select Case intIndex
                    Case 26
                        lblCase = .lblCase26
                    Case 25
                        lblCase = .lblCase25
                    Case 24
                        lblCase = .lblCase24
                    Case 23
                        lblCase = .lblCase23
                    Case 22
                        lblCase = .lblCase22
                    Case 21
                        lblCase = .lblCase21
                    Case 20
                        lblCase = .lblCase20
                    Case 19
                        lblCase = .lblCase19
                    Case 18
                        lblCase = .lblCase18
                    Case 17
                        lblCase = .lblCase17
                    Case 16
                        lblCase = .lblCase16
                    Case 15
                        lblCase = .lblCase15
                    Case 14
                        lblCase = .lblCase14
                    Case 13
                        lblCase = .lblCase13
                    Case 12
                        lblCase = .lblCase12
                    Case 11
                        lblCase = .lblCase11
                    Case 10
                        lblCase = .lblCase10
                    Case 9
                        lblCase = .lblCase9
                    Case 8
                        lblCase = .lblCase8
                    Case 7
                        lblCase = .lblCase7
                    Case 6
                        lblCase = .lblCase6
                    Case 5
                        lblCase = .lblCase5
                    Case 4
                        lblCase = .lblCase4
                    Case 3
                        lblCase = .lblCase3
                    Case 2
                        lblCase = .lblCase2
                    Case 1
                        lblCase = .lblCase1
                    Case Else
                        lblCase = .lblCase0
                End Select
            End With
        End If
    End Function

    ''' <summary>
    ''' Same mapping as lblTower, for lblFile0 to lblFile26. Out-of-range rows also fall back to
    ''' label 0.
    ''' </summary>
    Private Function lblFile(ByVal intIndex As Short) As System.Windows.Forms.Label
        'Purpose: This Fucntion was developed to minimize the number
        'of loops required for case 0 to case 20 by allowing lblCaseNum(intCaseCnt)
        'instead of lblCaseNum0       Lbl1...CaseNum2, etc...

        'On Entry: Case count is passed inIndex
        'On Exit:  Appropriate label pointer is returned as IblCaseNum

        If isLargeFonts = True Then
            With mfrmQuotesXL
                Select Case intIndex
                    Case 26
                        lblFile = .lblFile26
                    Case 25
                        lblFile = .lblFile25
                    Case 24
                        lblFile = .lblFile24
                    Case 23
                        lblFile = .lblFile23
                    Case 22
                        lblFile = .lblFile22
                    Case 21
                        lblFile = .lblFile21
                    Case 20
                        lblFile = .lblFile20
                    Case 19
                        lblFile = .lblFile19
                    Case 18
                        lblFile = .lblFile18
                    Case 17
                        lblFile = .lblFile17
                    Case 16
                        lblFile = .lblFile16
                    Case 15
                        lblFile = .lblFile15
                    Case 14
                        lblFile = .lblFile14
                    Case 13
                        lblFile = .lblFile13
                    Case 12
                        lblFile = .lblFile12
                    Case 11
                        lblFile = .lblFile11
                    Case 10
                        lblFile = .lblFile10
                    Case 9
                        lblFile = .lblFile9
                    Case 8
                        lblFile = .lblFile8
                    Case 7
                        lblFile = .lblFile7
                    Case 6
                        lblFile = .lblFile6
                    Case 5
                        lblFile = .lblFile5
                    Case 4
                        lblFile = .lblFile4
                    Case 3
                        lblFile = .lblFile3
                    Case 2
                        lblFile = .lblFile2
                    Case 1
                        lblFile = .lblFile1
                    Case Else
                        lblFile = .lblFile0
                End Select
            End With
        Else
            With mfrmQuotes
                Select Case intIndex
                    Case 26
                        lblFile = .lblFile26
                    Case 25
                        lblFile = .lblFile25
                    Case 24
                        lblFile = .lblFile24
                    Case 23
                        lblFile = .lblFile23
                    Case 22
                        lblFile = .lblFile22
                    Case 21
                        lblFile = .lblFile21
                    Case 20
                        lblFile = .lblFile20
                    Case 19
                        lblFile = .lblFile19
                    Case 18
                        lblFile = .lblFile18
                    Case 17
                        lblFile = .lblFile17
                    Case 16
                        lblFile = .lblFile16
                    Case 15
                        lblFile = .lblFile15
                    Case 14
                        lblFile = .lblFile14
                    Case 13
                        lblFile = .lblFile13
                    Case 12
                        lblFile = .lblFile12
                    Case 11
                        lblFile = .lblFile11
                    Case 10
                        lblFile = .lblFile10
                    Case 9
                        lblFile = .lblFile9
                    Case 8
                        lblFile = .lblFile8
                    Case 7
                        lblFile = .lblFile7
                    Case 6
                        lblFile = .lblFile6
                    Case 5
                        lblFile = .lblFile5
                    Case 4
                        lblFile = .lblFile4
                    Case 3
                        lblFile = .lblFile3
                    Case 2
                        lblFile = .lblFile2
                    Case 1
                        lblFile = .lblFile1
                    Case Else
                        lblFile = .lblFile0
                End Select
            End With
        End If
    End Function

End Module
End Namespace
