' Computes bubble-cap tray hydraulics for one panel: dry pressure drop, zero-seal and total drop,
' clear liquid heights, hydraulic gradient, the first dumping row and the share of caps that pass
' vapor, and writes them into PnlRes and Pnl.SlotSealKGIn. PDropBubCapCalc copies tray and panel
' geometry into class fields, which CalcAreas, CalcDryCoef, CalcFlowSplit, CalcRowGradient,
' CalcFlowArea and CalcNextRowVel then read, so those fields must be set before the helpers run.
' An outer loop tunes a factor cFact on the first-row vapor rate until the cap-weighted mean row
' F-factor equals the panel F-factor. An inner loop walks the rows from the outlet-side level
' upward, adding hydraulic gradient and solving each next row's vapor rate from the seal head left
' over.
Namespace KGTrayCalcPDrop
''' <summary>
''' Geometry and per-row results live in instance fields, so each PDropBubCapCalc call overwrites
''' what the previous call left in them.
''' </summary>
Public Class PDrBubCap

    ' *****************************************************************
    ' ALL CALCULATIONS ARE DONE IN ENGLISH UNITS (INCHES, LB/CU FT)
    ' *****************************************************************

    'Declarations
    '************

    Dim trayFn As New AlleRio.TrayFunc
    ''' <summary>
    ''' Filled by CalcRowLengths for rows 1 to nrp; index 0 is not written.
    ''' </summary>
    Dim rowLgth(250) As Double          'LENGTH OF EACH CAP ROW, IN
    Dim riserID As Double               'RISER INNER DIAMETER, IN
    Dim capID As Double                 'CAP INNER DIAMETER, IN
    Dim riserOD As Double               'RISER OUTER DIAMETER, IN
    Dim capOD As Double                 'CAP OUTER DIAMETER, IN
    ''' <summary>
    ''' Set to 3.14159 in PDropBubCapCalc before CalcAreas reads it; the main method itself uses the
    ''' literal 3.14159265 instead.
    ''' </summary>
    Dim piVal As Double                 'PI
    Dim basePitch As Double             'BASE PITCH, IN
    Dim rowPitch As Double              'ROW PITCH, IN
    Dim isSqPitch As Boolean            'TRUE IF CAPS ARE ON SQUARE PITCH
    ''' <summary>
    ''' Zero when the tray's valve type is 35 or 20 or it has no slots, which makes every slot area
    ''' and slot opening term zero.
    ''' </summary>
    Dim noSlots As Double               'NO OF SLOTS PER CAP
    Dim slotHt As Double                'SLOT HEIGHT, IN
    Dim slotWdtTop As Double            'SLOT WIDTH AT TOP, IN
    Dim slotWdtBtm As Double            'SLOT WIDTH AT BOTTOM, IN
    ''' <summary>
    ''' Perimeter per slot, pi times cap OD over noSlots, set only when slotHt is positive; for
    ''' example a 4 in cap with 20 slots gives 0.628 in.
    ''' </summary>
    Dim slotPitchWdt As Double          'CAP PERIMETER PER SLOT, IN
    Dim skirtClr As Double              'SKIRT CLEARANCE, IN
    Dim riserHt As Double               'RISER HEIGHT, IN
    Dim shroudHt As Double              'SHROUD RING HEIGHT, IN
    Dim capHt As Double                 'CAP HEIGHT, IN
    Dim nUnits As Double                'NUMBER OF CAPS
    Dim vapRate As Double               'VAPOR RATE, M LB/HR
    Dim liqRate As Double               'LIQUID RATE, M LB/HR
    Dim rov As Double                   'VAPOR DENSITY, LB/CU FT
    Dim rol As Double                   'LIQUID DENSITY, LB/CU FT
    Dim twrDiaIn As Double              'TOWER DIAMETER, IN
    Dim weirHt As Double                'OUTLET WEIR HEIGHT, IN
    Dim weirLgt As Double               'OUTLET WEIR LENGTH, IN
    Dim nrp As Short                    'NO OF ROWS PER PATH
    Dim iflr_type As Short              '1 IF RISER TOP IS ROUNDED
    Dim ifpr_type As Short              '1 IF ANNULUS IS ROUNDED
    ''' <summary>
    ''' Index 0 holds the reversal area written by CalcAreas; indexes 1 to 5 hold the full dry loss
    ''' sum from CalcDryCoef.
    ''' </summary>
    Dim ekTot(250) As Double            'TOTAL DRY LOSS COEFFICIENT
    ''' <summary>
    ''' Scratch for CalcDryCoef, indexes 1 to 10, rewritten on every call.
    ''' </summary>
    Dim ekarr(250) As Double            'SINGLE LOSS COEFFICIENTS
    ''' <summary>
    ''' Index 0 holds the slot-plus-skirt area from CalcAreas; indexes 1 to 5 hold the slot-path
    ''' loss sum from CalcDryCoef.
    ''' </summary>
    Dim ekPart(250) As Double           'PARTIAL DRY LOSS COEFFICIENT
    ''' <summary>
    ''' Copied from Pnl.CapsInRow for rows 1 to nrp; CalcFlowSplit and the row loop weight rows by
    ''' these counts.
    ''' </summary>
    Dim gll(250) As Double              'NO OF CAPS PER ROW
    Dim cfRow(250) As Double            'FRICTION FACTOR PER ROW
    Dim flowAreaRow(250) As Double      'LIQUID FLOW AREA PER ROW
    Dim hydRadRow(250) As Double        'HYDRAULIC RADIUS PER ROW
    Dim gradRow(250) As Double          'HYDRAULIC GRADIENT PER ROW
    Dim levelRow(250) As Double         'LIQUID LEVEL PER ROW
    ''' <summary>
    ''' Row 1 is set to cFact times the riser load each pass; later rows come from CalcNextRowVel
    ''' and are zero when that row has no head left to open its slots.
    ''' </summary>
    Dim vapVelRow(250) As Double        'VAPOR VELOCITY PER ROW
    Dim wetPDropRow(250) As Double      'WET PRESSURE DROP PER ROW
    ''' <summary>
    ''' Only indexes 1 to 5 are cleared, at the start of each calculation.
    ''' </summary>
    Dim dftarr(6) As Short


    ''' <summary>
    ''' Reads tray and panel data, scales tray rates to this panel by PnlRes.rtLiqFlow and
    ''' rtVapFlow, and writes results into PnlRes; all lengths are inches and densities lb/cu ft.
    ''' </summary>
    Public Sub PDropBubCapCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes)
        Dim annAreaC, freeAreaC, pitchAreaC, capsActive As Double
        Dim ek(12) As Double
        Dim ekSum, ekSlot, flowArea, annArea, riserArea, freeArea, slotAreaC, pitchArea As Double
        Dim vapLoad, fFactNet, vapLoadRow, gradient, kFlow, slotHeadIn, totPDrop, wetHead, zeroSeal, wetPDrop As Double
        Dim dCfact, dVel, precCfact, precVel, slotSkirtArea, cfLow, velLow, cfHigh, velHigh As Double
        Dim hydVel, freeVel, freeVelRow, freeVelRowC, vapVel, vapVelAdj As Double
        Dim fRow(250) As Double
        Dim fSum, fErr, pdErr, liqGpmTot, liqGpmPass, capTopHt, capTopHtF, depression, gradInc, clearLiqHt, liqHt, liqHtF, liqLevel As Double
        Dim clearLiqWeir, clearLiqWeirF, slotTopHt, slotTopHtF, slotOpen, slotOpenF, slotOpenRow, velHead, slotSubmerg, weirSubmerg, weirSubmergF As Double
        Dim idx, rowNoDry, rowDump, iFunCf, iFunVel, kIdx, iterVel, iterCf, rowNo, nRows, nRowsPath, iFlag As Short
        Dim capsInRow, weirCrest, liqGpm, slotPitch, gpmPerIn, zeroSealRow As Double
        Dim areaRatio(6) As Double
        Dim revArea, fricFact, fricRow, hydRad As Double
        Dim areaRatioInv(6) As Double
        Dim slotArea, wetPerimLow, wetPerimHigh, netWdtRiser, netWdtCap, capRingWdt, hydGrad, vapVelFps, fFactor, cFact As Double
        Dim velSqFact, rowLength, maxCfact, maxVel, minCfact, minVel, wetPerim, velGuess As Double

        With Tray
            liqGpm = .LiqRateGPM * PnlRes.rtLiqFlow
            gpmPerIn = liqGpm / Pnl.WeirLgtOutletIn
            ' Francis-type crest, 0.48 times (gpm per inch of weir) to the 2/3; e.g. 200 gpm over
            ' a 40 in weir is 5 gpm/in, giving 0.48 x 2.924 = 1.40 in.
            weirCrest = 0.48 * gpmPerIn ^ (2 / 3)        'CREST OVER THE OUTLET WEIR
            nRows = CShort(Pnl.NoOfRowsPerPath)
            ' Vapor velocity through the panel open area; VH2DVL = v squared times rhoV/rhoL, e.g.
            ' 5 ft/s with 0.2 and 40 lb/cu ft gives 25 x 0.005 = 0.125.
            vapVelFps = .VapRateCFS * PnlRes.rtVapFlow / Pnl.OpenAreaSqFt
            PnlRes.VH2DVL = vapVelFps ^ 2 * .VapDensLbFt3 / .LiqDensLbFt3
            nRowsPath = CShort(Pnl.NoOfRowsPerPath)

            ' These valve types and slotless caps zero every slot dimension, so slotArea is 0 and
            ' SlotOpeningHt and CalcSlotOpening return 0 through their slot-height guards.
            If .intValveTypeNum = 35 Or .intValveTypeNum = 20 Or .NoOfSlots = 0 Then
                noSlots = 0
                slotWdtTop = 0
                slotWdtBtm = 0
                slotHt = 0
                slotPitchWdt = 0
                shroudHt = 0
            Else
                noSlots = .NoOfSlots
                slotWdtTop = .SlotWdtTopIn
                slotWdtBtm = .SlotWdtBtmIn
                slotHt = .SlotHtIn
                shroudHt = .ShroudRingHtIn
                capOD = .CapODIn
                slotPitchWdt = 0
                ' The Else branch is reached only with NoOfSlots nonzero, so the division by
                ' noSlots is defined here.
                If slotHt > 0 Then
                    slotPitchWdt = 3.14159265 * capOD / noSlots
                End If
            End If

            'Area between the outside of the riser and the inside of the cap
            annArea = .CapInnerAreaIn2 - .RiserOuterAreaIn2
            ' Square pitch gives a base pitch by row pitch cell per cap; triangular pitch scales
            ' it by 0.866.
            If .isSquarePitch Then
                pitchArea = Pnl.BasePitchIn * Pnl.RowPitchIn
            Else
                pitchArea = 0.866 * Pnl.BasePitchIn * Pnl.RowPitchIn
            End If
            ' Vapor leaving the caps rises through the pitch cell less the cap footprint.
            freeArea = pitchArea - .CapOuterAreaIn2
            ' Slots are trapezoids: count times mean width times height, e.g. 20 slots 0.25 and
            ' 0.5 in wide by 1 in high give 20 x 0.375 = 7.5 sq in.
            slotArea = noSlots * (slotWdtTop + slotWdtBtm) * slotHt / 2
            'Reversal area between riser top and cap
            revArea = 3.14159265 * .RiserIDIn * (.SkirtClearanceIn + .CapHtIn - Tray.CapThkIn - Tray.RiserHtIn)
            'Free vapor area in slots and skirt gap
            slotSkirtArea = slotArea + 3.14159265 * .CapODIn * .SkirtClearanceIn
            ' F-factor at the panel velocity, v times the square root of vapor density.
            fFactor = vapVelFps * Math.Sqrt(.VapDensLbFt3)

            ' These copies feed the Private helpers, which read class fields rather than Tray and
            ' Pnl.
            riserID = .RiserIDIn
            piVal = 3.14159
            twrDiaIn = .TwrDiaFt * 12
            riserOD = .RiserODIn
            capID = .CapIDIn
            capOD = .CapODIn
            weirHt = Pnl.WeirHtIn
            weirLgt = Pnl.WeirLgtOutletIn
            basePitch = Pnl.BasePitchIn
            rowPitch = Pnl.RowPitchIn
            skirtClr = .SkirtClearanceIn
            isSqPitch = .isSquarePitch

            nrp = CShort(Pnl.NoOfRowsPerPath)
            For rowNo = 1 To nrp
                gll(rowNo) = Pnl.CapsInRow(rowNo)     'Caps in one row
            Next

            capHt = .CapHtIn
            riserHt = .RiserHtIn
            nUnits = Pnl.Units
            vapRate = .VapRateLbHr / 1000
            liqRate = .LiqRateLbHr / 1000
            rov = .VapDensLbFt3
            rol = .LiqDensLbFt3

            iflr_type = 0
            ifpr_type = 0
            If .isRoundR Then
                iflr_type = 1
            End If
            If .isRoundA Then
                ifpr_type = 1
            End If

            ' The first row sits at Pnl.EtoWDistM converted from metres to inches, plus 3 in and
            ' half a cap diameter; later rows step by the row pitch.
            CalcRowLengths(Pnl.EtoWDistM / 0.0254 + 3 + .CapODIn / 2, Pnl.RowPitchIn, .CapODIn, .TwrDiaFt * 12, nRowsPath)
            ' ekTot(0) and ekPart(0) serve here only as storage for the reversal area and the
            ' slot-plus-skirt area, which the next loop passes back to CalcDryCoef.
            CalcAreas(riserArea, annAreaC, slotAreaC, pitchAreaC, freeAreaC, ekTot(0), ekPart(0))

            ' Thousand lb/hr divided by 3.6 is lb/s; over the total riser area in sq ft and
            ' divided by the root of vapor density this is the riser F-factor, and the next line
            ' turns it into a load by dividing by the root of the density difference.
            vapVel = vapRate / (3.6 * (nUnits * riserArea / 144) * Math.Sqrt(rov))
            vapLoad = vapVel / Math.Sqrt(rol - rov)
            ' 124.6 converts thousand lb/hr of liquid at rol lb/cu ft into US gpm (1000/60 lb/min
            ' over rol, times 7.48 gal per cu ft).
            liqGpmTot = 124.6 * liqRate / rol
            liqGpmPass = liqGpmTot
            If .intPasses = 2 Then
                liqGpmPass = liqGpmTot / 2
            End If

            For idx = 1 To 5
                dftarr(idx) = 0
            Next
            For idx = 1 To 5
                ' Every pass uses the same inputs, so ekTot(1..5) all receive one full dry sum and
                ' ekPart(1..5) one slot-path sum.
                CalcDryCoef(pitchAreaC, riserArea, ekTot(0), annAreaC, ekPart(0), freeAreaC, iflr_type, ifpr_type, ekTot(idx), ekPart(idx))
            Next
            ' Solves for the head at which the caps per row, each passing load in proportion to
            ' one over the root of its loss coefficient, add up to vapLoad.
            CalcFlowSplit(vapLoad, kFlow)

            ' Area ratios for the dry loss coefficients
            areaRatio(0) = .RiserInnerAreaIn2 / pitchArea
            areaRatio(1) = 1
            areaRatio(2) = .RiserInnerAreaIn2 / revArea
            areaRatio(3) = .RiserInnerAreaIn2 / annArea
            areaRatio(4) = .RiserInnerAreaIn2 / slotSkirtArea
            areaRatio(5) = .RiserInnerAreaIn2 / freeArea
            ' For indexes 1 to 5 the inverse entry is one passage area over the next passage area;
            ' above 1 the flow contracts, at or below 1 it expands.
            areaRatioInv(0) = pitchArea / .RiserInnerAreaIn2
            areaRatioInv(1) = areaRatio(2)
            areaRatioInv(2) = revArea / annArea
            areaRatioInv(3) = annArea / slotSkirtArea
            areaRatioInv(4) = slotSkirtArea / freeArea
            areaRatioInv(5) = freeArea / pitchArea

            ' Entry loss from the pitch cell into the riser, 0.5 minus 0.4 times the area ratio.
            ek(0) = 0.5 - 0.4 * areaRatio(0)
            For kIdx = 1 To 4
                ' Contractions of 1.4 or more use the 0.5 minus 0.4 form, milder contractions 0.75
                ' times the ratio step, and expansions the squared ratio difference; e.g. riser 10
                ' sq in into an 8 sq in reversal gap gives ratio 1.25 and ek(1) = 0.75 x 0.25 x
                ' 1.25 = 0.234.
                If areaRatioInv(kIdx) >= 1.4 Then
                    ek(kIdx) = (0.5 * areaRatio(kIdx + 1) - 0.4 * areaRatio(kIdx)) * areaRatio(kIdx + 1)
                ElseIf areaRatioInv(kIdx) > 1 Then
                    ek(kIdx) = 0.75 * (areaRatio(kIdx + 1) - areaRatio(kIdx)) * areaRatio(kIdx + 1)
                Else
                    ek(kIdx) = (areaRatio(kIdx) - areaRatio(kIdx + 1)) * (areaRatio(kIdx) - areaRatio(kIdx + 1))
                End If
                ' A further 1.65 times the product of the two neighbouring ratios is stored in
                ' ek(6) to ek(9) for each passage pair.
                ek(kIdx + 5) = 1.65 * areaRatio(kIdx + 1) * areaRatio(kIdx)
            Next
            ' Expansion from the free area back to the full pitch cell.
            ek(5) = (areaRatio(5) - areaRatio(0)) * (areaRatio(5) - areaRatio(0))
            ' The isRoundR and isRoundA flags cut the matching coefficients to one third.
            If .isRoundR Then
                ek(0) = ek(0) / 3
            End If
            If .isRoundA Then
                ek(1) = ek(1) / 3
                ek(2) = ek(2) / 3
            End If

            ekSum = 0
            ' All ten coefficients ek(0) to ek(9) make the dry sum; ek(10) to ek(12) are not part
            ' of it.
            For kIdx = 0 To 9
                ekSum += ek(kIdx)
            Next
            ' The slot-path sum takes only the pitch entry, the two first passage losses and their
            ' two 1.65 terms.
            ekSlot = ek(0) + ek(1) + ek(2) + ek(6) + ek(7)

            ' Dividing by 5.36 turns ft squared per s squared into inches of head (12 over 2g);
            ' e.g. ekSum 2.5 and VH2DVL 0.125 give 0.058 in.
            PnlRes.PDropDryInStd = ekSum / 5.36 * PnlRes.VH2DVL
            PnlRes.ChForVibration = ekSum / 5.36

            ' Height of the slot tops above the tray floor: skirt gap, shroud ring and slot.
            slotTopHt = slotHt + .SkirtClearanceIn + shroudHt

            ' Iterate on the c factor until the vapor split between the rows matches the total
            cFact = 1.2
            dCfact = 0.02
            precCfact = 0.0001
            minCfact = 0.001
            maxCfact = 100
            iFunCf = 1
            ' Each pass rebuilds the whole row profile for the current cFact; the loop ends when
            ' trayFn.Iterate returns a positive value, or after 251 passes.
            For iterCf = 0 To 250
                ' Row 1, nearest the inlet side of the walk, receives cFact times the panel
                ' F-factor.
                fRow(1) = cFact * fFactor
                rowNoDry = 0
                rowDump = 0
                freeVel = fRow(1) * Tray.RiserInnerAreaIn2 / freeArea
                vapVelAdj = cFact * vapVel
                vapVelRow(1) = vapVelAdj
                ekSlot = ekPart(1)
                slotTopHtF = slotHt + skirtClr + shroudHt
                freeVel = vapVelAdj * riserArea / freeAreaC
                slotTopHtF = skirtClr + shroudHt + slotHt
                ' The suffix-F quantities use total gpm over the outlet weir and the CalcAreas
                ' areas; they feed the wet head used by CalcNextRowVel.
                weirSubmergF = weirHt - slotTopHtF + 0.48 * (liqGpmTot / weirLgt) ^ 0.667
                depression = 0
                If weirSubmergF > 0 Then
                    ' Depression is 0.3 times (free-area velocity times submergence) to the 0.75,
                    ' e.g. 2 ft/s and 2 in give 0.3 x 4^0.75 = 0.85 in, and is taken off the clear
                    ' liquid.
                    depression = 0.3 * (freeVel * weirSubmergF) ^ 0.75
                End If
                clearLiqWeirF = weirHt + 0.48 * (liqGpmTot / weirLgt) ^ 0.667 - depression
                ' Clear liquid height is never allowed below zero.
                If clearLiqWeirF < 0 Then
                    clearLiqWeirF = 0
                End If
                vapLoadRow = vapVelAdj / (rol - rov) ^ 0.5
                CalcSlotOpening(vapLoadRow, riserArea, slotHt, slotWdtTop, slotWdtBtm, slotPitchWdt, shroudHt, skirtClr, noSlots, slotOpenF)

                ' The unsuffixed path uses the panel crest weirCrest and Tray areas; its results
                ' are the ones written to PnlRes.
                weirSubmerg = Pnl.WeirHtIn - slotTopHt + weirCrest
                depression = 0
                If weirSubmerg > 0 And freeVel > 0 Then
                    depression = 0.3 * (freeVel * weirSubmerg) ^ 0.75
                End If
                clearLiqWeir = Pnl.WeirHtIn + weirCrest - depression
                If clearLiqWeir < 0 Then
                    clearLiqWeir = 0
                End If
                ' Net velocity factor: the row F-factor divided by the root of the density
                ' difference.
                fFactNet = fRow(1) / Math.Sqrt(.DensDiffLbFt3)
                slotPitch = 0
                If noSlots > 0 Then
                    slotPitch = 3.14159265 * .CapODIn / noSlots
                End If
                slotOpen = SlotOpeningHt(fFactNet, .RiserInnerAreaIn2, slotHt, slotWdtTop, slotWdtBtm, slotPitch, shroudHt, .SkirtClearanceIn, noSlots)
                slotHeadIn = slotOpen / .LiqDensFact
                velHead = fFactNet * fFactNet
                velHead = (vapVelFps * cFact) ^ 2 * .VapDensLbFt3 / .LiqDensLbFt3
                zeroSeal = ekSlot * PnlRes.VH2DVL / 5.36 + slotHeadIn
                zeroSeal = ekSlot * velHead / 5.36 + slotHeadIn
                ' Zero-seal head is the slot-path loss (ekSlot, set from ekPart(1) above, times
                ' velocity factor squared over 5.36) plus the slot opening, converted by
                ' LiqDensFact.
                zeroSeal = (ekSlot * fFactNet * fFactNet / 5.36 + slotOpen) / .LiqDensFact
                PnlRes.ZeroSealPDropIn = zeroSeal
                totPDrop = zeroSeal + Pnl.WeirHtIn + weirCrest - slotTopHt
                ' Total drop is the zero-seal head plus the seal, the clear liquid above the slot
                ' tops; the wet part is what remains after the dry drop.
                totPDrop = zeroSeal + clearLiqWeir - slotTopHt
                PnlRes.PDropWetInStd = totPDrop - PnlRes.PDropDryInStd
                PnlRes.SlotSealFRIIn = clearLiqWeir - slotTopHt
                ' Static seal from weir height alone, without crest or depression.
                Pnl.SlotSealKGIn = Pnl.WeirHtIn - .SkirtClearanceIn - shroudHt - slotHt
                ' A row whose liquid height rises above this level is recorded as the dumping row
                ' below.
                PnlRes.DumpHtIn = totPDrop + .RiserHtIn
                velHead = vapLoadRow * vapLoadRow
                velHead = clearLiqWeirF - slotTopHtF
                wetPDrop = (rol - rov) / rol * (ekSlot * vapLoadRow * vapLoadRow / 5.36 + slotOpenF)
                ' Row-1 wet head is the density-corrected slot-path loss plus opening, plus the
                ' seal that the previous line left in velHead; CalcNextRowVel compares later rows
                ' against it.
                wetHead = wetPDrop + velHead
                wetPDropRow(1) = wetPDrop

                ' Both liquid level walks start from the clear liquid at the outlet weir and rise
                ' by each row's gradient.
                liqLevel = clearLiqWeirF
                fSum = 0
                capsActive = 0
                liqHt = clearLiqWeir
                hydGrad = 0
                For rowNo = 1 To nRows
                    capsInRow = Pnl.CapsInRow(rowNo)
                    freeVelRow = fRow(rowNo) * Tray.RiserInnerAreaIn2 / freeArea
                    rowLength = rowLgth(rowNo)
                    freeVelRowC = vapVelRow(rowNo) * riserArea / freeAreaC
                    capTopHtF = capHt + skirtClr
                    liqHtF = liqLevel
                    ' The level used for the gradient is raised to at least the cap top, skirt
                    ' plus cap height.
                    If liqLevel < capTopHtF Then
                        liqHtF = capTopHtF
                    End If
                    ' Side width and height of 0 reduce CalcFlowArea to riser, cap and open-row
                    ' layers; Not isSquarePitch selects the triangular friction coefficients.
                    CalcRowGradient(freeVelRowC, liqGpmPass, liqHtF, Not .isSquarePitch, rowLgth(rowNo), 0, 0, gll(rowNo), fricRow, flowArea, hydRad, gradient)
                    cfRow(rowNo) = fricRow
                    flowAreaRow(rowNo) = flowArea
                    hydRadRow(rowNo) = hydRad
                    gradRow(rowNo) = gradient
                    liqLevel += gradient
                    levelRow(rowNo) = liqLevel
                    ' Uses the raised level to set vapVelRow and wetPDropRow for the next row.
                    CalcNextRowVel(rowNo, riserArea, freeAreaC, noSlots, wetHead, liqLevel, gradient)

                    ' A second gradient is built inline from Tray values; its liqHt drives the
                    ' seal, dumping and vapor split below.
                    capTopHt = .CapHtIn + .SkirtClearanceIn
                    clearLiqHt = liqHt
                    If liqHt < capTopHt Then
                        clearLiqHt = capTopHt
                    End If
                    hydVel = freeVelRow
                    ' The velocity is capped at 9 and the triangular-pitch polynomial is applied
                    ' whatever the pitch; e.g. 2 ft/s gives 10^-1.478 = 0.0333.
                    If hydVel > 9 Then
                        hydVel = 9
                    End If
                    If freeVelRow <= 0 Then
                        fricFact = 0.028
                    Else
                        fricFact = 10 ^ (-1.4889 + 0.05285 * hydVel - 0.02732 * hydVel ^ 2 + 0.001818 * hydVel ^ 3)
                    End If

                    ' Liquid flow area and wetted perimeter of the row
                    netWdtRiser = rowLength - capsInRow * .RiserODIn
                    netWdtCap = rowLength - capsInRow * .CapODIn
                    capRingWdt = capsInRow * (.CapODIn - .RiserODIn)
                    wetPerimLow = 2 * clearLiqHt * (capsInRow + 1)
                    wetPerimHigh = 2 * (.CapHtIn + .SkirtClearanceIn) * (capsInRow + 1) + 2 * (clearLiqHt - .CapHtIn - .SkirtClearanceIn)
                    ' Below the skirt gap only the risers block the row, up to the cap top the
                    ' caps block it, and above the cap top the excess height flows across the full
                    ' row length.
                    If clearLiqHt <= .SkirtClearanceIn Then
                        flowArea = clearLiqHt * netWdtRiser
                        wetPerim = wetPerimLow + netWdtRiser
                    ElseIf clearLiqHt > .CapHtIn + .SkirtClearanceIn Then
                        flowArea = .SkirtClearanceIn * netWdtRiser + .CapHtIn * netWdtCap + (clearLiqHt - .CapHtIn - .SkirtClearanceIn) * rowLength
                        wetPerim = wetPerimHigh + netWdtRiser + capRingWdt + capsInRow * .CapODIn
                    Else
                        flowArea = .SkirtClearanceIn * netWdtRiser + (clearLiqHt - .SkirtClearanceIn) * netWdtCap
                        wetPerim = wetPerimLow + netWdtRiser + capRingWdt
                    End If
                    hydRad = flowArea / wetPerim
                    ' A floor of 0.0001 keeps the division by the hydraulic radius defined when
                    ' the flow area is zero or negative.
                    If hydRad <= 0 Then
                        hydRad = 0.0001
                    End If
                    velSqFact = liqGpm / flowArea * (liqGpm / flowArea)
                    ' Gradient over one base pitch grows with f squared and velocity squared over
                    ' R to the 4/3; velocity here uses the panel gpm liqGpm.
                    gradInc = 1.28 * fricFact * fricFact * Pnl.BasePitchIn * velSqFact / hydRad ^ (4 / 3)
                    liqHt += gradInc
                    hydGrad += gradInc
                    ' Only the first row to exceed the dump height is recorded.
                    If rowDump <= 0 Then
                        If liqHt > totPDrop + .RiserHtIn Then
                            rowDump = rowNo
                        End If
                    End If
                    ' Liquid height above the slot tops at this row.
                    slotSubmerg = liqHt - .SkirtClearanceIn - shroudHt - slotHt

                    If rowNo < nRows Then
                        ' Head left to open the next row's slots; at zero or below that row gets
                        ' no vapor, the walk stops and later rows are left out of capsActive.
                        zeroSeal = totPDrop - slotSubmerg
                        If zeroSeal <= 0 Then
                            zeroSeal = 0
                            If rowNoDry <= 0 Then
                                rowNoDry = rowNo
                            End If
                            fRow(rowNo + 1) = 0
                            fSum += capsInRow * fRow(rowNo)
                            capsActive += capsInRow
                            Exit For
                        End If
                        iFlag = 1
                        ' Starts the next-row search at 0.9 of this row's net velocity factor,
                        ' with steps of 0.02 between 0.001 and 100.
                        velGuess = 0.9 * fRow(rowNo) / Math.Sqrt(.DensDiffLbFt3)
                        dVel = 0.02
                        precVel = 0.0001
                        minVel = 0.001
                        maxVel = 100
                        iFunVel = 1
                        For iterVel = 0 To 50
                            slotOpenRow = SlotOpeningHt(velGuess, .RiserInnerAreaIn2, slotHt, slotWdtTop, slotWdtBtm, slotPitch, shroudHt, .SkirtClearanceIn, noSlots)
                            zeroSealRow = (ekSlot * velGuess * velGuess / 5.36 + slotOpenRow) / .LiqDensFact
                            ' Relative mismatch between the next row's zero-seal head and the head
                            ' available; up to 51 passes.
                            pdErr = zeroSealRow / zeroSeal - 1
                            If trayFn.Iterate(velGuess, pdErr, dVel, precVel, minVel, maxVel, iFunVel, velLow, velHigh) > 0 Then
                                Exit For
                            End If
                        Next
                        ' Converts the solved velocity factor back to an F-factor.
                        fRow(rowNo + 1) = velGuess * Math.Sqrt(.DensDiffLbFt3)
                    End If
                    fSum += capsInRow * fRow(rowNo)
                    capsActive += capsInRow
                Next

                ' Cap-weighted mean F over active caps, against the panel F; e.g. rows of 10 caps
                ' at 1.2 and 0.8 times fFactor give mean 1.0 and error 0.
                fErr = fSum / capsActive / fFactor - 1
                If trayFn.Iterate(cFact, fErr, dCfact, precCfact, minCfact, maxCfact, iFunCf, cfLow, cfHigh) > 0 Then
                    Exit For
                End If
            Next

            PnlRes.InletClearLiqHtIn = liqHt
            PnlRes.DepressionIn = depression
            PnlRes.HydraulicGradientIn = hydGrad
            ' Active caps as a percent of all units, e.g. 80 of 100 caps gives 80.
            PnlRes.PctTrayActivity = 100 * capsActive / Pnl.Units
            cFact = liqHt + (PnlRes.PDropInStd + PnlRes.HeadLossInStd) * .LiqDensFact
        End With
    End Sub


    ''' <summary>
    ''' Quadratic in height with height capped at 15; e.g. 10 gives 0.2002 - 0.0609 = 0.139 and any
    ''' height from 15 up gives 0.163.
    ''' </summary>
    Private Function CalcCapFactor(ByVal hgt As Double) As Double
        Dim result As Double
        Dim hLim As Double = hgt
        If hLim > 15 Then
            hLim = 15
        End If
        result = 0.02002 * hLim - 0.0006085 * hLim * hLim
        Return result
    End Function


    ' Height of liquid in the slots needed to pass the given vapor load
    Private Function SlotOpeningHt(ByVal velFact As Double, ByVal riserAr As Double, ByVal hSlot As Double, ByVal wTop As Double, ByVal wBtm As Double, ByVal wPitch As Double, ByVal hShroud As Double, ByVal hSkirt As Double, ByVal nSlot As Double) As Double
        Dim xMin, xMax As Double
        Dim dx, prec, fval As Double
        Dim ifun, iter As Short
        Dim target As Double
        Dim result As Double = 0
        If Not (hSlot <= 0) Then
            Dim hOpen As Double = hSlot
            dx = hSlot * 0.05
            prec = 0.0001
            Dim area, maxH As Double
            Dim minH As Double = 0.001
            maxH = 100
            ifun = 1
            ' Fewer than 0.1 slots gives a target area of zero.
            If nSlot < 0.1 Then
                target = 0
            Else
                target = velFact * riserAr / (1.32 * nSlot)
            End If
            For iter = 0 To 50
                If hOpen <= hSlot Then
                    ' Within the slot, width varies linearly from wTop to wBtm, integrated against
                    ' the root of the depth; e.g. 0.25 and 0.5 in widths, 1 in slot, 0.5 in
                    ' opening gives 0.0589 + 0.0118 = 0.071.
                    area = 2 / 3 * wTop * hOpen ^ 1.5 + 4 * (wBtm - wTop) / (15 * hSlot) * hOpen ^ 2.5
                Else
                    area = 2 / 3 * wTop * (hOpen ^ 1.5 - (hOpen - hSlot) ^ 1.5)
                    area += (wBtm - wTop) / hSlot * (4 * hOpen ^ 2.5 / 15 + 2 * (hOpen - hSlot) ^ 2.5 / 5 - 2 * hOpen * (hOpen - hSlot) ^ 1.5 / 3)
                    ' Above the slot and shroud, a band of width wPitch opens; the subtraction
                    ' above the skirt limits that band to the skirt height.
                    If hOpen > hSlot + hShroud Then
                        area += 2 / 3 * wPitch * (hOpen - hSlot - hShroud) ^ 1.5
                    End If
                    If hOpen > hSlot + hShroud + hSkirt Then
                        area -= 2 / 3 * wPitch * (hOpen - hSlot - hShroud - hSkirt) ^ 1.5
                    End If
                End If
                fval = area - target
                If trayFn.Iterate(hOpen, fval, dx, prec, minH, maxH, ifun, xMin, xMax) > 0 Then
                    Exit For
                End If
                If iter = 50 Then
                    Return 0
                End If
            Next
            result = hOpen
        End If
        Return result
    End Function


    ''' <summary>
    ''' The returned head is ek times velocity squared over 5.36 times LiqDensFact, computed again
    ''' after the loop; the loop only decides whether 0 is returned instead, when 51 passes end
    ''' without Iterate returning a positive value.
    ''' </summary>
    Private Function HeadFromVelocity(ByRef Tray As KGTrayObjects.wTray, ByRef Pnl As KGTrayObjects.Panel, ByVal vel As Double, ByVal ekVal As Double) As Double
        Dim xMin, xMax As Double
        Dim result, dx, prec, fval As Double
        Dim ifun, iter As Short
        Dim fact, head, maxH, minH As Double
        fact = 5.36 * Tray.LiqDensFact
        head = ekVal * vel * vel / fact
        dx = head * 0.02
        prec = 0.0001
        minH = 0.001
        maxH = 1000
        ifun = 1
        For iter = 0 To 50
            fval = Math.Sqrt(head * fact / ekVal) - vel
            If trayFn.Iterate(head, fval, dx, prec, minH, maxH, ifun, xMin, xMax) > 0 Then
                Exit For
            End If
            If iter = 50 Then
                Return 0
            End If
        Next
        result = vel * vel * ekVal / fact
        Return result
    End Function


    ''' <summary>
    ''' Hydraulic radius of one row's liquid flow with the same three layers as the inline code in
    ''' PDropBubCapCalc: riser-blocked, cap-blocked and open row.
    ''' </summary>
    Private Function RowHydRadius(ByRef Tray As KGTrayObjects.wTray, ByRef Pnl As KGTrayObjects.Panel, ByVal rowNo As Short, ByVal rowLen As Double, ByVal liqHt As Double) As Double
        Dim flowAr, result As Double
        Dim caps As Double = Pnl.CapsInRow(rowNo)
        Dim perimLow, perimHigh, netRiser, netCap, ringWdt, perim As Double
        With Tray
            netRiser = rowLen - caps * .RiserODIn
            netCap = rowLen - caps * .CapODIn
            ringWdt = caps * (.CapODIn - .RiserODIn)
            perimLow = 2 * liqHt * (caps + 1)
            perimHigh = 2 * (.CapHtIn + .SkirtClearanceIn) * (caps + 1) + 2 * (liqHt - .CapHtIn - .SkirtClearanceIn)
            If liqHt <= .SkirtClearanceIn Then
                flowAr = liqHt * netRiser
                perim = perimLow + netRiser
            ElseIf liqHt > .CapHtIn + .SkirtClearanceIn Then
                flowAr = .SkirtClearanceIn * netRiser + .CapHtIn * netCap + (liqHt - .CapHtIn - .SkirtClearanceIn) * rowLen
                perim = perimHigh + netRiser + ringWdt + caps * .CapODIn
            Else
                flowAr = .SkirtClearanceIn * netRiser + (liqHt - .SkirtClearanceIn) * netCap
                perim = perimLow + netRiser + ringWdt
            End If
            result = flowAr / perim
        End With
        Return result
    End Function


    ' Areas of the vapor path through riser, cap and slots
    Private Sub CalcAreas(ByRef riserArea As Double, ByRef annArea As Double, ByRef slotArea As Double, ByRef pitchArea As Double, ByRef freeArea As Double, ByRef revArea As Double, ByRef slotSkirtArea As Double)
        riserArea = piVal * riserID * riserID / 4
        annArea = piVal * (capID * capID - riserOD * riserOD) / 4
        If isSqPitch Then
            pitchArea = basePitch * rowPitch
        Else
            pitchArea = 0.866 * basePitch * rowPitch
        End If
        freeArea = pitchArea - piVal * capOD * capOD / 4
        slotArea = noSlots * (slotWdtTop + slotWdtBtm) * slotHt / 2
        Dim capThk As Double = (capOD - capID) / 2
        revArea = piVal * riserID * (skirtClr + capHt - capThk - riserHt)
        slotSkirtArea = slotArea + piVal * capOD * skirtClr
    End Sub


    ' Dry loss coefficients from the area ratios
    Private Sub CalcDryCoef(ByVal pitchArea As Double, ByVal riserArea As Double, ByVal revArea As Double, ByVal annArea As Double, ByVal slotSkirtArea As Double, ByVal freeArea As Double, ByVal iflr_type As Short, ByVal ifpr_type As Short, ByRef ekSum As Double, ByRef ekSlot As Double)
        Dim idx As Short
        Dim ratio(7) As Double
        Dim ratioInv(7) As Double
        ratio(1) = riserArea / pitchArea
        ratio(2) = 1
        ratio(3) = riserArea / revArea
        ratio(4) = riserArea / annArea
        ratio(5) = riserArea / slotSkirtArea
        ratio(6) = riserArea / freeArea
        ratioInv(1) = pitchArea / riserArea
        ratioInv(2) = riserArea / revArea
        ratioInv(3) = revArea / annArea
        ratioInv(4) = annArea / slotSkirtArea
        ratioInv(5) = slotSkirtArea / freeArea
        ratioInv(6) = freeArea / pitchArea
        ekarr(1) = 0.5 - 0.4 * ratio(1)
        For idx = 2 To 5
            If ratioInv(idx) >= 1.4 Then
                ekarr(idx) = (0.5 * ratio(idx + 1) - 0.4 * ratio(idx)) * ratio(idx + 1)
            ElseIf ratioInv(idx) > 1 Then
                ekarr(idx) = 0.75 * (ratio(idx + 1) - ratio(idx)) * ratio(idx + 1)
            Else
                ekarr(idx) = (ratio(idx) - ratio(idx + 1)) ^ 2
            End If
            ekarr(idx + 5) = 1.65 * ratio(idx + 1) * ratio(idx)
        Next
        ' Expansion from free area back to the pitch cell, stored outside the loop because the
        ' loop fills ekarr(7) to ekarr(10).
        ekarr(6) = (ratio(6) - ratio(1)) ^ 2
        If iflr_type > 0 Then
            ekarr(1) = ekarr(1) / 3
        End If
        If ifpr_type > 0 Then
            ekarr(2) = ekarr(2) / 3
            ekarr(3) = ekarr(3) / 3
        End If
        ekSum = 0
        For idx = 1 To 10
            ekSum = ekSum + ekarr(idx)
        Next
        ' Slot-path sum: pitch entry, the first two passage losses and their two 1.65 terms.
        ekSlot = ekarr(1) + ekarr(2) + ekarr(3) + ekarr(7) + ekarr(8)
    End Sub


    ' Newton iteration for the head that splits the vapor over the rows
    Private Sub CalcFlowSplit(ByVal vapLoad As Double, ByRef kHead As Double)
        Dim corr, fval, deriv As Double
        Dim rowNo, iter As Short
        Dim fact As Double = 5.36 * rol / (rol - rov)
        kHead = ekTot(1) * vapLoad * vapLoad / fact
        Dim sumCaps As Double = 0
        Dim velRoot As Double
        For rowNo = 1 To nrp
            sumCaps += gll(rowNo) / Math.Sqrt(ekTot(rowNo))
        Next
        For iter = 1 To 100
            velRoot = Math.Sqrt(kHead * fact)
            fval = velRoot * sumCaps / nUnits - vapLoad
            ' Derivative of root(k x fact) is root(k x fact) over 2k, scaled by the same row
            ' weights.
            deriv = velRoot * sumCaps / (2 * nUnits * kHead)
            corr = fval / deriv
            If Math.Abs(corr) < 0.001 Then
                Exit For
            End If
            kHead = kHead - corr
        Next
    End Sub


    ' Height of liquid in the slots for the given vapor load
    Private Sub CalcSlotOpening(ByVal vapLoad As Double, ByVal riserArea As Double, ByVal slotHt As Double, ByVal slotWdtTop As Double, ByVal slotWdtBtm As Double, ByVal slotPitchWdt As Double, ByVal shroudHt As Double, ByVal skirtHt As Double, ByVal noSlots As Double, ByRef hOpen As Double)
        If slotHt <= 0 Then
            hOpen = 0
        Else
            hOpen = slotHt
            Dim corr As Double
            ' The negative target makes fval the opening area minus the area needed for the vapor
            ' load.
            Dim target As Double = -vapLoad * riserArea / (1.32 * noSlots)
            Dim fval, deriv As Double
            Dim iter As Short
            For iter = 1 To 100
                ' Abs keeps the roots defined if a Newton step carries hOpen below zero.
                Dim sq As Double = Math.Sqrt(Math.Abs(hOpen))
                Dim sq2 As Double
                Dim sq3 As Double = sq ^ 3
                Dim sq5 As Double = sq ^ 5
                sq2 = sq ^ 2
                Dim r1 As Double = 0
                Dim r13 As Double = 0
                Dim r15 As Double = 0
                Dim r2 As Double = 0
                Dim r23 As Double = 0
                Dim r3 As Double = 0
                Dim r33 As Double = 0
                If hOpen > slotHt Then
                    r1 = Math.Sqrt(hOpen - slotHt)
                    r13 = r1 ^ 3
                    r15 = r1 ^ 5
                End If
                If hOpen > slotHt + shroudHt Then
                    r2 = Math.Sqrt(hOpen - slotHt - shroudHt)
                    r23 = r2 ^ 3
                End If
                If hOpen > slotHt + shroudHt + skirtHt Then
                    r3 = Math.Sqrt(hOpen - slotHt - shroudHt - skirtHt)
                    r33 = r3 ^ 3
                End If
                fval = target + 2 * slotWdtTop * (sq3 - r13) / 3
                fval += (slotWdtBtm - slotWdtTop) * (4 * sq5 + 6 * r15 - 10 * sq2 * r13) / (15 * slotHt)
                fval += 2 * slotPitchWdt * (r23 - r33) / 3
                ' Derivative of each 2/3 w h^1.5 term is w times the root of h, taken piece by
                ' piece.
                deriv = slotWdtTop * (sq - r1)
                deriv += (slotWdtBtm - slotWdtTop) * (2 * sq3 + r13 - 3 * sq2 * r1) / (3 * slotHt)
                deriv += slotPitchWdt * (r2 - r3)
                corr = fval / deriv
                If Math.Abs(corr) < 0.0001 Then
                    Exit For
                End If
                hOpen = hOpen - corr
            Next
        End If
    End Sub


    ' Hydraulic gradient across one row of caps
    Private Sub CalcRowGradient(ByVal freeVel As Double, ByVal liqGpm As Double, ByVal liqHt As Double, ByVal isTriangular As Boolean, ByVal rowLen As Double, ByVal sideWdt As Double, ByVal sideHt As Double, ByVal capsInRow As Double, ByRef fricFact As Double, ByRef flowArea As Double, ByRef hydRad As Double, ByRef gradient As Double)
        CalcFricFactor(freeVel, isTriangular, fricFact)
        CalcFlowArea(liqHt, rowLen, sideWdt, sideHt, capsInRow, flowArea, hydRad)
        Dim radFact As Double = hydRad ^ 1.333
        Dim velFact As Double = (liqGpm / flowArea) ^ 2
        gradient = 1.28 * fricFact * fricFact * basePitch * velFact / radFact
    End Sub


    ' Friction factor of the liquid flow for triangular or square pitch
    Private Sub CalcFricFactor(ByVal freeVel As Double, ByVal isTriangular As Boolean, ByRef fricFact As Double)
        Dim coefTri(5) As Double
        Dim coefSq(5) As Double
        coefTri(1) = -1.4889
        coefTri(2) = 0.05285
        coefTri(3) = -0.02732
        coefTri(4) = 0.001818
        coefSq(1) = -1.6767
        coefSq(2) = 0.04866
        coefSq(3) = -0.02751
        coefSq(4) = 0.001865
        Dim velClip As Double
        Dim n As Short
        Dim expSum As Double = 0
        If isTriangular Then
            If freeVel <= 0 Then
                fricFact = 0.028
                Exit Sub
            End If
            If freeVel <= 9 Then
                velClip = freeVel
            Else
                velClip = 9
            End If
            For n = 1 To 4
                expSum += coefTri(n) * velClip ^ (n - 1)
            Next
        Else
            If freeVel <= 0 Then
                fricFact = 0.018
                Exit Sub
            End If
            If freeVel <= 9 Then
                velClip = freeVel
            Else
                velClip = 9
            End If
            For n = 1 To 4
                expSum += coefSq(n) * velClip ^ (n - 1)
            Next
        End If
        fricFact = 10 ^ expSum
    End Sub


    ' Liquid flow area and hydraulic radius of one row
    Private Sub CalcFlowArea(ByVal liqHt As Double, ByVal rowLen As Double, ByVal sideWdt As Double, ByVal sideHt As Double, ByVal capsInRow As Double, ByRef flowArea As Double, ByRef hydRad As Double)
        Dim lgt As Double = rowLen
        Dim perimLow, perimHigh As Double
        Dim sideDed As Double = 2 * sideWdt
        Dim capWdt As Double = capsInRow * capOD
        Dim netRiser, netRiserSide, netCap, netCapSide, netSide, ringWdt, perim As Double
        Dim riserWdt As Double = capsInRow * riserOD
        netRiser = lgt - riserWdt
        netRiserSide = netRiser - sideDed
        netCap = lgt - capWdt
        netCapSide = netCap - sideDed
        netSide = lgt - sideDed
        ringWdt = capWdt - riserWdt
        perimLow = 2 * liqHt * (capsInRow + 1)
        perimHigh = 2 * (capHt + skirtClr) * (capsInRow + 1) + 2 * (liqHt - capHt - skirtClr)

        ' The outer test on sideHt picks where the side strip ends; each inner test on liqHt adds
        ' one more layer to the area.
        If sideHt <= skirtClr Then
            If liqHt <= sideHt Then
                flowArea = liqHt * netRiserSide
                perim = perimLow + netRiserSide
            ElseIf liqHt <= skirtClr Then
                flowArea = sideHt * netRiserSide + (liqHt - sideHt) * netRiser
                perim = perimLow + netRiser
            ElseIf liqHt <= capHt + skirtClr Then
                flowArea = sideHt * netRiserSide + (skirtClr - sideHt) * netRiser + (liqHt - skirtClr) * netCap
                perim = perimLow + netRiser + ringWdt
            Else
                flowArea = sideHt * netRiserSide + (skirtClr - sideHt) * netRiser + capHt * netCap + (liqHt - capHt - skirtClr) * lgt
                perim = perimHigh + netRiser + ringWdt + capWdt
            End If
        ElseIf liqHt <= capHt + skirtClr Then
            If liqHt <= skirtClr Then
                flowArea = liqHt * netRiserSide
                perim = perimLow + netRiserSide
            ElseIf liqHt <= sideHt Then
                flowArea = skirtClr * netRiserSide + (liqHt - skirtClr) * netCapSide
                perim = perimLow + netRiserSide + ringWdt
            ElseIf liqHt <= capHt + skirtClr Then
                flowArea = skirtClr * netRiserSide + (sideHt - skirtClr) * netCapSide + (liqHt - sideHt) * netCap
                perim = perimLow + netRiser + ringWdt
            Else
                flowArea = skirtClr * netRiserSide + (sideHt - skirtClr) * netCapSide + (capHt + skirtClr - sideHt) * netCap + (liqHt - capHt - skirtClr) * lgt
                perim = perimHigh + netRiser + ringWdt + capWdt
            End If
        Else
            If liqHt <= skirtClr Then
                flowArea = liqHt * netRiserSide
                perim = perimLow + netRiserSide
            ElseIf liqHt <= capHt + skirtClr Then
                flowArea = skirtClr * netRiserSide + (liqHt - skirtClr) * netCapSide
                perim = perimLow + netRiserSide + ringWdt
            ElseIf liqHt <= sideHt Then
                flowArea = skirtClr * netRiserSide + capHt * netCapSide + (liqHt - capHt - skirtClr) * netSide
                perim = perimHigh + netRiserSide + ringWdt + capWdt
            Else
                flowArea = skirtClr * netRiserSide + capHt * netCapSide + (sideHt - capHt - skirtClr) * netSide + (liqHt - sideHt) * lgt
                perim = perimHigh + netRiser + ringWdt + capWdt
            End If
        End If
        hydRad = flowArea / perim
    End Sub


    ' Length of each cap row across the tower
    Private Sub CalcRowLengths(ByVal firstDist As Double, ByVal rowPitch As Double, ByVal capOD As Double, ByVal twrDiaIn As Double, ByVal nrp As Short)
        Dim pitch As Double = rowPitch
        Dim dist As Double
        Dim rowNo As Short
        Dim halfCap As Double = capOD / 2
        dist = firstDist
        For rowNo = 1 To nrp
            rowLgth(rowNo) = trayFn.SgmLgtCalc(twrDiaIn, dist, 0)
            dist += pitch
        Next
    End Sub


    ' Vapor velocity through the next row of caps
    Private Sub CalcNextRowVel(ByVal rowNo As Short, ByVal riserArea As Double, ByVal freeArea As Double, ByVal noSlots As Double, ByVal wetHead As Double, ByVal liqLevel As Double, ByVal gradient As Double)
        Dim ekRow, vel, stepVel, densFact, errVal, hOpen As Double
        Dim slotSubm As Double
        Dim iter, iFlag As Short
        Dim headAvail, wetPd As Double
        Dim sqDiff As Double = Math.Sqrt(rol - rov)
        If rowNo < nrp Then
            slotSubm = liqLevel - skirtClr - shroudHt - slotHt
            wetPDropRow(rowNo + 1) = wetHead - slotSubm
            ' With no head left the next row stays closed, velocity and wet drop both zero.
            If wetPDropRow(rowNo + 1) <= 0 Then
                wetPDropRow(rowNo + 1) = 0
                vapVelRow(rowNo + 1) = 0
            Else
                headAvail = wetPDropRow(rowNo + 1)
                ekRow = ekPart(rowNo + 1)
                densFact = (rol - rov) / rol
                vel = 0.9 * vapVelRow(rowNo) / sqDiff
                iFlag = 1
                stepVel = vel
                For iter = 1 To 100
                    CalcSlotOpening(vel, riserArea, slotHt, slotWdtTop, slotWdtBtm, slotPitchWdt, shroudHt, skirtClr, noSlots, hOpen)
                    wetPd = densFact * (ekRow * vel * vel / 5.36 + hOpen)
                    errVal = wetPd / headAvail - 1
                    If Math.Abs(errVal) < 0.0002 Then
                        Exit For
                    End If
                    ' While the drop is too small the velocity grows by half of itself each pass;
                    ' after the first overshoot the step halves every pass and points back toward
                    ' the target.
                    If errVal < 0 Then
                        If iFlag = 1 Then
                            stepVel = 0.5 * vel
                        Else
                            stepVel = 0.5 * Math.Abs(stepVel)
                        End If
                    Else
                        stepVel = -0.5 * Math.Abs(stepVel)
                        iFlag = 2
                    End If
                    vel += stepVel
                Next
                ' The solved factor is scaled by the root of the density difference before
                ' storing.
                vapVelRow(rowNo + 1) = vel * sqDiff
            End If
        End If
    End Sub

End Class
End Namespace
