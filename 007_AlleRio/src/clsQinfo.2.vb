Partial Public Class clsQinfo

    ' The reading half: each property returns the record its Set* member stored for that line.

    Public ReadOnly Property strQuoteNumber(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).strQuoteNumber
        End Get
    End Property

    Public ReadOnly Property strRevision(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).strRevision
        End Get
    End Property

    Public ReadOnly Property strUserID(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).strUserID
        End Get
    End Property

    Public Property DayCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).DayCreated
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).DayCreated = Value
        End Set
    End Property

    Public Property MonthCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).MonthCreated
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).MonthCreated = Value
        End Set
    End Property

    Public Property YearCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).YearCreated
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).YearCreated = Value
        End Set
    End Property

    Public Property DayModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).DayModified
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).DayModified = Value
        End Set
    End Property

    Public Property MonthModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).MonthModified
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).MonthModified = Value
        End Set
    End Property

    Public Property YearModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).YearModified
        End Get
        Set(ByVal Value As Short)
            QLine(intQIndex).YearModified = Value
        End Set
    End Property

    Public ReadOnly Property Customer(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).Customer
        End Get
    End Property

    Public ReadOnly Property CustomerReference(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).CustomerReference
        End Get
    End Property

    Public ReadOnly Property EndUser(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).EndUser
        End Get
    End Property

    Public ReadOnly Property Order(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).Order
        End Get
    End Property

    Public ReadOnly Property TowerName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).TowerName
        End Get
    End Property

    Public ReadOnly Property CaseName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).CaseName
        End Get
    End Property

    Public ReadOnly Property EquipType(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).EquipType
        End Get
    End Property

    Public ReadOnly Property TxFileName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).TxFileName
        End Get
    End Property

    Public ReadOnly Property FolderV(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).FolderV
        End Get
    End Property

    Public ReadOnly Property FolderI(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).FolderI
        End Get
    End Property

End Class
