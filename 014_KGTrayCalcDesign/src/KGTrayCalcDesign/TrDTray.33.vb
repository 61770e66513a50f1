' Part of TrDTray that sizes downcomer baffles for a target bypass opening, defines design-check
' flags, exposes divided-wall and support-ledge geometry, stores competitor-design inputs and maps
' valve types to list indexes. EstimateBaffles searches for downcomer top widths by setting a
' width, rerunning TrayGeomCalc and handing the area residual to a _trayFunc solver until it
' converges. Most geometry setters store a field and then call TrayGeomCalc(1, False, False); the
' write-only "Set" variants store without that call. Wall values build on each other: WallOffset,
' then WallOffsetM, WallDistanceM and WallDistanceActM. The check properties feed isDesignWarning.
Option Strict Off
Option Explicit On

Imports KGTrayObjects.clsKGConstants
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Sets downcomer top widths so the open area left over matches mPctOpening percent of the
    ''' tower area. The branch is chosen by intPasses, and any other pass count leaves the widths
    ''' unchanged. Each search sets a trial width, reruns TrayGeomCalc(2, False, False) and passes
    ''' the residual area to Iterate or Iterate2, which update the trial width in place and return a
    ''' positive value once converged. Calls are ordered so later searches use widths fixed by
    ''' earlier ones.
    ''' </summary>
    Public Sub EstimateBaffles(ByVal mPctOpening As Double)

        Dim y0 As Double
        Dim y1 As Double
        Dim eps As Double
        Dim maxXth As Double
        Dim minimum As Short
        Dim cn As Short
        Dim x0 As Double
        Dim x1 As Double
        Dim eps0 As Double
        Dim epx As Double
        Dim val As Double

        Dim dcmSideEtoT As Double

        Dim Y1Temp As Double
        Dim maxEth As Double
        Dim minXoff As Double
        Dim maxXoff As Double
        Dim dcmSideAreaTopBP As Double

        Dim xMax As Double
        Dim exMax As Double
        Dim x2 As Double
        Dim xMin As Double
        Dim y2 As Double
        Dim yMin As Double

        Dim tSave As Boolean

        ' The caller's flag is saved and restored at the end. While it is False, HydrCalcForLoad
        ' returns at once, so the repeated geometry runs below do not trigger hydraulics. The
        ' three- and four-pass branches set it True again inside their loops.
        tSave = isCalculationNeed

        isCalculationNeed = False
        isGeomNeed = True

        Dim BPTotArea As Double
        Dim TArea As Double
        ' Whole-tower bypass area. For example, TwrAreaM2 = 2.0 and mPctOpening = 10 give 0.2 m².
        ' Several branches below recompute it per half or per segment.
        BPTotArea = TwrAreaM2 * mPctOpening / 100

        Select Case intPasses

            Case 1
                TArea = TwrAreaM2 - BPTotArea
                ' A single pass needs no iteration. The side segment area is the tower area less
                ' the bypass, and SgmWdtCalcFromArea turns that area straight into a width, taking
                ' the wall distance into account.
                DcmSide.TopWdtM = _trayFunc.SgmWdtCalcFromArea(TArea, TwrDiaM, DcmSide.WallDistanceM)


            Case 2

                ' Disc-and-donut trays run two one-variable searches: the side width first, then
                ' the center width against the full tower area.
                If isDiscAndDonutTray Then

                    minimum = 1
                    y0 = 0.01
                    eps = 0.0001
                    y1 = TwrDiaM / 10

                    epx = 0.001
                    maxXth = TwrDiaM / 2
                    ' The center width is seeded at a quarter diameter so the geometry runs during
                    ' the side search have a defined center value.
                    DcmCenter.TopWdtM = TwrDiaM / 4

                    ' At most 20 geometry evaluations. The cn = 20 exit comes before Iterate, so
                    ' the width kept is the last one actually evaluated, and the geometry stays
                    ' consistent with it.
                    For cn = 1 To 20

                        DcmSide.TopWdtM = y1
                        Call TrayGeomCalc(2, False, False)

                        TArea = DcmSide.TopNetAreaM2
                        ' The residual is zero when the side downcomer's net top area equals the
                        ' tower area minus the bypass.
                        val = TwrAreaM2 - TArea - BPTotArea
                        If cn = 20 Then Exit For
                        If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For

                    Next cn

                    minimum = 1
                    y0 = 0.01
                    eps = 0.0001
                    y1 = TwrDiaM / 4

                    epx = 0.001
                    ' The center search allows widths up to the full diameter, while the side
                    ' search is capped at half the diameter.
                    maxXth = TwrDiaM

                    For cn = 1 To 20

                        DcmCenter.TopWdtM = y1
                        Call TrayGeomCalc(2, False, False)

                        TArea = DcmCenter.TopNetAreaM2

                        val = TwrAreaM2 - TArea - BPTotArea
                        If cn = 20 Then Exit For
                        If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For
                    Next cn
                    'Works for common side and center baffle length
                Else

                    ' Here the side and center searches share one bypass definition, expressed per
                    ' half tower.
                    minimum = 1
                    y0 = 0.01
                    eps = 0.0001
                    y1 = TwrDiaM / 10

                    epx = 0.001
                    maxXth = TwrDiaM / 2
                    ' Bypass per half tower. With TwrAreaM2 = 2.0 and 10 %, this gives 0.1 m²,
                    ' half of the single-pass figure.
                    BPTotArea = TwrAreaM2 / 2 * mPctOpening / 100
                    DcmCenter.TopWdtM = TwrDiaM / 4

                    For cn = 1 To 20

                        DcmSide.TopWdtM = y1
                        Call TrayGeomCalc(2, False, False)

                        ' The side residual works on half the tower area, matching the halved
                        ' bypass.
                        val = TwrAreaM2 / 2 - DcmSide.TopNetAreaM2 - BPTotArea
                        If cn = 20 Then Exit For
                        If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For
                    Next cn

                    minimum = 1
                    y0 = 0.01
                    eps = 0.0001
                    y1 = TwrDiaM / 4

                    epx = 0.001
                    maxXth = TwrDiaM

                    For cn = 1 To 20

                        DcmCenter.TopWdtM = y1
                        Call TrayGeomCalc(2, False, False)

                        ' Doubling the half-tower bypass gives the whole-tower bypass again for
                        ' the center residual.
                        val = TwrAreaM2 - DcmCenter.TopNetAreaM2 - BPTotArea * 2
                        If cn = 20 Then Exit For
                        If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For
                    Next cn

                End If

            Case 3

                ' Three passes solve the side width (Y1Temp) and the off-center width (x0)
                ' together with Iterate2, for up to 50 rounds. Iterate2 gets bounds for both
                ' variables and tolerances eps, eps0 and epx.
                minimum = 1
                y0 = 0.01
                eps = 0.001
                Y1Temp = TwrDiaM / 4
                maxEth = TwrDiaM * 0.8
                eps0 = 0.01
                epx = 0.01
                x0 = Y1Temp
                maxXoff = TwrDiaM * 0.8
                minXoff = 0.01

                For cn = 1 To 50

                    ' Both flags are raised on every round, so each TrayGeomCalc call here runs
                    ' with calculation enabled.
                    isGeomNeed = True

                    isCalculationNeed = True

                    DcmSide.TopWdtM = Y1Temp
                    DcmOffCenterToC.TopWdtM = x0

                    Call TrayGeomCalc(2, False, False)

                    BPTotArea = TwrAreaM2 / 2 * mPctOpening / 100
                    ' This is the segment area cut off at the third downcomer's top edge-to-wall
                    ' distance, using the actual wall distance. Subtracting half the bypass gives
                    ' the first target, dcmSideAreaTopBP.
                    dcmSideEtoT = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM)
                    dcmSideAreaTopBP = dcmSideEtoT - BPTotArea
                    ' This is the second target: the area left after removing that segment, both
                    ' downcomers' net top areas and the bypass.
                    TArea = TwrAreaM2 - dcmSideEtoT - FirstDowncomer.TopNetAreaM2 - ThirdDowncomer.TopNetAreaM2 - BPTotArea

                    If _trayFunc.Iterate2(Y1Temp, x0, dcmSideAreaTopBP, TArea, y0, epx, eps, eps0, minXoff, _
                                maxEth, maxXoff, minimum, xMax, exMax, x2, xMin, y2, yMin) > 0 Then Exit For

                Next cn

            Case 4

                ' Four passes run three searches in order: the off-center width, then the side
                ' width inside the off-center segment, then the center width.
                minimum = 1
                y0 = 0.01
                eps = 0.0001
                y1 = TwrDiaM / 6

                epx = 0.001
                maxXth = TwrDiaM
                DcmSide.TopWdtM = y1
                DcmCenter.TopWdtM = y1
                isGeomNeed = True
                isCalculationNeed = True

                BPTotArea = TwrAreaM2 * mPctOpening / 100
                For cn = 1 To 20

                    DcmOffCenterToC.TopWdtM = y1
                    Call TrayGeomCalc(2, False, False)

                    ' Both off-center downcomers are counted, hence the factor 2.
                    TArea = DcmOffCenterToC.TopNetAreaM2 * 2
                    val = TwrAreaM2 - TArea - BPTotArea
                    If cn = 20 Then Exit For
                    If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For

                Next cn

                minimum = 1
                y0 = 0.01
                eps = 0.0001

                y1 = TwrDiaM / 6

                epx = 0.001

                maxXth = TwrDiaM / 2

                ' The side search is bounded by the segment behind the off-center chord, and its
                ' bypass is scaled to that segment's area instead of the tower area.
                TArea = _trayFunc.SgmAreaCalc(TwrDiaM, DcmOffCenterToC.TopOffcCtoWDistM, 0)
                BPTotArea = TArea * mPctOpening / 100

                For cn = 1 To 20

                    DcmSide.TopWdtM = y1
                    Call TrayGeomCalc(2, False, False)

                    val = TArea - DcmSide.TopNetAreaM2 - BPTotArea
                    If cn = 20 Then Exit For
                    If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For

                Next cn

                minimum = 1
                y0 = 0.01
                eps = 0.0001

                y1 = TwrDiaM / 4

                epx = 0.001

                maxXth = TwrDiaM

                ' The whole-tower bypass is restored for the final center search.
                BPTotArea = TwrAreaM2 * mPctOpening / 100

                For cn = 1 To 20

                    DcmCenter.TopWdtM = y1
                    Call TrayGeomCalc(2, False, False)

                    ' The center residual removes the center downcomer and both side downcomers.
                    val = TwrAreaM2 - DcmCenter.TopNetAreaM2 - DcmSide.TopNetAreaM2 * 2 - BPTotArea
                    If cn = 20 Then Exit For
                    If _trayFunc.Iterate(y1, val, y0, eps, epx, maxXth, minimum, x0, x1) > 0 Then Exit For
                Next cn

        End Select

        ' Restores the calculation flag saved on entry. isGeomNeed stays True.
        isCalculationNeed = tSave

    End Sub

    ''' <summary>
    ''' Default clamping bar width in inches, set by tower diameter thresholds. Each later If
    ''' overrides the earlier ones, so the highest threshold reached wins. At 250 in, a side
    ''' downcomer gives 5 and any other gives 7.
    ''' </summary>
    Public ReadOnly Property DefaultClampingBarWdtIn(ByVal isSideDcm As Boolean) As Double
        Get
            Dim wdt As Double
            If isSideDcm Then
                wdt = 3.5
                If TwrDiaIn >= 150 Then
                    wdt = 4.5
                End If
                If TwrDiaIn >= 234 Then
                    wdt = 5
                End If
                If TwrDiaIn >= 294 Then
                    wdt = 5.5
                End If
                If TwrDiaIn >= 366 Then
                    wdt = 6
                End If
            Else
                wdt = 4
                If TwrDiaIn >= 66 Then
                    wdt = 5
                End If
                If TwrDiaIn >= 150 Then
                    wdt = 6
                End If
                If TwrDiaIn >= 234 Then
                    wdt = 7
                End If
                If TwrDiaIn >= 294 Then
                    wdt = 7.5
                End If
            End If
            Return wdt
        End Get
    End Property

    ''' <summary>
    ''' Write-only. It only sets _applySieveJetFactor, which UpdateZoneLoads reads to choose which
    ''' loads to reset.
    ''' </summary>
    Public WriteOnly Property isObdeFenCall() As Boolean
        Set(ByVal value As Boolean)
            _applySieveJetFactor = value
        End Set
    End Property

    Public Property isCompetitorDesign() As Boolean
        Get
            Return _isCompetitorDesign
        End Get
        Set(ByVal value As Boolean)
            _isCompetitorDesign = value
        End Set
    End Property

    Public ReadOnly Property isSFrType3Trays() As Boolean
        Get
            Return FirstDowncomer.isSFType3
        End Get
    End Property

    Public ReadOnly Property isUFTrays() As Boolean
        Get
            ' Only tray type 4 counts.
            If intTrayTypeN = 4 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property intDesTrayIndex() As Short
        Get
            Dim index As Short
            ' Collapses tray type numbers to three indexes: 0 stays 0, 1 stays 1, and all other
            ' types give 2.
            Select Case _trayTypeN
                Case 0
                    index = 0
                Case 1
                    index = 1
                Case Else
                    index = 2
            End Select
            Return index
        End Get
    End Property

    Public ReadOnly Property isTopSideChordOK() As Boolean
        Get
            ' SuperFrac and UF trays are exempt. Otherwise the top chord must be at least 0.55 of
            ' the diameter; a 1.1 m chord in a 2 m tower gives exactly 0.55 and passes.
            If isSuperFracTrays Or isUFTrays Then
                Return True
            ElseIf FirstDowncomer.TopChordLgtM / TwrDiaM < 0.55 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public ReadOnly Property isBtmSideChordOK() As Boolean
        Get
            If isSuperFracTrays Or isUFTrays Then
                ' Same 0.55 chord-to-diameter rule as the top check, applied to the bottom chord.
                Return True
            ElseIf FirstDowncomer.BtmChordLgtM / TwrDiaM < 0.55 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public ReadOnly Property isPctOpenAreaOK() As Boolean
        Get
            ' An open area above 20 % is flagged. Exactly 20 passes.
            If pctOpenArea > 20 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public ReadOnly Property isValveDensityObdeFenOK() As Boolean
        Get
            Dim ok As Boolean = True
            ' Only fixed-valve groups are checked, with 10 % headroom over GetMaxUnitsDensity. A
            ' maximum of 10 fails above 11.
            If IsFixedValveGroup Then
                If UnitsDenspSqFt > GetMaxUnitsDensity() * 1.1 Then
                    ok = False
                End If
            End If
            Return ok
        End Get
    End Property

    Public ReadOnly Property isFlowPathOK() As Boolean
        Get
            ' Feet are converted to inches, and a path shorter than 16 in fails; 1.25 ft is 15 in
            ' and fails. A zero or negative length is treated as OK.
            If FlowPathLgtFtFull > 0 And FlowPathLgtFtFull * 12 < 16 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public ReadOnly Property isVG0NetRiseOK() As Boolean
        Get
            Dim ok As Boolean = True
            ' Metres are converted to millimetres before the comparison.
            If NetRiseM(FirstPanel2) * 1000 > 7.62001 Then
                ok = False
            End If
            Return ok
        End Get
    End Property

    Public ReadOnly Property isDesignWarning() As Boolean
        Get
            ' A warning is raised if any listed check fails or the tower diameter is below 0.9 m.
            If isTopSideChordOK And isBtmSideChordOK And isPctOpenAreaOK And isFlowPathOK And TwrDiaM >= 0.9 And isValveDensityObdeFenOK Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Clears _isDesignOK when the zone has no spacing or a weir is as tall as the spacing. It
    ''' never sets the flag back to True. When several checks fail, each one overwrites
    ''' strDesignMsg, so the last failure's message is kept.
    ''' </summary>
    Private Sub CheckWeirSpacing(ByVal zone As TrDZone, ByVal zoneName As String)
        If zone.SpacingIn = 0 Then
            _isDesignOK = False
            strDesignMsg = TrayCalcResources.StringTable.ReadString(3844) & zoneName
        Else
            If FirstDowncomer.WeirHtIn >= zone.SpacingIn Then
                _isDesignOK = False
                strDesignMsg = zoneName & TrayCalcResources.StringTable.ReadString(3909)
            End If
            ' The center downcomer weir is checked only when isCenterDcm is true.
            If isCenterDcm() And CenterDowncomer.WeirHtIn >= zone.SpacingIn Then
                _isDesignOK = False
                strDesignMsg = zoneName & TrayCalcResources.StringTable.ReadString(3982)
            End If
            ' The third downcomer weir is checked only when there are more than two panels.
            If _panelCount > 2 And ThirdDowncomer.WeirHtIn >= zone.SpacingIn Then
                _isDesignOK = False
                strDesignMsg = zoneName & TrayCalcResources.StringTable.ReadString(4059)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With _applySieveJetFactor set, it resets loads 0 to 4 by number. Otherwise it resets only
    ''' the active zone and Zone5 and Zone6.
    ''' </summary>
    Private Sub UpdateZoneLoads()
        Dim i As Short
        If _applySieveJetFactor Then
            For i = 0 To 4
                ResetZoneResults(LoadByNumber(i))
            Next i
        Else
            ResetZoneResults(ActiveZone)
            ResetZoneResults(Zone5)
            ResetZoneResults(Zone6)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while isCalculationNeed is False. MaxFrac, SFType3 and sieve trays use
    ''' RunHydraulicsCalc(1), which ignores Load; other trays calculate the design for the given
    ''' Load. DesignUpdate is raised after either path.
    ''' </summary>
    Public Sub HydrCalcForLoad(ByRef Load As TrDZone)
        If Not isCalculationNeed Then Exit Sub

        If isMaxFrac Or isSFrType3Trays Or isSieveTray Then
            RunHydraulicsCalc(1)
        Else
            CalculateTrayDesign(Load, 1, False, 1, 1)
        End If
        RaiseEvent DesignUpdate()
    End Sub

    ''' <summary>
    ''' The default of -1 means the current intValveTypeNum is used. Unmapped type numbers give
    ''' index 0; for example, type 24 maps to 5.
    ''' </summary>
    Public Function intValveTypeIndexObdeFen(Optional ByVal intValveT As Short = -1) As Short
        Dim index As Short
        Dim valveType As Short
        If intValveT >= 0 Then
            valveType = intValveT
        Else
            valveType = intValveTypeNum
        End If
        index = 0
        Select Case valveType
            Case 1
                index = 1
            Case 2
                index = 2
            Case 7
                index = 3
            Case 9
                index = 4
            Case 24
                index = 5
            Case 15
                index = 6
            Case 5
                index = 7
        End Select
        Return index
    End Function

    ''' <summary>
    ''' This is the inverse of intValveTypeIndexObdeFen, and the two tables must be kept in step.
    ''' Index 0 or an unknown index gives type 0.
    ''' </summary>
    Public Sub SetValveTypeFromIndexObdeFen(ByVal intIndex As Short)
        Select Case intIndex
            Case 1
                intValveTypeNum = 1
            Case 2
                intValveTypeNum = 2
            Case 3
                intValveTypeNum = 7
            Case 4
                intValveTypeNum = 9
            Case 5
                intValveTypeNum = 24
            Case 6
                intValveTypeNum = 15
            Case 7
                intValveTypeNum = 5
            Case Else
                intValveTypeNum = 0
        End Select
    End Sub

    ''' <summary>
    ''' Stored as the inverse flag _isPunchUp. Setting it reruns the geometry.
    ''' </summary>
    Public Property isPunchDown() As Boolean
        Get
            Return Not _isPunchUp
        End Get
        Set(ByVal value As Boolean)
            _isPunchUp = Not value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public Property isDividedWall() As Boolean
        Get
            ' The stored ledge flag is reported only for these tray kinds. All others read False,
            ' which turns the wall distance, thickness and ledge width properties into 0.
            If isSFTraysWithMFOr3T Or isSFrType3Trays Or intTrayTypeN = 0 Or intTrayTypeN = 1 Then
                Return _isLedgeSupported
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            _isLedgeSupported = value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' Stores the ledge flag without rerunning TrayGeomCalc.
    ''' </summary>
    Public WriteOnly Property isDividedWallSet() As Boolean
        Set(ByVal value As Boolean)
            _isLedgeSupported = value
        End Set
    End Property

    ''' <summary>
    ''' Distance from the axis equals the radius minus the offset. In a 2 m tower, an offset of 0.2
    ''' gives 0.8; an unset offset of -1 gives 2.0. The setter goes through WallOffsetM, so it also
    ''' marks the offset as set.
    ''' </summary>
    Public Property WallDistanceM() As Double
        Get
            If isDividedWall Then
                Return TwrDiaM / 2 - WallOffsetM
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            WallOffsetM = TwrDiaM / 2 - value
        End Set
    End Property

    ''' <summary>
    ''' Until a value is assigned, the offset defaults to minus the radius.
    ''' </summary>
    Public Property WallOffsetM() As Double
        Get
            If _isWallOffsetSet Then
                Return _wallOffsetM
            Else
                Return -(TwrDiaM / 2)
            End If
        End Get
        Set(ByVal value As Double)
            _wallOffsetM = value
            _isWallOffsetSet = True
        End Set
    End Property

    Public ReadOnly Property isWallOffsetF() As Boolean
        Get
            Return _isWallOffsetSet
        End Get
    End Property

    ''' <summary>
    ''' Converts between user length units and metres. Setting it reruns the geometry.
    ''' </summary>
    Public Property WallOffset() As Double
        Get
            Return WallOffsetM / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal value As Double)
            WallOffsetM = value * _unitConverter.LengthConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' Subtracts half the wall thickness. A distance of 0.8 m with a 0.02 m wall gives 0.79 m.
    ''' </summary>
    Public ReadOnly Property WallDistanceActM() As Double
        Get
            If isDividedWall Then
                Return WallDistanceM - WallThicknessM / 2
            Else
                Return 0
            End If
        End Get
    End Property

    Public Property WallThicknessM() As Double
        Get
            ' The stored thickness is hidden, and reads 0, unless the wall is divided.
            If isDividedWall Then
                Return _wallThicknessM
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            _wallThicknessM = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the small-dimension factor, unlike WallOffset, which uses the length factor.
    ''' </summary>
    Public Property WallThickness() As Double
        Get
            Return WallThicknessM / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            WallThicknessM = value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public Property SupportLedgeWidthM() As Double
        Get
            ' An explicit coverage value wins; otherwise the ring width is used. Without a divided
            ' wall, the result is 0.
            If isDividedWall Then
                If _supportLedgeWidth.HasCoverage Then
                    Return _supportLedgeWidth.CoverageValue
                Else
                    Return RingWdtM
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            _supportLedgeWidth.CoverageValue = value
            ' A zero or negative value clears HasCoverage, so the getter falls back to RingWdtM.
            If value > 0 Then
                _supportLedgeWidth.HasCoverage = True
            Else
                _supportLedgeWidth.HasCoverage = False
            End If
        End Set
    End Property

    Public Property SupportLedgeWidth() As Double
        Get
            Return SupportLedgeWidthM / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal value As Double)
            SupportLedgeWidthM = value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public ReadOnly Property SupportLedgeWidthIn() As Double
        Get
            ' Metres to inches through MtoInCFac.
            Return SupportLedgeWidthM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSupportLedgeWidthF() As Boolean
        Get
            Return _supportLedgeWidth.HasCoverage
        End Get
    End Property

    Public Property intCompUnits() As Short
        Get
            Return _compUnits
        End Get
        Set(ByVal value As Short)
            ' Setting the count reruns the geometry; intCompUnitsSet stores it without doing so.
            _compUnits = value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public WriteOnly Property intCompUnitsSet() As Short
        Set(ByVal value As Short)
            _compUnits = value
        End Set
    End Property

    Public Property LegLgtComp() As Double
        Get
            Return _legLgtComp
        End Get
        Set(ByVal value As Double)
            _legLgtComp = value
        End Set
    End Property

    ''' <summary>
    ''' Picks a competitor leg length in inches from a list index. Any index outside 1 to 3 gives
    ''' 0.3125.
    ''' </summary>
    Public Sub SetCompLegLgtIn(ByVal intLLIndex As Short)
        Select Case intLLIndex
            Case 1
                _legLgtComp = 0.375
            Case 2
                _legLgtComp = 0.4375
            Case 3
                _legLgtComp = 0.5
            Case Else
                _legLgtComp = 0.3125
        End Select
    End Sub

    ''' <summary>
    ''' Same choice in millimetres. Each value is the inch entry times 25.4, rounded to 0.1 mm, and
    ''' any other index gives 7.9.
    ''' </summary>
    Public Sub SetCompLegLgtMm(ByVal intLLIndex As Short)
        Select Case intLLIndex
            Case 1
                _legLgtComp = 9.5
            Case 2
                _legLgtComp = 11.1
            Case 3
                _legLgtComp = 12.7
            Case Else
                _legLgtComp = 7.9
        End Select
    End Sub

    Public Property NetRiseCompIn() As Double
        Get
            Return _compHoleDia
        End Get
        Set(ByVal value As Double)
            _compHoleDia = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the same field that NetRiseCompIn returns. Any index outside 1 to 6 gives 0.25.
    ''' </summary>
    Public Sub SetCompNetRise(ByVal intNRIndex As Short)
        Select Case intNRIndex
            Case 1
                _compHoleDia = 0.3125
            Case 2
                _compHoleDia = 0.33125
            Case 3
                _compHoleDia = 0.3543
            Case 4
                _compHoleDia = 0.375
            Case 5
                _compHoleDia = 0.4375
            Case 6
                _compHoleDia = 0.5
            Case Else
                _compHoleDia = 0.25
        End Select
    End Sub

    Public Property intTrayThkGaComp() As Short
        Get
            Return _trayThkGaComp
        End Get
        Set(ByVal value As Short)
            _trayThkGaComp = value
        End Set
    End Property

    Public ReadOnly Property TrayThkGaComp() As Double
        Get
            Dim thk As Double
            ' Codes 20, 25, 30 and 35 are divided by ten, and any other code passes through
            ' unchanged: 25 gives 2.5, 14 gives 14.
            Select Case _trayThkGaComp
                Case 20
                    thk = 2
                Case 25
                    thk = 2.5
                Case 30
                    thk = 3
                Case 35
                    thk = 3.5
                Case Else
                    thk = _trayThkGaComp
            End Select
            Return thk
        End Get
    End Property

    Public ReadOnly Property isCompBDDesign() As Boolean
        Get
            Dim isBD As Boolean = False
            ' True only for a competitor design whose valve type is 53 or 54.
            If isCompetitorDesign And (intCompValveTypeNum = 53 Or intCompValveTypeNum = 54) Then
                isBD = True
            End If
            Return isBD
        End Get
    End Property

    Public ReadOnly Property strCompValveName() As String
        Get
            Dim name As String
            ' Types 50 to 54 each have their own string, and every other type shares one fallback.
            Select Case intCompValveTypeNum
                Case 50
                    name = TrayCalcResources.StringTable.ReadString(4144)
                Case 51
                    name = TrayCalcResources.StringTable.ReadString(4151)
                Case 52
                    name = TrayCalcResources.StringTable.ReadString(4158)
                Case 53
                    name = TrayCalcResources.StringTable.ReadString(4165)
                Case 54
                    name = TrayCalcResources.StringTable.ReadString(4172)
                Case Else
                    name = TrayCalcResources.StringTable.ReadString(4179)
            End Select
            Return name
        End Get
    End Property

    ''' <summary>
    ''' Builds a competitor description and writes it into the first of the eight DesignNote slots
    ''' that is empty or starts with a fixed 23-character prefix. If no slot qualifies, nothing is
    ''' written.
    ''' </summary>
    Public Sub AddCompInfoToNote()
        Dim i As Short
        Dim info As String
        If isCompBDDesign Then
            ' For the 53/54 valve types, a leg length above 1 uses the converted thickness;
            ' otherwise the raw gauge code is used, with different format strings.
            If LegLgtComp > 1 Then
                info = TrayCalcResources.StringTable.ReadString(4188) & Format(TrayThkGaComp, TrayCalcResources.StringTable.ReadString(4191)) & _
                    TrayCalcResources.StringTable.ReadString(4198) & Format(LegLgtComp, TrayCalcResources.StringTable.ReadString(4191)) & _
                    TrayCalcResources.StringTable.ReadString(4205)
            Else
                info = TrayCalcResources.StringTable.ReadString(4188) & Format(intTrayThkGaComp, TrayCalcResources.StringTable.ReadString(4236)) & _
                    TrayCalcResources.StringTable.ReadString(4239) & Format(LegLgtComp, TrayCalcResources.StringTable.ReadString(4246)) & _
                    TrayCalcResources.StringTable.ReadString(4259)
            End If
        Else
            ' Designs that are not 53/54 only report the NetRiseCompIn value.
            info = TrayCalcResources.StringTable.ReadString(4188) & Format(NetRiseCompIn, TrayCalcResources.StringTable.ReadString(4290)) & _
                TrayCalcResources.StringTable.ReadString(4305)
        End If
        For i = 0 To 7
            If DesignNote(i) = "" Or Left(DesignNote(i), 23) = TrayCalcResources.StringTable.ReadString(4326) Then
                DesignNote(i) = TrayCalcResources.StringTable.ReadString(4373) & Format(intCompUnits, TrayCalcResources.StringTable.ReadString(4236)) & _
                    TrayCalcResources.StringTable.ReadString(4450) & strCompValveName & info
                Exit For
            End If
        Next i
    End Sub

    Public ReadOnly Property isWrongPitchEstimate() As Boolean
        Get
            Return _pitchLimitHit
        End Get
    End Property

    Private Sub ApplyPanelSizing(ByRef panel As Panel)
        ' Millimetres are divided by 1000 to get metres, then converted to inches.
        panel.HydrDiaIn = PanelHydrDiaMm(panel) / 1000 / _unitConverter.MtoInCFac
        panel.UnitOpAreaFt2 = PanelUnitOpAreaFt2(panel, False)
        ' Diameter of a circle with the unit opening area, converted from feet to inches: 0.01 ft²
        ' gives about 1.35 in.
        panel.ValveEqDiaIn = 12 * Math.Sqrt(4 * PanelUnitOpAreaFt2(panel, False) / _unitConverter.Pi)
        ' With HasBiFraction, the opening area is scaled by an extra factor before the ratio is
        ' taken.
        If HasBiFraction Then
            panel.TValveAreaRatio = 0.01052979 / (KTDUnitOpAreaFt2(panel) * 0.975767)
        Else
            panel.TValveAreaRatio = 0.01052979 / KTDUnitOpAreaFt2(panel)
        End If
        ' The heavies percentage is cleared whenever heavies are off.
        If Not isHeavies Then
            panel.pctHeavysSet = 0
        End If
        panel.SpacingAboveIn = SpacingAboveIn
        panel.SpacingBelowIn = SpacingBelowIn
    End Sub

    ''' <summary>
    ''' The getter reads bisHeaviesSet. The setter passes the value to isHeaviesSet and then reruns
    ''' TrayGeomCalc(1, False, False).
    ''' </summary>
    Public Property isHeavies() As Boolean
        Get
            Return bisHeaviesSet
        End Get
        Set(ByVal value As Boolean)
            isHeaviesSet = value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

End Class
End Namespace
