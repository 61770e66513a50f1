' Every public property here reads or writes one private backing field with the same name plus an
' m prefix, and no property touches any other field. There is no constructor, so the strings start
' as Nothing, the Boolean flags as False and the language number as 0. Each value keeps the last
' one written for the life of the instance, so callers may set and read them in any order.
Option Explicit On
'***************************************
''' <summary>
''' Holds settings shared across the program as plain fields. No setter validates a value or raises
''' a change event, so readers only see a new value the next time they read it.
''' </summary>
Public Class GlobalInfo
    '***************************************
    '/// Class of variable that can be changed by the accessed
    '/// program.  It is inteded to protect key variables in the
    '/// primary class "Application".
    '***************************************


    'private values
    Private mstrActiveFileName As String
    ''' <summary>
    ''' Kept apart from mstrActiveFileName and mstrWorkingFileNameDHMT. Writing one of these three
    ''' file names never updates the others, so a caller that needs them in step must set each one.
    ''' </summary>
    Private mstrWorkingFileName As String
    Private mstrWorkingFileNameDHMT As String
    Private mstrVersionNumber As String
    Private mstrKGDesignPath As String
    ''' <summary>
    ''' Held as a Short, so the language number must lie between -32768 and 32767; it reads 0 until
    ''' a caller assigns it.
    ''' </summary>
    Private mintLanguageID As Short
    Private misMetricDefaultUnits As Boolean

    ''' <summary>
    ''' Each access flag below starts False and changes only when its own property is set, so a flag
    ''' that is never assigned reads False for the whole run.
    ''' </summary>
    Private misKatamaxAccess As Boolean
    Private misDoublePocketAccess As Boolean
    Private misKOYHEAccess As Boolean
    Private misKGHPAccess As Boolean
    Private mis6PassAccess As Boolean
    Private misSFAccess As Boolean
    Private misMESpecialAccess As Boolean
    Private misKittelAccess As Boolean
    Private misDividingWallAccess As Boolean
    Private misRandDAccess As Boolean
    Private misA4Paper As Boolean
    Private misHighInput As Boolean
    Private misImport As Boolean
    Private misLargeFonts As Boolean
    Private misPLMMode As Boolean
    Private misReadOnly As Boolean

    'public properties
    Public Property isDividingWallAccess() As Boolean
        Get
            ' Assigning to the property name inside Get sets the value that Get returns. Every
            ' property in this class uses this form and returns its backing field unchanged.
            isDividingWallAccess = misDividingWallAccess
        End Get
        Set(value As Boolean)
            misDividingWallAccess = value
        End Set
    End Property
    Public Property isRandDAccess() As Boolean
        Get
            isRandDAccess = misRandDAccess
        End Get
        Set(value As Boolean)
            misRandDAccess = value
        End Set
    End Property
    Public Property isKGHPAccess() As Boolean
        Get
            isKGHPAccess = misKGHPAccess
        End Get
        Set(value As Boolean)
            misKGHPAccess = value
        End Set
    End Property
    Public Property isKOYHEAccess() As Boolean
        Get
            isKOYHEAccess = misKOYHEAccess
        End Get
        Set(value As Boolean)
            misKOYHEAccess = value
        End Set
    End Property
    Public Property isKatamaxAccess() As Boolean
        Get
            isKatamaxAccess = misKatamaxAccess
        End Get
        Set(value As Boolean)
            misKatamaxAccess = value
        End Set
    End Property
    Public Property isDoublePocketAccess() As Boolean
        Get
            isDoublePocketAccess = misDoublePocketAccess
        End Get
        Set(value As Boolean)
            misDoublePocketAccess = value
        End Set
    End Property
    Public Property is6PassAccess() As Boolean
        Get
            is6PassAccess = mis6PassAccess
        End Get
        Set(value As Boolean)
            mis6PassAccess = value
        End Set
    End Property
    Public Property isSFAccess() As Boolean
        Get
            isSFAccess = misSFAccess
        End Get
        Set(value As Boolean)
            misSFAccess = value
        End Set
    End Property
    Public Property isMESpecialAccess() As Boolean
        Get
            isMESpecialAccess = misMESpecialAccess
        End Get
        Set(value As Boolean)
            misMESpecialAccess = value
        End Set
    End Property
    Public Property isKittelAccess() As Boolean
        Get
            isKittelAccess = misKittelAccess
        End Get
        Set(value As Boolean)
            misKittelAccess = value
        End Set
    End Property

    ''' <summary>
    ''' The flags from here down are independent of the access flags above; setting one never
    ''' changes another.
    ''' </summary>
    Public Property isA4Paper() As Boolean
        Get
            isA4Paper = misA4Paper
        End Get
        Set(value As Boolean)
            misA4Paper = value
        End Set
    End Property
    Public Property isHighInput() As Boolean
        Get
            isHighInput = misHighInput
        End Get
        Set(value As Boolean)
            misHighInput = value
        End Set
    End Property
    Public Property isImport() As Boolean
        Get
            isImport = misImport
        End Get
        Set(value As Boolean)
            misImport = value
        End Set
    End Property
    Public Property isLargeFonts() As Boolean
        Get
            isLargeFonts = misLargeFonts
        End Get
        Set(value As Boolean)
            misLargeFonts = value
        End Set
    End Property
    Public Property isPLMMode() As Boolean
        Get
            isPLMMode = misPLMMode
        End Get
        Set(value As Boolean)
            misPLMMode = value
        End Set
    End Property
    Public Property isReadOnly() As Boolean
        Get
            ' The flag is only recorded: nothing in this class stops the other setters while it is
            ' True.
            isReadOnly = misReadOnly
        End Get
        Set(value As Boolean)
            misReadOnly = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here maps this number to a language; the Short is only stored and returned.
    ''' </summary>
    Public Property intLanguageID() As Short
        Get
            intLanguageID = mintLanguageID
        End Get
        Set(value As Short)
            mintLanguageID = value
        End Set
    End Property

    Public Property isMetricDefaultUnits() As Boolean
        Get
            isMetricDefaultUnits = misMetricDefaultUnits
        End Get
        Set(value As Boolean)
            misMetricDefaultUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Returned exactly as stored, with no trimming, no separator added and no check that the path
    ''' exists. An unset path reads as Nothing, which VB's = operator treats as equal to "".
    ''' </summary>
    Public Property strKGDesignPath() As String
        Get
            strKGDesignPath = mstrKGDesignPath
        End Get
        Set(value As String)
            mstrKGDesignPath = value
        End Set
    End Property
    Public Property strActiveFileName() As String
        Get
            strActiveFileName = mstrActiveFileName
        End Get
        Set(value As String)
            mstrActiveFileName = value
        End Set
    End Property
    'Public properties

    Public Property strWorkingFileName() As String
        Get
            strWorkingFileName = mstrWorkingFileName
        End Get
        Set(value As String)
            mstrWorkingFileName = value
        End Set
    End Property

    Public Property strWorkingFileNameDHMT() As String
        Get
            strWorkingFileNameDHMT = mstrWorkingFileNameDHMT
        End Get
        Set(value As String)
            mstrWorkingFileNameDHMT = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text, so any comparison of versions made by callers compares characters, not
    ''' numbers.
    ''' </summary>
    Public Property strVersionNumber() As String
        Get
            strVersionNumber = mstrVersionNumber
        End Get
        Set(value As String)
            mstrVersionNumber = value
        End Set
    End Property


End Class
