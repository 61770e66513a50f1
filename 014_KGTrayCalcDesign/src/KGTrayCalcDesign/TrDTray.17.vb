' Lays out caps and holes on tray panels. Two routines search for base and row pitches whose count
' meets a target, one finds a base pitch with a solver, and the rest count downcomer holes and
' rows, give a leg gap, and check units density against a limit set by tower diameter. The two
' pitch searches work the same way. They probe a start pitch and give up if even that gives too
' few, grow the free pitch in 0.05 steps until the count is at or below the target, then step back
' in 0.01 steps. Trial pitches are written straight into the panel passed by reference, and its
' fixed flags are put back before returning. Results also reach class state through _pitchLimitHit
' and _allUnitsDensOK.
Imports System.Math
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Private Fields Area "
#End Region

#Region " Methods for Area "

    ''' <summary>
    ''' The moving pitch depends on what is fixed. With the row pitch or rows per path fixed, only
    ''' the base pitch moves. With the base or global pitch fixed, only the row pitch moves.
    ''' Otherwise both move, with the row pitch at 0.866 times the base. Any gap left between the
    ''' target and the count is added to the middle row's CapsInRow.
    ''' </summary>
    Private Sub SolvePitchPair(ByVal TwrDiaBasedPitch As Double, ByRef PanelRef As KGTrayObjects.Panel)
        'Adjust base and row pitch until the cap count meets the target

        Dim ltmp As Short

        Dim isBasePitchF As Boolean
        Dim isRowPitchF As Boolean
        ' Holds the count from the 0.05 pass, which is also what the final shortfall is taken
        ' from.
        Dim FloodBasedPitch As Double
        Dim TempFlood As Double
        Dim MaxPitch As Double
        Dim MaxRowPitch As Double
        'save current pitch attributes
        isBasePitchF = PanelRef.isBasePitchF
        ' Both saved flags are written back at the end, because every trial below leaves the flags
        ' forced on.
        isRowPitchF = PanelRef.isRowPitchF

        ' Probe with the base pitch at PitchMinIn - 1. If the count there is still below the
        ' target, the base flag is restored and the sub returns without touching CapsInRow.
        If PanelRef.isRowPitchF Or Me.isRowPitchF Or PanelRef.isNoOfRowsPerPathF Then  'get max pitch
            If Not PanelRef.isBasePitchF Then
                MaxRowPitch = PanelRef.RowPitchIn
                ' With isPitchF set, the probe uses the panel's current base pitch, but the search
                ' below still starts from PitchMinIn - 1.
                If Not isPitchF Then PanelRef.BasePitchIn = Me.PitchMinIn - 1 'DONT OVERRIDE IF PITCH IS ENTERED
                PanelRef.isBasePitchF = True
                TempFlood = CountCapsAndBalance(PanelRef, False)
                If (TwrDiaBasedPitch > TempFlood) Then
                    PanelRef.isBasePitchF = isBasePitchF
                    Exit Sub
                Else
                    MaxPitch = Me.PitchMinIn - 1
                End If
            Else
                MaxPitch = Me.PitchMinIn - 1
            End If
        End If

        ' Same probe for the row pitch, at RowPitchMinIn - 1, when the base or global pitch is
        ' fixed and rows per path are free. MaxPitch takes the panel's base pitch so the loop
        ' leaves it in place.
        If (isBasePitchF Or isPitchF) And Not (PanelRef.isNoOfRowsPerPathF) Then
            If Not PanelRef.isRowPitchF Then
                MaxPitch = PanelRef.BasePitchIn
                PanelRef.RowPitchIn = Me.RowPitchMinIn - 1 'DONT OVERRIDE IF ROW PITCH IS ENTERED
                PanelRef.isRowPitchF = True
                TempFlood = CountCapsAndBalance(PanelRef, False)
                If (TwrDiaBasedPitch > TempFlood) Then
                    PanelRef.isRowPitchF = isRowPitchF
                    Exit Sub
                Else
                    MaxRowPitch = Me.RowPitchMinIn - 1
                End If
            Else
                ' With both pitches already fixed, the base pitch restarts from PitchMinIn - 1 and
                ' the panel's row pitch is kept.
                MaxPitch = Me.PitchMinIn - 1
                MaxRowPitch = PanelRef.RowPitchIn
            End If
        End If


        ' Up to 200 steps of 0.05, stopping at the first count at or below the target. If all 200
        ' miss, FloodBasedPitch keeps the last step's count.
        ltmp = 1
        Do                                                 ' Start incrementing the pitches.
            ' Branch order matches the probes: a fixed row layout moves the base pitch, a fixed
            ' base or global pitch moves the row pitch, else the row pitch follows the base.
            If isRowPitchF Or Me.isRowPitchF Or PanelRef.isNoOfRowsPerPathF Then
                MaxPitch += 0.05
            ElseIf isBasePitchF Or isPitchF Then
                MaxRowPitch += 0.05
            Else
                MaxPitch += 0.05
                MaxRowPitch = MaxPitch * 0.866
            End If

            ' Each flag is cleared before its pitch is written and set after, so every count runs
            ' with both pitches marked fixed.
            PanelRef.isBasePitchF = False
            PanelRef.BasePitchIn = MaxPitch
            PanelRef.isBasePitchF = True
            PanelRef.isRowPitchF = False
            PanelRef.RowPitchIn = MaxRowPitch
            PanelRef.isRowPitchF = True

            FloodBasedPitch = CountCapsAndBalance(PanelRef, False)
            If FloodBasedPitch <= TwrDiaBasedPitch Then Exit Do
            ltmp = ltmp + 1

        Loop Until ltmp > 200

        ' Only an overshoot below the target is refined. The 0.05 pass can stop exactly on the
        ' target, which needs no refining.
        If FloodBasedPitch < TwrDiaBasedPitch Then
            'refine in steps of 0.01 in
            Dim NxtPitchFloodBasedPitch As Double  ' NxtPitch means the next pitch.
            ltmp = 1
            Do                         ' Start decrementing the pitches.
                If isRowPitchF Or Me.isRowPitchF Or PanelRef.isNoOfRowsPerPathF Then
                    MaxPitch -= 0.01
                ElseIf isBasePitchF Or isPitchF Then
                    MaxRowPitch -= 0.01
                Else
                    MaxPitch -= 0.01
                    MaxRowPitch = MaxPitch * 0.866
                End If

                PanelRef.isBasePitchF = False
                PanelRef.BasePitchIn = MaxPitch
                PanelRef.isBasePitchF = True
                PanelRef.isRowPitchF = False
                PanelRef.RowPitchIn = MaxRowPitch
                PanelRef.isRowPitchF = True

                NxtPitchFloodBasedPitch = CountCapsAndBalance(PanelRef, False)
                ' Stops at the first 0.01 step whose count is not below the coarse count.
                If NxtPitchFloodBasedPitch >= FloodBasedPitch Then Exit Do
                ltmp = ltmp + 1

            Loop Until ltmp > 200

            ' If that step raised the count above the coarse count, it is undone and the panel is
            ' recounted at the previous pitch.
            If NxtPitchFloodBasedPitch > FloodBasedPitch Then
                If isRowPitchF Or Me.isRowPitchF Or PanelRef.isNoOfRowsPerPathF Then
                    MaxPitch += 0.01
                ElseIf isBasePitchF Or isPitchF Then
                    MaxRowPitch += 0.01
                Else
                    MaxPitch += 0.01
                    MaxRowPitch = MaxPitch * 0.866
                End If
                PanelRef.isBasePitchF = False
                PanelRef.BasePitchIn = MaxPitch
                PanelRef.isBasePitchF = True
                PanelRef.isRowPitchF = False
                PanelRef.RowPitchIn = MaxRowPitch
                PanelRef.isRowPitchF = True
                NxtPitchFloodBasedPitch = CountCapsAndBalance(PanelRef, False)
            End If

        End If
        'reset original setting
        PanelRef.isBasePitchF = isBasePitchF
        ' The row-pitch flag comes back only when rows per path are not fixed.
        PanelRef.isRowPitchF = isRowPitchF And Not PanelRef.isNoOfRowsPerPathF

        ' Example: target 120 and coarse count 117 give a difference of 3 caps for the middle row.
        If (FloodBasedPitch = TwrDiaBasedPitch) Then Exit Sub
        Dim FloodDiffCapRomte As Double
        FloodDiffCapRomte = TwrDiaBasedPitch - FloodBasedPitch

        ' CShort rounds halves to even, so 9 rows give 4.5, which becomes row 4, and 11 rows give
        ' 5.5, which becomes row 6.
        ltmp = CShort(PanelRef.NoOfRowsPerPath / 2)
        PanelRef.CapsInRow(ltmp) = PanelRef.CapsInRow(ltmp) + FloodDiffCapRomte
    End Sub

    ''' <summary>
    ''' Returns a base pitch, on a 0.01 grid, whose hole count still reaches TargetValue. First
    ''' _trayFunc.Iterate is called each cycle with the residual TargetValue minus count. The result
    ''' is then trimmed and scanned upward until the count falls short.
    ''' </summary>
    Private Function FindBasePitch(ByVal TargetValue As Double, ByRef PanelRef As KGTrayObjects.Panel) As Double
        Dim Fnlpitch As Double
        Dim Fnlrow As Double
        Dim MaxIte As Integer

        Dim ist As Short

        Dim Eps As Double
        Dim MinEps As Double

        Dim Xi, Yi As Double
        Dim MaxBeg As Double
        Dim cycl As Short

        Eps = 0.2              'ACCURACY OF EQUATION SOLVER
        MinEps = 0.00001        'MIN VALUE OF EPS END DETL CALC
        '       ACCURACY SHOULD NOT BE LESS THAN MIN VALUE

        Dim MaxiPitch As Double
        ' The search starts at pitch 3, with 50 as the upper pitch and 1 as the direction handed
        ' to Iterate.
        Const FirstPitch As Double = 3
        cycl = 1

        Fnlpitch = FirstPitch
        MaxiPitch = 50
        MaxIte = 50 'Max value is 50 in bisection method
        Dim stDirection As Short = 1
        Dim minPitchNote As Double
        Do
            ' In super-frac detail design with the row layout fixed, the trial is the base pitch
            ' (third argument of CountHolesPerRow). With the base pitch fixed, it is the row pitch
            ' (second argument). Otherwise it becomes the global pitch scaled by MtoInCFac, and
            ' ComputeHoleCount reads it back as PitchIn.
            If isSuperFracTrays And isDetailDesign And (PanelRef.isRowPitchF Or PanelRef.isNoOfRowsPerPathF) Then
                MaxBeg = TargetValue - CountHolesPerRow(0, PanelRef.RowPitchIn, Fnlpitch, PanelRef)
            ElseIf isSuperFracTrays And isDetailDesign And PanelRef.isBasePitchF Then
                MaxBeg = TargetValue - CountHolesPerRow(0, Fnlpitch, PanelRef.BasePitchIn, PanelRef)
            Else
                PanelRef.SetGlobalPitch = Fnlpitch * _unitConverter.MtoInCFac
                MaxBeg = TargetValue - ComputeHoleCount(0, PanelRef.PitchIn, PanelRef)
            End If
            ' Fnlrow keeps the trial pitch with the smallest squared residual so far.
            If cycl = 1 Then
                Fnlrow = Fnlpitch
                minPitchNote = MaxBeg * MaxBeg
            ElseIf minPitchNote > MaxBeg * MaxBeg Then
                Fnlrow = Fnlpitch
                minPitchNote = MaxBeg * MaxBeg
            End If

            '       Call BISECTION METHOD'

            ist = _trayFunc.Iterate(Fnlpitch, MaxBeg, Eps, MinEps, 0.1, MaxiPitch, stDirection, Xi, Yi)

            ' A positive status from Iterate ends the search with Fnlpitch as it stands.
            If ist > 0 Then Exit Do
            ' If cycle 49 passes without a positive status, the best pitch kept in Fnlrow is used.
            If cycl = 49 Then
                Fnlpitch = Fnlrow
                Exit Do
            End If
            cycl = cycl + 1

        Loop Until cycl > MaxIte
        ' Truncates to two decimals and backs off 0.02, so the scan starts just below the solver's
        ' answer: 4.378 becomes 4.37 - 0.02 = 4.35.
        Fnlpitch = Fix(Fnlpitch * 100) * 0.01 - 0.02

        ' Scans up in 0.01 steps, at most 500, ending at the first pitch whose count is below
        ' TargetValue.
        cycl = 1
        Do
            If isSuperFracTrays And isDetailDesign And (PanelRef.isRowPitchF Or PanelRef.isNoOfRowsPerPathF) Then
                MaxBeg = CountHolesPerRow(0, PanelRef.RowPitchIn, Fnlpitch, PanelRef)
            ElseIf isSuperFracTrays And isDetailDesign And PanelRef.isBasePitchF Then
                MaxBeg = CountHolesPerRow(0, Fnlpitch, PanelRef.BasePitchIn, PanelRef)
            Else
                PanelRef.SetGlobalPitch = Fnlpitch * _unitConverter.MtoInCFac
                MaxBeg = ComputeHoleCount(0, PanelRef.PitchIn, PanelRef)
            End If

            If MaxBeg < TargetValue Then
                Exit Do
            End If
            Fnlpitch = Fnlpitch + 0.01
            cycl = cycl + 1
        Loop Until cycl > 500

        ' Returns the last pitch that still met the target. With target 100 and counts 102, 101,
        ' 99 at 4.35, 4.36, 4.37, the scan stops at 4.37 with cycl 3 and returns 4.36. If the
        ' first pitch already falls short, it is returned as is.
        If cycl > 1 Then
            FindBasePitch = Fnlpitch - 0.01
        Else
            FindBasePitch = Fnlpitch
        End If
    End Function

    ''' <summary>
    ''' Applies the coarse-then-fine scheme with CountHolesPerRow mode 1, taking StartPitch as the
    ''' base pitch to start from. The row pitch follows valve-type rules. No shortfall is pushed
    ''' into a row. Sets _pitchLimitHit when the first trial already falls well short of the target.
    ''' </summary>
    Private Sub SolveRowPitch(ByVal StartPitch As Double, ByVal TargetValue As Double, ByRef PanelRef As KGTrayObjects.Panel)
        Dim RowPitch As Double
        Dim ltmp As Short
        Dim isBasePitchF As Boolean = PanelRef.isBasePitchF
        ' Fixed rows per path are treated exactly like a fixed row pitch throughout.
        Dim isRowFixed As Boolean = PanelRef.isRowPitchF Or PanelRef.isNoOfRowsPerPathF
        Dim isUnchanged As Boolean = True
        Dim BasePitch As Double
        Dim HoleCount As Double
        Dim NextHoleCount As Double

        ' Probe at StartPitch with the row pitch held; isPitchF keeps the panel's own base pitch.
        ' Too few holes there restores the base flag and ends the sub.
        If isRowFixed Then
            RowPitch = PanelRef.RowPitchIn
            If Not isPitchF Then
                PanelRef.isBasePitchF = False
                PanelRef.BasePitchIn = StartPitch
            End If
            PanelRef.isBasePitchF = True
            HoleCount = CountHolesPerRow(1, PanelRef.RowPitchIn, PanelRef.BasePitchIn, PanelRef)
            If HoleCount < TargetValue Then
                PanelRef.isBasePitchF = isBasePitchF
                Exit Sub
            End If
        End If

        ' For sieve trays without a global pitch, both panel flags are cleared here; the saved
        ' local copies still steer the branches below.
        If isSieveTray And Not isPitchF Then
            PanelRef.isBasePitchF = False
            PanelRef.isRowPitchF = False
        End If

        BasePitch = StartPitch
        ' With the base pitch fixed, the row pitch is probed at its start value. Valve type 9 uses
        ' 0.064 / MtoInCFac; other types use 0.866 × StartPitch.
        If isBasePitchF Then
            BasePitch = PanelRef.BasePitchIn
            PanelRef.isRowPitchF = False
            If intValveTypeNum = 9 Then
                PanelRef.RowPitchIn = 0.064 / _unitConverter.MtoInCFac
            Else
                PanelRef.RowPitchIn = StartPitch * 0.866
            End If
            PanelRef.isRowPitchF = True
            HoleCount = CountHolesPerRow(1, PanelRef.RowPitchIn, PanelRef.BasePitchIn, PanelRef)
            If HoleCount < TargetValue Then
                PanelRef.isRowPitchF = isRowFixed And Not PanelRef.isNoOfRowsPerPathF
                PanelRef.isBasePitchF = isBasePitchF
                Exit Sub
            End If
        End If

        If Not isRowFixed Then
            If intValveTypeNum = 9 Then
                RowPitch = 0.064 / _unitConverter.MtoInCFac
            Else
                RowPitch = StartPitch * 0.866
            End If
        End If

        With PanelRef
            ' Start incrementing the pitches.
            For ltmp = 1 To 200
                ' The first trial uses the start pitches unchanged; later trials add 0.05 to the
                ' moving pitch. Valve types 0 and 22 and vent valves hold the row pitch at 2.5
                ' while the base pitch moves.
                If isRowFixed Then
                    If ltmp > 1 Then BasePitch += 0.05
                ElseIf isBasePitchF Or intValveTypeNum = 9 Then
                    If ltmp > 1 Then RowPitch += 0.05
                Else
                    If ltmp > 1 Then BasePitch += 0.05
                    If intValveTypeNum = 0 Or intValveTypeNum = 22 Or IsVentValveType Then
                        RowPitch = 2.5
                    Else
                        RowPitch = 0.866 * BasePitch
                    End If
                End If
                .isBasePitchF = False
                .BasePitchIn = BasePitch
                .isBasePitchF = True
                .isRowPitchF = False
                .RowPitchIn = RowPitch
                .isRowPitchF = True
                HoleCount = CountHolesPerRow(1, .RowPitchIn, .BasePitchIn, PanelRef)
                If HoleCount <= TargetValue Then Exit For
                ' isUnchanged stays true only when the very first trial was already at or below
                ' the target.
                isUnchanged = False
            Next

            ' Fine pass like SolvePitchPair's: step back 0.01 until the count is no lower than the
            ' coarse count, and undo that step if the count rose above it.
            If HoleCount < TargetValue Then
                ' Start decrementing the pitches.
                For ltmp = 1 To 200
                    If isRowFixed Or .isNoOfRowsPerPathF Then
                        BasePitch -= 0.01
                    ElseIf isBasePitchF Or intValveTypeNum = 9 Then
                        RowPitch -= 0.01
                    Else
                        BasePitch -= 0.01
                        If intValveTypeNum = 0 Or intValveTypeNum = 22 Or IsVentValveType Then
                            RowPitch = 2.5
                        Else
                            RowPitch = 0.866 * BasePitch
                        End If
                    End If
                    .isBasePitchF = False
                    .BasePitchIn = BasePitch
                    .isBasePitchF = True
                    .isRowPitchF = False
                    .RowPitchIn = RowPitch
                    .isRowPitchF = True
                    NextHoleCount = CountHolesPerRow(1, .RowPitchIn, .BasePitchIn, PanelRef)
                    If NextHoleCount >= HoleCount Then Exit For
                Next

                If NextHoleCount > HoleCount Then
                    If isRowFixed Then
                        BasePitch += 0.01
                    ElseIf isBasePitchF Or intValveTypeNum = 9 Then
                        RowPitch += 0.01
                    Else
                        BasePitch += 0.01
                        If intValveTypeNum = 0 Or intValveTypeNum = 22 Or IsVentValveType Then
                            RowPitch = 2.5
                        Else
                            RowPitch = 0.866 * BasePitch
                        End If
                    End If
                    .isBasePitchF = False
                    .BasePitchIn = BasePitch
                    .isBasePitchF = True
                    .isRowPitchF = False
                    .RowPitchIn = RowPitch
                    .isRowPitchF = True
                    HoleCount = CountHolesPerRow(1, .RowPitchIn, .BasePitchIn, PanelRef)
                End If
            End If

            'reset original setting
            .isBasePitchF = isBasePitchF
            .isRowPitchF = isRowFixed And Not .isNoOfRowsPerPathF

            ' And binds tighter than Or, so each pair is tested together. Example: target 100 and
            ' a first count of 90 give 90 < 95 with the base pitch not above the start, so
            ' _pitchLimitHit is set.
            If isUnchanged AndAlso (HoleCount < TargetValue - 5 And BasePitch < StartPitch + 0.041 Or HoleCount < TargetValue * 0.8 And BasePitch < StartPitch + 0.1) Then
                _pitchLimitHit = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Counts holes along the rows across a downcomer bottom, working in millimetres. Each row's
    ''' length comes from SgmLgtCalc at the row's position. Hole type 2 returns 0 when HoleDiaM is
    ''' 0.
    ''' </summary>
    Private Function CountDowncomerHoles(ByVal HoleType As Short, ByVal HoleDiaM As Double, ByRef DowncomerRef As KGTrayObjects.Downcomer) As Double
        Dim HolePitch As Double
        Dim SlotLength As Double
        Dim EdgeMargin As Double
        Dim RowSpacing As Double
        Dim AvailLength As Double
        Dim UsableWidthM As Double
        Dim SpanMm As Double
        Dim LastRowPos As Double
        Dim RowIdx As Short
        Dim RowCount As Short
        Dim Iter As Short
        Dim isOddRow As Boolean
        Dim HolePos As Double
        Dim RowsEst As Double
        Dim RowPos As Double
        Dim TotalHoles As Double
        Dim EndClearance As Double
        Dim HolesInRow As Short

        With DowncomerRef
            ' Type 1 deducts GapOrEnvelopeWdtM and 0.012 m from the bottom width; other types
            ' deduct 2.5 centre-hole diameters.
            If .intType = 1 Then
                UsableWidthM = .BtmWdtM - .GapOrEnvelopeWdtM - 0.012
            Else
                UsableWidthM = .BtmWdtM - 2.5 * .CenterHoleDiaM
            End If

            ' Types 0 and 1 use fixed millimetre patterns. Type 2 takes its pitch from MtoInCFac
            ' and uses the hole diameter, in mm, as both margin and slot.
            Select Case HoleType
                Case 0
                    HolePitch = 48
                    RowSpacing = 27
                    EdgeMargin = 14.5
                    SlotLength = 34.32
                Case 1
                    HolePitch = 95.25
                    RowSpacing = 28.58
                    EdgeMargin = 19.05
                    SlotLength = 76.2
                Case 2
                    If HoleDiaM = 0 Then
                        Return 0
                    End If
                    HolePitch = 3 * _unitConverter.MtoInCFac * 1000
                    RowSpacing = HolePitch
                    EdgeMargin = HoleDiaM * 1000
                    SlotLength = HoleDiaM * 1000
            End Select

            ' EndClearance is 27 mm plus half a slot at each row end. The span leaves 9 mm plus
            ' the edge margin on each side, and rows are estimated as floor(span / spacing) + 2.
            EndClearance = 27 + SlotLength / 2
            SpanMm = UsableWidthM * 1000 - 18 - EdgeMargin * 2
            RowsEst = Floor(SpanMm / RowSpacing) + 2
            RowPos = .BtmEtoWDistM * 1000 + 9 + EdgeMargin
            TotalHoles = 0
            isOddRow = True
            RowCount = CShort(RowsEst)
            ' The first row sits 9 mm plus the margin past BtmEtoWDistM, and the loop also stops
            ' once a row passes this position, which lies one span further on.
            LastRowPos = .BtmEtoWDistM * 1000 + SpanMm + 9 + EdgeMargin

            For RowIdx = 1 To RowCount
                ' Half the SgmLgtCalc length, less the end clearance, is the room on each side of
                ' the centre.
                AvailLength = _trayFunc.SgmLgtCalc(EnvelopeDiaM * 1000, RowPos, WallDistanceActM * 1000) / 2 - EndClearance
                ' Rows alternate: odd rows get a centre hole and then pairs at each pitch, even
                ' rows start with a pair at half a pitch. With HolePitch 95.25 and AvailLength
                ' 200, an odd row gets 1 + pairs at 95.25 and 190.5 = 5 holes. An even row gets
                ' pairs at 47.625 and 142.875 = 4 holes.
                If isOddRow Then
                    HolesInRow = 1
                    HolePos = 0
                    isOddRow = False
                Else
                    HolesInRow = 0
                    HolePos = HolePitch / 2
                    If HolePos <= AvailLength Then
                        HolesInRow = 2
                    End If
                    isOddRow = True
                End If

                For Iter = 1 To 1000
                    HolePos += HolePitch
                    If HolePos > AvailLength Then Exit For
                    HolesInRow += 2
                Next

                TotalHoles += HolesInRow
                RowPos += RowSpacing
                If RowPos > LastRowPos Then Exit For
            Next
        End With

        Return TotalHoles
    End Function

    ''' <summary>
    ''' Counts rows at PitchMm across WidthM less EdgeMm on each side. The first row is always
    ''' counted, so the result is at least 1. Example: width 0.5, edge 20 and pitch 100 give a span
    ''' of 500 - 40 - 100 = 360, rows at 100, 200 and 300, and a result of 4.
    ''' </summary>
    Private Function CountRowsInSpan(ByVal EdgeMm As Double, ByVal PitchMm As Double, ByVal WidthM As Double) As Short
        Dim SpanMm As Double
        Dim Iter As Short
        Dim RowCount As Short = 1

        SpanMm = WidthM * 1000 - EdgeMm * 2 - PitchMm
        Dim RowPos As Double = 0
        For Iter = 1 To 1000
            RowPos += PitchMm
            If RowPos > SpanMm Then Exit For
            RowCount += 1
        Next
        Return RowCount
    End Function

    ''' <summary>
    ''' Returns the leg gap in inches for the current valve type, and 0 for types not listed. Values
    ''' set in metres are divided by MtoInCFac.
    ''' </summary>
    Private Function CalcLegGapIn(ByVal CapThkIn As Double) As Double
        Dim LegBase As Double
        Dim LegGap As Double

        Select Case intValveTypeNum
            Case 15, 17
                LegGap = 0.3125
            Case 16, 18
                LegGap = 0.39 - CapThkIn
            Case 3, 22
                ' Types 3 and 22 share a case; type 22 subtracts a fixed 0.25 instead of the tray
                ' thickness.
                If intValveTypeNum = 22 Then
                    LegGap = LegLgtIn - 0.25
                Else
                    LegGap = LegLgtIn - TrayThkIn
                End If
            Case 5, 12, 14
                LegGap = LegLgtIn - TrayThkIn
            Case 23
                LegGap = 0.4 - TrayThkIn
            Case 24, 25
                If isLowDPStyle Then
                    LegGap = 0.017 / _unitConverter.MtoInCFac
                Else
                    LegGap = 0.013 / _unitConverter.MtoInCFac
                End If
            Case 44
                LegGap = 0.0095 / _unitConverter.MtoInCFac
            Case 1, 2, 13
                LegGap = LegLgtIn - CapThkIn
            Case 0
                ' Only intAUnitCode 0 to 3 set LegBase; any other code leaves it 0, giving
                ' -TrayThkIn.
                If intAUnitCode = 0 Then
                    LegBase = 0.506
                End If
                If intAUnitCode = 1 Then
                    LegBase = 0.506
                End If
                If intAUnitCode = 2 Then
                    LegBase = 0.567
                End If
                If intAUnitCode = 3 Then
                    LegBase = 0.626
                End If
                LegGap = LegBase - TrayThkIn
            Case 6
                LegGap = 0.305
        End Select

        Return LegGap
    End Function

    ''' <summary>
    ''' The panel flag is reset on every call, but the tray-wide _allUnitsDensOK is only ever
    ''' cleared here, so it stays false once any checked panel exceeds the limit.
    ''' </summary>
    Private Sub CheckUnitsDensity(ByVal PanelRef As KGTrayObjects.Panel)
        PanelRef.isUnitsDensOK = True
        If PanelRef.UnitsDenspSqFt > GetMaxUnitsDensity() Then
            _allUnitsDensOK = False
            PanelRef.isUnitsDensOK = False
        End If
    End Sub

    ''' <summary>
    ''' With a bi-fraction the limit is 38. Otherwise it is 14 unless a diameter table below
    ''' applies, with one table for a single panel and another for several.
    ''' </summary>
    Private Function GetMaxUnitsDensity() As Double
        Dim MaxDens As Double
        Dim Idx As Double
        Dim DiaLimit As Double
        Dim MultiPassDia As Object
        Dim OnePassDens As Object
        Dim MultiPassDens As Object

        OnePassDens = New Object() {0.0, 10.0, 10.1, 10.2, 10.3, 10.4, 10.5, 10.8, 11.1, 11.4, 11.7, 12.0, 12.3, 12.6, 12.9, 13.2, 13.5, 13.6, 13.7, 13.8, 13.9}
        MultiPassDia = New Object() {0.0, 5.2, 5.4, 5.6, 5.8, 6.0, 6.2, 6.4, 6.6, 6.8, 7.0, 7.5, 8.0, 8.5, 9.0, 10.0, 11.0, 12.0}
        MultiPassDens = New Object() {0.0, 10.2, 10.5, 10.8, 10.8, 11.4, 11.7, 11.8, 12.0, 12.1, 12.3, 12.4, 12.7, 13.0, 13.2, 13.4, 13.6, 13.8}

        If HasBiFraction Then
            MaxDens = 38
        Else
            MaxDens = 14
            If _panelCount = 1 Then
                DiaLimit = 3
                ' DiaLimit runs 3.2, 3.4 … 7.0, and the first limit above TwrDiaFt picks
                ' OnePassDens at that index. For example, 4.1 ft meets 4.2 at index 6, giving
                ' 10.5. Below 3.2 gives 10.0; 7.0 and up keep 14.
                For Idx = 1 To 20
                    DiaLimit += 0.2
                    If TwrDiaFt < DiaLimit Then
                        MaxDens = CDbl(OnePassDens(Idx))
                        Exit For
                    End If
                Next
            Else
                ' The first MultiPassDia entry above TwrDiaFt picks the density at the same index.
                ' For example, 6.1 meets 6.2 at index 6, giving 11.7. Below 5.2 gives 10.2 and
                ' 12.0 and up keep 14. Index 0 of each table is never read.
                For Idx = 1 To 17
                    If TwrDiaFt < MultiPassDia(Idx) Then
                        MaxDens = CDbl(MultiPassDens(Idx))
                        Exit For
                    End If
                Next
            End If
        End If

        Return MaxDens
    End Function

#End Region
End Class
End Namespace
