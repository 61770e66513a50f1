' Stores one mesh pad design per slot and one sized result per case, and computes the pad's
' pressure drop. InitMeshDesign fills settings slots in `_designSettings` one after another, and
' the properties indexed by intDIndex read and write those slots. Result values sit in
' `_designResults`, indexed by intLIndex, and their accessors convert between stored units and
' English or display units using UConv factors or fixed factors. PDropCalc does not touch either
' array: it turns fluid properties, liquid load and up to three zone geometries into a pressure
' drop with a device-dependent multiplier. Setting intDeviceIDx copies a device choice onto the
' three mesh zones according to the zone count, and several limit setters raise CalculateResults
' so a listener can recompute.
Option Strict Off
Option Explicit On

Imports AlleRio.clsGlobals

Namespace QualaNex
Partial Public Class MeshPad
    ''' <summary>
    ''' Shared converter: display-unit getters divide by its ...ConversionFactor members, and
    ''' English-unit accessors multiply or divide by its fixed metric/English factors.
    ''' </summary>
    Private _unitConversion As New VelteRio.UConv
    Private _trayFunction As New AlleRio.TrayFunc
    ''' <summary>
    ''' Result slots for intLIndex 0 to 100. The field names do not match what is stored: velocity
    ''' is in Flowrate, area in Density, liquid load in Viscosity, C-factor in SurfaceTension,
    ''' F-factor in Pressure, critical F-factor in Temperature, pressure drop in Diameter, and the
    ''' three capacity percentages in Length, Width and Height.
    ''' </summary>
    Private _designResults(100) As DesignParams
    ''' <summary>
    ''' Index of the last design slot set up; it starts at -1 so the constructor's first
    ''' InitMeshDesign fills slot 0.
    ''' </summary>
    Private _currentIndex As Int16 = -1

    ''' <summary>
    ''' Design settings for intDIndex 0 to 200. Fields hold values their names do not suggest:
    ''' device IDs in DowncomerCount and PassCount, allowable drop in PressureDrop, flood limit in
    ''' LiquidHeight, and entrainment in VaporLoad and LiquidLoad.
    ''' </summary>
    Private _designSettings(200) As DesignRecord

    ''' <summary>
    ''' Raised by some of the limit setters below so a listener can recompute results after a design
    ''' limit changes.
    ''' </summary>
    Public Event CalculateResults()

    Public Sub New()
        ' Claims slot 0 with default settings under the name held in g_strMesh.
        InitMeshDesign(g_strMesh)
    End Sub

    Public Sub InitMeshDesign(ByVal strDefDesignName As String)
        '---initializes the mesh design variables to default values
        _currentIndex += 1
        With _designSettings(_currentIndex)
            .AllocateLabels()
            ' Creates three new zone objects and tags them 1, 2 and 3 through intType.
            .InletZone = New clsMeshZone
            .OutletZone = New clsMeshZone
            .MeshZone = New clsMeshZone
            .InletZone.intType = 1
            .OutletZone.intType = 2
            .MeshZone.intType = 3
            .ValveCount = 1
        End With
        ' The default mesh thickness is 6 times MtoInCFac, applied to the slot just set up.
        ApplyMeshThickness(_currentIndex, 6 * _unitConversion.MtoInCFac)
        strDesignName(_currentIndex) = strDefDesignName
    End Sub

    '---Calculates the pressure drop (inches water) of mesh pad
    Public Function PDropCalc(ByVal LiqDensLbFt3 As Double, _
                                          ByVal VapDensLbFt3 As Double, _
                                          ByVal SurfTension As Double, _
                                          ByVal FsD As Double, _
                                          ByVal LiqLoadDesignGpmFt2 As Double, _
                                          ByVal HydrDia1 As Double, _
                                          ByVal HydrDia2 As Double, _
                                          ByVal HydrDia3 As Double, _
                                          ByVal VoidFraction1 As Double, _
                                          ByVal VoidFraction2 As Double, _
                                          ByVal VoidFraction3 As Double, _
                                          ByVal MeshThicknessIn1 As Double, _
                                          ByVal MeshThicknessIn2 As Double, _
                                          ByVal MeshThicknessIn3 As Double, _
                                          ByVal NoOfZones As Int16, _
                                          ByVal intDevID As Int16) As Double

        ' Any runtime error raised below jumps to ErrHand, which returns 200 as the pressure drop.
        On Error GoTo ErrHand
        ' Fixed power-law coefficients in FsD; none of them comes from the arguments.
        Dim SigWaternm As Double = 0.0312
        Dim SlopeFLnLimit As Double = 1.78
        Dim SlopeFLInterceptlimit As Double = 0.043
        Dim SlopeODBaseLimit As Double = 2.007
        Dim SigNonWaterlimit As Double = 0.00056027
        Dim SlopeODpoweredLimit As Double = 6.1801
        Dim kTSWater As Double = 1
        Dim kTSNonWater As Double = 1

        Dim SigWater As Double = 0.0481
        Dim SlopeFL As Double = 2.3219
        Dim SigNonWater As Double = 0.001534
        Dim SlopeODpowered As Double = 6.2088
        Dim DummyDiameter1 As Double = 4.2
        Dim DummyDiameter2 As Double = 3.55

        Dim alpha2, alpha2Corrected, Cnw, SigNW, CombinedSigDia, CombinedSigDiaW As Double
        Dim LdLGas, LdLGasNW, GPInTPower, GPInTExp, gA2, nuA2, ILdL, SigLewis, SigLewisNW, PMdP, PMdPNW, SigAct As Double
        Dim SigCriticalFourier, SigCriticalW, SigNWCross, SigWCross, SlopeCross, InterceptCross As Double
        Dim GPInTPowerX, GPInTExpX, ILdLX, gA2X, nuA2X, SigCrit, SigCritPDrop, SigCutoff As Double
        Dim DataPoint, SigCorrected, PadFactor, kTSNW, kSFNW As Double
        Dim kTSW As Double = 1
        Dim kSF As Double = 1
        Dim nuA1 As Double = 1
        Dim gA As Double = 1

        '----Common Calculation
        alpha2 = SigWaternm * Math.Pow(FsD, SlopeFLnLimit)
        alpha2Corrected = alpha2 * kTSWater * kTSNonWater
        SigNW = SlopeFLInterceptlimit * Math.Pow(FsD, SlopeODBaseLimit)
        Cnw = SigWater * Math.Pow(FsD, SlopeFL)
        ' Both upper curves are forced strictly above alpha2 so the ratios raised to 0.4 below
        ' stay under 1. This keeps GPInTPower and GPInTExp positive and their logarithm defined.
        If Cnw <= alpha2 Then Cnw = alpha2 + 0.00001
        If SigNW <= alpha2 Then SigNW = alpha2 + 0.00001

        'For water
        GPInTPower = 1 - (alpha2 / SigNW) ^ 0.4
        GPInTExp = 1 - (alpha2 / Cnw) ^ 0.4
        ' ILdL and gA2 make the curve pass through two fixed liquid loads: at L = 0.3, gA2*L^ILdL
        ' equals GPInTPower, and at L = 2.5 it equals GPInTExp. This holds because 0.3/2.5 = 0.12
        ' and 0.12^ILdL = GPInTPower/GPInTExp.
        ILdL = Math.Log(GPInTPower / GPInTExp) / Math.Log(0.12)
        gA2 = GPInTExp / 2.5 ^ ILdL
        nuA2 = (1 - gA2 * LiqLoadDesignGpmFt2 ^ ILdL)
        ' At high enough liquid load gA2*L^ILdL exceeds 1; the function then returns 0 instead of
        ' raising a negative base to -2.5.
        If nuA2 < 0 Then
            PDropCalc = 0
            Exit Function
        End If
        nuA2 = nuA2 ^ -2.5
        ' SigAct is alpha2 times nuA2. At L = 2.5, nuA2 becomes Cnw/alpha2, so SigAct equals Cnw;
        ' at L = 0.3, SigAct equals SigNW.
        SigAct = SigWaternm * Math.Pow(FsD, SlopeFLnLimit) * nuA2
        ' This is a straight line in sqrt(L). With kTSW and kSF at 1, PMdP - SigLewis*sqrt(0.3) =
        ' sqrt(3.64) and PMdP - SigLewis*sqrt(2.5) = sqrt(3.08), so LdLGas is 3.64 at L = 0.3 and
        ' 3.08 at L = 2.5.
        SigLewis = (Math.Sqrt(3.64) - Math.Sqrt(3.08)) / (Math.Sqrt(2.5) - Math.Sqrt(0.3)) / kTSW
        PMdP = (Math.Sqrt(3.64) + kTSW * SigLewis * Math.Sqrt(0.3)) / kSF
        LdLGas = Math.Pow(PMdP - SigLewis * Math.Sqrt(LiqLoadDesignGpmFt2), 2) * nuA1 * gA

        'For NonWater
        kTSNW = Math.Pow(62.4 / LiqDensLbFt3, 0.25)
        ' Both density scalings equal 1 when LiqDensLbFt3 is 62.4 and VapDensLbFt3 is 0.075, and
        ' then LdLGasNW equals LdLGas. A liquid density below the vapour density gives NaN rather
        ' than an error.
        kSFNW = Math.Pow((62.4 - 0.075) / (LiqDensLbFt3 - VapDensLbFt3), 0.25)
        SigLewisNW = (Math.Sqrt(3.64) - Math.Sqrt(3.08)) / (Math.Sqrt(2.5) - Math.Sqrt(0.3)) / kTSNW
        PMdPNW = (Math.Sqrt(3.64) + kTSNW * SigLewisNW * Math.Sqrt(0.3)) / kSFNW
        LdLGasNW = Math.Pow(PMdPNW - SigLewisNW * Math.Sqrt(LiqLoadDesignGpmFt2), 2) * nuA1 * gA
        ' These are the diameters where each pair of power laws meets: solving a*D^b = c*D^d gives
        ' D = (c/a)^(1/(b-d)). It is done once for the limit pair and once for the plain pair.
        CombinedSigDia = Math.Pow(SigNonWaterlimit / SlopeFLInterceptlimit, 1 / (SlopeODBaseLimit - SlopeODpoweredLimit))
        CombinedSigDiaW = Math.Pow(SigNonWater / SigWater, 1 / (SlopeFL - SlopeODpowered))
        ' Values of the curves at those two crossing diameters, which feed the second two-point
        ' construction below.
        SigNWCross = SlopeFLInterceptlimit * Math.Pow(CombinedSigDia, SlopeODBaseLimit)
        SigWCross = SigWater * Math.Pow(CombinedSigDiaW, SlopeFL)
        SigCriticalFourier = SigWaternm * Math.Pow(CombinedSigDia, SlopeFLnLimit)
        SigCriticalW = SigWaternm * Math.Pow(CombinedSigDiaW, SlopeFLnLimit)
        ' Same two-point construction as the water curve, rebuilt from the crossing values; nuA2X
        ' is its factor at the design liquid load.
        GPInTPowerX = 1 - (SigCriticalFourier / SigNWCross) ^ 0.4
        GPInTExpX = 1 - (SigCriticalW / SigWCross) ^ 0.4
        ILdLX = Math.Log(GPInTPowerX / GPInTExpX) / Math.Log(0.12)
        gA2X = GPInTExpX / 2.5 ^ ILdLX
        nuA2X = Math.Pow(1 - gA2X * LiqLoadDesignGpmFt2 ^ ILdLX, -2.5)
        ' Power law through the two crossing points in log-log space: the slope comes from both
        ' points, and the intercept is fixed by the water crossing.
        SlopeCross = Math.Log(SigNWCross / SigWCross) / Math.Log(CombinedSigDia / CombinedSigDiaW)
        InterceptCross = SigWCross / CombinedSigDiaW ^ SlopeCross
        ' Solves SigWaternm*D^SlopeFLnLimit*nuA2X = InterceptCross*D^SlopeCross for D, then scales
        ' D by LdLGasNW/LdLGas. SigCritPDrop is the lower curve's value at that scaled D.
        SigCrit = Math.Pow(InterceptCross / SigWaternm / nuA2X, 1 / (SlopeFLnLimit - SlopeCross)) * LdLGasNW / LdLGas
        SigCritPDrop = SigWaternm * Math.Pow(SigCrit, SlopeFLnLimit) * nuA2X

        'Non Water Correction d50 cut-off
        SigCutoff = (SigNonWaterlimit * Math.Pow(DummyDiameter1, SlopeODpoweredLimit) + SigNonWater * Math.Pow(DummyDiameter2, SlopeODpowered)) / 2 * LiqDensLbFt3 / 62.4
        ' Log-log interpolation at FsD between the points (SigCrit, SigCritPDrop) and (LdLGasNW,
        ' SigCutoff). FsD = SigCrit yields SigCritPDrop, and FsD = LdLGasNW yields SigCutoff.
        DataPoint = Math.Log10(SigCritPDrop) + (Math.Log10(FsD) - Math.Log10(SigCrit)) / (Math.Log10(LdLGasNW) - Math.Log10(SigCrit)) * (Math.Log10(SigCutoff) - Math.Log10(SigCritPDrop))
        ' The interpolated value is used only when FsD, LdLGasNW and SigCutoff are all at or above
        ' their first-point counterparts; otherwise the uncorrected SigAct stands.
        If FsD < SigCrit Or LdLGasNW < SigCrit Or SigCutoff < SigCritPDrop Then
            SigCorrected = SigAct
        Else
            SigCorrected = 10 ^ DataPoint
        End If

        ' Each zone adds 0.09652/HydrDia*(0.990597/VoidFraction)^3*Thickness/6, so HydrDia
        ' 0.09652, VoidFraction 0.990597 and thickness 6 contribute exactly 1. Zones 2 and 3 count
        ' only when NoOfZones reaches them and their HydrDia is positive. A zero HydrDia1 yields
        ' infinity without reaching ErrHand.
        PadFactor = 0.09652 / HydrDia1 * (0.990597 / VoidFraction1) ^ 3 * MeshThicknessIn1 / 6
        If NoOfZones > 1 And HydrDia2 > 0 Then PadFactor = PadFactor + 0.09652 / HydrDia2 * (0.990597 / VoidFraction2) ^ 3 * MeshThicknessIn2 / 6
        If NoOfZones > 2 And HydrDia3 > 0 Then PadFactor = PadFactor + 0.09652 / HydrDia3 * (0.990597 / VoidFraction3) ^ 3 * MeshThicknessIn3 / 6
        ' The result is SigCorrected times PadFactor times a device multiplier: 0.33 for IDs 32
        ' and 33, 1.05 for 36, 0.835 for 10, 12, 13 and 30, and 0.5 otherwise. For example,
        ' SigCorrected 2 with PadFactor 1 gives 2.1 for device 36.
        Select Case intDevID
            Case 32, 33
                'MellapakPlus Dry bed P-Drop
                Return SigCorrected * PadFactor * 0.33
            Case 36
                'Flexipac on Hy-Pak dry bed P-Drop
                Return SigCorrected * PadFactor * 0.5 * 2.1
            Case 10, 12, 13, 30
                'Multiply the Dry bed P-Drop from the Excel Add-in by 1.67 for Flexipac Air-Phase
                'and Sulzer MellapakPlus.
                Return SigCorrected * PadFactor * 0.5 * 1.67
            Case Else
                'Equation on P. 211 of Trays book
                Return SigCorrected * PadFactor * 0.5
        End Select
        Exit Function
ErrHand:
        ' Fixed value for any trapped error; PctDPCapacity reports 10000 for any stored drop above
        ' 199 inches.
        PDropCalc = 200
    End Function

    '---public procedure that resets the results for a single capacity ratio
    Public Sub ResetResults(ByVal intLIndex As Int16)
        ' Clears one result slot through the English-unit setters; multiplying 0 by any factor
        ' still stores 0.
        DesignVelocityFtS(intLIndex) = 0.0#
        DesignAreaFt2(intLIndex) = 0.0#
        DesignLiqLoadGpmFt2(intLIndex) = 0.0#
        DesignCFactorFtS(intLIndex) = 0.0#
        DesignFFactorEng(intLIndex) = 0.0#
        ' The setter ignores the second index here, so passing 0 touches no design slot.
        PctVapLoadCapacity(intLIndex, 0) = 0.0#
        PctLiqLoadCapacity(intLIndex) = 0.0#
        ' The DP capacity and the stored pressure drop are cleared directly in Height and
        ' Diameter.
        _designResults(intLIndex).Height = 0.0#
        _designResults(intLIndex).Diameter = 0.0#
        CriticalFFactorEng(intLIndex) = 0.0#
        ' With the flags cleared, the capacity getters return the stored zeros instead of their
        ' limit values.
        isPadSizedOnCapacityLimit(intLIndex) = False
        isPadSizedOnDPLimit(intLIndex) = False
        isPadSizedOnKValueLimit(intLIndex) = False
        isPadSizedOnLiqLoadLimit(intLIndex) = False
    End Sub

    '---PUBLIC PROPERTIES
    '---velocity
    Default Public ReadOnly Property DesignVelocity(ByVal intLIndex As Int16) As Double
        Get
            ' Default indexed property: stored velocity converted to display units with
            ' VelocityConversionFactor.
            Return _designResults(intLIndex).Flowrate / _unitConversion.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property DesignVelocityMS(ByVal intLIndex As Int16) As Double
        Get
            ' The stored velocity, returned without conversion.
            Return _designResults(intLIndex).Flowrate
        End Get
    End Property

    Public Property DesignVelocityFtS(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Flowrate / _unitConversion.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            ' The setter multiplies by MtoFtCFac and the getter divides, so a value written here
            ' reads back unchanged while DesignVelocityMS shows Value*MtoFtCFac.
            _designResults(intLIndex).Flowrate = Value * _unitConversion.MtoFtCFac
        End Set
    End Property
    '---area
    Public ReadOnly Property DesignArea(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Density / _unitConversion.AreaConversionFactor
        End Get
    End Property

    Public Property DesignAreaFt2(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Density / _unitConversion.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' Same round trip for area, using M2toFt2CFac.
            _designResults(intLIndex).Density = Value * _unitConversion.M2toFt2CFac
        End Set
    End Property
    '---liquid Load
    Public ReadOnly Property DesignLiqLoad(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Viscosity / _unitConversion.LiqLoadConversionFactor
        End Get
    End Property
    Public Property DesignLiqLoadGpmFt2(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Viscosity / 2.44444444
        End Get
        Set(ByVal Value As Double)
            ' Stored as the value times 2.44444444: writing 10 stores 24.4444444, reads back 10
            ' here, and DesignLiqLoad divides the stored value by LiqLoadConversionFactor.
            _designResults(intLIndex).Viscosity = Value * 2.44444444
        End Set
    End Property
    '---c factor 
    Public ReadOnly Property DesignCFactor(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).SurfaceTension / _unitConversion.CFactorConversionFactor
        End Get
    End Property
    Public Property DesignCFactorFtS(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).SurfaceTension / _unitConversion.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            ' Same MtoFtCFac round trip as velocity, kept in the SurfaceTension field.
            _designResults(intLIndex).SurfaceTension = Value * _unitConversion.MtoFtCFac
        End Set
    End Property
    '---f factor
    Public ReadOnly Property DesignFFactor(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Pressure / _unitConversion.FFactorConversionFactor
        End Get
    End Property
    Public WriteOnly Property DesignFFactorEng(ByVal intLIndex As Int16) As Double
        Set(ByVal Value As Double)
            ' Write-only: stores Value*1.219909 in Pressure, which can only be read back in
            ' display units through DesignFFactor.
            _designResults(intLIndex).Pressure = Value * 1.219909
        End Set
    End Property

    '---pressure drop
    Public ReadOnly Property PressureDrop(ByVal intLIndex As Int16) As Double
        Get
            Return DPmmHg(intLIndex) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property DPmmHg(ByVal intLIndex As Int16) As Double
        Get
            ' The single stored pressure drop; PressureDrop and DPInH2O both derive from it.
            Return _designResults(intLIndex).Diameter
        End Get
    End Property
    Public Property DPInH2O(ByVal intLIndex As Int16) As Double
        Get
            Return DPmmHg(intLIndex) / _unitConversion.mmHgtoInWCFac
        End Get
        Set(ByVal Value As Double)
            ' Written in inches of water and kept as Value*mmHgtoInWCFac; the getter divides that
            ' factor back out.
            _designResults(intLIndex).Diameter = Value * _unitConversion.mmHgtoInWCFac
        End Set
    End Property
    Public Function DPFromInWToMmHg(ByVal DPInW As Double) As Double
        Return DPInW * _unitConversion.mmHgtoInWCFac
    End Function
    Public Function DPFromInWToCurrentUnits(ByVal DPInW As Double) As Double
        ' Same chain as the PressureDrop getter, applied to a raw inches-of-water value.
        Return DPInW * _unitConversion.mmHgtoInWCFac / _unitConversion.AbsPDropConversionFactor
    End Function
    '---Critical F-Factor 
    Public ReadOnly Property CriticalFFactor(ByVal intLIndex As Int16) As Double
        Get
            Return _designResults(intLIndex).Temperature / _unitConversion.FFactorConversionFactor
        End Get
    End Property
    Public WriteOnly Property CriticalFFactorEng(ByVal intLIndex As Int16) As Double
        Set(ByVal Value As Double)
            ' Stores Value*1.219909 in Temperature, which is read back in display units by
            ' CriticalFFactor.
            _designResults(intLIndex).Temperature = Value * 1.219909
        End Set
    End Property

    '---capacity
    Public Property PctVapLoadCapacity(ByVal intLIndex As Int16, ByVal intDindex As Int16) As Double
        Get
            ' When this flag is set the stored percentage is ignored and the flood limit is
            ' reported instead, taken from the design slot named by intDindex rather than
            ' intLIndex.
            If isPadSizedOnCapacityLimit(intLIndex) Then
                Return MaxAllowablePctFlood(intDindex)
            Else
                Return _designResults(intLIndex).Length
            End If
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Length = Value
        End Set
    End Property
    Public Property PctLiqLoadCapacity(ByVal intLIndex As Int16) As Double
        Get
            ' Sizing on the liquid-load limit reports exactly 100.
            If isPadSizedOnLiqLoadLimit(intLIndex) Then
                Return 100
            Else
                Return _designResults(intLIndex).Width
            End If
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Width = Value
        End Set
    End Property
    Public Property PctDPCapacity(ByVal intLIndex As Int16) As Double
        Get
            ' Checked first, so a drop above 199 inches reports 10000 even when the DP-limit flag
            ' is also set.
            If DPInH2O(intLIndex) > 199 Then
                Return 10000
            ElseIf isPadSizedOnDPLimit(intLIndex) Then
                Return 100
            Else
                Return _designResults(intLIndex).Height
            End If
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Height = Value
        End Set
    End Property

    '---global mesh design (mesh pad default intended to be apply to all levels)
    Public Property intChevronDeviceIDx(ByVal intDIndex As Int16) As Int16
        Get
            ' The chevron device ID is kept in the DowncomerCount field.
            Return _designSettings(intDIndex).DowncomerCount
        End Get
        Set(ByVal Value As Int16)
            _designSettings(intDIndex).DowncomerCount = Value
        End Set
    End Property

    Public Property intDeviceIDx(ByVal intDIndex As Int16) As Int16
        Get
            ' The global device ID is kept in PassCount; the setter also copies it to the zone
            ' objects.
            Return _designSettings(intDIndex).PassCount
        End Get
        Set(ByVal Value As Int16)
            '---Populate the Mesh Zone with the height and thickness
            '---What device are you?
            _designSettings(intDIndex).PassCount = Value
            ' Zero clears only intGlobalDeviceID on the three zones; their intDeviceID values stay
            ' as they were.
            If Value = 0 Then 'if you have no devices, then set the zone to zero
                MeshZone1x(intDIndex).intGlobalDeviceID = 0
                MeshZone2x(intDIndex).intGlobalDeviceID = 0
                MeshZone3x(intDIndex).intGlobalDeviceID = 0
            Else
                ' The zone count decides how far the ID spreads; a count outside 1 to 3 changes no
                ' zone.
                Select Case intNoOfZonesx(intDIndex)

                    Case 1
                        '---Set device id characteristic to single value
                        MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        ' With one zone, the chosen ID is also that zone's own device ID, and the
                        ' other two zones get 0.
                        MeshZone1x(intDIndex).intDeviceID = Value
                        MeshZone2x(intDIndex).intDeviceID = 0
                        MeshZone3x(intDIndex).intDeviceID = 0

                    Case 2
                        MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        MeshZone2x(intDIndex).intGlobalDeviceID = Value
                        ' Zone 3's device ID is cleared, but its intGlobalDeviceID keeps any
                        ' earlier value.
                        MeshZone3x(intDIndex).intDeviceID = 0

                        ' Each listed ID maps to a fixed pair of per-zone device IDs; an ID not
                        ' listed leaves zones 1 and 2 with their previous intDeviceID.
                        Select Case Value
                            Case 1
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid
                                MeshZone2x(intDIndex).intDeviceID = 16 'Supported Grid
                            Case 4
                                MeshZone1x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone2x(intDIndex).intDeviceID = 15 'Support Bars 
                            Case 12
                                MeshZone1x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone2x(intDIndex).intDeviceID = 10 '6-inch Demister 
                            Case 13
                                MeshZone1x(intDIndex).intDeviceID = 5 'Metal Grid Support w/o Holddown Bars 
                                MeshZone2x(intDIndex).intDeviceID = 30 'FlexiChevron Mist Eliminator 
                            Case 38
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 11 'Demister Bed 
                            Case 18
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 16 'Supported Grid 
                            Case 19
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 17 'Floating Grid 
                            Case 22
                                MeshZone1x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone2x(intDIndex).intDeviceID = 11 'Demister Bed 
                            Case 27
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 16 'Supported Grid 
                            Case 36
                                MeshZone1x(intDIndex).intDeviceID = 23 'Intalox Grid 
                                MeshZone2x(intDIndex).intDeviceID = 54 'Flexipac 3.5y 
                        End Select

                    Case 3
                        MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        MeshZone2x(intDIndex).intGlobalDeviceID = Value
                        MeshZone3x(intDIndex).intGlobalDeviceID = Value

                        ' Listed IDs map to fixed triples; any other ID leaves all three
                        ' intDeviceID values unchanged.
                        Select Case Value
                            Case 2
                                MeshZone1x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone2x(intDIndex).intDeviceID = 11 'Demister Bed 
                                MeshZone3x(intDIndex).intDeviceID = 57 'Flexipac 3Y
                            Case 20
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 17 'Floating Grid 
                                MeshZone3x(intDIndex).intDeviceID = 16 'Supported Grid 
                            Case 21
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 17 'Floating Grid 
                                MeshZone3x(intDIndex).intDeviceID = 11 'Demister Bed 
                            Case 26
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid 
                                MeshZone2x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone3x(intDIndex).intDeviceID = 58 'Flexipac 4Y
                            Case 32, 33
                                MeshZone1x(intDIndex).intDeviceID = 16 'Supported Grid 
                                MeshZone2x(intDIndex).intDeviceID = 14 'Mellapak F
                                MeshZone3x(intDIndex).intDeviceID = 16
                            Case 37
                                MeshZone1x(intDIndex).intDeviceID = 34 'Support/Hold Down Grid
                                MeshZone2x(intDIndex).intDeviceID = 16 'Supported Grid
                                MeshZone3x(intDIndex).intDeviceID = 14 'Mellapak F
                        End Select
                End Select
            End If
        End Set
    End Property

    '----capacity ratio properties
    '---maximum allowable pressure drop in inches 
    Public ReadOnly Property MaxAllowableDPInH2Ox(ByVal intDIndex As Int16) As Double
        Get
            ' With nothing stored this returns exactly 10, because the default is 10 times the
            ' same factor.
            Return MaxAllowableDPMmHgX(intDIndex) / _unitConversion.mmHgtoInWCFac
        End Get
    End Property

    '===pressure drop
    Public Property MaxAllowableDPx(ByVal intDIndex As Int16) As Double
        Get
            Return MaxAllowableDPMmHgX(intDIndex) / _unitConversion.AbsPDropConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Converts display units to the stored unit and triggers a recalculation;
            ' MaxAllowableDPMmHgX writes the same field without raising the event.
            _designSettings(intDIndex).PressureDrop = Value * _unitConversion.AbsPDropConversionFactor
            RaiseEvent CalculateResults()
        End Set
    End Property

    Public Property MaxAllowableDPMmHgX(ByVal intDIndex As Int16) As Double
        Get
            ' Zero or a negative value counts as unset and falls back to the default.
            If _designSettings(intDIndex).PressureDrop > 0 Then
                Return _designSettings(intDIndex).PressureDrop
            Else
                Return DefaultMaxAllowableDPMmHg
            End If
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).PressureDrop = Value
        End Set
    End Property
    Public ReadOnly Property DefaultMaxAllowableDPMmHg() As Double
        Get
            Return 10 * _unitConversion.mmHgtoInWCFac
        End Get
    End Property

    '===Capacity
    Public Property MaxAllowablePctFlood(ByVal intDIndex As Int16) As Double
        Get
            ' No default fallback here: an unset or rejected limit reads as 0.
            Return _designSettings(intDIndex).LiquidHeight
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).LiquidHeight = Value
        End Set
    End Property

    Public WriteOnly Property MaxAllowablePctFloodCorrectedX(ByVal intDIndex As Int16, ByVal FldLimit As Double) As Double
        Set(ByVal Value As Double)
            ' A limit above FldLimit is not clamped but stored as 0. CalculateResults fires in
            ' both cases.
            If Value <= FldLimit Then
                _designSettings(intDIndex).LiquidHeight = Value
            Else
                _designSettings(intDIndex).LiquidHeight = 0
            End If
            RaiseEvent CalculateResults()
        End Set
    End Property

    '---Liquid Entrained In Vapor
    Public Property PctLiquidEntrainedInGasX(ByVal intDIndex As Int16) As Double
        Get
            ' Zero or a negative stored value reads as 0, so the getter never returns a negative
            ' percentage.
            If _designSettings(intDIndex).VaporLoad > 0 Then
                Return _designSettings(intDIndex).VaporLoad
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).VaporLoad = Value
        End Set
    End Property
    Public Property PctLiquidEntrainedPlus(ByVal intDIndex As Int16) As Double
        Get
            ' Zero or a negative value falls back to DefaultPctLiquidEntrainedPlus, which is 1.
            If _designSettings(intDIndex).LiquidLoad > 0 Then
                Return _designSettings(intDIndex).LiquidLoad
            Else
                Return DefaultPctLiquidEntrainedPlus
            End If
        End Get
        Set(ByVal Value As Double)
            _designSettings(intDIndex).LiquidLoad = Value
            ' Only a change to design slot 0 triggers a recalculation.
            If intDIndex = 0 Then RaiseEvent CalculateResults()
        End Set
    End Property
    Public ReadOnly Property DefaultPctLiquidEntrainedPlus() As Double
        Get
            Return 1
        End Get
    End Property
End Class
End Namespace
