' Holds the per-design settings for a vane-pack and mesh separator and does the sizing arithmetic
' built on them. Each design is one entry of _designs, picked by intDIndex. Properties ending in X
' or without a suffix work in the user's units through _unitConverter, and their setters raise
' UpdateValues. The M and Mx properties hold internal values and fall back to fixed defaults when
' the stored value is not positive. The nozzle, tower-diameter and vane-count routines read those
' M values, together with the fixed geometry constants at the end of the class.
Option Strict Off
Option Explicit On

Namespace FeedPipeCalc
Partial Public Class clsChev

#Region " local - private variables "
    ''' <summary>
    ''' Supplies every unit factor used here, and also Pi for the nozzle areas, so it must be set
    ''' before any property or routine is called.
    ''' </summary>
    Private _unitConverter As VelteRio.UConv
    ''' <summary>
    ''' Used only by TwrDiaCalcM to step the tower-diameter guess toward a zero residual.
    ''' </summary>
    Private _solver As AlleRio.TrayFunc
    ''' <summary>
    ''' Indexed by intIndex and read only through PctLiqLoadCapacity, apart from the per-design
    ''' records.
    ''' </summary>
    Private _capacityPoints() As CalcState
    ''' <summary>
    ''' One record per design, indexed by intDIndex; nearly every property reads or writes a field
    ''' of the selected record.
    ''' </summary>
    Private _designs() As DesignRecord

    ''' <summary>
    ''' Raised by the user-unit setters and the flag setters so listeners can recalculate; the M, Mx
    ''' and ...Set setters store silently.
    ''' </summary>
    Public Event UpdateValues As UpdateValuesEventHandler

#End Region

#Region " properties - BD parameters - Functions to Access "
    Public Property isMeshThicknessF(ByVal intDIndex As Short, Optional ByVal intCode As Short = 0) As Boolean
        Get
            ' The getter chooses which flag to report from intCode, but the setter always writes
            ' MeshThicknessSet whatever intCode is passed.
            Select Case intCode
                Case 2 'demister ES
                    isMeshThicknessF = _designs(intDIndex).hasMeshThicknessBase
                Case 3 'demister F Style
                    isMeshThicknessF = _designs(intDIndex).hasMeshThicknessAlt
                Case Else
                    isMeshThicknessF = _designs(intDIndex).MeshThicknessSet

            End Select

        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).MeshThicknessSet = Value
        End Set
    End Property
    Public Property MeshThicknessBaseX(ByVal intDIndex As Short) As Double
        Get
            ' Converts the internal value to display units; the setter multiplies by the same
            ' factor, so a round trip returns the value that was entered.
            MeshThicknessBaseX = MeshThicknessBaseMx(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            MeshThicknessBaseMx(intDIndex) = Value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public ReadOnly Property MeshThicknessBaseIn(ByVal intDIndex As Short) As Double
        Get
            ' With no stored thickness and the isDemisterH case true, the getter below returns 4 *
            ' MtoInCFac, so this property reads back exactly 4.
            MeshThicknessBaseIn = MeshThicknessBaseMx(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    Public Property MeshThicknessBaseMx(ByVal intDIndex As Short) As Double
        Get
            ' Returns the stored value only while the flag is set; otherwise it gives 4 or 6 times
            ' MtoInCFac, depending on isDemisterH with code 2.
            If _designs(intDIndex).hasMeshThicknessBase Then
                MeshThicknessBaseMx = _designs(intDIndex).meshThicknessBase

            ElseIf isDemisterH(intDIndex, 2) Then
                MeshThicknessBaseMx = 4 * _unitConverter.MtoInCFac

            Else
                MeshThicknessBaseMx = 6 * _unitConverter.MtoInCFac
            End If

        End Get
        Set(ByVal Value As Double)
            With _designs(intDIndex)
                ' A zero or negative value clears both the value and the flag, so later reads fall
                ' back to the default thickness instead of returning 0.
                If Value > 0 Then
                    .hasMeshThicknessBase = True
                    .meshThicknessBase = Value
                Else
                    .meshThicknessBase = 0
                    .hasMeshThicknessBase = False
                End If
            End With
        End Set
    End Property
    '-----------------------
    Public Property isMeshThicknessBaseFx(ByVal intDIndex As Short) As Boolean
        Get
            ' Writing this flag directly, without a thickness, makes MeshThicknessBaseMx return
            ' whatever meshThicknessBase holds, even 0.
            isMeshThicknessBaseFx = _designs(intDIndex).hasMeshThicknessBase

        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).hasMeshThicknessBase = Value
        End Set
    End Property

    '-----------------------
    Public Property MeshThicknessAltX(ByVal intDIndex As Short) As Double
        Get
            ' The alternate thickness mirrors the base one, but its default test uses isDemisterH
            ' with code 3.
            MeshThicknessAltX = MeshThicknessAltMx(intDIndex) / _unitConverter.SmallDimConversionFactor

        End Get
        Set(ByVal Value As Double)
            MeshThicknessAltMx(intDIndex) = Value * _unitConverter.SmallDimConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public ReadOnly Property MeshThicknessAltIn(ByVal intDIndex As Short) As Double
        Get
            MeshThicknessAltIn = MeshThicknessAltMx(intDIndex) / _unitConverter.MtoInCFac

        End Get
    End Property
    Public Property MeshThicknessAltMx(ByVal intDIndex As Short) As Double
        Get
            ' Same fallback as MeshThicknessBaseMx: the stored value while hasMeshThicknessAlt is
            ' set, otherwise 4 or 6 times MtoInCFac.
            If _designs(intDIndex).hasMeshThicknessAlt Then
                MeshThicknessAltMx = _designs(intDIndex).meshThicknessAlt
            ElseIf isDemisterH(intDIndex, 3) Then
                MeshThicknessAltMx = 4 * _unitConverter.MtoInCFac

            Else
                MeshThicknessAltMx = 6 * _unitConverter.MtoInCFac
            End If

        End Get
        Set(ByVal Value As Double)
            With _designs(intDIndex)
                ' Non-positive input clears the flag, so the 4 or 6 default applies on the next
                ' read.
                If Value > 0 Then
                    .hasMeshThicknessAlt = True
                    .meshThicknessAlt = Value
                Else
                    .meshThicknessAlt = 0
                    .hasMeshThicknessAlt = False
                End If
            End With

        End Set
    End Property
    '-----------------------
    Public Property isMeshThicknessAltFx(ByVal intDIndex As Short) As Boolean
        Get
            isMeshThicknessAltFx = _designs(intDIndex).hasMeshThicknessAlt

        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).hasMeshThicknessAlt = Value

        End Set
    End Property
    '----------------------
    Public Property PctLiquidEntrainedInGasX(ByVal intDIndex As Short) As Double
        Get
            With _designs(intDIndex)
                ' Negative or zero stored percentages read back as 0; the setter stores the value
                ' unchecked.
                If .pctLiquidEntrainedInGas > 0 Then
                    PctLiquidEntrainedInGasX = .pctLiquidEntrainedInGas
                Else
                    PctLiquidEntrainedInGasX = 0
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).pctLiquidEntrainedInGas = Value

        End Set
    End Property
    '----------------------
    Public Property PctLiqLoadCapacity(ByVal intIndex As Short) As Double
        Get
            ' Indexed by capacity point rather than by design, so intIndex must be within
            ' _capacityPoints.
            PctLiqLoadCapacity = _capacityPoints(intIndex).Value28
        End Get
        Set(ByVal Value As Double)
            _capacityPoints(intIndex).Value28 = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Multiplies by mmHgtoInWCFac as it stands.
    ''' </summary>
    Public Function DPFromInWToMmHg(ByVal DPInW As Double) As Double
        'For plotting chevron/meshpad in mmHg

        DPFromInWToMmHg = DPInW * _unitConverter.mmHgtoInWCFac

    End Function
    Public Function isDemisterHStyle(ByVal intDIndex As Short _
        , Optional ByVal intCode As Short = 0 _
        ) As Boolean
        ' The device code comes from intDeviceID with the same intCode, so codes 2 and 3 can test
        ' other demister positions than the default 0.
        Dim intDeviceCode As Short = intDeviceID(intDIndex, intCode)
        isDemisterHStyle = False
        ' True only when the category lookup returns 2 and the code is one of the four listed.
        If intChevCategoryID(intDeviceCode) = 2 Then
            If intDeviceCode = 120 Or intDeviceCode = 101 Or intDeviceCode = 118 Or intDeviceCode = 100 Then
                isDemisterHStyle = True
            End If
        End If
    End Function
    Public ReadOnly Property MinMeshThicknessPreseparatorM() As Double
        Get
            ' Used as the fallback thickness in metres when no preseparator mesh thickness is
            ' stored.
            MinMeshThicknessPreseparatorM = 0.1
        End Get
    End Property
    Public ReadOnly Property MinMeshThicknessCoalescerM() As Double
        Get
            MinMeshThicknessCoalescerM = 0.1
        End Get
    End Property
    Public Property MeshThicknessPreseparator(ByVal intDIndex As Short) As Double
        Get
            ' Converts with LengthConversionFactor, unlike the base and alternate thicknesses,
            ' which use SmallDimConversionFactor.
            MeshThicknessPreseparator = MeshThicknessPreseparatorM(intDIndex) _
                    / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            MeshThicknessPreseparatorM(intDIndex) = Value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property MeshThicknessPreseparatorM(ByVal intDIndex As Short) As Double
        Get
            With _designs(intDIndex)
                ' A stored 0 or negative value reads back as MinMeshThicknessPreseparatorM (0.1
                ' m).
                If .meshThicknessPreseparator > 0 Then
                    MeshThicknessPreseparatorM = .meshThicknessPreseparator
                Else
                    MeshThicknessPreseparatorM = MinMeshThicknessPreseparatorM
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).meshThicknessPreseparator = Value
        End Set
    End Property
    '-----------
    Public Property MeshThicknessCoalescer(ByVal intDIndex As Short) As Double
        Get
            MeshThicknessCoalescer = MeshThicknessCoalescerM(intDIndex) _
                    / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            MeshThicknessCoalescerM(intDIndex) = Value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property MeshThicknessCoalescerM(ByVal intDIndex As Short) As Double
        Get
            With _designs(intDIndex)
                ' A stored 0 or negative value reads back as MinMeshThicknessCoalescerM (0.1 m).
                If .meshThicknessCoalescer > 0 Then
                    MeshThicknessCoalescerM = .meshThicknessCoalescer
                Else
                    MeshThicknessCoalescerM = MinMeshThicknessCoalescerM
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).meshThicknessCoalescer = Value
        End Set
    End Property
    '-----------
    Public Property MinLiqHtAboveTL(ByVal intDIndex As Short) As Double
        Get
            MinLiqHtAboveTL = MinLiqHtAboveTLM(intDIndex) _
                    / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            MinLiqHtAboveTLM(intDIndex) = Value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property MinLiqHtAboveTLM(ByVal intDIndex As Short) As Double
        Get
            With _designs(intDIndex)
                ' A non-positive stored height falls back to 0.5 in internal units.
                If .minLiqHtAboveTL > 0 Then
                    MinLiqHtAboveTLM = .minLiqHtAboveTL
                Else
                    MinLiqHtAboveTLM = 0.5
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).minLiqHtAboveTL = Value
        End Set
    End Property
    '-----------------------------------------------
    Public WriteOnly Property isCoalescerSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            ' Writes the same negated field as the isCoalescer setter but raises no UpdateValues.
            _designs(intDIndex).coalescerNotSet = Not (value)
        End Set
    End Property
    Public Property isCoalescer(ByVal intDIndex As Short) As Boolean
        Get
            ' Only device code 200 can report a coalescer. The flag is stored negated, so a record
            ' whose coalescerNotSet is still False reads as a coalescer.
            If intDeviceID(intDIndex, 0) = 200 Then
                isCoalescer = Not (_designs(intDIndex).coalescerNotSet)
            Else
                isCoalescer = False
            End If
        End Get

        Set(ByVal value As Boolean)
            _designs(intDIndex).coalescerNotSet = Not (value)
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public WriteOnly Property isPreseparatorSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            ' Writes the same field as the isPreseparator setter without raising UpdateValues.
            _designs(intDIndex).preseparatorSet = value
        End Set
    End Property
    Public Property isPreseparator(ByVal intDIndex As Short) As Boolean
        Get
            ' Reported only when the category from intCategoryIDx is 6; otherwise False, whatever
            ' preseparatorSet holds.
            If intCategoryIDx(intDIndex, 0) = 6 Then
                isPreseparator = _designs(intDIndex).preseparatorSet
            Else
                isPreseparator = False
            End If

        End Get

        Set(ByVal value As Boolean)
            _designs(intDIndex).preseparatorSet = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    '-----------------------------------------------
    Public WriteOnly Property isMeshMountedOnVanePackSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            ' Writes the same negated field as the isMeshMountedOnVanePack setter without raising
            ' UpdateValues.
            _designs(intDIndex).meshNotOnVanePack = Not (value)
        End Set
    End Property
    Public Property isMeshMountedOnVanePack(ByVal intDIndex As Short) As Boolean
        Get
            ' Every device other than 201 reads True; only 201 consults the stored, negated flag.
            isMeshMountedOnVanePack = True      'Build up device
            If intDeviceID(intDIndex, 0) = 201 Then
                isMeshMountedOnVanePack = Not (_designs(intDIndex).meshNotOnVanePack)
            End If

        End Get

        Set(ByVal value As Boolean)
            _designs(intDIndex).meshNotOnVanePack = Not (value)
            RaiseEvent UpdateValues()
        End Set
    End Property
    '--------------------------------
    Public WriteOnly Property is2StageSeparatorSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            ' Writes the same field as the is2StageSeparator setter without raising UpdateValues.
            _designs(intDIndex).twoStageSeparatorSet = value
        End Set
    End Property
    Public Property is2StageSeparator(ByVal intDIndex As Short) As Boolean
        Get
            ' Device 201 always reads as two-stage; other devices return the stored flag.
            If intDeviceID(intDIndex, 0) = 201 Then
                is2StageSeparator = True
            Else
                is2StageSeparator = _designs(intDIndex).twoStageSeparatorSet
            End If

        End Get

        Set(ByVal value As Boolean)
            _designs(intDIndex).twoStageSeparatorSet = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    '--------------------------------
    Public Property VanePackThickness(ByVal intDIndex As Short) As Double
        Get
            VanePackThickness = VanePackThicknessM(intDIndex) _
                    / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            VanePackThicknessM(intDIndex) = Value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property
    Public Property VanePackThicknessM(ByVal intDIndex As Short) As Double
        Get
            ' For device 200 the thickness is built up and the stored value is ignored: 0.203 m,
            ' plus the preseparator mesh when isPreseparator is true, plus 0.05 m when
            ' PctOpenAreaX is positive. For example, 0.203 + 0.1 + 0.05 = 0.353 m.
            If intDeviceID(intDIndex, 0) = 200 Then
                VanePackThicknessM = 0.203
                If isPreseparator(intDIndex) Then
                    VanePackThicknessM = VanePackThicknessM + MeshThicknessPreseparatorM(intDIndex)
                End If
                If PctOpenAreaX(intDIndex, 0) > 0 Then
                    VanePackThicknessM = VanePackThicknessM + 0.05
                End If

            Else
                With _designs(intDIndex)
                    If .vanePackThickness > 0 Then
                        VanePackThicknessM = .vanePackThickness
                    Else
                        ' Other devices use the stored thickness, or 0.2 m when none is positive.
                        VanePackThicknessM = 0.2
                    End If
                End With
            End If

        End Get
        Set(ByVal value As Double)
            ' Stores the value unchecked; it only affects reads for devices other than 200.
            With _designs(intDIndex)
                .vanePackThickness = value
            End With
        End Set
    End Property
    ''' <summary>
    ''' Returns nozzle diameters in inches for three rho·v² limits. The loop walks a fixed list of
    ''' sizes from large to small, and each output latches the last size that stayed under its
    ''' limit.
    ''' </summary>
    Public Sub CalcInletNozzleSizes(ByVal intDIndex As Short _
            , ByVal InletDensityKgM3 As Double _
            , ByVal InletFlowM3Hr As Double _
            , ByRef Inlet10000 As Double _
            , ByRef Inlet6000 As Double _
            , ByRef Inlet2500 As Double _
            )
        'Nozzle size based on the momentum (rho v2) limits below, in kg/ms2
        'Sizes are in inches

        Dim TempInletNozzleVelInSq As Double
        Dim TempInletArea As Double
        Dim TempInletNozzleDIn As Double
        Dim TempInletNozzleD2In As Double
        Dim UFac As Double

        'Default Values
        Inlet10000 = 2
        Inlet6000 = 2
        Inlet2500 = 2

        ' Starting both at 80 means an 80-inch result is returned when the first size tried, 78,
        ' already exceeds a limit.
        TempInletNozzleDIn = 80
        TempInletNozzleD2In = 80
        ' AdditionalMarginPct is 4, so UFac is 1.04 and the limits become 2600, 6240 and 10400.
        UFac = 1 + AdditionalMarginPct(intDIndex) / 100


        ' Sizes run 78, 76 … 40 (indices 0 to 19), then 36, 30, 24, 20, then 18 down to 4 in steps
        ' of 2, then 3 and 2.
        For intTempIndex As Short = 0 To 33
            Select Case intTempIndex
                Case 20
                    TempInletNozzleDIn = 36
                Case 21
                    TempInletNozzleDIn = 30
                Case 22
                    TempInletNozzleDIn = 24
                Case 23
                    TempInletNozzleDIn = 20
                Case 32
                    TempInletNozzleDIn = 3
                Case 33
                    TempInletNozzleDIn = 2
                Case Else
                    TempInletNozzleDIn = TempInletNozzleDIn - 2
            End Select

            ' Converts inches to metres, then computes the circle area in m².
            TempInletArea = (_unitConverter.Pi * (TempInletNozzleDIn * 0.0254) ^ 2) / 4
            ' rho·v² in kg/m·s², with v as the volumetric flow in m³/s divided by the area. For 1
            ' kg/m³ and 3600 m³/h, a 6-inch nozzle (A ≈ 0.01824 m²) gives about 3005 and an 8-inch
            ' nozzle about 951.
            TempInletNozzleVelInSq = InletDensityKgM3 _
                    * ((InletFlowM3Hr / 3600 / TempInletArea) ^ 2)

            'no mesh and no preseparator
            If TempInletNozzleVelInSq > 2500 * UFac And Inlet2500 = 2 Then
                ' The previous, larger size is stored, never 2, so the latch holds. In the example
                ' above, 6 inches first exceeds 2600, so Inlet2500 becomes 8; 4 inches (about
                ' 15214) first exceeds 6240 and 10400, so both other outputs become 6.
                Inlet2500 = TempInletNozzleD2In

            End If

            'with mesh or demister
            If TempInletNozzleVelInSq > 6000 * UFac And Inlet6000 = 2 Then
                Inlet6000 = TempInletNozzleD2In

            End If

            'with mesh or demister and a preseparator
            If TempInletNozzleVelInSq > 10000 * UFac And Inlet10000 = 2 Then
                Inlet10000 = TempInletNozzleD2In

            End If

            'Store previous size
            TempInletNozzleD2In = TempInletNozzleDIn

        Next intTempIndex

    End Sub
    ''' <summary>
    ''' Same walk and latching as CalcInletNozzleSizes, with an extra 3750 limit (3900 after the
    ''' margin).
    ''' </summary>
    Public Sub CalcOutletNozzleSizes(ByVal intDIndex As Short _
            , ByVal OutletDensityKgM3 As Double _
            , ByVal OutletFlowM3Hr As Double _
            , ByRef Outlet10000 As Double _
            , ByRef Outlet6000 As Double _
            , ByRef Outlet3750 As Double _
            , ByRef Outlet2500 As Double _
            )
        'Nozzle size based on the momentum (rho v2) limits below, in kg/ms2
        'Sizes are in inches

        Dim TempOutletNozzleVelInSq As Double
        Dim TempOutletArea As Double
        Dim TempOutletNozzleDIn As Double
        Dim TempOutletNozzleD2In As Double
        Dim UFac As Double

        'Default Values
        Outlet10000 = 2
        Outlet6000 = 2
        Outlet3750 = 2
        Outlet2500 = 2

        ' As for the inlet, an immediate exceedance at 78 inches returns 80 for that limit.
        TempOutletNozzleDIn = 80
        TempOutletNozzleD2In = 80
        UFac = 1 + AdditionalMarginPct(intDIndex) / 100


        For intTempIndex As Short = 0 To 33
            Select Case intTempIndex
                Case 20
                    TempOutletNozzleDIn = 36
                Case 21
                    TempOutletNozzleDIn = 30
                Case 22
                    TempOutletNozzleDIn = 24
                Case 23
                    TempOutletNozzleDIn = 20
                Case 32
                    TempOutletNozzleDIn = 3
                Case 33
                    TempOutletNozzleDIn = 2
                Case Else
                    TempOutletNozzleDIn = TempOutletNozzleDIn - 2
            End Select

            TempOutletArea = (_unitConverter.Pi * (TempOutletNozzleDIn * 0.0254) ^ 2) / 4
            TempOutletNozzleVelInSq = OutletDensityKgM3 _
                    * ((OutletFlowM3Hr / 3600 / TempOutletArea) ^ 2)

            'no mesh and no preseparator
            If TempOutletNozzleVelInSq > 2500 * UFac And Outlet2500 = 2 Then
                ' Higher limits are crossed at smaller diameters, so Outlet10000 ≤ Outlet6000 ≤
                ' Outlet3750 ≤ Outlet2500 whenever all of them latch.
                Outlet2500 = TempOutletNozzleD2In

            End If

            If TempOutletNozzleVelInSq > 3750 * UFac And Outlet3750 = 2 Then
                Outlet3750 = TempOutletNozzleD2In

            End If

            'with mesh or demister
            If TempOutletNozzleVelInSq > 6000 * UFac And Outlet6000 = 2 Then
                Outlet6000 = TempOutletNozzleD2In

            End If

            'with mesh or demister and a preseparator
            If TempOutletNozzleVelInSq > 10000 * UFac And Outlet10000 = 2 Then
                Outlet10000 = TempOutletNozzleD2In

            End If

            'Store previous size
            TempOutletNozzleD2In = TempOutletNozzleDIn

        Next intTempIndex

    End Sub
    ''' <summary>
    ''' Device 200 searches for the diameter whose vane field gives the design area at
    ''' SideLengthRatio. Other devices look the diameter up in a table filled on a 0.01 m grid.
    ''' </summary>
    Public Function TwrDiaCalcM(ByVal intDIndex As Short, ByVal VaneAreaM2 As Double) As Double
        'Tries to calculate minum tower diameter that has as many vanes as the design area
        'All Lengths are in meters, Area in m2

        Dim IDealTDiaM As Double
        Dim TempPackDia As Double
        Dim TempY As Double
        Dim TempYq As Double

        Dim TableArray(380) As Double
        Dim intJ As Short
        Dim intK As Short
        Dim intIterCount As Short
        Dim Interpres As Double
        Dim iret As Short
        Dim TempAreaInterp As Double
        Dim TempL As Double
        Dim TempLq As Double

        Dim RootGuess As Double
        Dim RootStep As Double
        Dim RootMax As Double
        Dim Resolution As Double
        Dim MaxIterations As Double
        Dim PrevRoot As Double
        Dim PrevResult As Double


        ' The starting guess is the smallest vessel that holds two pitches plus XM across, with
        ' the pack thickness as the other side. With the defaults it is sqrt(0.0861² + 0.203²) +
        ' 0.1 ≈ 0.3205 m, which gives TempY = 2 on the first pass.
        If intDeviceID(intDIndex, 0) = 200 Then
            'Denotes outer vane diameter of the pack
            IDealTDiaM = _
                    System.Math.Sqrt((((2 * VanePitchM(intDIndex)) + XM(intDIndex)) ^ 2) _
                    + ((VanePackThicknessM(intDIndex) ^ 2)) _
                    ) + (2 * VesselClearanceM(intDIndex)) 'm

            'Try to iterate for the tower id using design area of the pack
            intIterCount = 1
            RootStep = 0.1
            Resolution = 0.0001
            RootGuess = IDealTDiaM
            RootMax = 0.1
            MaxIterations = 10
            ' At most 50 passes; if Iterate never returns a positive code, the result is the
            ' starting guess.
            For intJ = 1 To 50
                ' Chord length available for vanes after clearance, from Pythagoras with the pack
                ' thickness as one side.
                TempPackDia = System.Math.Sqrt((RootGuess - (2 * VesselClearanceM(intDIndex))) ^ 2 _
                          - (VanePackThicknessM(intDIndex) ^ 2))
                TempY = (TempPackDia - XM(intDIndex)) / VanePitchM(intDIndex)
                ' Width of the vane field is one pitch less than the vane count times the pitch;
                ' dividing the area by it gives the length, and length over width gives the aspect
                ' ratio.
                TempYq = (TempY - 1) * VanePitchM(intDIndex)
                TempL = (VaneAreaM2 / TempYq)
                TempLq = TempL / TempYq
                ' The residual is zero when length/width equals SideLengthRatio (1.5) and changes
                ' sign as the guess crosses that ratio.
                Interpres = (TempLq / SideLengthRatio(intDIndex)) - 1

                iret = _solver.Iterate(RootGuess, Interpres, RootStep, Resolution, RootMax, MaxIterations, intIterCount, PrevRoot, PrevResult)

                If iret > 0 Then
                    ' Rounds up with extra margin. For example, 0.4523 becomes Round(0.4573, 2) =
                    ' 0.46, plus 0.01 = 0.47 m.
                    IDealTDiaM = System.Math.Round(RootGuess + 0.005, 2) + 0.01
                    Exit For

                End If
            Next intJ

        Else

            'Pack cover area based demister
            '...............................................................
            IDealTDiaM = 0.21       'Initial guess

            'Create the table interpolation function (ID vs area)
            FillTables(TableArray)

            'Find nearest diameter in the diameter vs Area table
            For intK = 1 To 379
                ' Diameter tracks the index as 0.21 + 0.01·intK, so intK = 1 checks 0.22 m. If no
                ' entry exceeds the area, the result is 4.00 m after intK = 379.
                IDealTDiaM = IDealTDiaM + 0.01  'Tray dia (m)

                TempAreaInterp = TableArray(intK)
                If TempAreaInterp > VaneAreaM2 Then Exit For

            Next intK

            '...............................................................
        End If

        'Tower diameter in m
        TwrDiaCalcM = IDealTDiaM

    End Function

    Public Function OpenVaneHeightM(ByVal intDIndex As Short, ByVal VaneAreaM2 As Double, ByVal TwrDiaM As Double) As Double
        'Calculates with the area available for the vanes as an input
        'Returns the height of the vanes possible.

        Dim VaneAreaM2F As Double
        Dim TwrIDM As Double        'Tower ID in m
        Dim L As Double
        Dim X As Double
        Dim Y As Double


        ' Takes 1 mm off the given diameter before fitting the vanes.
        TwrIDM = TwrDiaM - 0.001
        ' If the clearance-reduced diameter is below the pack thickness, Sqrt returns NaN, X > 2
        ' is false and the result is 0.
        L = System.Math.Sqrt((TwrIDM - (2 * VesselClearanceM(intDIndex))) ^ 2 _
                  - (VanePackThicknessM(intDIndex) ^ 2))
        X = (L - XM(intDIndex)) / VanePitchM(intDIndex)

        If X > 2 Then
            ' Height is area divided by field width. For TwrDiaM = 0.5 m and a 0.203 m pack, L ≈
            ' 0.3435 and X ≈ 16.26, so Y = 15 × 0.01805 = 0.27075; 0.1 m² then gives about 0.369
            ' m.
            Y = (System.Math.Floor(X) - 1) * VanePitchM(intDIndex)
            VaneAreaM2F = VaneAreaM2 / Y
        Else
            VaneAreaM2F = 0
        End If

        OpenVaneHeightM = VaneAreaM2F

    End Function

    Public Function intNumOfVanes(ByVal intDIndex As Short, ByVal TwrDiaM As Double) As Short
        'Returns the number of vanes that fit in the tower

        Dim A As Double  'TwrIDM x TwrIDM
        Dim B As Double  'VanePackThicknessM x VanePackThicknessM
        Dim TwrIDM As Double        'Tower ID in m
        Dim L As Double
        Dim X As Double

        ' Same chord geometry as OpenVaneHeightM, but a non-positive square is checked before Sqrt
        ' so the result is 0 rather than NaN.
        TwrIDM = TwrDiaM - 0.001
        A = TwrIDM - (2 * VesselClearanceM(intDIndex))
        B = VanePackThicknessM(intDIndex)
        L = A * A - B * B
        If L > 0 Then
            L = System.Math.Sqrt(L)
            X = (L - XM(intDIndex)) / VanePitchM(intDIndex)
            ' Floors the pitch count, so 0.5 m with a 0.203 m pack gives 16 vanes.
            intNumOfVanes = CShort(System.Math.Floor(X))
        Else
            intNumOfVanes = 0
        End If

    End Function

#Region " Demister rectangular Areas - based on a M-Series dimensions for the mesh - Invisible to User "
    '-----------------------------------------------------------------------------
    Public ReadOnly Property XM(ByVal intDIndex As Short) As Double
        Get
            ' Fixed offset in metres subtracted from the chord before counting pitches; the index
            ' is not used.
            XM = 0.05
        End Get
    End Property
    Public ReadOnly Property VesselClearanceM(ByVal intDIndex As Short) As Double
        Get
            ' Clearance in metres taken off each side of the vessel diameter.
            VesselClearanceM = 0.05
        End Get
    End Property
    Public ReadOnly Property VanePitchM(ByVal intDIndex As Short) As Double
        Get

            ' Vane pitch in metres, shared by the vane count, height and tower-diameter routines.
            VanePitchM = 0.01805
        End Get
    End Property
    Public ReadOnly Property SideLengthRatio(ByVal intDIndex As Short) As Double
        Get
            ' Target length-to-width ratio for the vane field in TwrDiaCalcM.
            SideLengthRatio = 1.5
        End Get
    End Property
    Public ReadOnly Property AdditionalMarginPct(ByVal intDIndex As Short) As Double
        Get
            ' Raises all nozzle momentum limits by this percentage through UFac.
            AdditionalMarginPct = 4    'percent
        End Get
    End Property

#End Region

End Class

End Namespace
