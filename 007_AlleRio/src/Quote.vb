' Keeps the identity of one quote (numbers, initials, customer text, creation date and folder
' settings) together with three indexed lists: tower names, case names, and design names with two
' usage flags per design. Setting TwrName or CaseName also records the name in its list without
' duplicates. The design flag setters append an unknown design through strDesignName, and that
' setter grows the design count. New stamps the current date and zeroes every count, so a fresh
' instance starts with empty lists. A strFolderMain other than "NONE" switches to PLM rules, under
' which isOrder decides whether strQuoteOutputText shows the order number, strFolderI or the quote
' number.
Option Explicit On
Option Strict On

Public Class Quote
    Private mstrQuoteNumber As String
    Private mstrRevision As String
    Private mstrCaseUserInitials As String
    Private mstrMyInitials As String
    Private mYearCreated As Short
    Private mMonthCreated As Short
    Private mDayCreated As Short
    Private mCustomer As String         'OPTIONAL INFO
    Private mEndUser As String          'OPTIONAL INFO
    Private mCustomerRef As String      'OPTIONAL INFO
    Private mFolderV As String = ""
    Private mFolderI As String = ""
    ''' <summary>
    ''' The literal "NONE" is what isPLMMode tests. Any other value, even an empty string, switches
    ''' isOrder and strQuoteOutputText to their PLM rules.
    ''' </summary>
    Private mFolderMain As String = "NONE"
    Private mFolderType As String = ""
    Private mDocumentID As String = ""
    Private mOrderNo As String         'OPTIONAL INFO
    Private mTwrName As String
    Private mTwrNumber As String = ""
    Private mTwrNameOriginal As String
    Private misDesignConversion As Boolean
    Private misDateConversion As Boolean
    ''' <summary>
    ''' The strTwrName and strCaseNameInTwr setters fill slots 1 to 100 and leave slot 0 unused, so
    ''' each list holds at most 100 distinct names.
    ''' </summary>
    Private strTwrNames(100) As String
    Private strCaseNamesInTwr(100) As String
    Private mPLMVesselTwrName As String = ""
    ''' <summary>
    ''' Both comment arrays have slots 0 to 9, but the accessors store index n in slot n+1. Callers
    ''' can therefore use indexes -1 to 8.
    ''' </summary>
    Private mQtComments(9) As String
    Private mstrCaseName As String
    Private mstrCaseNameOriginal As String
    Private mCaseComment(9) As String
    Private mstrDesignNames(200) As String
    ''' <summary>
    ''' The two usage flags are stored as the text "True" or "False" written with CStr and read back
    ''' with CBool. Each flag shares its slot number with its name in mstrDesignNames.
    ''' </summary>
    Private misDesignUsedInOtherCases(200) As String
    Private misDesignUsedInCurrentCase(200) As String
    Private mintTotalDesigns As Short
    Private mintTotalTowers As Short
    Private mintTotalCasesInTwr As Short


    Public Property [strQuoteNumber]() As String
        Get
            ' Trim turns Nothing or an all-blank value into "", and the getter then returns a
            ' single space, so callers never receive an empty string. For example, "  Q123 " reads
            ' back as "Q123" and "   " reads back as " ". The other trimmed getters follow the
            ' same rule.
            If Trim(mstrQuoteNumber) = "" Then
                [strQuoteNumber] = " "
            Else
                [strQuoteNumber] = Trim(mstrQuoteNumber)
            End If
        End Get
        Set(value As String)
            mstrQuoteNumber = value
        End Set
    End Property
    Public Property [strRevision]() As String
        Get
            If Trim(mstrRevision) = "" Then
                [strRevision] = " "
            Else
                [strRevision] = Trim(mstrRevision)
            End If
        End Get
        Set(value As String)
            mstrRevision = value
        End Set
    End Property


    'initials of person who created the case
    Public Property [strCaseUserInitials]() As String
        Get
            If Trim(mstrCaseUserInitials) = "" Then
                [strCaseUserInitials] = " "
            Else
                [strCaseUserInitials] = Trim(mstrCaseUserInitials)
            End If
        End Get
        Set(value As String)
            mstrCaseUserInitials = value
        End Set
    End Property
    'my initials
    Public Property [strMyInitials]() As String
        Get
            If Trim(mstrMyInitials) = "" Then
                [strMyInitials] = " "
            Else
                [strMyInitials] = Trim(mstrMyInitials)
            End If
        End Get
        Set(value As String)
            mstrMyInitials = value
        End Set
    End Property
    'CUSTOMER INFO THAT MUST BE FOR DHMT OUTPUT
    Public Property [CustomerReference]() As String
        Get
            ' Unlike Customer and EndUser, this value is returned untrimmed and may be Nothing.
            CustomerReference = mCustomerRef
        End Get
        Set(value As String)
            mCustomerRef = value
        End Set
    End Property
    Public Property [strFolderV]() As String
        Get
            [strFolderV] = mFolderV
        End Get
        Set(value As String)
            mFolderV = value
        End Set
    End Property
    Public Property [strFolderI]() As String
        Get
            [strFolderI] = mFolderI
        End Get
        Set(value As String)
            mFolderI = value
        End Set
    End Property
    Public Property [strFolderMain]() As String
        Get
            [strFolderMain] = mFolderMain
        End Get
        Set(value As String)
            mFolderMain = value
        End Set
    End Property
    Public Property [strFolderType]() As String
        Get
            [strFolderType] = mFolderType
        End Get
        Set(value As String)
            mFolderType = value
        End Set
    End Property
    Public Property [strDocumentID]() As String
        Get
            [strDocumentID] = mDocumentID
        End Get
        Set(value As String)
            mDocumentID = value
        End Set
    End Property
    Public Property [OrderNumber]() As String
        Get
            If Trim(mOrderNo) = "" Then
                [OrderNumber] = " "
            Else
                [OrderNumber] = Trim(mOrderNo)
            End If
        End Get
        Set(value As String)
            mOrderNo = value
        End Set
    End Property
    Public Property [TwrName]() As String
        Get
            TwrName = mTwrName
        End Get
        Set(value As String)
            mTwrName = value
            ' The name is also recorded in the tower list. TwrName holds the latest value, while
            ' the list gains an entry only for a name it does not already contain.
            strTwrName = value
        End Set
    End Property


    Public Property [TwrNumber]() As String
        Get
            TwrNumber = mTwrNumber
        End Get
        Set(value As String)
            mTwrNumber = value
        End Set
    End Property
    Public ReadOnly Property [TwrPrintName]() As String
        Get
            ' For TwrNumber "3" and TwrName "Main" this gives "3 Main"; with the default empty
            ' number it gives "Main".
            If TwrNumber <> "" Then
                TwrPrintName = TwrNumber & " " & TwrName
            Else
                TwrPrintName = TwrName
            End If
        End Get
    End Property

    Public Property [PLMVesselTwrName]() As String
        Get
            PLMVesselTwrName = mPLMVesselTwrName
        End Get
        Set(value As String)
            mPLMVesselTwrName = value
        End Set
    End Property

    Public Property [CaseName]() As String
        Get
            CaseName = mstrCaseName
        End Get
        Set(value As String)
            mstrCaseName = value

            ' The case name is registered in the case list, skipping duplicates in the same way
            ' TwrName does for towers.
            strCaseNameInTwr = value
        End Set
    End Property

    Public Property [TwrNameOriginal]() As String
        Get
            [TwrNameOriginal] = mTwrNameOriginal
        End Get
        Set(value As String)
            mTwrNameOriginal = value
        End Set
    End Property
    Public Property [CaseNameOriginal]() As String
        Get
            [CaseNameOriginal] = mstrCaseNameOriginal
        End Get
        Set(value As String)
            mstrCaseNameOriginal = value
        End Set
    End Property
    Public Property [Customer]() As String
        Get
            If Trim(mCustomer) = "" Then
                [Customer] = " "
            Else
                [Customer] = Trim(mCustomer)
            End If
        End Get
        Set(value As String)
            mCustomer = value
        End Set
    End Property
    Public Property [EndUser]() As String
        Get
            If Trim(mEndUser) = "" Then
                [EndUser] = " "
            Else
                [EndUser] = Trim(mEndUser)
            End If
        End Get
        Set(value As String)
            mEndUser = value
        End Set
    End Property

    Public Property [YearCreated]() As Short
        Get

            If IsNothing(mYearCreated) Then
                [YearCreated] = CShort(Year(Now))
            Else
                [YearCreated] = mYearCreated
            End If
        End Get
        Set(value As Short)
            mYearCreated = value
        End Set
    End Property

    Public Property MonthCreated() As Short
        Get
            If IsNothing(mMonthCreated) Then
                MonthCreated = CShort(Month(Now))
            Else
                MonthCreated = mMonthCreated
            End If
        End Get
        Set(value As Short)
            mMonthCreated = value
        End Set
    End Property
    Public Property DayCreated() As Short
        Get
            If IsNothing(mDayCreated) Then
                DayCreated = CShort(Microsoft.VisualBasic.DateAndTime.Day(Now))
            Else
                DayCreated = mDayCreated
            End If
        End Get
        Set(value As Short)
            mDayCreated = value
        End Set
    End Property
    Public Sub SetQuoteComment(ByVal intIndex As Short, ByVal strComm As String)
        ' Index 0 lands in slot 1, so an index of 9 or more, or below -1, raises an out-of-range
        ' error.
        mQtComments(intIndex + 1) = strComm
    End Sub
    Public Function GetQuoteComment(ByVal intIndex As Short) As String
        Dim strTemp As String
        ' Appending 80 spaces and keeping the left 80 characters gives a fixed-width field. "Note"
        ' becomes "Note" plus 76 spaces, a longer comment is cut at 80 characters, and an unset
        ' slot gives 80 spaces.
        strTemp = mQtComments(intIndex + 1) & Space(80)
        GetQuoteComment = Microsoft.VisualBasic.Left(strTemp, 80)
    End Function
    Public Function GetOutputComment(ByVal intIndex As Short) As String
        Dim strTemp As String
        strTemp = mCaseComment(intIndex + 1) & Space(80)
        GetOutputComment = Microsoft.VisualBasic.Left(strTemp, 80)
    End Function
    Public Sub SetOutputComment(ByVal intIndex As Short, ByVal strComm As String)
        mCaseComment(intIndex + 1) = strComm
        ' Only the first output comment is checked. A trimmed value of exactly "None" is stored as
        ' a single space, so GetOutputComment(0) then returns 80 spaces.
        If intIndex = 0 And Trim(strComm) = "None" Then
            mCaseComment(intIndex + 1) = " "
        End If
    End Sub

    Public Sub New()
        ' Takes the creation date from the clock at construction, then zeroes the design, tower
        ' and case counts so the lists start empty.
        YearCreated = CShort(Year(Now))
        MonthCreated = CShort(Month(Now))
        DayCreated = CShort(Microsoft.VisualBasic.DateAndTime.Day(Now))
        ResetDesigns()
        ResetCasesAndTowers()
    End Sub


    Sub ResetDesigns()
        Dim intCount As Short
        mintTotalDesigns = 0
        ' Only the count and the two flag arrays are reset; names already in mstrDesignNames stay
        ' in place. Lookups are bounded by the new count, but slot 0 is still read by
        ' isMultiDesign, isDesignStillInCase and RenameDesign.
        For intCount = 0 To 199
            misDesignUsedInOtherCases(intCount) = CStr(False)
            misDesignUsedInCurrentCase(intCount) = CStr(False)
        Next intCount
    End Sub
    Sub ResetCasesAndTowers()
        ' Old tower and case names remain in the arrays. The searches only look at slots 1 up to
        ' the count, so these names are skipped and are overwritten as new names are added;
        ' strTwrNameI and strCaseNameInTwrI can still read them.
        mintTotalTowers = 0
        mintTotalCasesInTwr = 0
    End Sub
    Default Public WriteOnly Property [isDesignUsedInOtherCases](ByVal mstrDesignName As String) As Boolean
        'SET DESIGN USED IN OTHER CASES (MULTI)
        Set(ByVal value As Boolean)
            If mstrDesignName <> "" Then
                'REPLACE EXISTING VALUE
                Dim intCount As Short
                ' The search starts at slot 1, so a design placed in slot 0 through strDesignName
                ' is never matched here and would be appended again.
                For intCount = 1 To mintTotalDesigns
                    If mstrDesignNames(intCount) = mstrDesignName Then
                        misDesignUsedInOtherCases(intCount) = CStr(value)
                        Exit Property
                    End If
                Next intCount
                'IF THERE WAS NO EXISTING VALUE THEN ADD VALUE TO ARRAY
                intCount = CShort(mintTotalDesigns + 1)
                ' Writing through strDesignName raises mintTotalDesigns to the new slot. For
                ' example, with designs A and B in slots 1 and 2, setting this flag for C writes C
                ' to slot 3 and the count becomes 3.
                [strDesignName](intCount) = mstrDesignName
                misDesignUsedInOtherCases(intCount) = CStr(value)
            End If
        End Set
    End Property
    Public WriteOnly Property [isDesignUsedInCurrentCase](ByVal mstrDesignName As String) As Boolean
        'SET DESIGN USED IN QUOTE (COLLAPSE)
        Set(ByVal value As Boolean)
            If mstrDesignName <> "" Then
                'REPLACE EXISTING VALUE
                Dim intCount As Short
                For intCount = 1 To mintTotalDesigns
                    If mstrDesignNames(intCount) = mstrDesignName Then
                        misDesignUsedInCurrentCase(intCount) = CStr(value)
                        Exit Property
                    End If
                Next intCount
                'IF THERE WAS NO EXISTING VALUE THEN ADD VALUE TO ARRAY
                intCount = CShort(mintTotalDesigns + 1)
                [strDesignName](intCount) = mstrDesignName
                misDesignUsedInCurrentCase(intCount) = CStr(value)
            End If
        End Set
    End Property
    Sub RenameDesign(ByVal strOldName As String, ByVal strNewName As String)
        Dim intCount As Short
        'SET DESIGN NAME
        For intCount = 0 To mintTotalDesigns
            ' Only the first matching slot, searched from 0, is renamed. Its usage flags stay in
            ' that slot and so follow the new name; an unknown old name changes nothing.
            If mstrDesignNames(intCount) = strOldName Then
                mstrDesignNames(intCount) = strNewName
                Exit For
            End If
        Next intCount
    End Sub
    Public Property [strDesignName](ByVal intDesignIndex As Short) As String
        Get
            ' Indexes of 200 or more read as "" without touching the array; a negative index
            ' raises an out-of-range error.
            If intDesignIndex < 200 Then
                'GET DESIGN NAME
                strDesignName = mstrDesignNames(intDesignIndex)
            Else
                strDesignName = ""
            End If
        End Get
        Set(ByVal value As String)
            ' Nothing checks this index: above 200 it raises an error. An index beyond the current
            ' count raises mintTotalDesigns to it, so any skipped slots join the counted range
            ' with whatever names they already hold.
            mstrDesignNames(intDesignIndex) = value
            If mintTotalDesigns < intDesignIndex Then mintTotalDesigns = intDesignIndex
        End Set
    End Property

    Public Property [isDateConversion]() As Boolean
        Get
            isDateConversion = misDateConversion
        End Get
        Set(value As Boolean)
            misDateConversion = value
        End Set
    End Property

    Public Property [isDesignConversion]() As Boolean
        Get
            isDesignConversion = misDesignConversion
        End Get
        Set(value As Boolean)
            misDesignConversion = value
        End Set
    End Property
    Public ReadOnly Property [isMultiDesign](ByVal strDName As String) As Boolean
        Get
            Dim intCount As Short
            isMultiDesign = False
            ' The scan includes slot 0 and stops at the first slot that has the name and a "True"
            ' flag. A name stored in several slots therefore counts if any one of its slots is
            ' flagged.
            For intCount = 0 To mintTotalDesigns
                If mstrDesignNames(intCount) = strDName Then
                    If CBool(misDesignUsedInOtherCases(intCount)) = True Then
                        isMultiDesign = True
                        Exit For
                    End If
                End If
            Next intCount
        End Get
    End Property
    Public ReadOnly Property [isDesignStillInCase](ByVal strDName As String) As Boolean
        Get
            Dim intCount As Short
            isDesignStillInCase = False
            For intCount = 0 To mintTotalDesigns
                If mstrDesignNames(intCount) = strDName Then
                    If CBool(misDesignUsedInCurrentCase(intCount)) = True Then
                        isDesignStillInCase = True
                        Exit For
                    End If
                End If
            Next intCount
        End Get
    End Property

    Public WriteOnly Property [strTwrName]() As String
        Set(value As String)
            ' The count check only skips the search when the list is empty. An existing name
            ' leaves the list unchanged, and a new name goes in the next slot; adding T1, T2 and
            ' then T1 again leaves a count of 2.
            If mintTotalTowers > 0 Then
                Dim i As Short
                'search aray
                For i = 1 To mintTotalTowers
                    If strTwrNames(i) = value Then Exit Property
                Next i
            End If
            'add value
            mintTotalTowers += CShort(1)
            strTwrNames(mintTotalTowers) = value
        End Set
    End Property

    Public ReadOnly Property [strTwrNameI](ByVal intIndex As Short) As String
        Get
            ' Reads the raw slot without checking it against intTotalTowers. Indexes above the
            ' count can return Nothing or a name left from before ResetCasesAndTowers.
            strTwrNameI = strTwrNames(intIndex)
        End Get
    End Property

    Public WriteOnly Property [strCaseNameInTwr]() As String
        Set(value As String)
            If mintTotalCasesInTwr > 0 Then
                Dim i As Short
                'search aray
                For i = 1 To mintTotalCasesInTwr
                    If strCaseNamesInTwr(i) = value Then Exit Property
                Next i
            End If
            'add value
            mintTotalCasesInTwr += CShort(1)
            strCaseNamesInTwr(mintTotalCasesInTwr) = value
        End Set
    End Property

    Public ReadOnly Property [strCaseNameInTwrI](ByVal intIndex As Short) As String
        Get
            strCaseNameInTwrI = strCaseNamesInTwr(intIndex)
        End Get
    End Property

    Public Function isCaseNameInTwr(ByVal strCaseName As String) As Boolean
        Dim i As Short
        isCaseNameInTwr = False
        '=============================================
        For i = 1 To mintTotalCasesInTwr
            ' A linear scan of slots 1 up to the count, using an exact = comparison and stopping
            ' at the first hit.
            If strCaseNamesInTwr(i) = strCaseName Then
                isCaseNameInTwr = True
                Exit For
            End If
        Next i
    End Function
    Public Function isTowerName(ByVal strTwrName As String) As Boolean
        Dim i As Short
        isTowerName = False
        '=============================================
        For i = 1 To mintTotalTowers
            If strTwrNames(i) = strTwrName Then
                isTowerName = True
                Exit For
            End If
        Next i
    End Function
    Public Property [intTotalTowers]() As Short
        Get
            intTotalTowers = mintTotalTowers
        End Get
        Set(value As Short)
            ' Writing the count directly changes which slots the searches and strTwrName see.
            ' Lowering it hides the names above it and lets them be overwritten; raising it brings
            ' in slots that may hold Nothing or old names.
            mintTotalTowers = value
        End Set
    End Property

    Public Property [intTotalCasesInTwr]() As Short
        Get
            intTotalCasesInTwr = mintTotalCasesInTwr
        End Get
        Set(value As Short)
            mintTotalCasesInTwr = value
        End Set
    End Property

    Private ReadOnly Property [isPLMMode]() As Boolean
        Get
            ' The comparison uses = without trimming, so only the exact text "NONE" keeps PLM mode
            ' off.
            If [strFolderMain] = "NONE" Then
                [isPLMMode] = False
            Else
                [isPLMMode] = True
            End If
        End Get
    End Property
    Public ReadOnly Property strQuoteOutputText() As String
        Get
            ' The order number takes priority, then strFolderI in PLM mode, then the quote number,
            ' which reads " " when unset.
            If isOrder = True Then
                strQuoteOutputText = Trim(OrderNumber)
            Else
                If isPLMMode = True Then
                    strQuoteOutputText = strFolderI
                Else
                    strQuoteOutputText = strQuoteNumber
                End If
            End If
        End Get
    End Property
    Public ReadOnly Property [isOrder]() As Boolean
        Get
            Dim strTemp As String
            '=====================================
            strTemp = ""
            isOrder = False
            'INQUIRY MODE IN PLM
            If isPLMMode = True Then
                ' In PLM mode the quote is an order unless the folder type is "INQUIRY" or
                ' "VESSEL" and strFolderI is not empty. For example, type "INQUIRY" with
                ' strFolderI "Q7" is not an order, so strQuoteOutputText shows "Q7"; any other
                ' folder type makes it an order.
                If [strFolderType] = "INQUIRY" Or [strFolderType] = "VESSEL" Then
                    strTemp = [strFolderI]
                End If
                'STAND ALONE
                If strTemp = "" Then isOrder = True
            Else
                ' OrderNumber returns " " when blank and Trim turns that into "", so a blank
                ' number, "XXX" or "None" all mean no order. A value of "  4521 " becomes "4521"
                ' and marks an order.
                strTemp = Trim(OrderNumber)
                If strTemp <> "XXX" And strTemp <> "None" And strTemp <> "" Then
                    isOrder = True
                End If
            End If
        End Get
    End Property
End Class
