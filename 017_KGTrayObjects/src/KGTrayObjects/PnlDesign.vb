' Holds one set of design values as plain properties, each backed by a private field that its
' getter returns and its setter overwrites without checks. The values fall into coverage, solved
' units, louvre, MSD summary, push valve, clamping bar and under-plate groups. No value is
' computed from another here, so each one stays exactly as a caller last set it.
' DeleteDesignParameters, the only method, puts every property except intType back into a reset
' state. In that state most values become zero, but intBubblePromType and a few flags take other
' values.
Namespace KGTrayObjects
''' <summary>
''' <para>2014-03-11 added pctHeavys</para>
''' <para>2014-07-30 Changed decl of pctHeavys to double from Short</para>
''' </summary>
Public Class PnlDesign

    ''' <summary>
    ''' Short, so the value must fit in -32768 to 32767. DeleteDesignParameters never assigns it, so
    ''' it survives a reset unchanged, and a new instance holds 0 until set.
    ''' </summary>
    Private cIntType As Short
    Public Property intType() As Short
        Get
            ' Assigning to the property name inside Get sets the getter's return value. Every
            ' property in this class returns its backing field this way, with no conversion or
            ' scaling.
            intType = cIntType
        End Get
        Set(ByVal value As Short)
            ' Stored as given: no setter in this class checks range, sign or NaN, so any entry is
            ' kept until it is overwritten or reset.
            cIntType = value
        End Set
    End Property
    ' Coverage Parameters
    Private cPctCoverage As Double
    Public Property pctCoverage() As Double
        Get
            pctCoverage = cPctCoverage
        End Get
        Set(ByVal value As Double)
            cPctCoverage = value
        End Set
    End Property

    ''' <summary>
    ''' The area values are independent fields. Setting GrossActiveAreaM2 updates neither OpenAreaM2
    ''' nor pctOpenArea, and the reverse is also true.
    ''' </summary>
    Private cGrossActiveAreaM2 As Double
    Public Property GrossActiveAreaM2() As Double
        Get
            GrossActiveAreaM2 = cGrossActiveAreaM2
        End Get
        Set(ByVal value As Double)
            cGrossActiveAreaM2 = value
        End Set
    End Property

    Private cOpenAreaM2 As Double
    Public Property OpenAreaM2() As Double
        Get
            OpenAreaM2 = cOpenAreaM2
        End Get
        Set(ByVal value As Double)
            cOpenAreaM2 = value
        End Set
    End Property

    Private cPctOpenArea As Double
    Public Property pctOpenArea() As Double
        Get
            pctOpenArea = cPctOpenArea
        End Get
        Set(ByVal value As Double)
            cPctOpenArea = value
        End Set
    End Property

#Region "-----[ Units Parameters - Solved ]-----------"

    ''' <summary>
    ''' Double rather than an integer type, so a non-whole value is kept without rounding.
    ''' </summary>
    Private cUnits As Double
    Public Property Units() As Double
        Get
            Units = cUnits
        End Get
        Set(ByVal value As Double)
            cUnits = value
        End Set
    End Property

    Private cUnitsDenspM2 As Double
    Public Property UnitsDenspM2() As Double
        Get
            UnitsDenspM2 = cUnitsDenspM2
        End Get
        Set(ByVal value As Double)
            cUnitsDenspM2 = value
        End Set
    End Property

    ''' <summary>
    ''' PitchM, BasePitchM and RowPitchM are separate fields, and changing one leaves the other two
    ''' untouched.
    ''' </summary>
    Private cPitchM As Double
    Public Property PitchM() As Double
        Get
            PitchM = cPitchM
        End Get
        Set(ByVal value As Double)
            cPitchM = value
        End Set
    End Property

    Private cBasePitchM As Double
    Public Property BasePitchM() As Double
        Get
            BasePitchM = cBasePitchM
        End Get
        Set(ByVal value As Double)
            cBasePitchM = value
        End Set
    End Property

    Private cRowPitchM As Double
    Public Property RowPitchM() As Double
        Get
            RowPitchM = cRowPitchM
        End Get
        Set(ByVal value As Double)
            cRowPitchM = value
        End Set
    End Property

#End Region
#Region "Properties New in PressDrop"
    ''' <summary>
    ''' The reset value depends on the isNew argument of DeleteDesignParameters: True when isNew is
    ''' True, otherwise False. A new instance holds False until then.
    ''' </summary>
    Private cIsPunchDownX As Boolean
    Public Property isPunchDownX() As Boolean
        Get
            isPunchDownX = cIsPunchDownX
        End Get
        Set(ByVal value As Boolean)
            cIsPunchDownX = value
        End Set
    End Property
    ''' <summary>
    ''' Double, so a fractional rows-per-path value is kept as set. DeleteDesignParameters clears it
    ''' together with the solved units values.
    ''' </summary>
    Private cNumberOfRowsPerPath As Double
    ''' <summary>
    ''' Number of Rows per Path
    ''' </summary>
    Public Property NumberOfRowsPerPath() As Double
        Get
            NumberOfRowsPerPath = cNumberOfRowsPerPath
        End Get
        Set(ByVal value As Double)
            cNumberOfRowsPerPath = value
        End Set
    End Property
#End Region

#Region "-----[ Louvre Parameters ]-----------"

    ''' <summary>
    ''' Short like the other int-prefixed counts, so it must fit in -32768 to 32767. The hole counts
    ''' below are Double instead.
    ''' </summary>
    Private cIntNumberOfLouvres As Short
    Public Property intNumberOfLouvres() As Short
        Get
            intNumberOfLouvres = cIntNumberOfLouvres
        End Get
        Set(ByVal value As Short)
            cIntNumberOfLouvres = value
        End Set
    End Property

    Private cPctNyeBalFlow As Double
    Public Property pctNyeBalFlow() As Double
        Get
            pctNyeBalFlow = cPctNyeBalFlow
        End Get
        Set(ByVal value As Double)
            cPctNyeBalFlow = value
        End Set
    End Property

    Private cNyeFaceHoles As Double
    Public Property NyeFaceHoles() As Double
        Get
            NyeFaceHoles = cNyeFaceHoles
        End Get
        Set(ByVal value As Double)
            cNyeFaceHoles = value
        End Set
    End Property

    Private cNyeBtmHoles As Double
    Public Property NyeBtmHoles() As Double
        Get
            NyeBtmHoles = cNyeBtmHoles
        End Get
        Set(ByVal value As Double)
            cNyeBtmHoles = value
        End Set
    End Property

    Private cNyeFaceHoleDiaM As Double
    Public Property NyeFaceHoleDiaM() As Double
        Get
            NyeFaceHoleDiaM = cNyeFaceHoleDiaM
        End Get
        Set(ByVal value As Double)
            cNyeFaceHoleDiaM = value
        End Set
    End Property

    Private cNyeBtmHoleDiaM As Double
    Public Property NyeBtmHoleDiaM() As Double
        Get
            NyeBtmHoleDiaM = cNyeBtmHoleDiaM
        End Get
        Set(ByVal value As Double)
            cNyeBtmHoleDiaM = value
        End Set
    End Property

    ''' <summary>
    ''' DeleteDesignParameters always sets this to False, whatever isNew is. This differs from
    ''' isPunchDownX and isNyeFacePunchOut, which follow isNew.
    ''' </summary>
    Private cIsNyeBtmPunchDown As Boolean
    Public Property isNyeBtmPunchDown() As Boolean
        Get
            isNyeBtmPunchDown = cIsNyeBtmPunchDown
        End Get
        Set(ByVal value As Boolean)
            cIsNyeBtmPunchDown = value
        End Set
    End Property

    ''' <summary>
    ''' Reset together with isPunchDownX to the same isNew-dependent value, so right after
    ''' DeleteDesignParameters the two flags match.
    ''' </summary>
    Private cIsNyeFacePunchOut As Boolean
    Public Property isNyeFacePunchOut() As Boolean
        Get
            isNyeFacePunchOut = cIsNyeFacePunchOut
        End Get
        Set(ByVal value As Boolean)
            cIsNyeFacePunchOut = value
        End Set
    End Property

    Private cNyeRatio As Double
    Public Property NyeRatio() As Double
        Get
            NyeRatio = cNyeRatio
        End Get
        Set(ByVal value As Double)
            cNyeRatio = value
        End Set
    End Property

    Private cEffNyeInsertAreaM2 As Double
    Public Property EffNyeInsertAreaM2() As Double
        Get
            EffNyeInsertAreaM2 = cEffNyeInsertAreaM2
        End Get
        Set(ByVal value As Double)
            cEffNyeInsertAreaM2 = value
        End Set
    End Property
#End Region
#Region "-----[ Moving-Shaped-Downcomer (MSD) Summary ]-----------"
    ''' <summary>
    ''' The MSD values that follow are all reset to 0 as a group, and none is derived from another
    ''' here.
    ''' </summary>
    Private cPctPushOverall As Double
    Public Property pctPushOverall() As Double
        Get
            pctPushOverall = cPctPushOverall
        End Get
        Set(ByVal value As Double)
            cPctPushOverall = value
        End Set
    End Property

    Private cMSDLgtM As Double
    Public Property MSDLgtM() As Double
        Get
            MSDLgtM = cMSDLgtM
        End Get
        Set(ByVal value As Double)
            cMSDLgtM = value
        End Set
    End Property

    Private cMSDTopWdtM As Double
    Public Property MSDTopWdtM() As Double
        Get
            MSDTopWdtM = cMSDTopWdtM
        End Get
        Set(ByVal value As Double)
            cMSDTopWdtM = value
        End Set
    End Property

    Private cMSDBtmWdtM As Double
    Public Property MSDBtmWdtM() As Double
        Get
            MSDBtmWdtM = cMSDBtmWdtM
        End Get
        Set(ByVal value As Double)
            cMSDBtmWdtM = value
        End Set
    End Property

    Private cMSDHtM As Double
    Public Property MSDHtM() As Double
        Get
            MSDHtM = cMSDHtM
        End Get
        Set(ByVal value As Double)
            cMSDHtM = value
        End Set
    End Property

    Private cMSDpctBtmOpen As Double
    Public Property MSDpctBtmOpen() As Double
        Get
            MSDpctBtmOpen = cMSDpctBtmOpen
        End Get
        Set(ByVal value As Double)
            cMSDpctBtmOpen = value
        End Set
    End Property

    Private cMSDpctBypass As Double
    Public Property MSDpctBypass() As Double
        Get
            MSDpctBypass = cMSDpctBypass
        End Get
        Set(ByVal value As Double)
            cMSDpctBypass = value
        End Set
    End Property

#End Region
#Region "-----[ New Push Valves Parameters ]-----------"

    ''' <summary>
    ''' DeleteDesignParameters resets this to 1, not 0. A reset object therefore differs from a
    ''' newly created one, which holds 0 until set.
    ''' </summary>
    Private cIntBubblePromType As Short
    Public Property intBubblePromType() As Short
        Get
            intBubblePromType = cIntBubblePromType
        End Get
        Set(ByVal value As Short)
            cIntBubblePromType = value
        End Set
    End Property

    Private cIntNumberOfBubbleProm As Short
    Public Property intNumberOfBubbleProm() As Short
        Get
            intNumberOfBubbleProm = cIntNumberOfBubbleProm
        End Get
        Set(ByVal value As Short)
            cIntNumberOfBubbleProm = value
        End Set
    End Property

    Private cIntNumberOfPushValvesOverall As Short
    Public Property intNumberOfPushValvesOverall() As Short
        Get
            intNumberOfPushValvesOverall = cIntNumberOfPushValvesOverall
        End Get
        Set(ByVal value As Short)
            cIntNumberOfPushValvesOverall = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' LouvreDiaM and FlowPathLgtM sit outside the louvre region, but DeleteDesignParameters clears
    ''' them along with the rest.
    ''' </summary>
    Private cLouvreDiaM As Double
    Public Property LouvreDiaM() As Double
        Get
            LouvreDiaM = cLouvreDiaM
        End Get
        Set(ByVal value As Double)
            cLouvreDiaM = value
        End Set
    End Property

    Private cFlowPathLgtM As Double
    Public Property FlowPathLgtM() As Double
        Get
            FlowPathLgtM = cFlowPathLgtM
        End Get
        Set(ByVal value As Double)
            cFlowPathLgtM = value
        End Set
    End Property

    ''' <summary>
    ''' rtLiqFlow and rtVapFlow are stored unscaled, since no unit conversion happens anywhere in
    ''' this class.
    ''' </summary>
    Private crtLiqFlow As Double
    Public Property rtLiqFlow() As Double
        Get
            rtLiqFlow = crtLiqFlow
        End Get
        Set(ByVal value As Double)
            crtLiqFlow = value
        End Set
    End Property

    Private crtVapFlow As Double
    Public Property rtVapFlow() As Double
        Get
            rtVapFlow = crtVapFlow
        End Get
        Set(ByVal value As Double)
            crtVapFlow = value
        End Set
    End Property

#Region "Clamping Bar Parameters (new)-----------"

    Private cClampingBarWdtM As Double
    Public Property ClampingBarWdtM() As Double
        Get
            ClampingBarWdtM = cClampingBarWdtM
        End Get
        Set(ByVal value As Double)
            cClampingBarWdtM = value
        End Set
    End Property

#End Region

#Region "New Push Valves under Plate ----------"

    ''' <summary>
    ''' Double, so a non-whole count is kept as set.
    ''' </summary>
    Private cPushValvesUnderPlate As Double
    Public Property PushValvesUnderPlate() As Double
        Get
            PushValvesUnderPlate = cPushValvesUnderPlate
        End Get
        Set(ByVal value As Double)
            cPushValvesUnderPlate = value
        End Set
    End Property

    Private cPctOpenAreaUnderPlate As Double
    Public Property PctOpenAreaUnderPlate() As Double
        Get
            PctOpenAreaUnderPlate = cPctOpenAreaUnderPlate
        End Get
        Set(ByVal value As Double)
            cPctOpenAreaUnderPlate = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Double, so fractional values are kept. DeleteDesignParameters clears it as its final step.
    ''' </summary>
    Private cPctHeavys As Double
    Public Property pctHeavys() As Double
        Get
            pctHeavys = cPctHeavys
        End Get
        Set(ByVal value As Double)
            cPctHeavys = value

        End Set
    End Property
    ''' <summary>
    ''' Resets the design by assigning through the public setters. Numeric values become 0,
    ''' intBubblePromType becomes 1 and isNyeBtmPunchDown becomes False, while isPunchDownX and
    ''' isNyeFacePunchOut both take the value of isNew. For example, DeleteDesignParameters(False)
    ''' leaves both flags False and intBubblePromType at 1. intType is the only property it never
    ''' assigns, so a caller that needs it cleared must set it separately.
    ''' </summary>
    Public Sub DeleteDesignParameters(ByVal isNew As Boolean)

        ' Does not delete Discharge Clear Liquid Without Bubble Prom ---

        ' Coverage Parameters
        pctCoverage = 0
        GrossActiveAreaM2 = 0
        OpenAreaM2 = 0
        pctOpenArea = 0

        ' Units Parameters - Solved 
        Units = 0
        UnitsDenspM2 = 0
        PitchM = 0
        BasePitchM = 0
        RowPitchM = 0
        NumberOfRowsPerPath = 0

        ' Louvre Parameters
        intNumberOfLouvres = 0
        pctNyeBalFlow = 0
        NyeFaceHoles = 0
        NyeBtmHoles = 0
        NyeFaceHoleDiaM = 0
        NyeBtmHoleDiaM = 0

        ' set default to false on new design
        isNyeBtmPunchDown = False
        ' isNew = True gives True to both flags, and False gives False to both.
        If isNew = True Then
            isPunchDownX = True
            isNyeFacePunchOut = True

        Else
            isPunchDownX = False
            isNyeFacePunchOut = False
        End If
        NyeFaceHoleDiaM = 0
        NyeBtmHoleDiaM = 0
        ' NyeRatio and EffNyeInsertAreaM2 are stored fields, not computed from the hole counts or
        ' diameters, so they must be cleared explicitly.
        NyeRatio = 0
        EffNyeInsertAreaM2 = 0
        ' Moving-Shaped-Downcomer (MSD) Summary
        pctPushOverall = 0
        MSDLgtM = 0
        MSDTopWdtM = 0
        MSDBtmWdtM = 0
        MSDHtM = 0
        MSDpctBtmOpen = 0
        MSDpctBypass = 0
        ' The only numeric value here that is reset to something other than 0.
        intBubblePromType = 1
        intNumberOfBubbleProm = 0
        intNumberOfPushValvesOverall = 0
        ' Louvre new
        LouvreDiaM = 0
        FlowPathLgtM = 0
        ' rt Flows new
        rtLiqFlow = 0
        rtVapFlow = 0
        ' Clamping new
        ClampingBarWdtM = 0
        ' new push under plate
        PushValvesUnderPlate = 0
        PctOpenAreaUnderPlate = 0

        'POE 134 40716 40713
        pctHeavys = 0

    End Sub
End Class
End Namespace
