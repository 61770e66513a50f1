' Holds one simulation case: towers, streams and temperature cuts in fixed arrays, plus the unit
' IDs for temperature, pressure, mass rate and density. Each collection is filled from index 1
' upward, and its counter names the last used slot, so slot 0 stays empty. SetNewTower adds
' towers, which are read through the default TowerP indexer. intFindStream and intFindCut look up
' streams and cuts by name, can append a new entry when the name is absent, and return its index,
' or 0 when nothing is found. Callers then pass that index to StreamP and CutX.
Option Strict Off
Option Explicit On

Public Class SimCase
    Private fintNumberOfTowers As Short 'total number of towers
    Private fintNumberOfStreams As Short 'total number of streams

    ''' <summary>
    ''' Bounds are 0 to 20 and slot 0 is never filled, so at most 20 towers fit before an index past
    ''' the bound throws.
    ''' </summary>
    Private farrTowers(20) As MainTwr 'achtung weicher Zugriff !!!
    ''' <summary>
    ''' Used the same way, from slot 1, for up to 200 streams.
    ''' </summary>
    Private farrStreams(200) As StreamPar
    ''' <summary>
    ''' Up to 10 cuts, from slot 1.
    ''' </summary>
    Private farrCuts(10) As CutPar 'Temperaturschnittstellen

    Private fintNumberOfCuts As Short 'Tmax or Tmin for investment cost
    Private fintTempUnitID As Short 'all units can be changed via input files (*.vfb)
    Private fintPresUnitID As Short
    Private fintMasrUnitID As Short
    Private fintDensUnitID As Short

    '**************** TOWER *************
    Public Property intNumberOfTowers() As Short
        Get
            intNumberOfTowers = fintNumberOfTowers
        End Get
        Set(ByVal Value As Short)
            ' Only the counter changes and the array is left as it is; TowerP and SetNewTower rely
            ' on this count.
            fintNumberOfTowers = Value
        End Set
    End Property

    '***************** STREAM *******************

    Public Property intNumberOfStreams() As Short
        Get
            intNumberOfStreams = fintNumberOfStreams
        End Get
        Set(ByVal Value As Short)
            fintNumberOfStreams = Value
        End Set
    End Property

    Public Property intTempUnitID() As Short
        Get
            intTempUnitID = fintTempUnitID
        End Get
        Set(ByVal Value As Short)
            fintTempUnitID = Value
        End Set
    End Property


    Public Property intPresUnitID() As Short
        Get
            intPresUnitID = fintPresUnitID
        End Get
        Set(ByVal Value As Short)
            fintPresUnitID = Value
        End Set
    End Property


    Public Property intMasrUnitID() As Short
        Get
            intMasrUnitID = fintMasrUnitID
        End Get
        Set(ByVal Value As Short)
            fintMasrUnitID = Value
        End Set
    End Property


    Public Property intDensUnitID() As Short
        Get
            intDensUnitID = fintDensUnitID
        End Get
        Set(ByVal Value As Short)
            fintDensUnitID = Value
        End Set
    End Property


    ''' <summary>
    ''' Default property, so a case can be indexed directly, as in sim(1).
    ''' </summary>
    Default Public ReadOnly Property TowerP(ByVal intI As Short) As MainTwr
        Get
            TowerP = farrTowers(intI)
        End Get
    End Property

    Public Sub SetNewTower()
        ' The count is raised before the store, so the first tower lands in slot 1 and a new
        ' tower's index always equals the new count.
        fintNumberOfTowers = fintNumberOfTowers + 1
        farrTowers(fintNumberOfTowers) = New MainTwr()
    End Sub

    Public ReadOnly Property StreamP(ByVal intI As Short) As StreamPar
        Get
            StreamP = farrStreams(intI)
        End Get
    End Property


    Public Function intFindStream(ByVal StreamName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        If fintNumberOfStreams > 0 Then
            For intI As Short = 1 To fintNumberOfStreams
                ' A blank or all-space name never matches; with isSetAsNew it is still appended as
                ' a new stream.
                If Len(Trim(StreamName)) > 0 Then
                    ' Both sides are trimmed, so " B " finds a stream stored as "B". The lowest
                    ' matching index wins.
                    If Trim(farrStreams(intI).StreamName) = Trim(StreamName) Then
                        intFindStream = intI
                        Exit Function
                    End If
                End If
            Next
        End If
        If isSetAsNew Then
            fintNumberOfStreams = fintNumberOfStreams + 1
            farrStreams(fintNumberOfStreams) = New StreamPar
            intFindStream = fintNumberOfStreams
            ' The name is stored untrimmed. For example, with two streams, a new "C" gets index 3
            ' and the count becomes 3.
            farrStreams(fintNumberOfStreams).StreamName = StreamName
        Else
            intFindStream = 0
            Exit Function
        End If

    End Function

    Public Function intFindCut(ByVal CutName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        If fintNumberOfCuts > 0 Then
            For intI As Short = 1 To fintNumberOfCuts
                ' Unlike streams, cut names are compared exactly, without trimming.
                If farrCuts(intI).CutName = CutName Then
                    intFindCut = intI
                    Exit Function
                End If
            Next
        End If

        If isSetAsNew Then
            fintNumberOfCuts = fintNumberOfCuts + 1
            farrCuts(fintNumberOfCuts) = New CutPar
            intFindCut = fintNumberOfCuts
            farrCuts(fintNumberOfCuts).CutName = CutName
        Else
            intFindCut = 0
            Exit Function
        End If

    End Function

    Public Property intNumberOfCuts() As Short
        Get
            intNumberOfCuts = fintNumberOfCuts
        End Get
        Set(ByVal Value As Short)
            ' Only the counter changes; intFindCut scans only up to this count.
            fintNumberOfCuts = Value
        End Set
    End Property


    Public ReadOnly Property CutX(ByVal intI As Short) As CutPar
        Get
            CutX = farrCuts(intI)
        End Get
    End Property



End Class
