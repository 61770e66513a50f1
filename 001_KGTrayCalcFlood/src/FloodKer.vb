''' <summary>
''' Solves for the Ker-model capacity Fcap of a panel and returns percent of flood in CorrApprov. A
''' False return means the solve did not converge and no BELLAVIA substitution was made.
''' </summary>
Public Class FloodKer
    '----------------------------------------------
    'Calculates flood point using the Ker
    'Flooding Model.
    '----------------------------------------------
    Private KGF As New AlleRio.TrayFunc

    '----------------------------------------------
    '*** Flood prediction   KER ***
    '----------------------------------------------
    Friend Function ComputeEntrainmentLimit(ByVal uTwr As KGTrayObjects.wTray, ByVal uPnl As KGTrayObjects.Panel, ByRef uPnlOut As KGTrayObjects.wPnlRes, ByRef CorrApprov As Double, ByVal isPnlVapQPnlOnly As Boolean, ByVal isCalcProRatio As Boolean, ByVal isCorrProRatio As Boolean) As Boolean
        Dim FvapCFS As Double    ' Vapor load used
        Dim FSLA1 As Double      ' Vapor load on the active area
        Dim FSLA1a As Double     ' Vapor load, corrected for expansion and coverage
        Dim PctCover As Double
        Dim CovFact As Double
        Dim GSLA1 As Double     'gpm/ft
        Dim Spc As Double       ' Tray spacing, limited
        Dim epj As Double       ' Expansion factor
        Dim FSLAUX As Double
        Dim PC2 As Double
        Dim PC3 As Double
        Dim PC4 As Double
        Dim pc7 As Double
        Dim hmx As Double
        Dim wd5 As Double
        Dim gam2 As Double
        Dim GAC As Double
        Dim frcknp As Double
        Dim tol As Double
        Dim fprecis As Double
        Dim d5 As Double
        Dim LimPosOS1 As Double
        Dim iter As Short
        Dim ieps As Short
        Dim FuncOld As Double
        Dim DX As Double
        Dim flags As Boolean
        Dim hlc As Double
        Dim Fcap As Double
        Dim FcapPro As Double
        Dim ProRatio As Double
        Dim PctFld As Double
        Dim PctPro As Double

        'Start
        If isPnlVapQPnlOnly Then
            FvapCFS = uPnlOut.VapLoadPnlOnlyCFS
        Else
            FvapCFS = uPnlOut.VapLoadCFS
        End If
        FSLA1 = FvapCFS / uPnl.CorrectedActiveAreaSqFt

        With uTwr
            ' Pro valves and EVROVEL towers use a fixed 74% coverage regardless of panel input.
            If .isProValve Or .isObdeFen Then
                PctCover = 74.0
            ElseIf .intValveTypeNum = 44 Then
                PctCover = uPnl.pctCoverageFP
            Else
                PctCover = uPnl.pctCoverage
            End If
            ' Coverage is taken relative to 81%, and credit stops at 87.075% (factor 1.075).
            CovFact = PctCover / 81.0
            If CovFact > 1.075 Then
                CovFact = 1.075
            End If

            flags = True
            GSLA1 = uPnlOut.LiqRateWithoutMSDGPM / uPnl.WeirPrjLgtFt

            Spc = uPnl.SpacingAboveIn
            ' Spacing above 36 in gives no extra capacity.
            If Spc > 36.0 Then
                Spc = 36.0
            End If

            epj = (.VapDensFact ^ 0.04) / 0.85
            If epj > 1.0 Then
                epj = 1.0
            End If
            If epj < 0.75 Then
                epj = 0.75
            End If
            ' After clamping to 0.75-1.0, dividing by 0.8989 leaves epj between 0.834 and 1.112.
            epj = epj / 0.8989

            FSLA1a = FSLA1 / epj / CovFact

            If (.intValveTypeNum = 6 Or .intValveTypeNum = 3 Or .intValveTypeNum = 5 _
            Or .intValveTypeNum = 23 Or .intValveTypeNum = 7 Or .intValveTypeNum = 36 _
            Or .isProValve Or .intValveTypeNum = 8) Then
                PC2 = 315.24
                PC3 = 0.95864
                PC4 = 0.26433
                'Limit at lower liquid loads
                If GSLA1 <= 25.0 Then
                    GSLA1 = ((25.0 - GSLA1) * 3.0) + 25.0
                End If
            Else
                ' Other valve types
                PC2 = 540.55
                PC3 = 1.0441
                PC4 = 0.3106
            End If
            hmx = ((Spc - uPnl.WeirHtIn) / PC4) ^ (1.5)
            ' GSLA1 must stay below hmx; otherwise it is set to hmx - 1.
            If GSLA1 >= hmx Then
                GSLA1 = hmx - 1
            End If
            FSLAUX = FSLA1a / GSLA1
            pc7 = 1.0 / (hmx)
            wd5 = 12.0 * ((FSLAUX / pc7) ^ 2) / KGF.Gc / Spc
            gam2 = PC2 * (wd5 ^ PC3)

            tol = 0.001
            ' The solve starts at frcknp = 0.5. GAC is zero where gam2 equals (1 -
            ' frcknp)/frcknp^(1+PC3).
            frcknp = 0.5
            iter = 1
            fprecis = 0.01
            d5 = 0.000001
            LimPosOS1 = 1.0
            ieps = 0
27:         wd5 = (1.0 - frcknp) / frcknp ^ (1.0 + PC3)
            GAC = gam2 / wd5 - 1.0

            If (KGF.Iterate(frcknp, GAC, fprecis, tol, d5, LimPosOS1, iter, FuncOld, DX) > 0) Then
                GoTo 11
            End If
            'check for iteration limit reached
            If ieps = 50 Then
                flags = False
                GoTo 11
            End If

            '  Increment iteration
            ieps = ieps + 1
            If ieps <= 50 Then
                GoTo 27
            End If

11:
            wd5 = (1.0 - frcknp) * frcknp ^ (PC3 - 1.0) / PC2
            hlc = KGF.Gc * Spc / 12.0 * wd5 ^ (1.0 / PC3)
            Fcap = Math.Sqrt(hlc) * epj * CovFact

            If .isProValve Then
                ' For large weir loads ProRatio tends to 1.01275*0.002641/0.002888, about 0.926. A
                ' zero weir load leaves it undefined.
                ProRatio = 1.0127544763306353 * (1.0 + 0.002641 * uPnlOut.LoadFtWeirWithoutBypass + 4.533 / uPnlOut.LoadFtWeirWithoutBypass) / (1.0 + 0.002888 * uPnlOut.LoadFtWeirWithoutBypass + 8.307 / uPnlOut.LoadFtWeirWithoutBypass)
                FcapPro = Fcap * ProRatio
            End If
            ' This floor keeps the division in PctFld finite. FcapPro is taken before the floor is
            ' applied.
            If Fcap < 1.0E-13 Then
                Fcap = 1.0E-13
            End If

            If flags Then
                ' Flood is 85% when the active-area load equals Fcap.
                PctFld = FvapCFS / uPnl.CorrectedActiveAreaSqFt / Fcap * 85.0
                PctFld = PctFld / .SystemFactor
                CorrApprov = PctFld
                ' When PctPro is used, it is held to at most 1.2 times PctFld.
                If .isProValve And isCalcProRatio Then
                    PctPro = FvapCFS / uPnl.CorrectedActiveAreaSqFt / FcapPro * 85.0
                    PctPro = PctPro / .SystemFactor
                    If PctPro > PctFld * 1.2 Then
                        PctPro = PctFld * 1.2
                    End If
                    CorrApprov = PctPro
                End If
            End If

            ' Substitutes the pctFldBELLAVIA already stored in uPnlOut, as written by
            ' ComputeBellaviaPercent, whenever it is lower or the solve failed, and then reports
            ' success.
            If isCorrProRatio And (CorrApprov > uPnlOut.pctFldBELLAVIA Or Not flags) Then
                CorrApprov = uPnlOut.pctFldBELLAVIA
                flags = True
            End If

            ComputeEntrainmentLimit = flags
        End With
    End Function
End Class
