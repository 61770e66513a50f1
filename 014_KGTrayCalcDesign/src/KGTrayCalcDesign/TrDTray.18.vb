' Sizes the escape area beneath a downcomer and, for the two paired types, its partner, by
' dividing it between an FW clearance strip, a gap or CL holes, and louvres on the panels returned
' by PnlOut. For trays flagged isSFTraysWithMFOr3T the split is worked out per downcomer type. It
' draws on CountDowncomerHoles, CountRowsInSpan and CalcCenterHoleCount for counts, and on
' SolveDowncomerChordLengths, whose SqBldRatio and FullLouvres results decide how louvre area is
' shared between two panels. Other trays get an escape area from clearance height times bottom
' chord, optionally capped by a segment-area strip. Every path that reaches the end derives
' RefClearanceIn from the final escape area.
Option Strict Off
Option Explicit On

Imports System.Math

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Member Variables"
    'Unit Conversion
    'Functions

#End Region 'Member Variables

#Region "Private Methods"

    ''' <summary>
    ''' Results leave through tDcm's and the partner's setters and through SetNoOfLouvres on both
    ''' panels. lDcmSideLogic is read only on the error exit, where a value of 1 raises
    ''' DesignUpdate.
    ''' </summary>
    Private Sub SizeDowncomerArea(ByRef tDcm As KGTrayObjects.Downcomer, lDcmSideLogic As Short)
        Dim CLHoleAreaLogic As Boolean
        Dim istGapAreaM2 As Double
        Dim Pct1 As Double
        Dim LouvreAreaM2 As Double
        Dim LouvreAreaTM2 As Double
        Dim LouvreAreaItM2 As Double
        Dim NoOfLouvres As Double
        Dim AreaWithCLHolesM2 As Double
        Dim CLAreaM2 As Double
        Dim PnlT, PnlFD As KGTrayObjects.Panel
        Dim tDcmFDT As KGTrayObjects.Downcomer
        Dim GapArea As Double
        Dim dblAreaM2 As Double
        Dim FullLouvres As Boolean
        Dim CLHoleDiaM As Double
        Dim CLHoleDiaItM As Double
        Dim FWBreachedLogic As Boolean
        Dim LnthAdjustedLogic As Boolean
        Dim CLHoleFWTPLogic As Boolean
        Dim FWClearanceAreaM2 As Double
        Dim ClearanceMF As Boolean 'Clearance Field
        Dim lstNoOfLvs As Double
        Dim lstNoOfLvsFD As Double
        Dim SqBldRatio As Double
        Dim NoOfCLHolesIt As Double
        Dim AreaPctBld As Double
        Dim PctChng As Double
        Dim NoOfCLHoles As Double
        Dim AreaIt As Double
        Dim MinChng As Double
        Dim CLHoleAreaM2 As Double
        Dim CLHoleAreaItM2 As Double
        Dim MaxLouvreAreaTM2 As Double
        Dim MaxLouvreAreaFDM2 As Double
        Dim Iterations As Short
        Dim ItCount As Short
        Dim AreaCtr As Double
        Dim Toler As Double
        Dim dbAreaChng1 As Double
        Dim dbAreaChngAbs As Double
        Dim stEscAreaM2 As Double
        Dim DcmClearanceM As Double
        Dim istEscAreaM2 As Double
        Dim SideDepthM As Double
        Dim LnthIt As Double
        Dim TotCalcAreaM2 As Double
        With tDcm


            ' PnlT belongs to tDcm. PnlFD and tDcmFDT are the partner panel and partner downcomer,
            ' which only the two paired types have.
            PnlT = PnlOut(tDcm)
            If .intType = KGTrayObjects.Downcomer.DcmType.OffCtr_to_Side Then
                PnlFD = PnlOut(DcmOffCenterToS)
                tDcmFDT = DcmOffCenterToS
            ElseIf .intType = KGTrayObjects.Downcomer.DcmType.Side_To_Side Then
                PnlFD = PnlOut(DcmOffSideToS)
                tDcmFDT = DcmOffSideToS
            Else
                ' For every other type the partner names alias tDcm and PnlT, so anything written
                ' through either name lands on the same object.
                PnlFD = PnlT
                tDcmFDT = tDcm
            End If
            If isSFTraysWithMFOr3T Then
                ' Clearance and all flags start cleared, so only the branches below can raise
                ' them.
                .ClearanceM = 0.0#
                CLHoleAreaLogic = False
                CLHoleFWTPLogic = False
                FWBreachedLogic = False
                LnthAdjustedLogic = .isEscAreaF
                ClearanceMF = False
                ' Pct1 is the target fraction of the escape area given to the CL region (gap or
                ' holes plus louvres); 0.3 means 30 percent. The paired branch later replaces it
                ' with an iterated or recomputed fraction.
                Pct1 = 0.3

                ' With a fixed FW clearance the escape area becomes an output: each case rebuilds
                ' it at the end as FW area plus the other openings.
                If .isFWClearanceF Then FWBreachedLogic = True
                ' In design mode the escape area is always treated as fixed. It is reset from
                ' RequiredOrificeAreaFt2 through the unit factor before any splitting.
                If isDesignSet Then
                    LnthAdjustedLogic = True
                    .SetEscAreaM2 = tDcm.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac
                End If
                LouvreAreaM2 = 0.0#
                istGapAreaM2 = 0.0#
                NoOfLouvres = 0.0#
                .isCLHolesLow = False
                .isCLHolesHigh = False

                If .isNoOfCLHolesF Then CLHoleAreaLogic = True
                .isCenterHoleDia19Mm = False
                .isCenterHoleDia13Mm = False
                Select Case .intType
                    Case KGTrayObjects.Downcomer.DcmType.Center
                        ' When isGapWdtF is set, CLHoleFWTPLogic keeps the existing gap area
                        ' instead of recomputing it from the louvres.
                        CLHoleFWTPLogic = .isGapWdtF
                        .isGapWdtCorrected = False
                        If FWBreachedLogic Then
                            If .FWClearanceM > 0.0 Then
                                ' With FW area fixed, CL area is chosen so that CL/(CL+FW) equals
                                ' Pct1. For example, FW 0.7 m2 and Pct1 0.3 give 0.7*0.3/0.7 = 0.3
                                ' m2, which is 30 percent of a 1.0 m2 total.
                                CLAreaM2 = .FWAreaM2 * Pct1 / (1.0 - Pct1)
                            Else
                                ' Zero FW clearance hands the whole escape area to the CL region.
                                CLAreaM2 = .EscAreaM2
                            End If
                        Else
                            CLAreaM2 = Pct1 * .EscAreaM2
                        End If
                        ' A negative CL area is clamped to zero, which skips all gap and louvre
                        ' sizing below.
                        If CLAreaM2 < 0.0 Then CLAreaM2 = 0.0
                        If CLAreaM2 > 0.0 Then
                            .SetGapAreaM2 = CLAreaM2
                            ' A gap narrower than 4 mm is widened: its area becomes 0.004 m times
                            ' GapLgtM, it is flagged as corrected, and no louvres are placed. A
                            ' 1.5 m gap length gives 0.006 m2.
                            If .GapWdtM < 0.004 Then
                                .SetGapAreaM2 = 0.004 * .GapLgtM
                                .isGapWdtCorrected = True
                                CLHoleFWTPLogic = True
                                GapArea = .GapAreaM2
                                PnlT.SetNoOfLouvres = 0
                            Else
                                If .isSFTraysWithMF Then
                                    ' A user-fixed louvre count on PnlT is used as given.
                                    ' Otherwise the count is the floor of what CountDowncomerHoles
                                    ' reports for this downcomer and louvre diameter.
                                    ClearanceMF = PnlT.isNoOfLouvresF
                                    If ClearanceMF = True Then
                                        NoOfLouvres = PnlT.intNoOfLouvres
                                    Else
                                        NoOfLouvres = System.Math.Floor(CountDowncomerHoles(intPlateHoleType, PnlT.LouvreDiaM, tDcm))
                                    End If
                                    LouvreAreaM2 = NoOfLouvres * PnlT.LouvreAreaM2(intPlateHoleType)
                                    ' Louvres are accepted only if they still leave room for a 4
                                    ' mm gap inside CLAreaM2. The gap then takes whatever the
                                    ' louvres leave.
                                    If LouvreAreaM2 + 0.004 * .GapLgtM <= CLAreaM2 Then
                                        PnlT.SetNoOfLouvres = NoOfLouvres
                                        If Not CLHoleFWTPLogic Then
                                            If FWBreachedLogic Then
                                                If .FWClearanceM > 0.0 Then
                                                    ' GapArea is the CL share under the same rule used
                                                    ' for CLAreaM2, minus the louvre area already
                                                    ' placed.
                                                    GapArea = (.FWAreaM2 * Pct1 / (1.0 - Pct1)) - LouvreAreaM2
                                                Else
                                                    GapArea = CLAreaM2 - LouvreAreaM2
                                                End If
                                            Else
                                                GapArea = Pct1 * .EscAreaM2 - LouvreAreaM2
                                            End If
                                            .SetGapAreaM2 = GapArea
                                        Else
                                            GapArea = .GapAreaM2
                                        End If

                                    Else
                                        ' If the louvres do not fit, the gap drops to its 4 mm
                                        ' minimum. A fixed louvre count is kept and the gap is
                                        ' flagged corrected. Otherwise the louvre count is cut to
                                        ' the floor of the area left after the gap.
                                        .SetGapAreaM2 = 0.004 * .GapLgtM
                                        If ClearanceMF = True Then
                                            .isGapWdtCorrected = True
                                        Else
                                            LouvreAreaM2 = CLAreaM2 - .GapAreaM2
                                            NoOfLouvres = LouvreAreaM2 / PnlT.LouvreAreaM2(intPlateHoleType)
                                            PnlT.SetNoOfLouvres = System.Math.Floor(NoOfLouvres)
                                        End If
                                        GapArea = .GapAreaM2
                                    End If
                                Else
                                    ' On trays without the isSFTraysWithMF flag, the gap carries
                                    ' the whole CL area set above.
                                    GapArea = .GapAreaM2
                                End If
                            End If
                        End If
                        ' Closing balance with FW fixed: EscAreaM2 is zeroed before SetEscAreaM2
                        ' receives FW + gap + louvres, and OrificeAreaFt2 is copied from
                        ' EscAreaSqFt so both agree. Otherwise FW area is whatever the escape area
                        ' leaves.
                        If FWBreachedLogic Then
                            .EscAreaM2 = 0.0
                            .SetEscAreaM2 = .FWAreaM2 + .GapAreaM2 + LouvreAreaM2
                            .OrificeAreaFt2 = .EscAreaSqFt
                        Else
                            .FWAreaM2 = .EscAreaM2 - GapArea - LouvreAreaM2
                        End If
                    Case KGTrayObjects.Downcomer.DcmType.Side
                        ' If neither the effective bottom chord nor its percentage is user-fixed,
                        ' the effective chord defaults to 81 percent of the bottom chord, with /12
                        ' turning inches into feet. A 48 in chord gives 0.81*4 = 3.24 ft.
                        If Not .isBtmEfChordLgtF And Not .ispctBlBtmChordF Then
                            .BtmEfChordLgtFt = 0.81 * .BtmChordLgtIn / 12.0
                        End If
                        ' The split runs only when the escape area is fixed (by the user or by
                        ' design mode) and positive. Otherwise the Else branch derives the escape
                        ' area from a hole row.
                        If (.isEscAreaF Or LnthAdjustedLogic) And .EscAreaM2 > 0 Then
                            If FWBreachedLogic Then
                                If .FWClearanceM > 0.0 Then
                                    CLAreaM2 = .FWAreaM2 * Pct1 / (1.0 - Pct1)
                                Else
                                    CLAreaM2 = .EscAreaM2
                                End If
                            Else
                                ' Without a fixed FW clearance it is zeroed here and recomputed
                                ' from FW area at the end of the case.
                                .FWClearanceM = 0.0
                                CLAreaM2 = Pct1 * .EscAreaM2
                            End If
                            AreaCtr = CLAreaM2 * 2.0

                            If .isSFTraysWithMF Then
                                ClearanceMF = PnlT.isNoOfLouvresF
                                If ClearanceMF = True Then
                                    NoOfLouvres = PnlT.intNoOfLouvres
                                Else
                                    NoOfLouvres = System.Math.Floor(CountDowncomerHoles(intPlateHoleType, PnlT.LouvreDiaM, tDcm))
                                End If
                                LouvreAreaM2 = NoOfLouvres * PnlT.LouvreAreaM2(intPlateHoleType)
                            Else
                                NoOfLouvres = 0.0
                                LouvreAreaM2 = 0.0
                            End If
                            ' AreaCtr is the hole area needed. It is twice the louvre-free CL
                            ' share because this downcomer is credited with only half of
                            ' CLHoleAreaM2 in the closing balance. For example, CLAreaM2 0.01 and
                            ' louvres 0.004 give 0.012 m2.
                            AreaCtr = (CLAreaM2 - LouvreAreaM2) * 2.0
                            ' With a user-fixed hole count, the holes are compared against the CL
                            ' share and flagged rather than resized.
                            If .isNoOfCLHolesF Then
                                NoOfCLHoles = .NoOfCLHoles
                                CLHoleAreaLogic = True
                                CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                ' If half the hole area already exceeds the CL share, the holes
                                ' are flagged high and the louvres are dropped. If the hole area
                                ' is below AreaCtr, the holes are flagged low.
                                If CLAreaM2 < (CLHoleAreaM2 / 2.0) Then
                                    NoOfLouvres = 0.0
                                    .isCLHolesHigh = True
                                End If
                                If CLHoleAreaM2 < AreaCtr Then
                                    .isCLHolesLow = True
                                End If
                                ' Louvres are rounded from what half the hole area leaves only
                                ' when no flag was raised, the louvre count is not fixed, and the
                                ' tray lacks isSFTraysWithMF.
                                If Not .isSFTraysWithMF And Not .isCLHolesHigh And Not .isCLHolesLow And ClearanceMF = False Then
                                    LouvreAreaM2 = CLAreaM2 - (CLHoleAreaM2 / 2.0)
                                    NoOfLouvres = System.Math.Round(LouvreAreaM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                End If
                            Else
                                ' With no fixed hole count, a trial row uses a 13 mm diameter, or
                                ' the user's diameter when set. The row length is the CL effective
                                ' chord less an envelope width at each end, and CountRowsInSpan
                                ' receives the diameter in mm with 100.0.
                                CLHoleDiaM = 0.013
                                If .isCenterHoleDiaF Then
                                    CLHoleDiaM = .CenterHoleDiaM
                                End If
                                NoOfCLHoles = CountRowsInSpan(CLHoleDiaM * 1000.0, 100.0, .CenterlineEfChordLgtM - 2.0 * EnvelopeWdtM)
                                CLHoleAreaItM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(CLHoleDiaM)
                                ' If the trial row alone supplies more than AreaCtr, it becomes
                                ' the hole count and the default diameter is flagged. Louvres get
                                ' what half its area leaves; a fixed louvre count or isSFTrays3T
                                ' instead flags the holes high.
                                If AreaCtr < CLHoleAreaItM2 Then
                                    If Not .isCenterHoleDiaF Then
                                        .isCenterHoleDia13Mm = True
                                    End If
                                    CLHoleAreaLogic = True
                                    .NoOfCLHolesSet = NoOfCLHoles
                                    CLHoleAreaM2 = CLHoleAreaItM2
                                    If .isSFTrays3T Or PnlT.isNoOfLouvresF Then
                                        .isCLHolesHigh = True
                                    Else
                                        LouvreAreaItM2 = CLAreaM2 - (CLHoleAreaItM2 / 2.0)
                                        ' A negative remainder means the holes alone overfill the
                                        ' CL share, so the louvres are removed and the holes are
                                        ' flagged high.
                                        If LouvreAreaItM2 < 0.0 Then
                                            NoOfLouvres = 0.0
                                            LouvreAreaM2 = 0.0
                                            .isCLHolesHigh = True
                                        Else
                                            NoOfLouvres = System.Math.Floor(LouvreAreaItM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                        End If
                                    End If
                                End If
                            End If
                            ' If nothing above fixed the holes, CalcCenterHoleCount sizes them to
                            ' AreaCtr at the current diameter.
                            If Not CLHoleAreaLogic Then
                                NoOfCLHoles = CalcCenterHoleCount(tDcm, AreaCtr)
                                CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                .NoOfCLHolesSet = NoOfCLHoles
                            End If
                        Else
                            ' When the escape area is not fixed, a row of holes along the chord
                            ' sets it, with the second CountRowsInSpan argument growing with
                            ' TrayThkM. Half the hole area is made 30 percent of the escape area:
                            ' 0.006 m2 of holes gives 0.003/0.3 = 0.01 m2.
                            NoOfCLHoles = CountRowsInSpan(.CenterHoleDiaM * 1000.0, 6000.0 * TrayThkM + .CenterHoleDiaM * 1000.0, .CenterlineEfChordLgtM - 2.0 * EnvelopeWdtM)
                            CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                            .SetEscAreaM2 = CLHoleAreaM2 / 2.0 / 0.3
                        End If
                        ' The louvre count is written back and its area recomputed from that
                        ' count, so the balance below uses whole louvres.
                        PnlT.SetNoOfLouvres = NoOfLouvres
                        LouvreAreaM2 = NoOfLouvres * PnlT.LouvreAreaM2(intPlateHoleType)
                        If FWBreachedLogic Then
                            .EscAreaM2 = 0.0
                            ' This downcomer takes half the CL hole area in its total.
                            .SetEscAreaM2 = .FWAreaM2 + (CLHoleAreaM2 / 2.0) + LouvreAreaM2
                            .OrificeAreaFt2 = .EscAreaSqFt
                        Else
                            .FWAreaM2 = .EscAreaM2 - (CLHoleAreaM2 / 2.0) - LouvreAreaM2
                            ' FW clearance height is the FW area over the bottom effective chord
                            ' less an envelope width at each end. For example, 0.02 m2 over 2.0 -
                            ' 2*0.1 = 1.8 m gives about 0.0111 m.
                            .SetFWClearanceM = .FWAreaM2 / (.BtmEfChordLgtM - 2.0 * EnvelopeWdtM)
                        End If
                    ' The two downcomers share one CL hole row, so CL area is pooled across tDcm
                    ' and tDcmFDT and the louvres are divided between PnlT and PnlFD.
                    Case KGTrayObjects.Downcomer.DcmType.OffCtr_to_Side, KGTrayObjects.Downcomer.DcmType.Side_To_Side
                        ' The partner's escape area is reset from its own required orifice area on
                        ' every call, before any pooling.
                        tDcmFDT.SetEscAreaM2 = tDcmFDT.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac
                        If (.isEscAreaF Or LnthAdjustedLogic) And .EscAreaM2 > 0 Then
                            Iterations = 1
                            Toler = 0.02
                            MinChng = 0.00001
                            ' FWClearanceAreaM2 is a trial CL fraction, not an area. It starts at
                            ' 1.0 when FW is fixed at zero clearance and at 0.3 otherwise, and is
                            ' passed with its error to _trayFunc.Iterate.
                            If FWBreachedLogic And .FWClearanceM = 0.0 Then
                                FWClearanceAreaM2 = 1.0
                            Else
                                FWClearanceAreaM2 = 0.3
                            End If
                            Dim AreaNewCtr As Double = 0.01
                            Dim AreaChng As Double = 0.5
                            Dim TrialNo As Short = 1
                            Do

                                ' Chord lengths are re-solved for the current fraction on each
                                ' trial. SqBldRatio and FullLouvres are assigned only through
                                ' calls to SolveDowncomerChordLengths.
                                SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, FWClearanceAreaM2, SqBldRatio, FullLouvres)
                                If FWBreachedLogic And .FWClearanceM > 0.0 Then
                                    ' This is the same rule as the single-downcomer cases, applied
                                    ' to each downcomer's FW area and then summed.
                                    stEscAreaM2 = .FWAreaM2 * FWClearanceAreaM2 / (1.0 - FWClearanceAreaM2)
                                    istEscAreaM2 = tDcmFDT.FWAreaM2 * FWClearanceAreaM2 / (1.0 - FWClearanceAreaM2)
                                Else
                                    stEscAreaM2 = FWClearanceAreaM2 * .EscAreaM2
                                    istEscAreaM2 = FWClearanceAreaM2 * tDcmFDT.EscAreaM2
                                    If Not FWBreachedLogic Then .FWClearanceM = 0.0
                                End If
                                CLAreaM2 = stEscAreaM2 + istEscAreaM2
                                AreaCtr = CLAreaM2
                                ' Only a fixed hole count gives anything to iterate. The trial
                                ' fraction is compared with the share those holes actually provide
                                ' (AreaPctBld), and the difference is passed on as PctChng.
                                If .isNoOfCLHolesF Then
                                    NoOfCLHoles = .NoOfCLHoles
                                    CLHoleAreaLogic = True
                                    CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                    If FWBreachedLogic Then
                                        ' With FW fixed the share is holes over holes plus both FW
                                        ' areas; otherwise it is holes over both escape areas. For
                                        ' example, 0.006 m2 of holes against 0.01 + 0.01 m2 gives
                                        ' 0.3, so PctChng is zero at a 0.3 trial.
                                        AreaPctBld = CLHoleAreaM2 / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2)
                                    Else
                                        AreaPctBld = CLHoleAreaM2 / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                    End If
                                    PctChng = FWClearanceAreaM2 - AreaPctBld
                                    ' A positive result from Iterate ends the search. At trial 49
                                    ' the fraction falls back to 0.3 and the search ends, so at
                                    ' most 49 passes run.
                                    If _trayFunc.Iterate(FWClearanceAreaM2, PctChng, Toler, MinChng, AreaNewCtr, AreaChng, Iterations, dbAreaChng1, dbAreaChngAbs) > 0 Then
                                        GoTo ByPassStatement
                                    Else
                                        If TrialNo = 49 Then
                                            FWClearanceAreaM2 = 0.3
                                            GoTo ByPassStatement
                                        End If
                                    End If
                                Else
                                    ' Without a fixed hole count a single pass is enough.
                                    GoTo ByPassStatement
                                End If
                                TrialNo += 1
                            Loop Until TrialNo > 50
ByPassStatement:
                            ' Pct1 carries the fraction left by the search into the allocations
                            ' below.
                            Pct1 = FWClearanceAreaM2
                            ' These are the louvre limits per panel: a fixed count, or what
                            ' CountDowncomerHoles fits on each downcomer. In this block
                            ' istGapAreaM2 holds PnlFD's louvre area, and these maxima later cap
                            ' the allocations.
                            If .isSFTraysWithMF Then
                                ClearanceMF = PnlT.isNoOfLouvresF
                                If ClearanceMF = True Then
                                    lstNoOfLvs = PnlT.intNoOfLouvres
                                Else
                                    lstNoOfLvs = System.Math.Floor(CountDowncomerHoles(intPlateHoleType, PnlT.LouvreDiaM, tDcm))
                                End If
                                LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                                If PnlFD.isNoOfLouvresF Then
                                    lstNoOfLvsFD = PnlFD.intNoOfLouvres
                                Else
                                    lstNoOfLvsFD = System.Math.Floor(CountDowncomerHoles(intPlateHoleType, PnlFD.LouvreDiaM, tDcmFDT))
                                End If
                                istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                            Else
                                lstNoOfLvs = 0.0
                                lstNoOfLvsFD = 0.0
                                LouvreAreaTM2 = 0.0
                                istGapAreaM2 = 0.0
                            End If
                            If .isNoOfCLHolesF Then
                                ' If the fraction from the search lies in [0.3, 1.0), all louvres
                                ' are dropped and the fixed holes are flagged high.
                                If Pct1 < 1.0 And Pct1 >= 0.3 Then
                                    lstNoOfLvs = 0.0
                                    lstNoOfLvsFD = 0.0
                                    .isCLHolesHigh = True
                                End If
                                If .isSFTrays3T AndAlso AreaCtr < CLHoleAreaM2 Then
                                    .isCLHolesHigh = True
                                End If
                                ' The pooled CL area is recomputed at the base fraction (1.0 or
                                ' 0.3) rather than the searched one. The holes are flagged low if
                                ' holes plus maximum louvres fall short of it.
                                If FWBreachedLogic And .FWClearanceM = 0.0 Then
                                    FWClearanceAreaM2 = 1.0
                                Else
                                    FWClearanceAreaM2 = 0.3
                                End If
                                If FWBreachedLogic And .FWClearanceM > 0.0 Then
                                    stEscAreaM2 = .FWAreaM2 * FWClearanceAreaM2 / (1.0 - FWClearanceAreaM2)
                                    istEscAreaM2 = tDcmFDT.FWAreaM2 * FWClearanceAreaM2 / (1.0 - FWClearanceAreaM2)
                                Else
                                    stEscAreaM2 = FWClearanceAreaM2 * .EscAreaM2
                                    istEscAreaM2 = FWClearanceAreaM2 * tDcmFDT.EscAreaM2
                                    If Not FWBreachedLogic Then .FWClearanceM = 0.0
                                End If
                                CLAreaM2 = stEscAreaM2 + istEscAreaM2
                                If CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2 < CLAreaM2 Then
                                    .isCLHolesLow = True
                                End If

                                ' Louvres fill what the holes leave, split by SqBldRatio r. With
                                ' FullLouvres, PnlFD gets A/(1+r), capped at its maximum, and PnlT
                                ' the rest; otherwise the roles swap. For example, A 0.03 and r 2
                                ' give 0.01 to one panel and 0.02 to the other.
                                If .isSFTraysWithMF And Not .isCLHolesHigh And Not .isCLHolesLow Then
                                    LouvreAreaM2 = CLAreaM2 - CLHoleAreaM2
                                    If FullLouvres Then
                                        istGapAreaM2 = LouvreAreaM2 / (1.0 + SqBldRatio)
                                        NoOfLouvres = lstNoOfLvsFD
                                        lstNoOfLvsFD = System.Math.Round(istGapAreaM2 / PnlFD.LouvreAreaM2(intPlateHoleType))
                                        If lstNoOfLvsFD > NoOfLouvres Then
                                            lstNoOfLvsFD = NoOfLouvres
                                            istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                                        End If
                                        LouvreAreaTM2 = LouvreAreaM2 - istGapAreaM2
                                        lstNoOfLvs = System.Math.Round(LouvreAreaTM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                    Else
                                        LouvreAreaTM2 = LouvreAreaM2 / (1.0 + SqBldRatio)
                                        NoOfLouvres = lstNoOfLvs
                                        ' Floor plus one always gives the next whole count above,
                                        ' so 2.3 becomes 3 and 2.0 also becomes 3; the cap below
                                        ' limits it to the panel's maximum.
                                        lstNoOfLvs = System.Math.Floor(LouvreAreaTM2 / PnlT.LouvreAreaM2(intPlateHoleType)) + 1.0
                                        If lstNoOfLvs > NoOfLouvres Then
                                            lstNoOfLvs = NoOfLouvres
                                            LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                                        End If
                                        istGapAreaM2 = LouvreAreaM2 - LouvreAreaTM2
                                        lstNoOfLvsFD = System.Math.Floor(istGapAreaM2 / PnlFD.LouvreAreaM2(intPlateHoleType)) + 1.0
                                    End If
                                End If
                            Else
                                ' With no fixed hole count, the hole area needed is what is left
                                ' after both panels' maximum louvres, and a trial row is laid out
                                ' as in the Side case.
                                AreaCtr = CLAreaM2 - LouvreAreaTM2 - istGapAreaM2
                                CLHoleDiaM = 0.013
                                If .isCenterHoleDiaF Then
                                    CLHoleDiaM = .CenterHoleDiaM
                                End If
                                NoOfCLHoles = CountRowsInSpan(CLHoleDiaM * 1000.0, 100.0, .CenterlineEfChordLgtM - (2.0 * EnvelopeWdtM))
                                CLHoleAreaItM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(CLHoleDiaM)
                                If AreaCtr < CLHoleAreaItM2 Then
                                    If Not .isCenterHoleDiaF Then
                                        .isCenterHoleDia13Mm = True
                                    End If
                                    CLHoleAreaLogic = True
                                    .NoOfCLHolesSet = NoOfCLHoles
                                    CLHoleAreaM2 = CLHoleAreaItM2
                                    ' If both panel counts are fixed, or the tray is isSFTrays3T,
                                    ' louvres cannot give way, so the oversized trial row is only
                                    ' flagged high.
                                    If .isSFTrays3T Or (PnlT.isNoOfLouvresF And PnlFD.isNoOfLouvresF) Then
                                        .isCLHolesHigh = True
                                    Else
                                        ' With one panel fixed, if the trial holes do not fit
                                        ' beside that panel's louvres, the other panel's louvres
                                        ' are dropped.
                                        If PnlT.isNoOfLouvresF Then
                                            AreaCtr = CLAreaM2 - LouvreAreaTM2
                                            If AreaCtr < CLHoleAreaItM2 Then
                                                lstNoOfLvsFD = 0.0
                                                .isCLHolesHigh = True
                                            End If
                                        End If
                                        If PnlFD.isNoOfLouvresF Then
                                            AreaCtr = CLAreaM2 - istGapAreaM2
                                            If AreaCtr < CLHoleAreaItM2 Then
                                                lstNoOfLvs = 0.0
                                                .isCLHolesHigh = True
                                            End If
                                        End If
                                    End If
                                    ' If the trial holes alone exceed the pooled CL area, every
                                    ' louvre is removed.
                                    If CLAreaM2 < CLHoleAreaItM2 Then
                                        lstNoOfLvs = 0.0
                                        lstNoOfLvsFD = 0.0
                                        .isCLHolesHigh = True
                                    End If
                                    ' Louvre areas are rebuilt from the whole counts so every
                                    ' later sum uses placed louvres.
                                    LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                                    istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                                    'Figure out number of louvres to first allocate to each panel
                                    If .isSFTraysWithMF And Not .isCLHolesHigh Then
                                        ' With one panel fixed, the free panel gets what the holes
                                        ' leave less one louvre of the fixed panel, capped at its
                                        ' maximum and floored. The fraction is then recomputed
                                        ' from the actual openings and the chords are re-solved.
                                        If PnlT.isNoOfLouvresF Or PnlFD.isNoOfLouvresF Then
                                            MaxLouvreAreaTM2 = LouvreAreaTM2
                                            MaxLouvreAreaFDM2 = istGapAreaM2
                                            LouvreAreaM2 = CLAreaM2 - CLHoleAreaItM2
                                            If PnlT.isNoOfLouvresF Then
                                                istGapAreaM2 = LouvreAreaM2 - PnlT.LouvreAreaM2(intPlateHoleType)
                                                If istGapAreaM2 > MaxLouvreAreaFDM2 Then
                                                    istGapAreaM2 = MaxLouvreAreaFDM2
                                                End If
                                                lstNoOfLvsFD = System.Math.Floor(istGapAreaM2 / PnlFD.LouvreAreaM2(intPlateHoleType))
                                            Else
                                                LouvreAreaTM2 = LouvreAreaM2 - PnlFD.LouvreAreaM2(intPlateHoleType)
                                                If LouvreAreaTM2 > MaxLouvreAreaTM2 Then
                                                    LouvreAreaTM2 = MaxLouvreAreaTM2
                                                End If
                                                lstNoOfLvs = System.Math.Floor(LouvreAreaTM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                            End If
                                            AreaCtr = CLAreaM2 - LouvreAreaTM2 - istGapAreaM2
                                            If FWBreachedLogic Then
                                                If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                                    ' With FW fixed the fraction is openings over
                                                    ' openings plus both FW areas, and 1.0 when both
                                                    ' clearances are zero. Otherwise it is openings over
                                                    ' both escape areas.
                                                    Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaTM2 + istGapAreaM2)
                                                Else
                                                    Pct1 = 1.0
                                                End If
                                            Else
                                                Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                            End If
                                            SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, Pct1, SqBldRatio, FullLouvres)
                                        Else
                                            ' With neither panel fixed, the louvres take the
                                            ' pooled area left after the trial holes, split by
                                            ' SqBldRatio, rounded and capped at each panel's
                                            ' maximum. Hitting a cap clears CLHoleAreaLogic so the
                                            ' hole count is resized below.
                                            AreaCtr = CLHoleAreaItM2
                                            LouvreAreaM2 = CLAreaM2 - CLHoleAreaItM2
                                            If FWBreachedLogic Then
                                                If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                                    Pct1 = (CLHoleAreaM2 + LouvreAreaM2) / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaM2)
                                                Else
                                                    Pct1 = 1.0
                                                End If
                                            Else
                                                Pct1 = (CLHoleAreaM2 + LouvreAreaM2) / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                            End If
                                            SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, Pct1, SqBldRatio, FullLouvres)
                                            If FWBreachedLogic Then
                                                If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                                    AreaPctBld = AreaCtr / (AreaCtr + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaM2)
                                                Else
                                                    AreaPctBld = 1.0
                                                End If
                                            Else
                                                AreaPctBld = AreaCtr / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                            End If
                                            If FullLouvres Then
                                                istGapAreaM2 = LouvreAreaM2 / (1.0 + SqBldRatio)
                                                LouvreAreaTM2 = LouvreAreaM2 - istGapAreaM2
                                            Else
                                                LouvreAreaTM2 = LouvreAreaM2 / (1.0 + SqBldRatio)
                                                istGapAreaM2 = LouvreAreaM2 - LouvreAreaTM2
                                            End If
                                            NoOfLouvres = lstNoOfLvs
                                            lstNoOfLvs = System.Math.Round(LouvreAreaTM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                            If lstNoOfLvs > NoOfLouvres Then
                                                CLHoleAreaLogic = False
                                                lstNoOfLvs = NoOfLouvres
                                            End If
                                            NoOfLouvres = lstNoOfLvsFD
                                            lstNoOfLvsFD = System.Math.Round(istGapAreaM2 / PnlFD.LouvreAreaM2(intPlateHoleType))
                                            If lstNoOfLvsFD > NoOfLouvres Then
                                                CLHoleAreaLogic = False
                                                lstNoOfLvsFD = NoOfLouvres
                                            End If
                                            LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                                            istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                                            ' AreaCtr becomes the area the holes must still supply
                                            ' once the rounded louvres are in place.
                                            AreaCtr = CLAreaM2 - LouvreAreaTM2 - istGapAreaM2
                                        End If
                                    End If
                                End If
                            End If
                            ' If the holes are still unsized, CalcCenterHoleCount sizes them, the
                            ' fraction is recomputed and the chords are re-solved. The count is
                            ' kept here if holes were low, a panel count is fixed, or the tray is
                            ' isSFTrays3T; otherwise the loop below refines it.
                            If Not CLHoleAreaLogic Then
                                NoOfCLHoles = CalcCenterHoleCount(tDcm, AreaCtr)
                                CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                If FWBreachedLogic Then
                                    If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                        Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaTM2 + istGapAreaM2)
                                    Else
                                        Pct1 = 1.0
                                    End If
                                Else
                                    Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                End If
                                SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, Pct1, SqBldRatio, FullLouvres)
                                If .isCLHolesLow Or PnlT.isNoOfLouvresF Or PnlFD.isNoOfLouvresF Or .isSFTrays3T Then
                                    .NoOfCLHolesSet = NoOfCLHoles
                                    CLHoleAreaLogic = True
                                End If
                            End If
                            ' Up to 20 passes each re-solve the chords for the current openings,
                            ' rescale one panel's louvres from the other by SqBldRatio, and
                            ' recount holes for the remaining area. The loop stops as soon as the
                            ' hole count repeats.
                            If Not CLHoleAreaLogic Then
                                AreaCtr = CLHoleAreaM2
                                For ItCount = 1 To 20
                                    LouvreAreaM2 = CLAreaM2 - AreaCtr
                                    AreaPctBld = AreaCtr / CLAreaM2
                                    If FWBreachedLogic Then
                                        If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                            Pct1 = (CLHoleAreaM2 + LouvreAreaM2) / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaM2)
                                        Else
                                            Pct1 = 1.0
                                        End If
                                    Else
                                        Pct1 = (CLHoleAreaM2 + LouvreAreaM2) / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                    End If
                                    SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, Pct1, SqBldRatio, FullLouvres)
                                    If FWBreachedLogic Then
                                        If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                            AreaPctBld = AreaCtr / (AreaCtr + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaM2)
                                        Else
                                            Pct1 = 1.0
                                        End If
                                    Else
                                        AreaPctBld = AreaCtr / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                    End If
                                    If FullLouvres Then
                                        ' With FullLouvres, PnlT's area is PnlFD's area times
                                        ' SqBldRatio; otherwise PnlFD's is PnlT's times the ratio.
                                        ' Each result is rounded to whole louvres.
                                        LouvreAreaTM2 = istGapAreaM2 * SqBldRatio
                                        lstNoOfLvs = System.Math.Round(LouvreAreaTM2 / PnlT.LouvreAreaM2(intPlateHoleType))
                                        LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                                    Else
                                        istGapAreaM2 = LouvreAreaTM2 * SqBldRatio
                                        lstNoOfLvsFD = System.Math.Round(istGapAreaM2 / PnlFD.LouvreAreaM2(intPlateHoleType))
                                        istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                                    End If
                                    CLAreaM2 = stEscAreaM2 + istEscAreaM2
                                    AreaCtr = CLAreaM2 - LouvreAreaTM2 - istGapAreaM2
                                    CLHoleDiaItM = .CenterHoleDiaM
                                    NoOfCLHolesIt = CalcCenterHoleCount(tDcm, AreaCtr)
                                    CLHoleAreaM2 = NoOfCLHolesIt * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                    If NoOfCLHolesIt = NoOfCLHoles And CLHoleDiaItM = .CenterHoleDiaM Then
                                        .NoOfCLHolesSet = NoOfCLHoles
                                        Exit For
                                    End If
                                    NoOfCLHoles = NoOfCLHolesIt
                                Next ItCount
                            End If
                            ' The loop never sets CLHoleAreaLogic, so after it the holes are
                            ' recounted once more for the last AreaCtr and the chords are
                            ' re-solved with the final fraction.
                            If Not CLHoleAreaLogic Then
                                NoOfCLHoles = CalcCenterHoleCount(tDcm, AreaCtr)
                                CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                                If FWBreachedLogic Then
                                    If .FWClearanceM > 0.0 Or tDcmFDT.FWClearanceM > 0.0 Then
                                        Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (CLHoleAreaM2 + .FWAreaM2 + tDcmFDT.FWAreaM2 + LouvreAreaTM2 + istGapAreaM2)
                                    Else
                                        Pct1 = 1.0
                                    End If
                                Else
                                    Pct1 = (CLHoleAreaM2 + LouvreAreaTM2 + istGapAreaM2) / (.EscAreaM2 + tDcmFDT.EscAreaM2)
                                End If
                                SolveDowncomerChordLengths(tDcm, tDcmFDT, PnlT, PnlFD, Pct1, SqBldRatio, FullLouvres)
                                .NoOfCLHolesSet = NoOfCLHoles
                            End If
                            ' Both downcomers share one hole row, so the partner receives the same
                            ' hole count and diameter and high flags.
                            tDcmFDT.NoOfCLHolesSet = NoOfCLHoles
                            tDcmFDT.isCenterHoleDia13Mm = .isCenterHoleDia13Mm
                            tDcmFDT.isCenterHoleDia19Mm = .isCenterHoleDia19Mm
                            tDcmFDT.isCLHolesHigh = .isCLHolesHigh
                            PnlT.SetNoOfLouvres = lstNoOfLvs
                            PnlFD.SetNoOfLouvres = lstNoOfLvsFD
                        Else
                            ' When the escape area is not fixed, it comes from a full hole row as
                            ' in the Side case: half the hole area is set to 30 percent of it.
                            NoOfCLHoles = CountRowsInSpan(.CenterHoleDiaM * 1000.0, 6000.0 * TrayThkM + .CenterHoleDiaM * 1000.0, .CenterlineEfChordLgtM - 2.0 * EnvelopeWdtM)
                            CLHoleAreaM2 = NoOfCLHoles * _trayFunc.CircleAreaCalc(.CenterHoleDiaM)
                            ' With FW fixed at zero clearance the escape area is left to the
                            ' closing balance below.
                            If FWBreachedLogic And .FWClearanceM = 0.0 Then
                            Else
                                .SetEscAreaM2 = CLHoleAreaM2 / 2.0 / 0.3
                            End If
                        End If
                        ' Both panels' counts are written back and their areas rebuilt from whole
                        ' louvres before the per-downcomer balances.
                        PnlT.SetNoOfLouvres = lstNoOfLvs
                        LouvreAreaTM2 = lstNoOfLvs * PnlT.LouvreAreaM2(intPlateHoleType)
                        PnlFD.SetNoOfLouvres = lstNoOfLvsFD
                        istGapAreaM2 = lstNoOfLvsFD * PnlFD.LouvreAreaM2(intPlateHoleType)
                        If FWBreachedLogic Then
                            .EscAreaM2 = 0.0
                            ' Each downcomer is credited with half the shared hole area plus its
                            ' own panel's louvres.
                            .SetEscAreaM2 = .FWAreaM2 + (CLHoleAreaM2 / 2.0) + LouvreAreaTM2
                            .OrificeAreaFt2 = .EscAreaSqFt
                        Else
                            .FWAreaM2 = .EscAreaM2 - (CLHoleAreaM2 / 2.0) - LouvreAreaTM2
                            .SetFWClearanceM = .FWAreaM2 / (.BtmEfChordLgtM - 2.0 * EnvelopeWdtM)
                        End If
                        ' The partner takes the FW clearance height just computed for tDcm.
                        tDcmFDT.SetFWClearanceM = .FWClearanceM
                        If FWBreachedLogic Then
                            tDcmFDT.EscAreaM2 = 0.0
                            tDcmFDT.SetEscAreaM2 = tDcmFDT.FWAreaM2 + (CLHoleAreaM2 / 2.0) + istGapAreaM2
                            tDcmFDT.OrificeAreaFt2 = tDcmFDT.EscAreaSqFt
                        Else
                            tDcmFDT.FWAreaM2 = tDcmFDT.EscAreaM2 - (CLHoleAreaM2 / 2.0) - istGapAreaM2
                        End If
                End Select
            Else
                ' Other trays: if the escape area is not fixed, it is computed as a clearance
                ' height times the bottom effective chord.
                If Not .isEscAreaF Then
                    SideDepthM = .SmpDepthM
                    ' A zero sump depth falls back to the inlet weir height.
                    If SideDepthM = 0.0 Then
                        SideDepthM = .InlWeirHtM
                    End If
                    ' For isSFrType3or4Trays the height comes from ComputeResidual and the depth
                    ' is zeroed, which skips the strip cap below.
                    If isSFrType3or4Trays Then
                        dblAreaM2 = ComputeResidual(PnlT.intBubblePromotersType = 0, .InlWeirHtIn, .ClearanceIn) * _unitConverter.MtoInCFac
                        SideDepthM = 0.0
                    Else
                        dblAreaM2 = .ClearanceM
                    End If
                    If .isNoBoxx Then
                        TotCalcAreaM2 = dblAreaM2 * .BtmEfChordLgtM
                        If SideDepthM > 0.0 Then
                            Dim RWClearancef As Double
                            ' RWClearancef and LnthIt are horizontal positions built from receive
                            ' and bottom widths, RadiusM and EnvelopeWdtM. The off-centre types
                            ' take these widths from ThirdDowncomer or ThirdDowncomer2.
                            Select Case .intType
                                Case KGTrayObjects.Downcomer.DcmType.Center
                                    RWClearancef = .ReceiveWdtM - EnvelopeWdtM
                                    LnthIt = .BtmWdtM - EnvelopeWdtM + .RadiusM
                                Case KGTrayObjects.Downcomer.DcmType.OffCtr_ToExternalStructure
                                    RWClearancef = ThirdDowncomer.ReceiveWdtM / 2.0
                                    LnthIt = ThirdDowncomer.BtmWdtM / 2.0 + .RadiusM
                                Case KGTrayObjects.Downcomer.DcmType.OffCtr_to_OffCtr
                                    RWClearancef = ThirdDowncomer2.ReceiveWdtM / 2.0
                                    LnthIt = ThirdDowncomer2.BtmWdtM / 2.0 + .RadiusM
                                Case Else
                                    RWClearancef = .ReceiveWdtM / 2.0
                                    LnthIt = .BtmWdtM / 2.0 + .RadiusM
                            End Select

                            AreaIt = RWClearancef - LnthIt
                            DcmClearanceM = .ClearanceM - SideDepthM
                            ' When the clearance does not rise above the side depth and the
                            ' horizontal offset is nearly zero, the strip would have no width. The
                            ' design is marked not OK and the method exits without setting the
                            ' escape area or RefClearanceIn.
                            If DcmClearanceM <= 0.0 And Abs(AreaIt) < 0.0001 Then
                                _isDesignOK = False
                                ' The message is built from two string table entries around the
                                ' downcomer name. The DesignUpdate event fires only when
                                ' lDcmSideLogic is 1.
                                _errorMessage = TrayCalcResources.StringTable.ReadString(3353) & .strDCName & TrayCalcResources.StringTable.ReadString(3390)
                                If lDcmSideLogic = 1 Then
                                    RaiseEvent DesignUpdate()
                                End If
                                Exit Sub
                            End If

                            ' AreaIt becomes the slanted distance from the horizontal offset and
                            ' the clearance above the side depth. Offsets of 0.03 and 0.04 give
                            ' 0.05.
                            AreaIt = System.Math.Sqrt(AreaIt * AreaIt + DcmClearanceM * DcmClearanceM)
                            ' The cap is the strip between two chords AreaIt apart, taken as a
                            ' difference of SgmAreaCalc segment areas at positions set by
                            ' downcomer type. Abs removes the sign that the order of subtraction
                            ' gives.
                            Select Case .intType
                                Case KGTrayObjects.Downcomer.DcmType.Center
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, RWClearancef, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, RWClearancef - AreaIt, WallDistanceActM)
                                Case KGTrayObjects.Downcomer.DcmType.Side
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, TwrDiaM / 2.0 - LnthIt, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, TwrDiaM / 2.0 - LnthIt - AreaIt, WallDistanceActM)
                                Case KGTrayObjects.Downcomer.DcmType.OffCtr_ToExternalStructure
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM - RWClearancef, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM - RWClearancef - AreaIt, WallDistanceActM)
                                Case KGTrayObjects.Downcomer.DcmType.OffCtr_to_Side
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, .BtmCtoWDistM + RWClearancef + AreaIt, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, .BtmCtoWDistM + RWClearancef, WallDistanceActM)
                                Case KGTrayObjects.Downcomer.DcmType.OffCtr_to_OffCtr
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM - RWClearancef, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM - RWClearancef - AreaIt, WallDistanceActM)
                                Case KGTrayObjects.Downcomer.DcmType.Side_To_Side
                                    AreaWithCLHolesM2 = _trayFunc.SgmAreaCalc(TwrDiaM, .BtmCtoWDistM + RWClearancef + AreaIt, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, .BtmCtoWDistM + RWClearancef, WallDistanceActM)
                            End Select
                            AreaWithCLHolesM2 = Abs(AreaWithCLHolesM2)
                            ' The escape area is the smaller of clearance times chord and the
                            ' strip area.
                            If TotCalcAreaM2 > AreaWithCLHolesM2 Then
                                TotCalcAreaM2 = AreaWithCLHolesM2
                            End If
                        End If

                    Else
                        TotCalcAreaM2 = dblAreaM2 * .BtmEfChordLgtM
                    End If
                    ' A zero or negative result is raised to 0.00001 m2 so the escape area is
                    ' never zero.
                    If TotCalcAreaM2 <= 0.0 Then
                        TotCalcAreaM2 = 0.00001
                    End If
                    .SetEscAreaM2 = TotCalcAreaM2
                End If
            End If
            ' RefClearanceIn is the escape area in square inches (144 per ft2) over the bottom
            ' chord in inches. For example, 0.1 ft2 over a 36 in chord gives 14.4/36 = 0.4 in.
            ' This runs on every path except the error exit.
            .RefClearanceIn = 144.0 * .EscAreaSqFt / .BtmChordLgtIn
        End With
    End Sub
#End Region 'Private Methods

End Class
End Namespace
