''' <summary>
''' Keeps the working state of one tray in a column calculation. This covers its identifiers,
''' temperature and pressure, transport properties, net and directional flow rates and densities,
''' named feeds, products and side streams, pumparound flows and liquid and vapor loads. Every value
''' lives in one private TrayState structure held in the par field, and each public property reads
''' or writes one field of it, so callers never touch the structure itself. Only the TopVapLoad
''' setter alters what it is given, clamping negatives to zero. Eight read-only flags report stream
''' presence: five test whether a name has been set and three test whether a rate is above zero. No
''' call order is enforced, so a flag reflects only the values written before it is read.
''' </summary>
Public Class TrayPar
    ''' <summary>
    ''' Private value type that holds every per-tray quantity. Because par is a field of the class,
    ''' each setter's assignment through Me.par changes the stored field in place.
    ''' </summary>
    Private Structure TrayState
        ''' <summary>
        ''' The three identifiers are plain Short values with no range check, and nothing in this
        ''' class relates them to each other or to the flow values below.
        ''' </summary>
        Dim TowerId As Short
        Dim SectionId As Short
        Dim PumparoundId As Short

        ''' <summary>
        ''' Each field's public property is named without the final 2. VapFeedRate12 and
        ''' VapBtmFeedRate12 lose only that 2, becoming VapFeedRate1 and VapBtmFeedRate1. No units
        ''' or ranges are fixed or checked anywhere in the class.
        ''' </summary>
        Dim Temperature2 As Double
        Dim Pressure2 As Double
        Dim LiqThCon2 As Double
        Dim VapThcon2 As Double
        Dim LiqVisc2 As Double
        Dim VapVisc2 As Double
        Dim SurfTen2 As Double

        'The heat generated at the particular tray
        Dim HeatRate2 As Double

        ''' <summary>
        ''' Molecular weights are stored separately from the rates and densities, and nothing here
        ''' converts between mass, mole or volume forms.
        ''' </summary>
        Dim LiqMW2 As Double
        Dim VapMW2 As Double
        Dim LiqNetDens2 As Double
        Dim VapNetDens2 As Double

        ''' <summary>
        ''' Densities are kept per direction (leaving and entering the tray) next to the net values
        ''' above. Each is set on its own, and no property keeps them consistent with one another.
        ''' </summary>
        Dim LiqFromTrayDens2 As Double
        Dim VapFromTrayDens2 As Double
        Dim LiqToTrayDens2 As Double
        Dim VapToTrayDens2 As Double

        ''' <summary>
        ''' Net rates are stored values, not derived from the to-tray and from-tray rates below. The
        ''' class performs no balance, so a caller that changes one must update the others itself.
        ''' </summary>
        Dim LiqNetRate2 As Double
        Dim VapNetRate2 As Double

        'This is the liquid flowing downwards and out of the tray
        Dim LiqFromTrayRate2 As Double
        'This is the vapor flowing upwards and out of the tray
        Dim VapFromTrayRate2 As Double

        'Liquid IN to the tray
        Dim LiqToTrayRate2 As Double
        'Vapor IN to the tray
        Dim VapToTrayRate2 As Double

        'The Alernate StdVol and StdMol rates
        Dim StdVapRate2 As Double
        Dim DryStdLiqRate2 As Double

        ''' <summary>
        ''' The liquid feed pairs a name with a rate, but isLiqFeedR reads only the rate. A named
        ''' feed with a rate of 0 therefore reports no liquid feed.
        ''' </summary>
        Dim LiqFeedName2 As String
        Dim LiqFeedRate2 As Double

        ''' <summary>
        ''' The second feed is the reverse of the liquid feed: isSecondFeed reads only this name, so
        ''' Feed2Rate2 plays no part in the flag.
        ''' </summary>
        Dim Feed2Name2 As String
        Dim Feed2Rate2 As Double

        ''' <summary>
        ''' isVapFeedR reads VapFeedRate12 alone. A tray whose only vapor feed is VapBtmFeedRate12
        ''' reports no vapor feed, and VapFeedName2 is ignored by every flag.
        ''' </summary>
        Dim VapFeedName2 As String
        Dim VapFeedRate12 As Double
        'Added for VapFeedBtm.
        Dim VapBtmFeedRate12 As Double
        'Make the second vapor feed optionally flow into 
        'the bottom and into the liquid sidestream

        Dim LiqProductName2 As String
        ''' <summary>
        ''' isLiqProductR and isVapProductR test these rates with a strict greater-than-zero, so a
        ''' product rate of 0 or below counts as no product.
        ''' </summary>
        Dim LiqProductRate2 As Double
        Dim VapProductName2 As String
        Dim VapProductRate2 As Double

        ''' <summary>
        ''' The constructor does not assign this name, but a String field of a new structure already
        ''' starts as Nothing. isWaterStream therefore starts False like the other name flags, and
        ''' the rate is never consulted.
        ''' </summary>
        Dim WaterStrName2 As String
        Dim WaterStrRate2 As Double

        ''' <summary>
        ''' The stripper product and feed are detected by name only, and their rates have no effect
        ''' on isStripProduct or isStripFeed.
        ''' </summary>
        Dim StripProdName2 As String
        Dim StripProdRate2 As Double

        Dim StripFeedName2 As String
        Dim StripFeedRate2 As Double

        ''' <summary>
        ''' Liquid pumped into the tray is kept as a rate, a mole rate, a volume rate and a density.
        ''' Nothing here derives one from another, so each holds only its last assigned value.
        ''' </summary>
        Dim LiqPumpInRate2 As Double 'From the Top
        Dim LiqPumpInMolRate2 As Double
        Dim LiqPumpInVolRate2 As Double
        Dim LiqPumpInDens2 As Double

        Dim VapPumpInRate2 As Double 'May go to the bottom 

        ''' <summary>
        ''' The pumped-out liquid has rate, mole-rate and volume-rate forms but, unlike the pump-in
        ''' side, no density field.
        ''' </summary>
        Dim LiqPumpOutRate2 As Double 'To the Top
        Dim LiqPumpOutMolRate2 As Double
        Dim LiqPumpOutVolRate2 As Double
        Dim VapPumpOutRate2 As Double 'May come from the bottom

        'Temp of the liquid going into the pump at the tray 
        'If the tray is less than 1 stream away from the top,
        'the pump and the tray will be at the same temperature
        'If the tray is more than 1 stream away then the TopTemp will be 
        'used for both tray parcels.
        Dim LiqPumpInTemp2 As Double
        ''' <summary>
        ''' Pairs with VapPumpInRate2 and, like the liquid pump-in temperature above it, is only
        ''' stored here and never used by the class.
        ''' </summary>
        Dim VapPumpInTemp2 As Double

        'Temp of the vapor coming into the bottom of the tray 
        'These are only used in some calculations and 
        'only if the feed is more than a stream away from the bottom
        'and the BottomTemp of the vapor is 
        'used for the Temperature of the Bottom plate.

        'TotalLiq Load on the tray, including pumparounds 
        'initially just the top liquid to the tray 
        Dim TopLiqLoad2 As Double
        'TotalLiq Load corrected for pumparounds 
        'initially just the bottom liquid going from the tray 
        Dim BtmLiqLoad2 As Double
        'TotalVap Load from the normal top vapor load. 
        'Used instead of the calculated one during the hydraulic 
        'specifications
        'These are not constructed from the tray parcels 
        Dim TopVapLoad2 As Double
        'TotalVap Load corrected for feeds and pumparounds  
        Dim BtmVapLoad2 As Double
    End Structure
    ''' <summary>
    ''' Sole storage for the tray, and every property and flag below goes through it.
    ''' </summary>
    Private par As TrayState
    ''' <summary>
    ''' Sets seven stream names to Nothing so that the name-based flags report absent until a caller
    ''' assigns a name. The numeric fields keep their default of 0, which also leaves every
    ''' rate-based flag False.
    ''' </summary>
    Public Sub New()
        With Me.par
            .LiqFeedName2 = Nothing
            .Feed2Name2 = Nothing
            .LiqProductName2 = Nothing
            .VapFeedName2 = Nothing
            .VapProductName2 = Nothing
            .StripFeedName2 = Nothing
            .StripProdName2 = Nothing
        End With
    End Sub
    Public Property TowerID As Short
        Get
            Return Me.par.TowerId
        End Get
        Set(value As Short)
            Me.par.TowerId = value
        End Set
    End Property
    Public Property SectionID As Short
        Get
            Return Me.par.SectionId
        End Get
        Set(value As Short)
            Me.par.SectionId = value
        End Set
    End Property
    Public Property PumparoundID As Short
        Get
            Return Me.par.PumparoundId
        End Get
        Set(value As Short)
            Me.par.PumparoundId = value
        End Set
    End Property
    ''' <summary>
    ''' Temperature and pressure are stored exactly as given, with no unit conversion or range
    ''' check.
    ''' </summary>
    Public Property Temperature As Double
        Get
            Return Me.par.Temperature2
        End Get
        Set(value As Double)
            Me.par.Temperature2 = value
        End Set
    End Property
    Public Property Pressure As Double
        Get
            Return Me.par.Pressure2
        End Get
        Set(value As Double)
            Me.par.Pressure2 = value
        End Set
    End Property
    Public Property LiqThCon As Double
        Get
            Return Me.par.LiqThCon2
        End Get
        Set(value As Double)
            Me.par.LiqThCon2 = value
        End Set
    End Property
    Public Property VapThcon As Double
        Get
            Return Me.par.VapThcon2
        End Get
        Set(value As Double)
            Me.par.VapThcon2 = value
        End Set
    End Property
    Public Property LiqVisc As Double
        Get
            Return Me.par.LiqVisc2
        End Get
        Set(value As Double)
            Me.par.LiqVisc2 = value
        End Set
    End Property
    Public Property VapVisc As Double
        Get
            Return Me.par.VapVisc2
        End Get
        Set(value As Double)
            Me.par.VapVisc2 = value
        End Set
    End Property
    Public Property SurfTen As Double
        Get
            Return Me.par.SurfTen2
        End Get
        Set(value As Double)
            Me.par.SurfTen2 = value
        End Set
    End Property
    Public Property HeatRate As Double
        Get
            Return Me.par.HeatRate2
        End Get
        Set(value As Double)
            Me.par.HeatRate2 = value
        End Set
    End Property
    Public Property LiqMW As Double
        Get
            Return Me.par.LiqMW2
        End Get
        Set(value As Double)
            Me.par.LiqMW2 = value
        End Set
    End Property
    Public Property VapMW As Double
        Get
            Return Me.par.VapMW2
        End Get
        Set(value As Double)
            Me.par.VapMW2 = value
        End Set
    End Property
    Public Property LiqNetDens As Double
        Get
            Return Me.par.LiqNetDens2
        End Get
        Set(value As Double)
            Me.par.LiqNetDens2 = value
        End Set
    End Property
    Public Property VapNetDens As Double
        Get
            Return Me.par.VapNetDens2
        End Get
        Set(value As Double)
            Me.par.VapNetDens2 = value
        End Set
    End Property
    Public Property LiqFromTrayDens As Double
        Get
            Return Me.par.LiqFromTrayDens2
        End Get
        Set(value As Double)
            Me.par.LiqFromTrayDens2 = value
        End Set
    End Property
    Public Property VapFromTrayDens As Double
        Get
            Return Me.par.VapFromTrayDens2
        End Get
        Set(value As Double)
            Me.par.VapFromTrayDens2 = value
        End Set
    End Property
    Public Property LiqToTrayDens As Double
        Get
            Return Me.par.LiqToTrayDens2
        End Get
        Set(value As Double)
            Me.par.LiqToTrayDens2 = value
        End Set
    End Property
    Public Property VapToTrayDens As Double
        Get
            Return Me.par.VapToTrayDens2
        End Get
        Set(value As Double)
            Me.par.VapToTrayDens2 = value
        End Set
    End Property
    Public Property LiqNetRate As Double
        Get
            Return Me.par.LiqNetRate2
        End Get
        Set(value As Double)
            Me.par.LiqNetRate2 = value
        End Set
    End Property
    Public Property VapNetRate As Double
        Get
            Return Me.par.VapNetRate2
        End Get
        Set(value As Double)
            Me.par.VapNetRate2 = value
        End Set
    End Property
    Public Property LiqFromTrayRate As Double
        Get
            Return Me.par.LiqFromTrayRate2
        End Get
        Set(value As Double)
            Me.par.LiqFromTrayRate2 = value
        End Set
    End Property
    Public Property VapFromTrayRate As Double
        Get
            Return Me.par.VapFromTrayRate2
        End Get
        Set(value As Double)
            Me.par.VapFromTrayRate2 = value
        End Set
    End Property
    Public Property LiqToTrayRate As Double
        Get
            Return Me.par.LiqToTrayRate2
        End Get
        Set(value As Double)
            Me.par.LiqToTrayRate2 = value
        End Set
    End Property
    Public Property VapToTrayRate As Double
        Get
            Return Me.par.VapToTrayRate2
        End Get
        Set(value As Double)
            Me.par.VapToTrayRate2 = value
        End Set
    End Property
    Public Property StdVapRate As Double
        Get
            Return Me.par.StdVapRate2
        End Get
        Set(value As Double)
            Me.par.StdVapRate2 = value
        End Set
    End Property
    Public Property DryStdLiqRate As Double
        Get
            Return Me.par.DryStdLiqRate2
        End Get
        Set(value As Double)
            Me.par.DryStdLiqRate2 = value
        End Set
    End Property
    ''' <summary>
    ''' Setting a name here does not change isLiqFeedR, which looks only at LiqFeedRate.
    ''' </summary>
    Public Property LiqFeedName As String
        Get
            Return Me.par.LiqFeedName2
        End Get
        Set(value As String)
            Me.par.LiqFeedName2 = value
        End Set
    End Property
    Public Property LiqFeedRate As Double
        Get
            Return Me.par.LiqFeedRate2
        End Get
        Set(value As Double)
            Me.par.LiqFeedRate2 = value
        End Set
    End Property
    ''' <summary>
    ''' Any non-Nothing name assigned here makes isSecondFeed True, whatever Feed2Rate holds.
    ''' </summary>
    Public Property Feed2Name As String
        Get
            Return Me.par.Feed2Name2
        End Get
        Set(value As String)
            Me.par.Feed2Name2 = value
        End Set
    End Property
    Public Property Feed2Rate As Double
        Get
            Return Me.par.Feed2Rate2
        End Get
        Set(value As Double)
            Me.par.Feed2Rate2 = value
        End Set
    End Property
    Public Property VapFeedName As String
        Get
            Return Me.par.VapFeedName2
        End Get
        Set(value As String)
            Me.par.VapFeedName2 = value
        End Set
    End Property
    Public Property VapFeedRate1 As Double
        Get
            Return Me.par.VapFeedRate12
        End Get
        Set(value As Double)
            Me.par.VapFeedRate12 = value
        End Set
    End Property
    ''' <summary>
    ''' This bottom vapor rate is stored only and is not read by isVapFeedR or any other member.
    ''' </summary>
    Public Property VapBtmFeedRate1 As Double
        Get
            Return Me.par.VapBtmFeedRate12
        End Get
        Set(value As Double)
            Me.par.VapBtmFeedRate12 = value
        End Set
    End Property
    Public Property LiqProductName As String
        Get
            Return Me.par.LiqProductName2
        End Get
        Set(value As String)
            Me.par.LiqProductName2 = value
        End Set
    End Property
    Public Property LiqProductRate As Double
        Get
            Return Me.par.LiqProductRate2
        End Get
        Set(value As Double)
            Me.par.LiqProductRate2 = value
        End Set
    End Property
    Public Property VapProductName As String
        Get
            Return Me.par.VapProductName2
        End Get
        Set(value As String)
            Me.par.VapProductName2 = value
        End Set
    End Property
    Public Property VapProductRate As Double
        Get
            Return Me.par.VapProductRate2
        End Get
        Set(value As Double)
            Me.par.VapProductRate2 = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning Nothing to this name returns isWaterStream to False, and the same holds for the
    ''' other named streams and their flags.
    ''' </summary>
    Public Property WaterStrName As String
        Get
            Return Me.par.WaterStrName2
        End Get
        Set(value As String)
            Me.par.WaterStrName2 = value
        End Set
    End Property
    Public Property WaterStrRate As Double
        Get
            Return Me.par.WaterStrRate2
        End Get
        Set(value As Double)
            Me.par.WaterStrRate2 = value
        End Set
    End Property
    Public Property StripProdName As String
        Get
            Return Me.par.StripProdName2
        End Get
        Set(value As String)
            Me.par.StripProdName2 = value
        End Set
    End Property
    Public Property StripProdRate As Double
        Get
            Return Me.par.StripProdRate2
        End Get
        Set(value As Double)
            Me.par.StripProdRate2 = value
        End Set
    End Property
    Public Property StripFeedName As String
        Get
            Return Me.par.StripFeedName2
        End Get
        Set(value As String)
            Me.par.StripFeedName2 = value
        End Set
    End Property
    Public Property StripFeedRate As Double
        Get
            Return Me.par.StripFeedRate2
        End Get
        Set(value As Double)
            Me.par.StripFeedRate2 = value
        End Set
    End Property
    ''' <summary>
    ''' The four pump-in properties are independent, so setting the rate does not update the mole
    ''' rate, volume rate or density.
    ''' </summary>
    Public Property LiqPumpInRate As Double
        Get
            Return Me.par.LiqPumpInRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpInRate2 = value
        End Set
    End Property
    Public Property LiqPumpInMolRate As Double
        Get
            Return Me.par.LiqPumpInMolRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpInMolRate2 = value
        End Set
    End Property
    Public Property LiqPumpInVolRate As Double
        Get
            Return Me.par.LiqPumpInVolRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpInVolRate2 = value
        End Set
    End Property
    Public Property LiqPumpInDens As Double
        Get
            Return Me.par.LiqPumpInDens2
        End Get
        Set(value As Double)
            Me.par.LiqPumpInDens2 = value
        End Set
    End Property
    Public Property VapPumpInRate As Double
        Get
            Return Me.par.VapPumpInRate2
        End Get
        Set(value As Double)
            Me.par.VapPumpInRate2 = value
        End Set
    End Property
    Public Property LiqPumpOutRate As Double
        Get
            Return Me.par.LiqPumpOutRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpOutRate2 = value
        End Set
    End Property
    Public Property LiqPumpOutMolRate As Double
        Get
            Return Me.par.LiqPumpOutMolRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpOutMolRate2 = value
        End Set
    End Property
    Public Property LiqPumpOutVolRate As Double
        Get
            Return Me.par.LiqPumpOutVolRate2
        End Get
        Set(value As Double)
            Me.par.LiqPumpOutVolRate2 = value
        End Set
    End Property
    Public Property VapPumpOutRate As Double
        Get
            Return Me.par.VapPumpOutRate2
        End Get
        Set(value As Double)
            Me.par.VapPumpOutRate2 = value
        End Set
    End Property
    Public Property LiqPumpInTemp As Double
        Get
            Return Me.par.LiqPumpInTemp2
        End Get
        Set(value As Double)
            Me.par.LiqPumpInTemp2 = value
        End Set
    End Property
    Public Property VapPumpInTemp As Double
        Get
            Return Me.par.VapPumpInTemp2
        End Get
        Set(value As Double)
            Me.par.VapPumpInTemp2 = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as given. Unlike TopVapLoad, no clamp applies, so a negative liquid load is kept.
    ''' </summary>
    Public Property TopLiqLoad As Double
        Get
            Return Me.par.TopLiqLoad2
        End Get
        Set(value As Double)
            Me.par.TopLiqLoad2 = value
        End Set
    End Property
    Public Property BtmLiqLoad As Double
        Get
            Return Me.par.BtmLiqLoad2
        End Get
        Set(value As Double)
            Me.par.BtmLiqLoad2 = value
        End Set
    End Property
    ''' <summary>
    ''' This is the only setter that changes its input. The value is stored first and then replaced
    ''' by 0 if it is negative, so setting -3.5 leaves TopVapLoad at 0 while 12.0 stays 12.0. Once
    ''' set, the getter never returns a negative number.
    ''' </summary>
    Public Property TopVapLoad As Double
        Get
            Return Me.par.TopVapLoad2
        End Get
        Set(value As Double)
            Me.par.TopVapLoad2 = value
            If (value < 0) Then
                Me.par.TopVapLoad2 = 0
            End If
        End Set
    End Property
    ''' <summary>
    ''' Carries no clamp, so a negative bottom vapor load is stored and returned unchanged, unlike
    ''' TopVapLoad.
    ''' </summary>
    Public Property BtmVapLoad As Double
        Get
            Return Me.par.BtmVapLoad2
        End Get
        Set(value As Double)
            Me.par.BtmVapLoad2 = value
        End Set
    End Property
    ''' <summary>
    ''' True only when LiqFeedRate is strictly above zero: 0.001 gives True, while 0 or -2 gives
    ''' False. LiqFeedName is not consulted.
    ''' </summary>
    Public ReadOnly Property isLiqFeedR As Boolean
        Get
            If (Me.par.LiqFeedRate2 > 0) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Decided by Feed2Name alone. With Feed2Name "X" and Feed2Rate 0 this still returns True, and
    ''' it is False right after construction.
    ''' </summary>
    Public ReadOnly Property isSecondFeed As Boolean
        Get
            If (Me.par.Feed2Name2 = Nothing) Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Strict greater-than-zero test on LiqProductRate, ignoring LiqProductName. A product rate of
    ''' 0 reports no liquid product.
    ''' </summary>
    Public ReadOnly Property isLiqProductR As Boolean
        Get
            If (Me.par.LiqProductRate2 > 0) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Tests only VapFeedRate1. VapBtmFeedRate1 and VapFeedName do not affect the result, so a
    ''' bottom-only vapor feed returns False.
    ''' </summary>
    Public ReadOnly Property isVapFeedR As Boolean
        Get
            If (Me.par.VapFeedRate12 > 0) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same strict greater-than-zero test, applied to VapProductRate only.
    ''' </summary>
    Public ReadOnly Property isVapProductR As Boolean
        Get
            If (Me.par.VapProductRate2 > 0) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Name-based like isSecondFeed: once StripFeedName holds a value this returns True, even if
    ''' StripFeedRate is 0 or negative.
    ''' </summary>
    Public ReadOnly Property isStripFeed As Boolean
        Get
            If (Me.par.StripFeedName2 = Nothing) Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Reads StripProdName only, so StripProdRate never changes the answer.
    ''' </summary>
    Public ReadOnly Property isStripProduct As Boolean
        Get
            If (Me.par.StripProdName2 = Nothing) Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Reads WaterStrName only, so a water stream with a name but no rate still reports True.
    ''' </summary>
    Public ReadOnly Property isWaterStream As Boolean
        Get
            If (Me.par.WaterStrName2 = Nothing) Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
End Class
