Partial Public Class clsQinfo

    ' The reading half: each property takes a sorted position, as the list shows it, and returns
    ' the record its Set* member stored for the line at that position.

    Public ReadOnly Property strQuoteNumber(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).strQuoteNumber
        End Get
    End Property

    Public ReadOnly Property strRevision(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).strRevision
        End Get
    End Property

    Public ReadOnly Property strUserID(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).strUserID
        End Get
    End Property

    Public Property DayCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).DayCreated
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).DayCreated = Value
        End Set
    End Property

    Public Property MonthCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).MonthCreated
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).MonthCreated = Value
        End Set
    End Property

    Public Property YearCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).YearCreated
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).YearCreated = Value
        End Set
    End Property

    Public Property DayModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).DayModified
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).DayModified = Value
        End Set
    End Property

    Public Property MonthModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).MonthModified
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).MonthModified = Value
        End Set
    End Property

    Public Property YearModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(SortQPointer(intQIndex)).YearModified
        End Get
        Set(ByVal Value As Short)
            QLine(SortQPointer(intQIndex)).YearModified = Value
        End Set
    End Property

    Public ReadOnly Property Customer(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).Customer
        End Get
    End Property

    Public ReadOnly Property CustomerReference(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).CustomerReference
        End Get
    End Property

    Public ReadOnly Property EndUser(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).EndUser
        End Get
    End Property

    Public ReadOnly Property Order(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).Order
        End Get
    End Property

    Public ReadOnly Property TowerName(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).TowerName
        End Get
    End Property

    Public ReadOnly Property CaseName(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).CaseName
        End Get
    End Property

    Public ReadOnly Property EquipType(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).EquipType
        End Get
    End Property

    Public ReadOnly Property TxFileName(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).TxFileName
        End Get
    End Property

    Public ReadOnly Property FolderV(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).FolderV
        End Get
    End Property

    Public ReadOnly Property FolderI(ByVal intQIndex As Short) As String
        Get
            Return QLine(SortQPointer(intQIndex)).FolderI
        End Get
    End Property

End Class
