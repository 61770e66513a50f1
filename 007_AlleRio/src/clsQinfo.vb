' Keeps an in-memory table of quote case lines, one QInfo record per row, plus a sorted view held
' in two pointer arrays that are inverses of each other: SortQPointer maps a display position to a
' row, and SortLPointer maps a row to its display position. Rows are filled by row index through
' the Set methods. SortQuotes then groups them by quote (by TxFileName when a row has one), by
' revision and by tower, and orders every level by a chosen criterion. The add, delete, modify and
' date-stamp methods take display positions and shift the pointer arrays in place, so they rely on
' a prior SortQuotes. An empty row is marked by a single-space quote number with no file name, and
' several scans stop at the first such row.
Partial Public Class clsQinfo
    ''' <summary>
    ''' One case line. The position fields intTowerPos, intRevPos and intQuotePos are written only
    ''' by SortQuotes and give the line's 0-based place inside its tower, revision and quote group.
    ''' </summary>
    Private Structure QInfo
        Dim strQuoteNumber As String
        Dim strRevision As String
        Dim strUserID As String
        Dim DayCreated As Short
        Dim MonthCreated As Short
        Dim YearCreated As Short
        Dim DayModified As Short
        Dim MonthModified As Short
        Dim YearModified As Short
        Dim Customer As String
        Dim CustomerReference As String
        Dim EndUser As String
        Dim Order As String
        Dim TowerName As String
        Dim TowerNumber As String
        Dim CaseName As String
        Dim EquipType As String
        Dim TxFileName As String
        Dim FolderV As String
        Dim FolderI As String
        Dim intTowerPos As Short
        Dim intRevPos As Short
        Dim intQuotePos As Short
        Dim HasMultipleTowers As Boolean
    End Structure
    ''' <summary>
    ''' Rows are addressed by row index; the array has 5001 slots, but the scans and the
    ''' initialisation cover rows 0 to 4999.
    ''' </summary>
    Private QLine(5000) As QInfo
    ''' <summary>
    ''' Display position to row index; SortQuotes fills it, and AddCase and DeleteCase shift its
    ''' entries.
    ''' </summary>
    Private SortQPointer(5000) As Short
    ''' <summary>
    ''' Row index to display position; SortQuotes sets it to -1 for every used row before sorting
    ''' and treats -1 as "not yet placed".
    ''' </summary>
    Private SortLPointer(5000) As Short
    ''' <summary>
    ''' Index of the last used row, set by SortQuotes just before the first empty row; it is -1 when
    ''' row 0 is empty.
    ''' </summary>
    Private intMax As Short

    ''' <summary>
    ''' Marks rows 0 to 4999 empty with a single-space quote number and sets both pointer arrays to
    ''' the identity, so before any sort, position N shows row N.
    ''' </summary>
    Private Sub InitQInfo()
        Dim s As Short
        For s = 0 To 4999
            QLine(s).strQuoteNumber = " "
            SortQPointer(s) = s
            SortLPointer(s) = s
        Next s
    End Sub

    Public Sub New()
        MyBase.New()
        InitQInfo()
    End Sub

    ''' <summary>
    ''' Returns the row shown at display position intLIndex; a negative position is read as 0, so -1
    ''' yields the row at the top of the view.
    ''' </summary>
    Default Public ReadOnly Property SortQIndex(ByVal intLIndex As Short) As Short
        Get
            Dim Result As Short

            If intLIndex < 0 Then intLIndex = 0
            Result = SortQPointer(intLIndex)
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' Returns the display position of row intQIndex; GetIndex uses it to turn a matched row into
    ''' the position it returns.
    ''' </summary>
    Public ReadOnly Property SortLIndex(ByVal intQIndex As Short) As Short
        Get
            Dim Result As Short

            Result = SortLPointer(intQIndex)
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' Stored untrimmed, unlike the customer fields; a single space here, together with no file
    ''' name, makes the row count as empty to the scans.
    ''' </summary>
    Public Sub SetQuoteNumber(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strQuoteNumber = vNewValue
    End Sub

    Public Sub SetRevision(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strRevision = vNewValue
    End Sub

    Public Sub SetUserID(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strUserID = vNewValue
    End Sub

    Public Sub SetDateCreated(ByVal intQIndex As Short, ByVal intDay As Short, ByVal intMonth As Short, ByVal intYear As Short)
        QLine(intQIndex).DayCreated = intDay
        QLine(intQIndex).MonthCreated = intMonth
        QLine(intQIndex).YearCreated = intYear
    End Sub

    Public Sub SetDateModified(ByVal intQIndex As Short, ByVal intDay As Short, ByVal intMonth As Short, ByVal intYear As Short)
        QLine(intQIndex).DayModified = intDay
        QLine(intQIndex).MonthModified = intMonth
        QLine(intQIndex).YearModified = intYear
    End Sub

    Public Sub SetCustomer(ByVal intQIndex As Short, ByVal vNewValue As String)
        ' Trimmed before storing, so later equality tests and sort keys see no surrounding spaces.
        QLine(intQIndex).Customer = Trim(vNewValue)
    End Sub

    Public Sub SetCustomerReference(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).CustomerReference = Trim(vNewValue)
    End Sub

    Public Sub SetEndUser(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).EndUser = Trim(vNewValue)
    End Sub

    Public Sub SetOrder(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).Order = Trim(vNewValue)
    End Sub

    Public Sub SetTowerName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).TowerName = Trim(vNewValue)
    End Sub

    ''' <summary>
    ''' Stores the trimmed number on this row and, for a non-empty value, also on every
    ''' lower-numbered row with the same tower name and file name, so the cases of one tower share
    ''' the number.
    ''' </summary>
    Public Sub SetTowerNumber(ByVal intQIndex As Short, ByVal vNewValue As String)
        Dim intK As Short

        QLine(intQIndex).TowerNumber = Trim(vNewValue)
        ' Only rows below intQIndex are visited; rows above it keep their old number.
        If vNewValue <> "" And intQIndex > 0 Then
            For intK = intQIndex - 1 To 0 Step -1
                If QLine(intK).TowerName = QLine(intQIndex).TowerName And QLine(intK).TxFileName = QLine(intQIndex).TxFileName Then
                    QLine(intK).TowerNumber = Trim(vNewValue)
                End If
            Next intK
        End If
    End Sub

    Public Sub SetHasMultipleTowers(ByVal intQIndex As Short, ByVal vNewValue As Boolean)
        QLine(intQIndex).HasMultipleTowers = vNewValue
    End Sub

    Public Sub SetCaseName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).CaseName = vNewValue
    End Sub

    Public Sub SetEquipType(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).EquipType = vNewValue
    End Sub

    Public Sub SetTxFileName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).TxFileName = vNewValue
    End Sub

    Public Sub SetFolderV(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).FolderV = vNewValue
    End Sub

    Public Sub SetFolderI(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).FolderI = vNewValue
    End Sub

    Public Sub SetQuotePos(ByVal intQIndex As Short, ByVal vNewValue As Short)
        QLine(intQIndex).intQuotePos = vNewValue
    End Sub

    ''' <summary>
    ''' Scans all 5000 rows, without stopping at the first empty one, for a row with quote number
    ''' strQNo whose file name differs from strFileName. On the first hit it shows a message box,
    ''' returns that row's file name through strOldFileName and returns True; otherwise
    ''' strOldFileName is left as passed and the result is False.
    ''' </summary>
    Public Function isTheSameQuoteInAnotherFile(ByVal strQNo As String, ByVal strFileName As String, ByRef strOldFileName As String) As Boolean
        Dim intI As Short

        For intI = 0 To 4999
            If QLine(intI).strQuoteNumber = strQNo AndAlso QLine(intI).TxFileName <> strFileName Then
                MsgBox("The same quote found!")
                isTheSameQuoteInAnotherFile = True
                strOldFileName = QLine(intI).TxFileName
                Exit Function
            End If
        Next intI
        isTheSameQuoteInAnotherFile = False
    End Function

    Public Function isEvenflowCase(ByVal strCaseName As String) As Boolean
        Dim Row As Short

        isEvenflowCase = False

        For Row = 0 To 4999
            ' The end test needs both a single-space quote number and no file name, the same end
            ' mark SortQuotes uses.
            If QLine(Row).strQuoteNumber = " " And QLine(Row).TxFileName = "" Then
                Exit For
            End If
            ' Any row before the end with EquipType "EVEN" and the given case name makes the
            ' result True.
            If QLine(Row).EquipType = "EVEN" And QLine(Row).CaseName = strCaseName Then
                isEvenflowCase = True
                Exit For
            End If
        Next Row

    End Function

    ''' <summary>
    ''' Returns the display position of a matching row through SortLIndex, or -1 if none matches.
    ''' With isFileSystem, strQNo is compared with TxFileName rather than the quote number, and an
    ''' empty strRev matches any revision; otherwise quote number and revision must both match. In
    ''' both modes an empty tower or case name matches any value.
    ''' </summary>
    Public Function GetIndex(ByVal isFileSystem As Boolean, ByVal strQNo As String, ByVal strRev As String, ByVal strTowerName As String, ByVal strCaseName As String) As Short
        Dim iReturn As Short
        Dim intI As Short
        Dim isDateSet As Boolean
        Dim m, d, y As Short

        iReturn = -1
        isDateSet = False
        For intI = 0 To 4999
            If isFileSystem Then
                ' File mode ends the scan at the first row whose file name is blank after
                ' trimming.
                If Len(Trim(QLine(intI).TxFileName)) = 0 Then Exit For
                If QLine(intI).TxFileName = strQNo And (strRev = "" Or QLine(intI).strRevision = strRev) Then
                    ' With a name filter empty, several rows can match, so the scan continues and
                    ' keeps the one with the latest modification date; with both names given, the
                    ' first full match is returned at once.
                    If strTowerName = "" Or strCaseName = "" Then
                        If (strTowerName = "" Or strTowerName = QLine(intI).TowerName) And (strCaseName = "" Or strCaseName = QLine(intI).CaseName) Then
                            With QLine(intI)
                                If Not isDateSet Then
                                    y = .YearModified
                                    m = .MonthModified
                                    d = .DayModified
                                    isDateSet = True
                                    iReturn = Me.SortLIndex(intI)
                                Else
                                    ' isDateOlder is also True for equal dates, so of two matches
                                    ' modified on the same day the later row wins; for example,
                                    ' stored year 7 month 2 day 9 against a row with the same
                                    ' values moves the result to that row.
                                    If isDateOlder(y, m, d, .YearModified, .MonthModified, .DayModified) Then
                                        y = .YearModified
                                        m = .MonthModified
                                        d = .DayModified
                                        iReturn = Me.SortLIndex(intI)
                                    End If
                                End If
                            End With
                        End If
                    Else
                        If strTowerName = QLine(intI).TowerName And strCaseName = QLine(intI).CaseName Then
                            iReturn = Me.SortLIndex(intI)
                            Exit For
                        End If
                    End If
                End If
            Else
                ' Quote mode ends the scan at the first row with the single-space empty quote
                ' number.
                If QLine(intI).strQuoteNumber = " " Then Exit For
                ' The first row that matches the quote, the revision and the non-empty name
                ' filters wins, and later rows are not checked.
                If QLine(intI).strQuoteNumber = strQNo And QLine(intI).strRevision = strRev _
                        And (strTowerName = "" Or strTowerName = QLine(intI).TowerName) _
                        And (strCaseName = "" Or strCaseName = QLine(intI).CaseName) Then
                    iReturn = Me.SortLIndex(intI)
                    Exit For
                End If
            End If
        Next intI

        Return iReturn
    End Function

    ''' <summary>
    ''' Rebuilds both pointer arrays so that display positions list rows grouped by quote, then by
    ''' revision inside the quote, then by tower inside the revision, with the choice at every level
    ''' made by intCriterion. Each row is placed by scanning every unplaced row that fits the open
    ''' groups and taking the best one. On return intNoOfQuotes holds the number of quote groups
    ''' placed.
    ''' </summary>
    Public Sub SortQuotes(ByVal intCriterion As Short, ByRef intNoOfQuotes As Short)
        Dim I, J, K, L, M, O As Short
        Dim intPos As Short
        Dim FoundOne As Boolean
        Dim strCharacter As String
        Dim strFoundQuote As String = ""
        Dim strSortedRev As String = ""
        Dim strSortedTwrPrefix As String = ""
        Dim strFoundFileName As String = ""
        Dim strSortedQuote As String = ""
        Dim strSortedFileName As String = ""
        Dim IsEqual As Boolean
        Dim B9, B8, B7, B6, B5, B4 As Short
        Dim B3, B2, B1 As Short
        Dim FoundRev, FoundQuote, FoundTowerPrefix As Boolean
        Dim isThisQuote As Boolean
        Dim intRevPos, intQuotePos, intTowerPos As Short

        ' Finds the first empty row to set intMax and marks every row before it as unplaced with
        ' -1 in both arrays.
        For J = 0 To 4999
            If (QLine(J).strQuoteNumber = " ") And (QLine(J).TxFileName = "") Then
                intMax = J - 1
                Exit For
            End If
            SortQPointer(J) = -1
            SortLPointer(J) = -1
        Next J

        ' intPos is the last display position filled; it starts at -1 so that the first row placed
        ' gets position 0.
        intPos = -1
        intNoOfQuotes = intMax + 1
        FoundRev = False
        FoundQuote = False
        FoundTowerPrefix = False
        For K = 0 To intMax
            For M = 0 To intMax
                For O = 0 To intMax
                    For I = 0 To intMax
                        FoundOne = False
                        For L = 0 To intMax
                            ' Only unplaced rows are candidates; each placed row gets a position
                            ' of 0 or more and drops out of later scans.
                            If SortLPointer(L) < 0 Then
                                isThisQuote = False
                                ' A row belongs to the open quote by file name when it has one,
                                ' otherwise by quote number; this test matters only once
                                ' FoundQuote is set.
                                If Trim(QLine(L).TxFileName) <> "" Then
                                    If QLine(L).TxFileName = strFoundFileName Then
                                        isThisQuote = True
                                    End If
                                ElseIf QLine(L).strQuoteNumber = strFoundQuote Then
                                    isThisQuote = True
                                End If
                                ' Applies the filters of the groups already open (same quote, same
                                ' revision, same tower name), each one only after the first row of
                                ' its level has been placed.
                                If ((Not FoundQuote) Or _
                                    (FoundQuote And isThisQuote)) And _
                                   ((Not FoundRev) Or (FoundRev And QLine(L).strRevision = strSortedRev)) And _
                                    ((Not FoundTowerPrefix) Or (FoundTowerPrefix And QLine(L).TowerName = strSortedTwrPrefix)) Then
                                    With QLine(L)
                                        ' Key by criterion: 1 quote number, 10 TxFileName, 4 user,
                                        ' 5 customer, 6 order, 7 end user, 8 tower name, 11
                                        ' EquipType, and case name for any other value; a negative
                                        ' criterion uses the same key in descending order. The key
                                        ' is upper-cased and padded with six spaces, so the six
                                        ' characters read below always exist.
                                        If intCriterion = 1 Or intCriterion = -1 Then
                                            strCharacter = UCase(.strQuoteNumber & "      ")
                                        ElseIf intCriterion = 10 Or intCriterion = -10 Then
                                            strCharacter = UCase(.TxFileName & "      ")
                                        ElseIf intCriterion = 4 Or intCriterion = -4 Then
                                            strCharacter = UCase(.strUserID & "      ")
                                        ElseIf intCriterion = 5 Or intCriterion = -5 Then
                                            strCharacter = UCase(.Customer & "      ")
                                        ElseIf intCriterion = 6 Or intCriterion = -6 Then
                                            strCharacter = UCase(.Order & "      ")
                                        ElseIf intCriterion = 7 Or intCriterion = -7 Then
                                            strCharacter = UCase(.EndUser & "      ")
                                        ElseIf intCriterion = 8 Or intCriterion = -8 Then
                                            strCharacter = UCase(.TowerName & "      ")
                                        ElseIf intCriterion = 11 Then
                                            strCharacter = UCase(.EquipType & "      ")
                                        Else
                                            strCharacter = UCase(.CaseName & "      ")
                                        End If

                                        ' The first candidate of a scan becomes the current best:
                                        ' B9, B8 and B7 hold its modified year, month and day; B1
                                        ' to B6 hold its six key characters, or for criteria 3 and
                                        ' -3, B1 to B3 hold its creation year, month and day. For
                                        ' criteria 2 and -2 only the modified date is kept.
                                        If Not FoundOne Then
                                            B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                            strSortedQuote = .strQuoteNumber : strSortedFileName = .TxFileName
                                            Select Case intCriterion
                                                Case 1, 4, 5, 6, 7, 8, 9, 10, 11, -1, -4, -5, -6, -7, -8, -9, -10
                                                    ' Right(Left(s, n), 1) is the nth character of the
                                                    ' key, so B1 to B6 are the codes of its first six
                                                    ' characters.
                                                    B1 = Asc(Left(strCharacter, 1))
                                                    B2 = Asc(Right(Left(strCharacter, 2), 1))
                                                    B3 = Asc(Right(Left(strCharacter, 3), 1))
                                                    B4 = Asc(Right(Left(strCharacter, 4), 1))
                                                    B5 = Asc(Right(Left(strCharacter, 5), 1))
                                                    B6 = Asc(Right(Left(strCharacter, 6), 1))
                                                Case 3, -3
                                                    B1 = .YearCreated
                                                    B2 = .MonthCreated
                                                    B3 = .DayCreated
                                            End Select
                                            J = L : FoundOne = True
                                        ElseIf strSortedQuote = .strQuoteNumber And (strSortedFileName = "" Or strSortedFileName = .TxFileName) Then
                                            ' Starts as True so that criteria from -3 to 3, which
                                            ' skip the key test, go straight to the date tiebreak.
                                            IsEqual = True
                                            ' Ascending text criteria take the candidate only when
                                            ' its key is strictly smaller.
                                            If intCriterion > 3 Then
                                                If isNewStringSmaller(B1, B2, B3, B4, B5, B6, strCharacter, IsEqual) Then
                                                    strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                    B1 = Asc(Left(strCharacter, 1))
                                                    B2 = Asc(Right(Left(strCharacter, 2), 1))
                                                    B3 = Asc(Right(Left(strCharacter, 3), 1))
                                                    B4 = Asc(Right(Left(strCharacter, 4), 1))
                                                    B5 = Asc(Right(Left(strCharacter, 5), 1))
                                                    B6 = Asc(Right(Left(strCharacter, 6), 1))
                                                    B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                    J = L
                                                End If
                                            Else
                                                If intCriterion < -3 Then
                                                    ' Descending text criteria take the candidate when
                                                    ' its key is larger or equal; an equal key leaves
                                                    ' IsEqual True, and the date test below then keeps
                                                    ' this candidate because its own date was just
                                                    ' stored.
                                                    If Not isNewStringSmaller(B1, B2, B3, B4, B5, B6, strCharacter, IsEqual) Then
                                                        strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                        B1 = Asc(Left(strCharacter, 1))
                                                        B2 = Asc(Right(Left(strCharacter, 2), 1))
                                                        B3 = Asc(Right(Left(strCharacter, 3), 1))
                                                        B4 = Asc(Right(Left(strCharacter, 4), 1))
                                                        B5 = Asc(Right(Left(strCharacter, 5), 1))
                                                        B6 = Asc(Right(Left(strCharacter, 6), 1))
                                                        B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                        J = L
                                                    End If
                                                End If
                                            End If
                                            If IsEqual Then
                                                'IsEqual means the quotes or filenames are the same, so we compare other criteria:
                                                If intCriterion = -3 Then
                                                    'Sort quotes by latest creation date:
                                                    If Not isDateOlder(B1, B2, B3, QLine(L).YearCreated, QLine(L).MonthCreated, QLine(L).DayCreated) Then
                                                        ' The candidate key keeps the earlier of the two
                                                        ' creation dates.
                                                        B1 = QLine(L).YearCreated : B2 = QLine(L).MonthCreated : B3 = QLine(L).DayCreated
                                                    End If
                                                End If
                                                ' Tiebreak on modified date: the candidate wins when
                                                ' its date is the same or later, so among equal keys
                                                ' the most recently modified row is placed first,
                                                ' and on equal dates the higher row index wins.
                                                If isDateOlder(B9, B8, B7, .YearModified, .MonthModified, .DayModified) Then
                                                    'Modification date of new line is later:
                                                    B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                    J = L
                                                End If
                                            End If
                                        Else
                                            ' Candidates from a different quote are compared on
                                            ' the criterion alone, without a date tiebreak for
                                            ' text keys.
                                            Select Case intCriterion
                                                Case 1, 4, 5, 6, 7, 8, 9, 10, 11
                                                    ' Example: a best key of ABCD with codes 65, 66, 67,
                                                    ' 68, 32, 32 against a candidate ABBZ differs at the
                                                    ' third character, 67 > 66, so the candidate is
                                                    ' smaller and becomes the best.
                                                    If isNewStringSmaller(B1, B2, B3, B4, B5, B6, strCharacter, IsEqual) Then
                                                        strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                        B1 = Asc(Left(strCharacter, 1))
                                                        B2 = Asc(Right(Left(strCharacter, 2), 1))
                                                        B3 = Asc(Right(Left(strCharacter, 3), 1))
                                                        B4 = Asc(Right(Left(strCharacter, 4), 1))
                                                        B5 = Asc(Right(Left(strCharacter, 5), 1))
                                                        B6 = Asc(Right(Left(strCharacter, 6), 1))
                                                        B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                        J = L
                                                    End If

                                                ' Descending order: the candidate replaces the best
                                                ' unless its key is smaller, so on an equal key the
                                                ' higher row index wins.
                                                Case -10, -9, -8, -7, -6, -5, -4, -1
                                                    If Not isNewStringSmaller(B1, B2, B3, B4, B5, B6, strCharacter, IsEqual) Then
                                                        strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                        B1 = Asc(Left(strCharacter, 1))
                                                        B2 = Asc(Right(Left(strCharacter, 2), 1))
                                                        B3 = Asc(Right(Left(strCharacter, 3), 1))
                                                        B4 = Asc(Right(Left(strCharacter, 4), 1))
                                                        B5 = Asc(Right(Left(strCharacter, 5), 1))
                                                        B6 = Asc(Right(Left(strCharacter, 6), 1))
                                                        B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                        J = L
                                                    End If
                                                Case 2
                                                    ' Criterion 2 moves to a candidate modified on the
                                                    ' same day or later, so the latest-modified quote
                                                    ' comes first; -2 below moves to one modified the
                                                    ' same day or earlier, so the earliest comes first.
                                                    If isDateOlder(B9, B8, B7, .YearModified, .MonthModified, .DayModified) Then
                                                        strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                        B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                        J = L
                                                    End If
                                                Case -2
                                                    If isDateOlder(.YearModified, .MonthModified, .DayModified, B9, B8, B7) Then
                                                        'Modification date of new line is earlier:
                                                        strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                        B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                        J = L
                                                    End If
                                                Case 3
                                                    ' Rows with a creation year of 0 or less never
                                                    ' replace the best here; they are taken only when
                                                    ' they are the first candidate of a scan.
                                                    If .YearCreated > 0 Then
                                                        ' Criterion 3 moves to a candidate created on the
                                                        ' same day or later, and -3 below to one created the
                                                        ' same day or earlier; B1 to B3 then track the new
                                                        ' best creation date.
                                                        If isDateOlder(B1, B2, B3, .YearCreated, .MonthCreated, .DayCreated) Then
                                                            B1 = .YearCreated : B2 = .MonthCreated : B3 = .DayCreated
                                                            B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                            strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                            J = L
                                                        End If
                                                    End If
                                                Case -3
                                                    If .YearCreated > 0 Then
                                                        If isDateOlder(.YearCreated, .MonthCreated, .DayCreated, B1, B2, B3) Then
                                                            B1 = .YearCreated : B2 = .MonthCreated : B3 = .DayCreated
                                                            B9 = .YearModified : B8 = .MonthModified : B7 = .DayModified
                                                            strSortedQuote = .strQuoteNumber : strSortedFileName = Trim(.TxFileName)
                                                            J = L
                                                        End If
                                                    End If
                                            End Select
                                        End If
                                    End With
                                End If
                            End If
                        Next L
                        ' Puts the chosen row J at the next display position and records the
                        ' mapping in both directions.
                        If FoundOne Then
                            intPos = intPos + 1
                            SortLPointer(J) = intPos
                            SortQPointer(intPos) = J
                            ' The first row placed after a level is reopened fixes that level's
                            ' tower name, revision or quote, and restarts its counter at 0; later
                            ' rows count up, so each row learns its 0-based place in its tower,
                            ' revision and quote.
                            If Not FoundTowerPrefix Then
                                strSortedTwrPrefix = QLine(J).TowerName
                                QLine(J).intTowerPos = 0
                                intTowerPos = 0
                                FoundTowerPrefix = True
                            Else
                                intTowerPos = intTowerPos + 1
                                QLine(J).intTowerPos = intTowerPos
                            End If
                            If Not FoundRev Then
                                strSortedRev = QLine(J).strRevision
                                QLine(J).intRevPos = 0
                                intRevPos = 0
                                FoundRev = True
                            Else
                                intRevPos = intRevPos + 1
                                QLine(J).intRevPos = intRevPos
                            End If
                            If Not FoundQuote Then
                                strFoundQuote = QLine(J).strQuoteNumber
                                strFoundFileName = QLine(J).TxFileName
                                QLine(J).intQuotePos = 0
                                intQuotePos = 0
                                FoundQuote = True
                            Else
                                intQuotePos = intQuotePos + 1
                                QLine(J).intQuotePos = intQuotePos
                            End If
                        Else
                            ' No unplaced row fits the open tower, so that tower group is
                            ' complete.
                            Exit For
                        End If
                    Next I
                    ' A pass that placed rows clears the tower so the next pass opens the
                    ' revision's next tower; a pass that placed nothing means the revision has no
                    ' towers left.
                    If FoundTowerPrefix Then FoundTowerPrefix = False Else Exit For
                Next O
                ' The same step one level up: a revision pass that placed nothing ends the quote.
                If FoundRev Then FoundRev = False Else Exit For
            Next M
            ' intNoOfQuotes starts as intMax + 1 and is lowered here to the number of quote
            ' groups placed when a K pass finds no quote.
            If FoundQuote Then FoundQuote = False Else intNoOfQuotes = K : Exit For
        Next K
    End Sub

    ''' <summary>
    ''' True when the new date is the same as or later than the old one, comparing year, then month,
    ''' then day; False only when the old date is later. Example: old year 7 month 3 day 1 against
    ''' new year 7 month 2 day 28 returns False at the month step.
    ''' </summary>
    Private Function isDateOlder(ByVal intOldYear As Short, ByVal intOldMonth As Short, ByVal intOldDay As Short, _
                                 ByVal intNewYear As Short, ByVal intNewMonth As Short, ByVal intNewDay As Short) As Boolean
        isDateOlder = True
        If intOldYear > intNewYear Then
            'Modification date of new line is earlier:
            isDateOlder = False
        ElseIf intOldYear = intNewYear Then
            If intOldMonth > intNewMonth Then
                'Modification date of new line is earlier:
                isDateOlder = False
            ElseIf intOldMonth = intNewMonth Then
                If intOldDay > intNewDay Then
                    'Modification date of new line is earlier:
                    isDateOlder = False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Compares the six stored character codes with the first six characters of NewString from left
    ''' to right and returns True when NewString is smaller at the first difference. isEqual is True
    ''' only when all six match, so keys sharing a six-character prefix tie. NewString needs at
    ''' least six characters, which the six-space padding in SortQuotes provides.
    ''' </summary>
    Private Function isNewStringSmaller(ByVal intC1 As Short, ByVal intC2 As Short, ByVal intC3 As Short, ByVal intC4 As Short, ByVal intC5 As Short, ByVal intC6 As Short, ByVal NewString As String, ByRef isEqual As Boolean) As Boolean
        isNewStringSmaller = False : isEqual = False
        If intC1 > Asc(Left(NewString, 1)) Then
            isNewStringSmaller = True
        ElseIf intC1 = Asc(Left(NewString, 1)) Then
            If intC2 > Asc(Right(Left(NewString, 2), 1)) Then
                isNewStringSmaller = True
            ElseIf intC2 = Asc(Right(Left(NewString, 2), 1)) Then
                If intC3 > Asc(Right(Left(NewString, 3), 1)) Then
                    isNewStringSmaller = True
                ElseIf intC3 = Asc(Right(Left(NewString, 3), 1)) Then
                    If intC4 > Asc(Right(Left(NewString, 4), 1)) Then
                        isNewStringSmaller = True
                    ElseIf intC4 = Asc(Right(Left(NewString, 4), 1)) Then
                        If intC5 > Asc(Right(Left(NewString, 5), 1)) Then
                            isNewStringSmaller = True
                        ElseIf intC5 = Asc(Right(Left(NewString, 5), 1)) Then
                            If intC6 > Asc(Right(Left(NewString, 6), 1)) Then
                                isNewStringSmaller = True
                            ElseIf intC6 = Asc(Right(Left(NewString, 6), 1)) Then
                                isEqual = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Appends a new row at row index intNoOfQuotes, shows it directly after display position
    ''' intCaseLineIndex, and raises the count by one. Example: three rows at positions 0, 1 and 2
    ''' with AddCase(1, ...) move row 2 to position 3 and give the new row 3 position 2, so the view
    ''' reads rows 0, 1, 3, 2.
    ''' </summary>
    Public Sub AddCase(ByVal intCaseLineIndex As Short, ByVal strEquipType As String, ByVal strNewCaseName As String, ByRef intNoOfQuotes As Short, Optional ByVal strNewTowerName As String = "")
        Dim intI, intPos As Short

        ' Every row shown after intCaseLineIndex moves down one position, and SortQPointer is
        ' rewritten at its new slot.
        For intI = 0 To intNoOfQuotes
            intPos = SortLPointer(intI)
            If intPos > intCaseLineIndex Then
                SortLPointer(intI) = intPos + 1
                SortQPointer(intPos + 1) = intI
            End If
        Next intI
        SortLPointer(intNoOfQuotes) = intCaseLineIndex + 1
        SortQPointer(intCaseLineIndex + 1) = intNoOfQuotes

        ' The new row takes its other fields through CopyQInfo from intCaseLineIndex, then its own
        ' EquipType and CaseName, and the new tower name only when one is given.
        CopyQInfo(intCaseLineIndex, intNoOfQuotes)
        QLine(intNoOfQuotes).EquipType = strEquipType
        QLine(intNoOfQuotes).CaseName = strNewCaseName
        If strNewTowerName <> "" Then
            QLine(intNoOfQuotes).TowerName = strNewTowerName
        End If

        intNoOfQuotes = intNoOfQuotes + 1

    End Sub

    ''' <summary>
    ''' With isNewTower, a single case line is added under the new tower name. Otherwise every row
    ''' in the same quote, revision and tower as the row at display position intCaseLineIndex is
    ''' repeated under strNewTowerName, keeping each row's EquipType and CaseName, and strEquipType
    ''' and strNewCaseName go unused.
    ''' </summary>
    Public Sub AddTower(ByVal intCaseLineIndex As Short, ByVal strEquipType As String, ByVal strNewTowerName As String, ByVal strNewCaseName As String, ByRef intNoOfQuotes As Short, ByVal isNewTower As Boolean)
        Dim intI, intSortQIndex As Short
        Dim FoundOne As Boolean

        If isNewTower Then
            AddCase(intCaseLineIndex, strEquipType, strNewCaseName, intNoOfQuotes, strNewTowerName)
        Else
            intSortQIndex = SortQPointer(intCaseLineIndex)
            ' Each AddCase inserts directly after the same position, so the copies appear in
            ' reverse of their row order.
            For intI = 0 To intNoOfQuotes
                FoundOne = False
                If Trim(QLine(intI).TxFileName) <> "" Then
                    If QLine(intI).TxFileName = QLine(intSortQIndex).TxFileName Then FoundOne = True
                Else
                    If QLine(intI).strQuoteNumber = QLine(intSortQIndex).strQuoteNumber Then FoundOne = True
                End If
                If FoundOne And QLine(intI).strRevision = QLine(intSortQIndex).strRevision And _
                        QLine(intI).TowerName = QLine(intSortQIndex).TowerName Then
                    ' Only EquipType and CaseName come from row intI; the fields CopyQInfo fills
                    ' come from intCaseLineIndex on every call.
                    AddCase(intCaseLineIndex, QLine(intI).EquipType, QLine(intI).CaseName, intNoOfQuotes, strNewTowerName)
                End If

            Next intI
        End If

    End Sub

    ''' <summary>
    ''' Stamps today's date as the modified date of the row at display position intCaseLineIndex; a
    ''' negative position stamps row 0.
    ''' </summary>
    Public Sub SaveModDate(ByVal intCaseLineIndex As Short)
        Dim intSortQIndex As Short

        If intCaseLineIndex < 0 Then
            QLine(0).DayModified = Day(Now)
            QLine(0).YearModified = Year(Now)
            QLine(0).MonthModified = Month(Now)
        Else
            intSortQIndex = SortQPointer(intCaseLineIndex)
            QLine(intSortQIndex).DayModified = Day(Now)
            QLine(intSortQIndex).YearModified = Year(Now)
            QLine(intSortQIndex).MonthModified = Month(Now)
        End If

    End Sub

    ''' <summary>
    ''' Drops display position intCaseLineIndex by moving every later position up by one; the row's
    ''' data and its SortLPointer entry stay as they were, and it is no longer reached through
    ''' SortQPointer. Example: SortQPointer 0, 3, 2 with DeleteCase(1, ...) becomes 0, 2 for
    ''' positions 0 and 1.
    ''' </summary>
    Public Sub DeleteCase(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intI, intPos As Short

        For intI = 0 To intNoOfQuotes
            intPos = SortLPointer(intI)
            If intPos > intCaseLineIndex Then
                SortLPointer(intI) = intPos - 1
                SortQPointer(intPos - 1) = intI
            End If
        Next intI
        intNoOfQuotes = intNoOfQuotes - 1

    End Sub

    ''' <summary>
    ''' Counts the rows in the same quote, revision and tower as the row at display position
    ''' intCaseLineIndex and calls DeleteCase at that position once per match. Each delete pulls the
    ''' next position into intCaseLineIndex, so this removes a run of that many positions. That run
    ''' is the tower only when intCaseLineIndex is its first line and its lines sit together, as
    ''' SortQuotes places them.
    ''' </summary>
    Public Sub DeleteTower(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intI, intSortQIndex As Short
        Dim FoundOne As Boolean

        ' The reference row is read once, before any position shifts, so every match test uses the
        ' original quote, revision and tower.
        intSortQIndex = SortQPointer(intCaseLineIndex)
        ' The loop bound is fixed at entry even though DeleteCase lowers intNoOfQuotes inside the
        ' loop.
        For intI = 0 To intNoOfQuotes
            FoundOne = False
            If Trim(QLine(intI).TxFileName) <> "" Then
                If QLine(intI).TxFileName = QLine(intSortQIndex).TxFileName Then FoundOne = True
            Else
                If QLine(intI).strQuoteNumber = QLine(intSortQIndex).strQuoteNumber Then FoundOne = True
            End If
            If FoundOne And QLine(intI).strRevision = QLine(intSortQIndex).strRevision And _
                    QLine(intI).TowerName = QLine(intSortQIndex).TowerName Then
                DeleteCase(intCaseLineIndex, intNoOfQuotes)
            End If
        Next intI

    End Sub

    ''' <summary>
    ''' The same run removal as DeleteTower, matching on quote and revision only.
    ''' </summary>
    Public Sub DeleteRevision(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intI, intSortQIndex As Short
        Dim FoundOne As Boolean

        intSortQIndex = SortQPointer(intCaseLineIndex)
        For intI = 0 To intNoOfQuotes
            FoundOne = False
            If Trim(QLine(intI).TxFileName) <> "" Then
                If QLine(intI).TxFileName = QLine(intSortQIndex).TxFileName Then FoundOne = True
            Else
                If QLine(intI).strQuoteNumber = QLine(intSortQIndex).strQuoteNumber Then FoundOne = True
            End If
            If FoundOne And QLine(intI).strRevision = QLine(intSortQIndex).strRevision Then
                DeleteCase(intCaseLineIndex, intNoOfQuotes)
            End If
        Next intI

    End Sub

    ''' <summary>
    ''' The same run removal, matching on quote alone: by file name when the row has one, otherwise
    ''' by quote number.
    ''' </summary>
    Public Sub DeleteQuote(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intI, intSortQIndex As Short
        Dim FoundOne As Boolean

        intSortQIndex = SortQPointer(intCaseLineIndex)
        For intI = 0 To intNoOfQuotes
            FoundOne = False
            If Trim(QLine(intI).TxFileName) <> "" Then
                If QLine(intI).TxFileName = QLine(intSortQIndex).TxFileName Then FoundOne = True
            Else
                If QLine(intI).strQuoteNumber = QLine(intSortQIndex).strQuoteNumber Then FoundOne = True
            End If
            If FoundOne Then
                DeleteCase(intCaseLineIndex, intNoOfQuotes)
            End If
        Next intI

    End Sub

    ''' <summary>
    ''' Fills QLine(intTo) from the values the getters return for intFrom and sets the modified date
    ''' to today; CaseName, EquipType, TowerNumber, HasMultipleTowers and the three position fields
    ''' are not written, so they keep whatever the target row held.
    ''' </summary>
    Private Sub CopyQInfo(ByVal intFrom As Short, ByVal intTo As Short)
        With QLine(intTo)
            .strQuoteNumber = strQuoteNumber(intFrom)
            .strRevision = strRevision(intFrom)
            .strUserID = strUserID(intFrom)
            .YearCreated = YearCreated(intFrom)
            .MonthCreated = MonthCreated(intFrom)
            .DayCreated = DayCreated(intFrom)
            .Customer = Customer(intFrom)
            .CustomerReference = CustomerReference(intFrom)
            .YearModified = Year(Now)
            .MonthModified = Month(Now)
            .DayModified = Day(Now)
            .Order = Order(intFrom)
            .TowerName = TowerName(intFrom)
            .TxFileName = TxFileName(intFrom)
            .FolderV = FolderV(intFrom)
            .FolderI = FolderI(intFrom)
            .EndUser = EndUser(intFrom)
        End With
    End Sub

    ''' <summary>
    ''' Maps display position intCaseLineIndex to its row and overwrites customer, end user, order,
    ''' quote number, revision and user; tower name, case name and tower number change only when
    ''' non-empty. The tower name is set before the tower number, so SetTowerNumber spreads the
    ''' number to lower rows that match the new tower name.
    ''' </summary>
    Public Sub ModifyInfo(ByVal intCaseLineIndex As Short, ByVal strCustomer As String, ByVal strCustomerReference As String, ByVal strUser As String, ByVal strOrder As String, ByVal strNewQuoteNumber As String, ByVal strRev As String, ByVal strBy As String, ByVal strTwrName As String, ByVal strCaseName As String, ByVal strTwrNumber As String)
        Dim intI As Short
        intI = SortQPointer(intCaseLineIndex)
        SetCustomer(intI, strCustomer)
        SetEndUser(intI, strUser)
        SetOrder(intI, strOrder)
        SetQuoteNumber(intI, strNewQuoteNumber)
        SetRevision(intI, strRev)
        SetUserID(intI, strBy)
        If strTwrName <> "" Then SetTowerName(intI, strTwrName)
        If strCaseName <> "" Then SetCaseName(intI, strCaseName)
        If strTwrNumber <> "" Then SetTowerNumber(intI, strTwrNumber)
    End Sub

    ''' <summary>
    ''' True when any row from 0 to intNoOfQuotes inclusive has quote number strQNo; rows are
    ''' checked by row index, not by display position.
    ''' </summary>
    Public Function isQuote(ByVal strQNo As String, ByVal intNoOfQuotes As Short) As Boolean
        Dim intI As Short
        isQuote = False
        For intI = 0 To intNoOfQuotes
            If QLine(intI).strQuoteNumber = strQNo Then
                isQuote = True
                Exit For
            End If
        Next intI
    End Function

End Class
