' Estimates percent jet flood for a pro valve panel by finding the fraction of flood capacity,
' UsgTC, at which the panel's C-factor matches a flood-limit C-factor FF that itself depends on
' UsgTC, then dividing by the tray's system factor. When isXstreamVtray is set, two constant sets
' are solved by fixed-point iteration. The first fills pctFldVtray and pctFldTriton on the panel
' result, and the second becomes the return value. Otherwise a single closed-form ratio based on
' vapour load over free area is used.
Imports AlleRio
Imports KGTrayObjects
Imports System.Math

Public Class ProValveFloodCalc
    Dim TF As New TrayFunc
    Friend Function CalcProValveFlood(iTray As wTray, iPnl As Panel, ByRef iPnlRes As wPnlRes, isXstreamVtray As Boolean) As Double
        Dim FreeAreaSqFt, PctDefault, CF1, a1P, cDiff, UsgTC, FF, tmpCF, ACGpm As Double
        Dim iType, iCount As Short

        With iTray
            ' Weir load times 60, so a load of 2 gives 120; both FF formulas use it, the iterative
            ' one as ACGpm / UsgTC.
            ACGpm = iPnlRes.LoadInWeirWithoutBypass * 60
            If isXstreamVtray = True Then
                '1-18-2016 updated Jet Flood for new design
                For iType = 1 To 2 Step 1
                    FreeAreaSqFt = iPnl.GrossActiveAreaSqFt
                    PctDefault = 0.0
                    If iType = 1 Then
                        CF1 = 2.445
                        a1P = 7.0
                        cDiff = 140
                    Else
                        CF1 = 3.0924
                        a1P = 35.0
                        cDiff = 210.1
                    End If
                    UsgTC = 0.8
                    tmpCF = iPnlRes.CFactorFtS
                    If tmpCF = 0 Then
                        UsgTC = 0
                    Else
                        ' Fixed-point iteration starting from UsgTC = 0.8. Each pass recomputes FF
                        ' from the current estimate and stops once tmpCF / FF moves less than
                        ' 0.001; if 1000 passes run out, the last estimate is kept.
                        For iCount = 1 To 1000 Step 1
                            FF = CF1 * System.Math.Sqrt((iPnl.SpacingAboveIn - 6) * (ACGpm / UsgTC + a1P)) / (ACGpm / UsgTC + cDiff)
                            If Abs(UsgTC - tmpCF / FF) < 0.001 Then GoTo NovateccntinueNorPro01
                            UsgTC = tmpCF / FF
                        Next
NovateccntinueNorPro01:
                        UsgTC = UsgTC / .SystemFactor
                    End If
                    If iType = 1 Then
                        iPnlRes.pctFldVtray = UsgTC * 100
                        iPnlRes.pctFldTriton = UsgTC / (2 * .PctBtmDCArea + 1.1) * 100
                    End If
                Next
                GoTo NovateccontinueNorPro
                'End of 1-18-2016 updated Jet Flood
            End If
            FreeAreaSqFt = iPnl.FreeAreaSqFt
            PctDefault = 0.0
            ' Vapour load per square foot of free area, divided again by 0.9; a zero result skips
            ' the formula and reports 0% flood.
            tmpCF = iPnlRes.VapLoadCFS / FreeAreaSqFt / 0.9
            If tmpCF = 0 Then
                UsgTC = 0
            Else
                FF = 0.132 / (1 / System.Math.Sqrt(iPnl.SpacingAboveIn - 6) + 0.0000216 * ACGpm / tmpCF)
                UsgTC = tmpCF / FF
                UsgTC = UsgTC / .SystemFactor
            End If
        End With
NovateccontinueNorPro:
        CalcProValveFlood = UsgTC * 100
l_exit:

    End Function


End Class
