Imports System.Math
Imports AlleRio.TrayFunc
Imports KGTrayObjects

Public Class FldSiev
    Dim tf As AlleRio.TrayFunc = New AlleRio.TrayFunc

    Public Function SieveFldCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, _
    ByRef PnlRes As KGTrayObjects.wPnlRes) As Boolean

        Dim GasFactor, VoForFld, VoForEnt, Term1, Coef1, Coef2, Term2, Term4, Diff, DeltaV As Double
        Dim Vo, U, DiffNew, VoNew, DeltaH As Double
        Dim Vosatc, Vosa, Vosats, VoSaLim, GasRate, LiqRate, FullApproachVel As Double
        Dim NumIter, NumOfHoles As Short
        Dim K, Coef3 As Double
        Dim switch As Boolean
        Dim VoSqFt, VoEntSqFt, LiqPlusVapFactor, nom1, den1, den2, neck, spac As Double
        Dim trayrlr2 As KGTrayObjects.wTray
        trayrlr2 = Tray


        'Set starting parameters of iterations

        switch = True 'Iterations, calculation, ok (if false calculations did not complete)
        spac = Pnl.SpacingAboveIn
        neck = Pnl.WeirHtIn - Pnl.SpacingAboveIn / 6
        ' At 10% open area Coef1 times the open area equals Coef2 and -1.194/pctOpenArea equals
        ' -0.1194, so the first two corrected branches agree there.
        Coef1 = -0.0245
        Coef2 = -0.245
        Coef3 = -0.171
        Term4 = -0.079 * Log10(trayrlr2.DensDiffLbFt3 / trayrlr2.VapDensLbFt3)

        ' neck is positive only when the weir is taller than one sixth of the spacing, and only
        ' then is the spacing cut.
        If neck > 0 Then
            spac = spac - neck 'correction for valve height
        End If

        ' Spacing is in inches, and /12 turns it into feet before the log.
        Term1 = 0.5926 * Log10(spac / 12)

        LiqRate = PnlRes.LiqRateWithoutMSDGPM
        GasRate = PnlRes.VapLoadCFS / Pnl.CorrectedActiveAreaSqFt
        ' This gives gpm per inch of weir projection, the unit Vosa is compared in below.
        LiqRate = LiqRate / Pnl.WeirPrjLgtFt / 12

        ' A zero hole diameter makes K, and so U, infinite.
        K = 0.0121 / trayrlr2.HoleDiaIn

        'End of preceding section
        'Setting parameters for calculating decision rule (model limits)

        If Pnl.pctOpenArea <= 6.98 Then
            VoSaLim = 100

        Else
            ' This falls from very large just above 6.98% toward 3 as open area grows, and 10%
            ' gives 9.93, the value tested in the branches below.
            VoSaLim = 3 / (1 - 6.98 / Pnl.pctOpenArea)

        End If

        'End of preceding section
        'Setting parameters for calculating decision rule (model limits)

        If Pnl.pctOpenArea <= 5 Then
            VoSats = 0

        Else
            ' 5% gives about 235 and 10% about 9.94.
            VoSats = 3 / (1 - Sqrt(4.873 / Pnl.pctOpenArea))

        End If

        'Calculating partial velocity head

        DeltaV = 0.001
        VoNew = 2000
        DeltaH = 0.0001
        Vosa = LiqRate
        NumIter = 1
        DiffNew = 0.01
        NumOfHoles = 0

        Do
            If Vosa <= 3 Then '3 - 30% open area limit before Kg is corrected

                Vosatc = -0.0408 * (Vosa / 3 - 1) ^ 2 'Kg correction for Vosa < 3

                Term2 = -1.194 / Pnl.pctOpenArea

            Else

                ' And binds tighter than Or, so this reads pctOpenArea <= 5 Or (both Vosa tests),
                ' and the next ElseIf groups the same way.
                If Pnl.pctOpenArea <= 5 Or Vosa < VoSats And Vosa < VoSaLim Then 'VoSats 3% open area
                                                                              'limit Kg correction - only correct Vosa for small open areas

                    Vosatc = Coef1 * Pnl.pctOpenArea * (1 - 3 / Vosa) ^ 2 'General equation for Kg correction

                    Term2 = -1.194 / Pnl.pctOpenArea

                ElseIf Vosa >= 9.93 And Vosa >= VoSaLim Or Vosa >= VoSats And Vosa < VoSaLim Then 'VoSa open area limit
                                                                                            'and VoSats changing range
                                                                                            'Coef 3 values = Coef 1 values (for uniformity)
                    Vosatc = Coef2 * (1 - 3 / Vosa) ^ 2 'With the 1.194 value used for Coef 3 a 9.93 open area
                    'corresponds to a 10% open area

                    Term2 = -0.1194

                Else

                    ' Term2 takes the same value, so in this range the correction enters the
                    ' exponent of U twice.
                    Vosatc = Coef3 * (1 - 3 / Vosa) ^ 2

                    Term2 = Vosatc 'Changing range for VoSa

                End If

            End If

            U = 10 ^ (-0.3016 + Term4 + K + Term2 + Term1 + Vosatc)

            ' 448.831 gpm per ft3/s turns the liquid rate into ft3/s, which makes this a
            ' vapour-to-liquid volume ratio.
            GasFactor = PnlRes.VapLoadCFS / (PnlRes.LiqRateWithoutMSDGPM / 448.831)

            If NumOfHoles = 0 Then

                ' With constant liquid the operating weir load is used as it stands, and the
                ' search is skipped.
                If trayrlr2.isConstLiq Then GoTo NewValueforVosa

            End If

            FullApproachVel = 448.831 * U * Pnl.CorrectedActiveAreaSqFt / (Vosa * Pnl.WeirPrjLgtFt * 12)

            ' This is zero when the flood vapour-to-liquid ratio at this Vosa equals the operating
            ' ratio.
            VoForFld = FullApproachVel / GasFactor - 1

            If tf.Iterate(Vosa, VoForFld, DiffNew, DeltaH, DeltaV, VoNew, NumIter, Vo, Diff) > 0 Then Exit Do

            ' After 51 passes without convergence the function returns False and leaves both
            ' percentages in PnlRes unchanged.
            If NumOfHoles = 50 Then
                switch = False

                GoTo DoneFldSiev

            End If

            NumOfHoles = NumOfHoles + 1
        Loop While NumOfHoles <= 50

NewValueforVosa:

        If switch Then
            'Calculation of flooding velocity (or vapour load)

            PnlRes.pctFldSieve = 100 * GasRate / U / trayrlr2.SystemFactor

            'Calculation of entrainment vapour load

            VoSqFt = U * Pnl.CorrectedActiveAreaSqFt
            nom1 = trayrlr2.DensDiffLbFt3 / trayrlr2.VapDensLbFt3
            den1 = 12.38 + 34.69 * (0.024 + LiqRate) ^ 0.5
            ' Dividing by Log(10) makes the natural log used below act as a base-10 log.
            Term1 = nom1 ^ 0.153 * trayrlr2.HoleDiaIn ^ 0.28 / (Log(10) * den1)
            den2 = 144 * trayrlr2.VapDensLbFt3 * (nom1) ^ 0.5
            LiqPlusVapFactor = 1 / den2

            ' These are reseeded so the entrainment search does not start from the values left by
            ' the flood search.
            DeltaV = 0.05 * U
            VoNew = U * 2
            DeltaH = 0.0001
            Vosa = U * 0.9
            NumIter = 1
            DiffNew = 0.01
            NumOfHoles = 0

            Do

                VoForEnt = Vosa / (U + Term1 * Log(LiqPlusVapFactor / Vosa)) - 1

                If tf.Iterate(Vosa, VoForEnt, DiffNew, DeltaH, DeltaV, VoNew, NumIter, Vo, Diff) > 0 Then Exit Do

                If NumOfHoles = 50 Then
                    switch = False

                    GoTo DoneFldSiev

                End If

                NumOfHoles = NumOfHoles + 1
            Loop While NumOfHoles <= 50

            VoEntSqFt = Vosa * Pnl.CorrectedActiveAreaSqFt
            ' The cap keeps the entrainment percent at or above 100 * GasRate / U.
            If VoSqFt <= VoEntSqFt Then
                VoEntSqFt = VoSqFt
            End If

            PnlRes.pctEntrainmentSieve = PnlRes.VapLoadCFS * 100 / VoEntSqFt
        End If

DoneFldSiev:
        SieveFldCalc = switch

        trayrlr2 = Nothing
    End Function
End Class
