' Sizes a tray's downcomers and keeps its downcomers and panels in step when one of them changes.
' RunDesignUpdate is the central path. It checks the design, then sizes each downcomer present in
' order: first, center, the ThirdDowncomer/FourthDowncomer pair, then the ThirdDowncomer2/DcmSix
' pair. Before each pair is sized, its shared settings are copied across it. The path ends in a
' hydraulics run or, when the design fails, in UpdateZoneLoads. The event handlers send area edits
' into RunDesignUpdate and spread weir height, clearance, net length and SF type edits to paired
' or all downcomers. SolveDowncomerChordLengths and CalcCenterHoleCount derive effective chord
' lengths and a center hole count from areas.
Option Strict Off
Option Explicit On

Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Design Calculations"

    ''' <summary>
    ''' Splits effective bottom chord length between the end and steam downcomers and writes both
    ''' back through ByRef. DowncomerProportionFactor and flagChordLgtEndDcRaised are outputs for
    ''' the caller. All lengths here are in feet even where a name ends in M, since inch values are
    ''' divided by 12 and stored in BtmEfChordLgtFt.
    ''' </summary>
    Private Sub SolveDowncomerChordLengths(ByRef EndDown As Downcomer, ByRef SteamDown As Downcomer, _
        ByVal EndPanel As Panel, ByVal SteamPanel As Panel, _
        ByVal EstimatedEscDcmVel As Double, ByRef DowncomerProportionFactor As Double, ByRef flagChordLgtEndDcRaised As Boolean)
        'Downcomer Chord Lengths So That Estimated Downcomer Escaping Vel > Max Prima
        Dim ratioArea As Double
        ' Steam-side effective chord length in feet, derived from the end length times the
        ' proportion factor.
        Dim ratioChordLgt As Double
        ' End-side effective chord length in feet: either the fixed value or 0.81 of the bottom
        ' chord.
        Dim endChordLgtM As Double

        ' Reset first so an early exit reports that the end length was not raised.
        flagChordLgtEndDcRaised = False
        'Panel Chord Lengths So That Estimated Downcomer Escaping Vel >Max Prima

        If EndDown.isBtmEfChordLgtF Or EndDown.ispctBlBtmChordF Then
            ' When both end and steam lengths are fixed, nothing is recalculated or written, and
            ' DowncomerProportionFactor keeps whatever the caller passed in.
            If SteamDown.isBtmEfChordLgtF Or SteamDown.ispctBlBtmChordF Then Exit Sub ' Because End Will be equal to Steam(percent block)
            endChordLgtM = EndDown.BtmEfChordLgtFt
        Else
            ' Converts inches to feet and takes 0.81 of it, e.g. a 48 in bottom chord gives 0.81 *
            ' 4 = 3.24 ft.
            endChordLgtM = 0.81 * EndDown.BtmChordLgtIn / 12.0
        End If
        ' Below 1.0 the factor comes from the steam-to-end open-area ratio; otherwise it is the
        ' plain ratio of bottom chord lengths.
        If EstimatedEscDcmVel < 1.0 Then
            'based on Area of Steam Panel (steam panel of segmental) is probably less than end.
            ratioArea = SteamPanel.OpenAreaSqFt / EndPanel.OpenAreaSqFt
            ' Worked example with EstimatedEscDcmVel = 0.5 and ratioArea = 1: 0.5 / (1/2 - 0.25) -
            ' 1 = 1, so steam gets the same length as end. With ratioArea = 0.5: 0.5 / (0.6667 -
            ' 0.25) - 1 = 0.2.
            DowncomerProportionFactor = (1.0 - EstimatedEscDcmVel) / (1.0 / (ratioArea + 1.0) - EstimatedEscDcmVel / 2.0) - 1
        Else
            DowncomerProportionFactor = SteamDown.BtmChordLgtIn / EndDown.BtmChordLgtIn
        End If

        ' Steam length scales from the end length, so the end value must be settled before this
        ' line.
        ratioChordLgt = endChordLgtM * DowncomerProportionFactor
        ' A fixed end length lets the steam side go up to its full bottom chord, while a computed
        ' end length caps the steam side at 0.81 of it.
        If EndDown.isBtmEfChordLgtF Or EndDown.ispctBlBtmChordF Then
            If ratioChordLgt > SteamDown.BtmChordLgtIn / 12.0 Then ratioChordLgt = SteamDown.BtmChordLgtIn / 12.0
        Else
            ' When the cap applies, the direction flips. Steam is pinned at the cap and a factor
            ' is recomputed from end-over-steam, so the end length is rederived from the capped
            ' steam value.
            If ratioChordLgt > 0.81 * SteamDown.BtmChordLgtIn / 12.0 Then
                ratioChordLgt = 0.81 * SteamDown.BtmChordLgtIn / 12.0
                If EstimatedEscDcmVel < 1.0 Then
                    'based on Area of Steam Panel (steam panel of segmental) is probably less than end.
                    ratioArea = EndPanel.OpenAreaSqFt / SteamPanel.OpenAreaSqFt
                    DowncomerProportionFactor = (1.0 - EstimatedEscDcmVel) / (1.0 / (ratioArea + 1.0) - EstimatedEscDcmVel / 2.0) - 1
                Else
                    DowncomerProportionFactor = EndDown.BtmChordLgtIn / SteamDown.BtmChordLgtIn
                End If
                endChordLgtM = ratioChordLgt * DowncomerProportionFactor
                ' Tells the caller that the end length was derived from the capped steam length
                ' rather than from the end's own chord.
                flagChordLgtEndDcRaised = True
            End If
        End If
        ' Both results are stored on every path that reaches here, so an earlier ByRef value on
        ' either downcomer is overwritten.
        EndDown.BtmEfChordLgtFt = endChordLgtM
        SteamDown.BtmEfChordLgtFt = ratioChordLgt

    End Sub

    ''' <summary>
    ''' Returns how many center holes (as a Double) give at least CLArea of opening within the
    ''' downcomer's effective center chord. It sets isCLHolesLow, isCLHolesHigh, isCenterHoleDia19Mm
    ''' or isCenterHoleDia13Mm to record which branch chose the count. Diameters are in metres and
    ''' are passed in millimetres to CountRowsInSpan.
    ''' </summary>
    Private Function CalcCenterHoleCount(ByRef dcmL As Downcomer, CLArea As Double) As Double
        Dim calCLArea As Double
        Dim CLhtpt As Double
        Dim CLhtpc As Double
        Dim CLNO As Double
        Dim CLNO1 As Double

        'Set flag
        With dcmL
            ' All four flags are cleared up front, so only the branch taken on this call leaves a
            ' flag set.
            .isCLHolesLow = False
            .isCLHolesHigh = False
            .isCenterHoleDia19Mm = False 'for calculating no of center hole when center hole dia is unknown (default 19 mm)
            .isCenterHoleDia13Mm = False 'for calculating no of center hole when center hole dia is unknown (default 13 mm)
        End With

        If dcmL.isCenterHoleDiaF Then
            ' A fixed hole diameter is used as given; otherwise 0.025 m is assumed for the first
            ' checks.
            CLhtpt = dcmL.CenterHoleDiaM
        Else
            CLhtpt = 0.025
        End If

        ' Usable span for holes is the effective center chord less an envelope width at each end.
        CLhtpc = dcmL.CenterlineEfChordLgtM - 2.0 * EnvelopeWdtM
        ' The pitch passed here grows with tray thickness: 6000 times TrayThkM in metres plus the
        ' stored hole diameter in mm. This count and the area on the next line use
        ' dcmL.CenterHoleDiaM rather than CLhtpt.
        CLNO1 = CountRowsInSpan(CLhtpt * 1000.0, 6000.0 * TrayThkM + dcmL.CenterHoleDiaM * 1000.0, dcmL.CenterlineEfChordLgtM - 2.0 * EnvelopeWdtM)
        calCLArea = CLNO1 * _trayFunc.CircleAreaCalc(dcmL.CenterHoleDiaM)
        ' If even this count of holes gives less area than required, the count is taken straight
        ' from the area, e.g. CLArea 0.005 against 0.0005 per hole gives 10.
        If calCLArea < CLArea Then  'select row of holes or one hole
            CLNO = Math.Round(CLArea / _trayFunc.CircleAreaCalc(CLhtpt))
            dcmL.isCLHolesLow = True
        Else
            ' Recount with a 100 mm pitch at the working diameter to see whether a closer spacing
            ' fits the required area.
            CLNO = CountRowsInSpan(CLhtpt * 1000.0, 100.0, CLhtpc)
            calCLArea = CLNO * _trayFunc.CircleAreaCalc(CLhtpt)
            ' Still short, so the area decides the count, rounded to the nearest whole hole.
            If calCLArea < CLArea Then
                CLNO = Math.Round(CLArea / _trayFunc.CircleAreaCalc(CLhtpt))
                calCLArea = CLNO * _trayFunc.CircleAreaCalc(CLhtpt)
            Else  ' choose 1,2, or 3  vertical holes depends on CL Area
                'if DcmDia increased then number of no center hole increased and becomes depends on Center Hole Dia (Set default 19 mm)
                Dim calCLHoleDiaM As Double
                Dim calCLpitch As Double

                ' With a fixed diameter the 100 mm pitch count from above is kept and flagged
                ' high; only an unfixed diameter goes on to try the 19 mm and 13 mm defaults.
                If dcmL.isCenterHoleDiaF Then
                    dcmL.isCLHolesHigh = True
                Else
                    calCLHoleDiaM = 0.019 'Default for calculating increased no of center hole
                    calCLpitch = 0.1 '100 mm in m unit
                    CLNO = CountRowsInSpan(calCLHoleDiaM * 1000.0, calCLpitch * 1000.0, CLhtpc)
                    calCLArea = CLNO * _trayFunc.CircleAreaCalc(calCLHoleDiaM)

                    ' The 19 mm row falls short, so the count comes from the area at 19 mm and
                    ' isCenterHoleDia19Mm marks that the count was computed.
                    If calCLArea < CLArea Then
                        CLNO = Math.Round(CLArea / _trayFunc.CircleAreaCalc(calCLHoleDiaM))
                        calCLArea = CLNO * _trayFunc.CircleAreaCalc(calCLHoleDiaM)
                        dcmL.isCenterHoleDia19Mm = True 'if isCenterHoleDia19Mm = true then No of Center hole are calculated
                    Else
                        'no center hole /m =100 mm when 13 mm (round)
                        calCLHoleDiaM = 0.013 'Default for calculating increased no of center hole
                        calCLpitch = 0.1 '100 mm in m unit
                        CLNO = CountRowsInSpan(calCLHoleDiaM * 1000.0, calCLpitch * 1000.0, CLhtpc)
                        ' maxNoOfCL keeps how many 13 mm holes fit the span at 100 mm pitch, used
                        ' as a floor below.
                        Dim maxNoOfCL As Double = CLNO
                        calCLArea = CLNO * _trayFunc.CircleAreaCalc(calCLHoleDiaM)
                        dcmL.isCenterHoleDia13Mm = True 'if isCenterHoleDia13Mm = true then No of Center hole are calculated

                        'If center hole no is more than 3 (max no), then center hole single row is made (e.g. seg with MF type etc)
                        If calCLArea + _trayFunc.CircleAreaCalc(calCLHoleDiaM) < CLArea Then
                            CLNO = Math.Round(CLArea / _trayFunc.CircleAreaCalc(calCLHoleDiaM))
                            If CLNO < maxNoOfCL Then
                                CLNO = maxNoOfCL
                                dcmL.isCLHolesHigh = True
                            End If
                        End If
                    End If

                End If

            End If
        End If

        ' Every branch assigns CLNO before this point.
        CalcCenterHoleCount = CLNO

    End Function

    ''' <summary>
    ''' Redoes the design after an edit. calOpt 1 raises DesignUpdate on every exit that refreshes
    ''' zone loads. calOpt 2 ends in HydrCalcMax with unit factors and CalSidePanel. Any other value
    ''' is passed to RunHydraulicsCalc. Nothing happens unless isGeomNeed is set.
    ''' </summary>
    Private Sub RunDesignUpdate(ByVal calOpt As Short, Optional ByVal CalSidePanel As Boolean = False)
        If Not isGeomNeed Then Exit Sub

        ' An invalid calculation or layout skips sizing and hydraulics and only refreshes zone
        ' loads.
        If Not _isCalcValid Then
            UpdateZoneLoads()
            If calOpt = 1 Then RaiseEvent DesignUpdate()
        ElseIf Not _isLayoutValid Then
            UpdateZoneLoads()
            If calOpt = 1 Then RaiseEvent DesignUpdate()
        Else
            ' Dual-flow and baffle trays skip downcomer sizing and go straight to the hydraulics
            ' step.
            If Not isDualflowTray And Not isBaffleTray Then
                ' The first CheckDesign pass uses False and the final one uses True, so the two
                ' calls bracket the sizing.
                Me.CheckDesign(False)    'For Center when>5, to find main Ascending Area
                If Not _isDesignOK Then
                    UpdateZoneLoads()
                    If calOpt = 1 Then RaiseEvent DesignUpdate()
                    Exit Sub
                End If

                If isBubbleCapTray Then   'CalBubCapArrange(First) for Center
                    ' For bubble cap trays a geometry failure marks the calculation invalid, and
                    ' the next call then takes the zone-load-only path.
                    If Not ValidateGeometry(_errorMessage) Then
                        _isCalcValid = False
                        If (calOpt = 1) Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                End If

                If isCalculationNeed Then UpdateZoneLoads()
                'Cal (Flow Path L) up Seg then MF or 3TLg

                Call Me.SizeDowncomerArea(FirstDowncomer, calOpt)
                ' Each later sizing step runs only while _isDesignOK still holds, so one failed
                ' downcomer stops the rest.
                If isCenterDcm() And _isDesignOK Then Call Me.SizeDowncomerArea(CenterDowncomer, calOpt)

                If _panelCount > 2 And _isDesignOK Then
                    ' Settings shared by the third/fourth pair are copied onto the partner before
                    ' either is sized. Here the fourth's fixed clearance is copied first, while
                    ' the 5/6 pair below copies ThirdDowncomer2's first.
                    If FourthDowncomer.isClearanceF Then ThirdDowncomer.SetClearance = FourthDowncomer.ClearanceM
                    If ThirdDowncomer.isClearanceF Then FourthDowncomer.SetClearance = ThirdDowncomer.ClearanceM
                    ' A zero value is written straight to the partner's property, while a nonzero
                    ' one goes through its Set property.
                    If ThirdDowncomer.SmpDepthM = 0.0 Then 'for SFtypeI for MF, no side panel so that no side panel depth
                        FourthDowncomer.SmpDepthM = 0.0
                    Else
                        FourthDowncomer.SetSmpDepthM = ThirdDowncomer.SmpDepthM
                    End If

                    If ThirdDowncomer.InlWeirHtM = 0.0 Then 'for SFtypeI for MF, no inlet weir
                        FourthDowncomer.InlWeirHtM = 0.0
                    Else
                        FourthDowncomer.SetInlWeirHtM = ThirdDowncomer.InlWeirHtM
                    End If

                    If ThirdDowncomer.isNoOfCLHolesF Then
                        FourthDowncomer.NoOfCLHolesSet = ThirdDowncomer.NoOfCLHoles
                    Else
                        ' Without a fixed hole count on the third, the fourth's set count is reset
                        ' to 0; the 5/6 pair below has no such reset.
                        FourthDowncomer.NoOfCLHolesSet = 0.0
                    End If

                    If ThirdDowncomer.isCenterHoleDiaF Then FourthDowncomer.CenterHoleDiaM = ThirdDowncomer.CenterHoleDiaM

                    Me.SizeDowncomerArea(ThirdDowncomer, calOpt)
                    ' For isSFTraysWithMFOr3T the partner downcomer is not sized, so its values
                    ' stay as copied above.
                    If Not isSFTraysWithMFOr3T Then Me.SizeDowncomerArea(FourthDowncomer, calOpt)
                End If

                'Cal (Flow Path L) up Seg then MF, 3T, or 4TLg
                If _panelCount > 4 And _isDesignOK Then
                    If ThirdDowncomer2.isClearanceF Then DcmSix.SetClearance = ThirdDowncomer2.ClearanceM
                    If DcmSix.isClearanceF Then ThirdDowncomer2.SetClearance = DcmSix.ClearanceM
                    If ThirdDowncomer2.SmpDepthM = 0.0 Then 'for SFtypeI for MF, no side panel so that no side panel depth
                        DcmSix.SmpDepthM = 0.0
                    Else
                        DcmSix.SetSmpDepthM = ThirdDowncomer2.SmpDepthM
                    End If

                    If ThirdDowncomer2.InlWeirHtM = 0.0 Then 'for SFtypeI for MF, no inlet weir
                        DcmSix.InlWeirHtM = 0.0
                    Else
                        DcmSix.SetInlWeirHtM = ThirdDowncomer2.InlWeirHtM
                    End If

                    If ThirdDowncomer2.isFWClearanceF Then DcmSix.FWClearanceM = ThirdDowncomer2.FWClearanceM
                    If ThirdDowncomer2.isNoOfCLHolesF Then DcmSix.NoOfCLHolesSet = ThirdDowncomer2.NoOfCLHoles
                    If ThirdDowncomer2.isCenterHoleDiaF Then DcmSix.CenterHoleDiaM = ThirdDowncomer2.CenterHoleDiaM
                    Me.SizeDowncomerArea(ThirdDowncomer2, calOpt)
                    If Not isSFTraysWithMFOr3T Then Me.SizeDowncomerArea(DcmSix, calOpt)
                End If
                ' The final check runs after all sizing. A failure here refreshes zone loads and
                ' skips hydraulics.
                If _isDesignOK Then Me.CheckDesign(True)  'For Center when >5, to find Descending Area
                If Not _isDesignOK Then
                    UpdateZoneLoads()
                    If calOpt = 1 Then RaiseEvent DesignUpdate()
                    Exit Sub
                End If
            End If

            If calOpt = 2 Then   'Show Solution
                HydrCalcMax(1.0, 1.0, CalSidePanel)
            Else
                RunHydraulicsCalc(calOpt)
            End If
        End If
    End Sub


#End Region

#Region "Event Handlers"

#Region "Layout Error"


    ''' <summary>
    ''' Every EscAreaUpdate handler from a downcomer or panel reruns the design with calOpt 1, so
    ''' listeners get DesignUpdate.
    ''' </summary>
    Private Sub RequestRecalcAfterEdit1() Handles FirstDowncomer.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit2() Handles CenterDowncomer.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit3() Handles ThirdDowncomer.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit4() Handles FourthDowncomer.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit5() Handles ThirdDowncomer2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub

    Private Sub RequestRecalcAfterEdit6() Handles DcmSix.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub

    Private Sub SetSfTypeFromDowncomer1() Handles FirstDowncomer.SFTypeUpdate
        Me.UpdateSFTypes(CShort(1), FirstDowncomer.intSFType)
    End Sub

    Private Sub SetSfTypeFromDowncomer2() Handles CenterDowncomer.SFTypeUpdate
        Me.UpdateSFTypes(CShort(2), CenterDowncomer.intSFType)
    End Sub
    ''' <summary>
    ''' The third and fifth downcomers push their SF type onto their partner before the tray-wide
    ''' update.
    ''' </summary>
    Private Sub SetSfTypeFromDowncomer3() Handles ThirdDowncomer.SFTypeUpdate
        FourthDowncomer.SetintSFType = ThirdDowncomer.intSFType
        Me.UpdateSFTypes(CShort(3), ThirdDowncomer.intSFType)
    End Sub
    Private Sub SetSfTypeFromDowncomer5() Handles ThirdDowncomer2.SFTypeUpdate
        DcmSix.SetintSFType = ThirdDowncomer2.intSFType
        Me.UpdateSFTypes(CShort(5), ThirdDowncomer2.intSFType)
    End Sub

    ''' <summary>
    ''' Spreads a new SF type across the downcomers. Types 5, 6 and 7 go to every downcomer present,
    ''' based on isCenterDcm and _panelCount. Any other type only replaces downcomers currently
    ''' flagged isSFTraysWithMF or isSFTrays3T, and only when a center downcomer exists. intDCType
    ''' is not read in this body.
    ''' </summary>
    Sub UpdateSFTypes(ByVal intDCType As Short, ByVal intNewType As Short)
        If intNewType = 5 Or intNewType = 6 Or intNewType = 7 Then 'Added 7 (RingGrid Type)
            If Not FirstDowncomer.intSFType = intNewType Then
                FirstDowncomer.SetintSFType = intNewType
            End If
            ' Choosing type 7 also sets the valve type number to 24.
            If intNewType = 7 Then Me.intValveTypeNum = 24 'if Ring Grid Type is chosen, then default valve will be MF NI

            If (isCenterDcm()) Then
                If Not CenterDowncomer.intSFType = intNewType Then
                    CenterDowncomer.SetintSFType = intNewType
                End If
            End If

            ' Third and fourth downcomers exist above two panels, and the fifth and sixth above
            ' four.
            If _panelCount > 2 Then
                If Not ThirdDowncomer.intSFType = intNewType Then
                    ThirdDowncomer.SetintSFType = intNewType
                End If
                If Not FourthDowncomer.intSFType = intNewType Then
                    FourthDowncomer.SetintSFType = intNewType
                End If
            End If

            If _panelCount > 4 Then
                If Not ThirdDowncomer2.intSFType = intNewType Then
                    ThirdDowncomer2.SetintSFType = intNewType
                End If
                If Not DcmSix.intSFType = intNewType Then
                    DcmSix.SetintSFType = intNewType
                End If
            End If

        Else
            If isCenterDcm() Then
                If CenterDowncomer.isSFTraysWithMF Or CenterDowncomer.isSFTrays3T Then CenterDowncomer.SetintSFType = intNewType

                If _panelCount > 2 Then
                    If ThirdDowncomer.isSFTraysWithMF Or ThirdDowncomer.isSFTrays3T Then
                        ThirdDowncomer.SetintSFType = intNewType
                        FourthDowncomer.SetintSFType = intNewType
                    End If
                End If

                If _panelCount > 4 Then
                    If ThirdDowncomer2.isSFTraysWithMF Or ThirdDowncomer2.isSFTrays3T Then
                        ThirdDowncomer2.SetintSFType = intNewType
                        DcmSix.SetintSFType = intNewType
                    End If
                End If
            End If
        End If
        ' The side-flow option survives only if one of the listed tray-type checks still holds
        ' after the change. isDesignSet is then cleared so the design is treated as unset.
        If (_isSideFlowOption) And Not isSFrType3or4Trays And Not isSFTraysWithMFOr3T And Not isSFrType1Trays Then _isSideFlowOption = False
        isDesignSet = False
    End Sub

#End Region

#Region "Weir Height Error"

    Private Sub RequestRecalcAfterEdit7() Handles FirstPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit8() Handles SecondPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit9() Handles ThirdPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit10() Handles FourthPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit11() Handles FifthPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub RequestRecalcAfterEdit12() Handles SixthPanel2.EscAreaUpdate
        Call RunDesignUpdate(1, False)
    End Sub
    Private Sub SetWeirHeightFromDowncomer1(ByVal eweirHtM As Double) Handles FirstDowncomer.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    Private Sub SetWeirHeightFromDowncomer2(ByVal eweirHtM As Double) Handles CenterDowncomer.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    Private Sub SetWeirHeightFromDowncomer3(ByVal eweirHtM As Double) Handles ThirdDowncomer.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    Private Sub SetWeirHeightFromDowncomer4(ByVal eweirHtM As Double) Handles FourthDowncomer.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    Private Sub SetWeirHeightFromDowncomer5(ByVal eweirHtM As Double) Handles ThirdDowncomer2.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    Private Sub SetWeirHeightFromDowncomer6(ByVal eweirHtM As Double) Handles DcmSix.WeirHtUpdate
        SetWeirHeightAllDowncomers(eweirHtM)
    End Sub
    ''' <summary>
    ''' Applies a weir height from any downcomer to all six, then re-syncs panel weir heights. A
    ''' zero or negative value changes no downcomer but still re-syncs the panels from their current
    ''' values.
    ''' </summary>
    Private Sub SetWeirHeightAllDowncomers(ByVal eweirHtM As Double)
        If eweirHtM > 0 Then
            FirstDowncomer.SetWeirHtM = eweirHtM
            CenterDowncomer.SetWeirHtM = eweirHtM
            FourthDowncomer.SetWeirHtM = eweirHtM
            ThirdDowncomer.SetWeirHtM = eweirHtM
            DcmSix.SetWeirHtM = eweirHtM
            ThirdDowncomer2.SetWeirHtM = eweirHtM
        End If

        FirstPanel2.WeirHtM = FirstDowncomer.WeirHtM
        ' Panel-to-downcomer mapping depends on panel count. For example, with 4 panels the third
        ' panel takes the fourth downcomer and the fourth panel takes the third. Counts with no
        ' case (such as 5) update only the first panel.
        Select Case _panelCount
            Case 2
                SecondPanel2.WeirHtM = CenterDowncomer.WeirHtM
            Case 3
                SecondPanel2.WeirHtM = ThirdDowncomer.WeirHtM
                ThirdPanel2.WeirHtM = FourthDowncomer.WeirHtM
            Case 4
                SecondPanel2.WeirHtM = CenterDowncomer.WeirHtM
                ThirdPanel2.WeirHtM = FourthDowncomer.WeirHtM
                FourthPanel2.WeirHtM = ThirdDowncomer.WeirHtM
            Case 6
                SecondPanel2.WeirHtM = FourthDowncomer.WeirHtM
                ThirdPanel2.WeirHtM = ThirdDowncomer.WeirHtM
                FourthPanel2.WeirHtM = DcmSix.WeirHtM

                FifthPanel2.WeirHtM = ThirdDowncomer2.WeirHtM
                SixthPanel2.WeirHtM = CenterDowncomer.WeirHtM

        End Select
    End Sub
#End Region

#Region "Clearance Error"
    ''' <summary>
    ''' Clearance edits on the first or center downcomer are applied without touching another
    ''' downcomer.
    ''' </summary>
    Private Sub SetClearanceFromDowncomer1(ByVal eclrncM As Double) Handles FirstDowncomer.ClearanceUpdate
        ApplyClearance(eclrncM)
    End Sub

    Private Sub SetClearanceFromDowncomer2(ByVal eclrncM As Double) Handles CenterDowncomer.ClearanceUpdate
        ApplyClearance(eclrncM)
    End Sub

    ''' <summary>
    ''' Paired downcomers mirror clearance to their partner and clear the partner's isDcmEscVelocF
    ''' before ApplyClearance, so the partner's escape velocity is no longer held fixed against the
    ''' new clearance.
    ''' </summary>
    Private Sub SetClearanceFromDowncomer3(ByVal eclrncM As Double) Handles ThirdDowncomer.ClearanceUpdate
        FourthDowncomer.isDcmEscVelocF = False
        FourthDowncomer.SetClearance = eclrncM
        ApplyClearance(eclrncM)
    End Sub


    Private Sub SetClearanceFromDowncomer4(ByVal eclrncM As Double) Handles FourthDowncomer.ClearanceUpdate
        ThirdDowncomer.isDcmEscVelocF = False
        ThirdDowncomer.SetClearance = eclrncM
        ApplyClearance(eclrncM)
    End Sub
    Private Sub SetClearanceFromDowncomer5(ByVal eclrncM As Double) Handles ThirdDowncomer2.ClearanceUpdate
        DcmSix.isDcmEscVelocF = False
        DcmSix.SetClearance = eclrncM
        ApplyClearance(eclrncM)
    End Sub

    Private Sub SetClearanceFromDowncomer6(ByVal eclrncM As Double) Handles DcmSix.ClearanceUpdate
        ThirdDowncomer2.isDcmEscVelocF = False
        ThirdDowncomer2.SetClearance = eclrncM
        ApplyClearance(eclrncM)
    End Sub
#End Region

#Region "Downcomer Layout Error"
    ''' <summary>
    ''' Net length edits clear the partner's isDcmNetLgtF for paired downcomers, then pass the
    ''' estimate to ApplyTotalLgt; the first and center downcomers pass it straight through.
    ''' </summary>
    Private Sub SetNetLengthFromDowncomer1(ByVal EndEst As Double) Handles FirstDowncomer.DCLgtUpdate
        ApplyTotalLgt(EndEst)
    End Sub
    Private Sub SetNetLengthFromDowncomer2(ByVal EndEst As Double) Handles CenterDowncomer.DCLgtUpdate
        ApplyTotalLgt(EndEst)
    End Sub
    Private Sub SetNetLengthFromDowncomer3(ByVal EndEst As Double) Handles ThirdDowncomer.DCLgtUpdate
        FourthDowncomer.isDcmNetLgtF = False
        ApplyTotalLgt(EndEst)
    End Sub
    Private Sub SetNetLengthFromDowncomer4(ByVal EndEst As Double) Handles FourthDowncomer.DCLgtUpdate
        ThirdDowncomer.isDcmNetLgtF = False
        ApplyTotalLgt(EndEst)
    End Sub
    Private Sub SetNetLengthFromDowncomer5(ByVal EndEst As Double) Handles ThirdDowncomer2.DCLgtUpdate
        DcmSix.isDcmNetLgtF = False
        ApplyTotalLgt(EndEst)
    End Sub

    Private Sub SetNetLengthFromDowncomer6(ByVal EndEst As Double) Handles DcmSix.DCLgtUpdate
        ThirdDowncomer2.isDcmNetLgtF = False
        ApplyTotalLgt(EndEst)
    End Sub

#End Region

#End Region
End Class
End Namespace
