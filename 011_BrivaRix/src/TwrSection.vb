''' <summary>
''' Describes one section of a column of trays and turns that description into a classification and
''' into layout rules. The description is a numeric type code, a tray range, the names of the
''' streams attached to the section, and pumparound, reflux and heat flags. A stream is never stored
''' as a flag: each stream isXxx property works it out from whether the matching name is set, while
''' the pumparound, reflux and heat flags are set directly. intSectionType combines the type code
''' with these presence tests to pick one SectionTypes value, and intNumberOfTrays feeds
''' isSectionDividable. The join and divide checks read the same state, so names and flags must be
''' filled in before any of them is called.
''' </summary>
Public Class TwrSection

    ''' <summary>
    ''' Type code read by intSectionType and by both join checks. Only 1 through 6 are recognised,
    ''' and any other value makes intSectionType return 0.
    ''' </summary>
    Private mintType As Short
    ''' <summary>
    ''' With mintLastTray this gives the tray range. A last tray of 0 makes the section count as one
    ''' tray whatever the first tray is.
    ''' </summary>
    Private mintFirstTray As Short
    Private mintLastTray As Short
    ''' <summary>
    ''' These two tray numbers are only stored and returned; nothing here checks them against the
    ''' first and last tray.
    ''' </summary>
    Private mintTrayWithMaxLiquid As Short
    Private mintTrayWithMaxVapor As Short
    ''' <summary>
    ''' Each name being set is what gives the section that stream, so clearing a name removes the
    ''' stream from the classification and from the join and divide checks.
    ''' </summary>
    Private mLiqFeedName As String = Nothing
    Private mVapFeedName As String = Nothing
    Private mFeed2Name As String = Nothing
    Private mLiqProductName As String = Nothing
    Private mVapProductName As String = Nothing
    Private mStripFeedName As String = Nothing
    Private mStripProdName As String = Nothing
    Private mWaterStrName As String = Nothing
    ''' <summary>
    ''' These flags are set by callers, not derived from names. Reflux only chooses between paired
    ''' results such as WithPumparound and WithPumparoundAndReflux, and it never blocks a join or a
    ''' division.
    ''' </summary>
    Private mblnPumparoundIn As Boolean
    Private mblnPumparoundOut As Boolean
    Private mblnPumparoundDown As Boolean
    Private mblnReflux As Boolean
    Private mblnHeatstream As Boolean
    ''' <summary>
    ''' Values are positional from TopBasic = 1, so TopSection is 3 and WithNothing is 12. Inserting
    ''' or reordering a member renumbers every later one and changes the Short values intSectionType
    ''' hands out.
    ''' </summary>
    Enum SectionTypes As Integer
        TopBasic = 1
        TopBasicWithLiqFeed
        TopSection
        TopSectionWithLiqFeed
        TopWithPumparound
        TopWithPumparoundAndReflux
        TopWithPumparoundAndLiqProduct
        TopWithPumparoundLiqProductAndReflux
        TopWithCondenserAndVapProduct
        TopWithCondenserAndLiqProduct
        TopWithCondenserVapAndLiqProduct
        WithNothing
        WithHeatStream
        WithLiqFeed
        WithLiqProduct
        WithLiqProductAndReflux
        WithVapProduct
        WithVapFeed
        WithVapAndLiqProduct
        WithVapLiqProductAndReflux
        WithVapFeedAndLiqProduct
        WithVapFeedLiqProductAndReflux
        WithPumparound
        WithPumparoundAndReflux
        WithPumparoundAndLiqProduct
        WithPumparoundLiqProductAndReflux
        WithPumparoundVapFeedAndLiqProduct
        WithPumparoundVapFeedLiqProductAndReflux
        WithStripper
        WithStripperAndReflux
        WithStripperAndPumparound
        WithStripperPumparoundAndReflux
        BottomSection
        BottomWithLiqFeed
        BottomWithLiqAndVapFeed
        BottomWithVapFeed
        BottomWithHeater
        BottomWithReboiler
        BottomWithFurnace
        WithLiqandVapFeed
        WithLiqFeedandVapProduct
        WithPumparoundDown
    End Enum
    Private Enum SectionKind As Integer
        Basic = 1
        BasicWithLiqFeed
        Section
        SectionWithLiqFeed
        WithPumparound2
        WithPumparoundAndReflux2
        WithPumparoundAndLiqProduct2
    End Enum

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Classifies the section by a fixed order of tests under each type code, returning the first
    ''' match as a Short. Earlier tests hide later ones, so reordering the nested Ifs changes
    ''' results for sections that carry several streams at once.
    ''' </summary>
    Public Function intSectionType() As Short

        Select Case mintType
            ' For type 2 a liquid product decides the branch, and the vapour product is only
            ' looked at when a liquid product exists. Without a liquid product the result is
            ' TopWithCondenserAndVapProduct even if no vapour product name is set.
            Case 2
                If isLiqProduct = True Then
                    If isVapProduct = True Then
                        Return SectionTypes.TopWithCondenserVapAndLiqProduct
                    Else
                        Return SectionTypes.TopWithCondenserAndLiqProduct
                    End If
                Else
                    Return SectionTypes.TopWithCondenserAndVapProduct
                End If
            Case 1
                ' For type 1 pumparound out takes precedence over everything else. Without it, a
                ' last tray of 0 selects the Basic variants and any other last tray selects the
                ' Section variants, each split by liquid feed.
                If isPumparoundOut Then
                    If isLiqProduct = True Then
                        If mblnReflux Then
                            Return SectionTypes.TopWithPumparoundLiqProductAndReflux
                        Else
                            Return SectionTypes.TopWithPumparoundAndLiqProduct
                        End If
                    Else
                        If mblnReflux Then
                            Return SectionTypes.TopWithPumparoundAndReflux
                        Else
                            Return SectionTypes.TopWithPumparound
                        End If
                    End If
                Else
                    If mintLastTray = 0 Then
                        If isLiqFeed Then
                            Return SectionTypes.TopBasicWithLiqFeed
                        Else
                            Return SectionTypes.TopBasic
                        End If
                    Else
                        If isLiqFeed Then
                            Return SectionTypes.TopSectionWithLiqFeed
                        Else
                            Return SectionTypes.TopSection
                        End If
                    End If
                End If

            Case 3
                ' A liquid feed is tested first for type 3, so it hides pumparound, liquid
                ' product, stripper and reflux. Between the two vapour streams, a vapour feed wins
                ' over a vapour product.
                If isLiqFeed = True Then
                    If isVapFeed Then
                        Return SectionTypes.WithLiqandVapFeed
                    ElseIf isVapProduct Then
                        Return SectionTypes.WithLiqFeedandVapProduct
                    Else
                        Return SectionTypes.WithLiqFeed
                    End If
                Else
                    If isPumparoundOut Then ' Pump Around
                        ' isPumparoundDown is only reached when pumparound out is set and there is
                        ' no liquid product. With a liquid product present it is ignored, and the
                        ' result depends on the vapour feed, the stripper product and reflux
                        ' instead.
                        If isLiqProduct Then
                            If isVapFeed Then
                                If isStripProduct Then
                                    If mblnReflux Then
                                        Return SectionTypes.WithStripperPumparoundAndReflux
                                    Else
                                        Return SectionTypes.WithStripperAndPumparound
                                    End If
                                Else
                                    If mblnReflux Then
                                        Return SectionTypes.WithPumparoundVapFeedLiqProductAndReflux
                                    Else
                                        Return SectionTypes.WithPumparoundVapFeedAndLiqProduct
                                    End If
                                End If
                            Else
                                If mblnReflux Then
                                    Return SectionTypes.WithPumparoundLiqProductAndReflux
                                Else
                                    Return SectionTypes.WithPumparoundAndLiqProduct
                                End If
                            End If
                        ElseIf isPumparoundDown Then
                            Return SectionTypes.WithPumparoundDown
                        Else
                            If mblnReflux Then
                                Return SectionTypes.WithPumparoundAndReflux
                            Else
                                Return SectionTypes.WithPumparound
                            End If
                        End If
                    Else
                        If isLiqProduct = True Then
                            If isVapFeed Then
                                ' The stripper product counts only when a liquid product and a
                                ' vapour feed are both present. For example, type 3 with a liquid
                                ' product, a vapour feed, a stripper product and reflux on, but no
                                ' liquid feed or pumparound out, gives WithStripperAndReflux.
                                If isStripProduct Then
                                    If mblnReflux Then
                                        Return SectionTypes.WithStripperAndReflux
                                    Else
                                        Return SectionTypes.WithStripper
                                    End If
                                Else
                                    If mblnReflux Then
                                        Return SectionTypes.WithVapFeedLiqProductAndReflux
                                    Else
                                        Return SectionTypes.WithVapFeedAndLiqProduct
                                    End If
                                End If
                            Else
                                If isVapProduct = True Then
                                    If mblnReflux Then
                                        Return SectionTypes.WithVapLiqProductAndReflux
                                    Else
                                        Return SectionTypes.WithVapAndLiqProduct
                                    End If
                                Else
                                    If mblnReflux Then
                                        Return SectionTypes.WithLiqProductAndReflux
                                    Else
                                        Return SectionTypes.WithLiqProduct
                                    End If
                                End If
                            End If
                        Else
                            ' With no liquid feed, pumparound out or liquid product, the first
                            ' match in the order vapour feed, vapour product, heat stream wins,
                            ' and WithNothing is the fallback.
                            If isVapFeed Then
                                Return SectionTypes.WithVapFeed
                            ElseIf isVapProduct Then
                                Return SectionTypes.WithVapProduct
                            ElseIf isHeatStream Then
                                Return SectionTypes.WithHeatStream
                            Else
                                Return SectionTypes.WithNothing
                            End If
                        End If
                    End If

                End If
            Case 4
                ' For type 4 a liquid feed is checked before the heat flag, and the heat flag
                ' before a vapour feed. A section with both heat and a vapour feed therefore gives
                ' BottomWithHeater.
                If isLiqFeed = True Then
                    If isVapFeed Then
                        Return SectionTypes.BottomWithLiqAndVapFeed
                    Else
                        Return SectionTypes.BottomWithLiqFeed
                    End If
                Else
                    If isHeatStream Then
                        Return SectionTypes.BottomWithHeater
                    ElseIf isVapFeed Then
                        Return SectionTypes.BottomWithVapFeed
                    Else
                        Return SectionTypes.BottomSection
                    End If
                End If
            ' Types 5 and 6 return a fixed value whatever streams or flags are set.
            Case 5
                Return SectionTypes.BottomWithFurnace
            Case 6
                Return SectionTypes.BottomWithHeater
        End Select
        ' Reached only for type codes outside 1 to 6. Since SectionTypes starts at 1, 0 matches no
        ' member.
        Return 0
    End Function
    ''' <summary>
    ''' Counts trays inclusively, for example first 5 and last 9 give 9 - 5 + 1 = 5. A last tray of
    ''' 0 always gives 1, which also makes isSectionDividable return False.
    ''' </summary>
    Public ReadOnly Property intNumberOfTrays() As Short
        Get
            If mintLastTray = 0 Then
                Return 1
            Else
                Return mintLastTray - mintFirstTray + 1
            End If
        End Get
    End Property

    Public Function isSectionJoinUp() As Boolean
        ' Type codes 1 and 2 never join upward. Otherwise any feed, vapour product, pumparound or
        ' stripper stream blocks the join, but a liquid product, heat stream or reflux does not.
        If mintType = 2 Or mintType = 1 Then Return False
        If isLiqFeed Or isVapFeed Or isVapProduct Or isPumparoundDown Or isPumparoundIn Or isPumparoundOut Or isStripFeed Or isStripProduct Then Return False
        Return True
    End Function
    Public Function isSectionJoinDown() As Boolean
        ' Type codes 4, 5 and 6 never join downward. The blocking list differs from the upward
        ' one: a liquid product blocks here, while a vapour feed or vapour product does not.
        If mintType = 5 Or mintType = 6 Or mintType = 4 Then Return False
        If isLiqFeed Or isLiqProduct Or isPumparoundDown Or isPumparoundIn Or isPumparoundOut Or isStripFeed Or isStripProduct Then Return False
        Return True
    End Function
    Public Function isSectionDividable() As Boolean
        ' Needs at least two trays, as counted by intNumberOfTrays. Any pumparound or stripper
        ' stream forbids a split, and a liquid feed forbids it only when the type code is 3.
        If Me.intNumberOfTrays < 2 Then Return False
        If isPumparoundDown Or isPumparoundIn Or isPumparoundOut Or isStripFeed Or isStripProduct Then Return False
        If isLiqFeed And mintType = 3 Then Return False
        Return True
    End Function


#Region "Set/Get Properties"
    Public Property intType() As Short
        Get
            Return mintType
        End Get
        Set(ByVal Value As Short)
            mintType = Value
        End Set
    End Property
    Public Property intFirstTray() As Short
        Get
            Return mintFirstTray
        End Get
        Set(ByVal Value As Short)
            mintFirstTray = Value
        End Set
    End Property
    Public Property intLastTray() As Short
        Get
            Return mintLastTray
        End Get
        Set(ByVal Value As Short)
            mintLastTray = Value
        End Set
    End Property
    Public Property intTrayWithMaxLiquid() As Short
        Get
            Return mintTrayWithMaxLiquid
        End Get
        Set(ByVal Value As Short)
            mintTrayWithMaxLiquid = Value
        End Set
    End Property
    Public Property intTrayWithMaxVapor() As Short
        Get
            Return mintTrayWithMaxVapor
        End Get
        Set(ByVal Value As Short)
            mintTrayWithMaxVapor = Value
        End Set
    End Property
    Public Property LiqFeedName() As String
        Get
            Return mLiqFeedName
        End Get
        Set(ByVal Value As String)
            mLiqFeedName = Value
        End Set
    End Property
    Public Property VapProductName() As String
        Get
            Return mVapProductName
        End Get
        Set(ByVal Value As String)
            mVapProductName = Value
        End Set
    End Property
    Public Property WaterStrName() As String
        Get
            Return mWaterStrName
        End Get
        Set(ByVal Value As String)
            mWaterStrName = Value
        End Set
    End Property
    Public Property StripProdName() As String
        Get
            Return mStripProdName
        End Get
        Set(ByVal Value As String)
            mStripProdName = Value
        End Set
    End Property
    Public Property StripFeedName() As String
        Get
            Return mStripFeedName
        End Get
        Set(ByVal Value As String)
            mStripFeedName = Value
        End Set
    End Property
    Public Property LiqProductName() As String
        Get
            Return mLiqProductName
        End Get
        Set(ByVal Value As String)
            mLiqProductName = Value
        End Set
    End Property
    Public Property VapFeedName() As String
        Get
            Return mVapFeedName
        End Get
        Set(ByVal Value As String)
            mVapFeedName = Value
        End Set
    End Property
    Public Property Feed2Name() As String
        Get
            Return mFeed2Name
        End Get
        Set(ByVal Value As String)
            mFeed2Name = Value
        End Set
    End Property

    ''' <summary>
    ''' In VB a String = Nothing comparison treats Nothing as an empty string, so an unset name and
    ''' an empty name both count as no stream. The same holds for each name-based property below.
    ''' </summary>
    Public ReadOnly Property isLiqFeed() As Boolean
        Get
            If mLiqFeedName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' isSecondFeed and isWaterStream are not read by intSectionType or by the join and divide
    ''' checks, so setting these names does not change any classification.
    ''' </summary>
    Public ReadOnly Property isSecondFeed() As Boolean
        Get
            If mFeed2Name = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property isLiqProduct() As Boolean
        Get
            If mLiqProductName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public ReadOnly Property isVapFeed() As Boolean
        Get
            If mVapFeedName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property isVapProduct() As Boolean
        Get
            If mVapProductName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property isStripFeed() As Boolean
        Get
            If mStripFeedName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property isStripProduct() As Boolean
        Get
            If mStripProdName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property isWaterStream() As Boolean
        Get
            If mWaterStrName = Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Pumparound in and down only affect the join and divide checks and, for down, the type-3
    ''' WithPumparoundDown case. Pumparound out also drives the pumparound branches of
    ''' intSectionType.
    ''' </summary>
    Public Property isPumparoundIn() As Boolean
        Get
            Return mblnPumparoundIn
        End Get
        Set(ByVal value As Boolean)
            mblnPumparoundIn = value
        End Set
    End Property
    Public Property isPumparoundOut() As Boolean
        Get
            Return mblnPumparoundOut
        End Get
        Set(ByVal value As Boolean)
            mblnPumparoundOut = value
        End Set
    End Property
    Public Property isPumparoundDown() As Boolean
        Get
            Return mblnPumparoundDown
        End Get
        Set(ByVal value As Boolean)
            mblnPumparoundDown = value
        End Set
    End Property
    Public Property isReflux() As Boolean
        Get
            Return mblnReflux
        End Get
        Set(ByVal value As Boolean)
            mblnReflux = value
        End Set
    End Property
    Public Property isHeatStream() As Boolean
        Get
            Return mblnHeatstream
        End Get
        Set(ByVal value As Boolean)
            mblnHeatstream = value
        End Set
    End Property


#End Region
End Class
