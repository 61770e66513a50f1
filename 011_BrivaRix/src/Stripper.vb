''' <summary>
''' Describes a stripper column: its name, a tray count, a main-tower tray number, a tray-tower
''' flag, one TwrSection and up to ten TrayPar objects. SetNewTray adds trays in order into 1-based
''' slots, and the default TrayD property reads them back. intTrayNum exposes the same counter that
''' SetNewTray advances.
''' </summary>
Public Class Stripper

    ''' <summary>
    ''' Eleven slots, 0 to 10, which SetNewTray fills from index 1.
    ''' </summary>
    Private m_Trays(10) As TrayPar
    Private c1_Sect As TwrSection

    Private intTrayCount As Short
    Private s_Name As String
    ''' <summary>
    ''' Kept apart from intTrayCount; nothing here ties the two values together.
    ''' </summary>
    Private intNumberOfTrays As Short
    Private intMainTwrBasTray As Short
    Private bl_isTrayTower As Boolean


    Public Property NumberOfTrays() As Short
        Get
            NumberOfTrays = intNumberOfTrays
        End Get
        Set(ByVal Value As Short)
            intNumberOfTrays = Value
        End Set
    End Property

    Public Property MainTwrBasTray() As Short
        Get
            MainTwrBasTray = intMainTwrBasTray
        End Get
        Set(ByVal Value As Short)
            intMainTwrBasTray = Value
        End Set
    End Property

    Public Property TwrName() As String
        Get
            TwrName = s_Name
        End Get
        Set(ByVal Value As String)
            s_Name = Value
        End Set
    End Property

    Public Property intTrayNum() As Short
        Get
            intTrayNum = Me.intTrayCount
        End Get
        Set(ByVal Value As Short)
            ' Setting the counter changes which slot the next SetNewTray call fills. After setting
            ' 3, the next call creates a tray in slot 4.
            Me.intTrayCount = Value
        End Set
    End Property

    Default Public ReadOnly Property TrayD(ByVal intI As Short) As TrayPar
        Get
            ' A negative index is sent to slot 0, which SetNewTray never fills. Other indices are
            ' passed to the array as given.
            If intI < 0 Then
                TrayD = m_Trays(0)
            Else
                TrayD = m_Trays(intI)
            End If
        End Get
    End Property

    Public Sub SetNewTray()
        ' The count rises on every call, but a tray is only created while the count stays
        ' at most 10. So slots 1 to 10 get trays, and later calls only raise the count.
        Me.intTrayCount = Me.intTrayCount + 1S
        If Me.intTrayCount <= 10 Then
            Me.m_Trays(Me.intTrayCount) = New TrayPar
        End If
    End Sub

    Public Property SectD() As TwrSection
        Get
            SectD = Me.c1_Sect
        End Get
        Set(ByVal Value As TwrSection)
            Me.c1_Sect = Value
        End Set
    End Property

    Public Sub SetNewSection()
        ' Replaces any section held here with a new empty one, so the previous object is no longer
        ' reachable through SectD.
        Me.c1_Sect = New TwrSection
    End Sub

    Public Property isTrayTower() As Boolean
        Get
            isTrayTower = bl_isTrayTower
        End Get
        Set(ByVal Value As Boolean)
            bl_isTrayTower = Value
        End Set
    End Property


End Class
