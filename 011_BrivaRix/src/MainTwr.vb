' Holds one tower's data in three fixed arrays of strippers, trays and sections. Each array is
' filled from index 1 by a SetNew method that advances a counter and creates an object at the new
' index, so slot 0 stays unused. The stripper and tray counters are separate from
' NumberOfStrippers and NumberOfTrays, which callers set themselves. The section counter is the
' same field NumberOfSections reads and writes. JoinSections and DivideSection reshape the section
' list in place, shifting entries with copyParams and reading tray heat rates through TrayD.
Option Strict Off
Option Explicit On

Public Class MainTwr
    Private m_strSimName As String
    Private m_strSimType As String
    Private m_numTotalTrays As Short
    Private m_intNumSect As Short
    Private m_intNumStrips As Short
    Private m_Reflux As Boolean
    Private m_TrayTow As Boolean
    Private m_tabStrips(10) As Stripper
    Private m_intCurStrip As Short
    Private m_tabTrays(200) As TrayPar
    Private m_tabSects(25) As TwrSection
    Private m_intCurTray As Short

    Public Property NumberOfTrays() As Short
        Get
            NumberOfTrays = m_numTotalTrays
        End Get
        Set(ByVal Value As Short)
            m_numTotalTrays = Value
        End Set
    End Property

    Public Property NumberOfSections() As Short
        Get
            NumberOfSections = m_intNumSect
        End Get
        Set(ByVal Value As Short)
            m_intNumSect = Value
        End Set
    End Property

    Public Property NumberOfStrippers() As Short
        Get
            NumberOfStrippers = m_intNumStrips
        End Get
        Set(ByVal Value As Short)
            m_intNumStrips = Value
        End Set
    End Property

    ''' <summary>
    ''' Index of the last stripper created; SetNewStripper fills the slot after it, so setting this
    ''' moves where the next stripper goes.
    ''' </summary>
    Public Property intStripperNum() As Short
        Get
            intStripperNum = m_intCurStrip
        End Get
        Set(ByVal Value As Short)
            m_intCurStrip = Value
        End Set
    End Property

    ''' <summary>
    ''' Index of the last tray created; SetNewTray fills the slot after it, so setting this moves
    ''' where the next tray goes.
    ''' </summary>
    Public Property intTrayNum() As Short
        Get
            intTrayNum = m_intCurTray
        End Get
        Set(ByVal Value As Short)
            m_intCurTray = Value
        End Set
    End Property
    ' Tower name
    Public Property TwrName() As String
        Get
            TwrName = m_strSimName
        End Get
        Set(ByVal Value As String)
            m_strSimName = Value
        End Set
    End Property
    Public Property TwrType() As String
        Get
            TwrType = m_strSimType
        End Get
        Set(ByVal Value As String)
            m_strSimType = Value
        End Set
    End Property

    Public Property isReflux() As Boolean
        Get
            isReflux = m_Reflux
        End Get
        Set(ByVal Value As Boolean)
            m_Reflux = Value
        End Set
    End Property

    Public Property isTrayTower() As Boolean
        Get
            isTrayTower = m_TrayTow
        End Get
        Set(ByVal Value As Boolean)
            m_TrayTow = Value
        End Set
    End Property

    ''' <summary>
    ''' Default member, so a MainTwr can be indexed directly to reach a stripper at the index
    ''' SetNewStripper gave it.
    ''' </summary>
    Default Public ReadOnly Property StripperD(ByVal intI As Short) As Stripper
        Get
            StripperD = m_tabStrips(intI)
        End Get
    End Property

    ''' <summary>
    ''' Advances before storing, so the first call fills index 1; the array has slots 0 to 10.
    ''' </summary>
    Public Sub SetNewStripper()
        m_intCurStrip = m_intCurStrip + 1
        m_tabStrips(m_intCurStrip) = New Stripper
    End Sub

    Public ReadOnly Property TrayD(ByVal intI As Short) As TrayPar
        Get
            ' An index above 200 returns Nothing instead of throwing.
            If intI > 200 Then
                TrayD = Nothing
            Else
                TrayD = m_tabTrays(intI)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Advances before storing, so the first call fills index 1 of the 0 to 200 tray array.
    ''' </summary>
    Public Sub SetNewTray()
        m_intCurTray = m_intCurTray + 1
        m_tabTrays(m_intCurTray) = New TrayPar
    End Sub

    Public ReadOnly Property SectD(ByVal intI As Short) As TwrSection
        Get
            SectD = m_tabSects(intI)
        End Get
    End Property

    ''' <summary>
    ''' Uses the section count itself as the cursor, so each call also raises NumberOfSections by
    ''' one.
    ''' </summary>
    Public Sub SetNewSection()
        m_intNumSect = m_intNumSect + 1
        m_tabSects(m_intNumSect) = New TwrSection
    End Sub

    ''' <summary>
    ''' Merges section N+1 into section N, then closes the gap by moving every later section down
    ''' one slot and lowering the count.
    ''' </summary>
    Public Sub JoinSections(ByVal intUpperSectionNumber As Short)
        Dim J As Short
        Dim refTowSect As TwrSection

        refTowSect = m_tabSects(intUpperSectionNumber)
        With refTowSect
            ' Extends by the second section's tray count, e.g. trays 1 to 6 plus a 4-tray section
            ' gives a last tray of 10.
            .intLastTray = refTowSect.intLastTray + m_tabSects(intUpperSectionNumber + 1).intNumberOfTrays
            ' A first section with type above 2 takes the second section's type; a type of 2 or
            ' less is kept.
            If .intType > 2 Then .intType = m_tabSects(intUpperSectionNumber + 1).intType
            .isHeatStream = .isHeatStream Or m_tabSects(intUpperSectionNumber + 1).isHeatStream
            ' Reflux always comes from the second section, replacing the first section's setting.
            .isReflux = m_tabSects(intUpperSectionNumber + 1).isReflux
            ' Stream names are filled only where the first section has none, so its own names win.
            If .LiqFeedName = "" Then .LiqFeedName = m_tabSects(intUpperSectionNumber + 1).LiqFeedName
            If .LiqProductName = "" Then .LiqProductName = m_tabSects(intUpperSectionNumber + 1).LiqProductName
            If .VapFeedName = "" Then .VapFeedName = m_tabSects(intUpperSectionNumber + 1).VapFeedName
            If .VapProductName = "" Then .VapProductName = m_tabSects(intUpperSectionNumber + 1).VapProductName
            If .WaterStrName = "" Then .WaterStrName = m_tabSects(intUpperSectionNumber + 1).WaterStrName


        End With


        ' Ascending order copies each section down before its slot is overwritten, e.g. with 5
        ' sections and N = 2, section 4 goes to 3, then 5 to 4. Values are copied field by field
        ' into existing objects, so the last old slot keeps its object until SetNewSection
        ' replaces it.
        For J = intUpperSectionNumber + 2 To m_intNumSect
            copyParams(J, J - 1)
        Next J
        m_intNumSect = m_intNumSect - 1
    End Sub

    ''' <summary>
    ''' Splits section N so its first intNewTrays trays stay in N and the rest form a new section
    ''' N+1, after shifting later sections up one slot.
    ''' </summary>
    Public Sub DivideSection(ByVal intSectionNumber As Short, ByVal intNewTrays As Short)
        Dim J As Short
        SetNewSection()
        ' Descending order reads each source before it is overwritten; when N was the last section
        ' the loop does not run and N+1 is the fresh object.
        For J = m_intNumSect To intSectionNumber + 2 Step -1
            copyParams(J - 1, J)
        Next J
        With m_tabSects(intSectionNumber + 1)
            ' The original last tray must be read before it is shortened, e.g. trays 5 to 14 split
            ' with 4 new trays gives 5 to 8 and 9 to 14.
            .intLastTray = m_tabSects(intSectionNumber).intLastTray
            m_tabSects(intSectionNumber).intLastTray = m_tabSects(intSectionNumber).intFirstTray + intNewTrays - 1
            .intFirstTray = m_tabSects(intSectionNumber).intLastTray + 1
            
            ' The new section inherits a type above 2; otherwise it gets 3.
            If m_tabSects(intSectionNumber).intType > 2 Then
                .intType = m_tabSects(intSectionNumber).intType
            Else
                .intType = 3
            End If
            .isHeatStream = False
            ' Trays are searched only when the original section had a heat stream; any tray with a
            ' nonzero HeatRate in the new range marks it.
            If m_tabSects(intSectionNumber).isHeatStream Then
                For J = .intFirstTray To .intLastTray
                    If TrayD(J).HeatRate Then .isHeatStream = True
                Next J
            End If
            .isReflux = m_tabSects(intSectionNumber).isReflux

            ' The new section starts with no feeds, draws or pumparounds; only the liquid product
            ' moves over from section N.
            .LiqFeedName = ""
            .VapProductName = ""
            .VapFeedName = ""
            .WaterStrName = ""
            .StripFeedName = ""
            .StripProdName = ""
            .isPumparoundDown = False
            .isPumparoundIn = False
            .isPumparoundOut = False
            .Feed2Name = ""
            .LiqProductName = m_tabSects(intSectionNumber).LiqProductName
        End With

        ' Section N keeps its feeds but gives up reflux and liquid product, has its type capped at
        ' 3 and rechecks heat over its shortened range.
        With m_tabSects(intSectionNumber)
            If .intType > 3 Then .intType = 3

            If .isHeatStream Then
                .isHeatStream = False
                For J = .intFirstTray To .intLastTray
                    If TrayD(J).HeatRate Then .isHeatStream = True
                Next J
            End If
            .isReflux = False
            .LiqProductName = ""
        End With
    End Sub


    ''' <summary>
    ''' Copies every listed field between two existing section objects rather than swapping
    ''' references, so each slot keeps its own object.
    ''' </summary>
    Private Sub copyParams(ByVal intFromSection As Short, ByVal intToSection As Short)
        With m_tabSects(intToSection)

            .Feed2Name = m_tabSects(intFromSection).Feed2Name
            .intFirstTray = m_tabSects(intFromSection).intFirstTray
            .intLastTray = m_tabSects(intFromSection).intLastTray
            .intTrayWithMaxLiquid = m_tabSects(intFromSection).intTrayWithMaxLiquid
            .intTrayWithMaxVapor = m_tabSects(intFromSection).intTrayWithMaxVapor
            .intType = m_tabSects(intFromSection).intType
            .isHeatStream = m_tabSects(intFromSection).isHeatStream
            .isPumparoundDown = m_tabSects(intFromSection).isPumparoundDown
            .isPumparoundIn = m_tabSects(intFromSection).isPumparoundIn
            .isPumparoundOut = m_tabSects(intFromSection).isPumparoundOut
            .isReflux = m_tabSects(intFromSection).isReflux
            .LiqFeedName = m_tabSects(intFromSection).LiqFeedName
            .LiqProductName = m_tabSects(intFromSection).LiqProductName
            .StripFeedName = m_tabSects(intFromSection).StripFeedName
            .StripProdName = m_tabSects(intFromSection).StripProdName
            .VapFeedName = m_tabSects(intFromSection).VapFeedName
            .VapProductName = m_tabSects(intFromSection).VapProductName

            .WaterStrName = m_tabSects(intFromSection).WaterStrName
        End With
    End Sub

End Class
