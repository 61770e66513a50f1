' Computes tray hydraulics for one device ID per call: a critical F-factor (the FS value at the
' flooding limit), the percent of flood, Cv and Cv scaled to 100% flood, and a pressure drop.
' FSCRIT is the only public entry point. It looks up a coefficient row for the device and copies
' its inputs into private fields. It then hands off to the TrayFunc correlations for IDs below
' 100, which the code calls grid trays, or to VpctFlood for IDs of 100 and up, which it calls
' valve trays, and finally to VdropCalc for the pressure drop. The read-only properties FS, Cv,
' CvMax and DensDiff recompute from the shared fields on every read, so the fields must be filled
' before those properties are used. Wash-style devices and a list of single IDs get extra
' multiplying factors on both the flooding limit and the pressure drop.
Option Strict Off
Option Explicit On

Namespace QualaNex
''' <summary>
''' Results depend only on the current call. FSCRIT rewrites every field it later reads, and
''' p_FSCrit is always set before it is read, so nothing carries over from an earlier call.
''' </summary>
Public Class clsChDPCalc

    ''' <summary>
    ''' Shared helper that supplies the wash-style test and the grid-tray flooding correlations
    ''' (B6B7New and FSCritCalc); one instance serves every call.
    ''' </summary>
    Dim TF As New AlleRio.TrayFunc
    ''' <summary>
    ''' Working copies of the FSCRIT arguments. FS, Cv and CvMax are computed from these on every
    ''' read, and p_PctFlood is overwritten with the result before CvMax is read.
    ''' </summary>
    Private p_Area As Double, p_PctFlood As Double, p_LiqLoad As Double, p_GasRate As Double
    ''' <summary>
    ''' Fluid properties and the flooding limit. p_FSCrit is set by the grid branch of FSCRIT or by
    ''' VpctFlood, and then adjusted by wash and device factors before it is returned.
    ''' </summary>
    Private p_LiqDens As Double, p_VapDens As Double, p_SurfTen As Double, p_FSCrit As Double

    ''' <summary>
    ''' Main entry point. The ByRef arguments pFS, pCv, pCVMax, pFSCrit, pDPInH2O and pPctFlood are
    ''' outputs written at the end. The incoming pPctFlood is copied to p_PctFlood but replaced on
    ''' every path, and pAreaFt2 is handed back unchanged. intWashOption is used as a 1-based index
    ''' into five-entry factor arrays, so it must be 1 to 5 for wash-style devices; it is not read
    ''' otherwise.
    ''' </summary>
    Public Sub FSCRIT(ByRef pAreaFt2 As Double, ByRef pPctFlood As Double, _
            ByVal pLiqLoadGpmFt2 As Double, ByVal pGasTotFt3s As Double, _
            ByRef pFS As Double, ByRef pCv As Double, ByRef pCVMax As Double, _
            ByVal pLiqDensLbFt3 As Double, ByRef pVapDensLbFt3 As Double, _
            ByVal pSurfTen As Double, ByVal intDeviceID As Short, _
            ByVal intWashOption As Short, ByRef pFSCrit As Double, _
            ByRef pDPInH2O As Double, ByVal isSigmaModel As Boolean)
        ' Grid-tray coefficients, filled from entries 0 to 9 of the device row. VdropCalc receives
        ' them by position, and its parameter names do not match these names.
        Dim V1, G1, V2, G2, V3, G3, V4, G4, W2, K1 As Double
        ' Valve-tray coefficients from a seven-entry row: the coefficient and exponent of the
        ' flooding curve for the open and closed sections, the liquid-load breakpoint Gmin, and
        ' the exponent and coefficient of the pressure-drop power law.
        Dim Vfo, Gfo, Vfc, Gfc, Gmin, RSo, RSc As Double
        ' Pressure drop from VdropCalc, later scaled by wash and device factors before it becomes
        ' pDPInH2O.
        Dim dryDP As Double
        ' Table key; it differs from intDeviceID only for wash-style devices.
        Dim intDev As Short

        intDev = intDeviceID

        ' Every wash-style device reads the case 63 row. Its own ID is still used later to choose
        ' the tray family and its wash and device factors.
        If TF.isWashingOptionStyle(intDeviceID) Then intDev = 63
        ' Declared as Object so the same variable can hold the coefficient row and later the wash
        ' factor arrays. Indexing it is late-bound, which compiles only because Option Strict is
        ' Off.
        Dim p_GPHole As Object
        ' Passed to TF.B6B7New and then read by TF.FSCritCalc.
        Dim B6 As Double, B7 As Double, VR As Double
        ' Picks one coefficient row per device. Grid rows have ten entries and valve rows have
        ' seven. Several cases list two or three IDs, and those IDs differ only by the multiplying
        ' factors applied further down.
        Select Case intDev
            ' ID 76 shares this row with ID 1. It differs only by the later factors: 1.05 on the
            ' flooding limit and 1.25 on the pressure drop.
            Case 1, 76
                ' Grid row layout: entries 0 to 9 become V1, G1, V2, G2, V3, G3, V4, G4, W2 and
                ' K1. Entries 3 and 8 drive the flooding limit, and entries 4 and 5 drive the
                ' critical-grid limit in VdropCalc. Entries 0, 1, 2, 6 and 7 shape the
                ' pressure-drop curve, and entry 9 is its slot factor.
                Dim data(9) 'make array of coefficients for variable frac open cases.
                data(0) = 0.0908
                data(1) = 0.0938
                data(2) = 2.33
                data(3) = 3.2
                data(4) = 3.15
                data(5) = 3.03
                data(6) = 0.0958
                data(7) = 2.33
                data(8) = 3.05
                data(9) = 0.95
                p_GPHole = data
            Case 2
                Dim data(9)
                data(0) = 0.0492
                data(1) = 0.0507
                data(2) = 2.7
                data(3) = 3.1
                data(4) = 3.1
                data(5) = 2.85
                data(6) = 0.0528
                data(7) = 2.4
                data(8) = 2.9
                data(9) = 0.51
                p_GPHole = data
            Case 3
                Dim data(9)
                data(0) = 0.0572
                data(1) = 0.059
                data(2) = 2.16
                data(3) = 3
                data(4) = 2.7
                data(5) = 2.65
                data(6) = 0.0588
                data(7) = 2.16
                data(8) = 2.5
                data(9) = 0.47
                p_GPHole = data
            Case 4
                Dim data(9)
                data(0) = 0.103
                data(1) = 0.1163
                data(2) = 1.97
                data(3) = 3.08
                data(4) = 3.1
                data(5) = 3
                data(6) = 0.1163
                data(7) = 1.97
                data(8) = 3
                data(9) = 1.12
                p_GPHole = data
            Case 55
                Dim data(9)
                data(0) = 0.217
                data(1) = 0.2491
                data(2) = 3.2
                data(3) = 3.24
                data(4) = 4.12
                data(5) = 3.51
                data(6) = 0.2704
                data(7) = 3.15
                data(8) = 2.42
                data(9) = 2.125
                p_GPHole = data
            Case 5
                Dim data(9)
                data(0) = 0.0572
                data(1) = 0.0596
                data(2) = 2.6
                data(3) = 3
                data(4) = 2.97
                data(5) = 2.8
                data(6) = 0.0603
                data(7) = 2.5
                data(8) = 2.75
                data(9) = 0.55
                p_GPHole = data
            Case 6
                Dim data(9)
                data(0) = 0.0722
                data(1) = 0.0764
                data(2) = 2.64
                data(3) = 3.15
                data(4) = 3.05
                data(5) = 2.85
                data(6) = 0.0772
                data(7) = 2.32
                data(8) = 2.75
                data(9) = 0.75
                p_GPHole = data
            Case 7
                Dim data(9)
                data(0) = 0.0167
                data(1) = 0.0202
                data(2) = 2.73
                data(3) = 4.45
                data(4) = 4.35
                data(5) = 3.85
                data(6) = 0.0272
                data(7) = 2.2
                data(8) = 3.95
                data(9) = 1.4
                p_GPHole = data
            Case 8
                Dim data(9)
                data(0) = 0.0445
                data(1) = 0.0474
                data(2) = 2.44
                data(3) = 4.1
                data(4) = 4.05
                data(5) = 3.5
                data(6) = 0.053
                data(7) = 2
                data(8) = 3.6
                data(9) = 1.38
                p_GPHole = data
            Case 9
                Dim data(9)
                data(0) = 0.0525
                data(1) = 0.0636
                data(2) = 2.6
                data(3) = 3.7
                data(4) = 3.65
                data(5) = 3.22
                data(6) = 0.0709
                data(7) = 2.36
                data(8) = 3.2
                data(9) = 1.28
                p_GPHole = data
            Case 10
                Dim data(9)
                data(0) = 0.0772
                data(1) = 0.0788
                data(2) = 1.7
                data(3) = 3.71
                data(4) = 3.65
                data(5) = 3.5
                data(6) = 0.0792
                data(7) = 1.7
                data(8) = 3.4
                data(9) = 2.14
                p_GPHole = data
            Case 11
                Dim data(9)
                data(0) = 0.0275
                data(1) = 0.0307
                data(2) = 2.6
                data(3) = 3.2
                data(4) = 3.2
                data(5) = 2.8
                data(6) = 0.035
                data(7) = 2.2
                data(8) = 2.8
                data(9) = 0.69
                p_GPHole = data
            Case 12
                Dim data(9)
                data(0) = 0.0339
                data(1) = 0.0391
                data(2) = 1.9
                data(3) = 3.2
                data(4) = 3.1
                data(5) = 2.6
                data(6) = 0.0433
                data(7) = 1.8
                data(8) = 2.5
                data(9) = 0.65
                p_GPHole = data
            Case 13
                Dim data(9)
                data(0) = 0.045
                data(1) = 0.048
                data(2) = 2
                data(3) = 3.06
                data(4) = 3.04
                data(5) = 2.75
                data(6) = 0.05
                data(7) = 1.8
                data(8) = 2.81
                data(9) = 0.86
                p_GPHole = data
            Case 14
                Dim data(9)
                data(0) = 0.0226
                data(1) = 0.024
                data(2) = 2.85
                data(3) = 3.68
                data(4) = 3.68
                data(5) = 3.37
                data(6) = 0.026
                data(7) = 2.65
                data(8) = 3.37
                data(9) = 0.48
                p_GPHole = data
            Case 15
                Dim data(9)
                data(0) = 0.0343
                data(1) = 0.0405
                data(2) = 2.35
                data(3) = 3.14
                data(4) = 3.25
                data(5) = 2.9
                data(6) = 0.0462
                data(7) = 2.25
                data(8) = 3.02
                data(9) = 0.58
                p_GPHole = data
            Case 16
                Dim data(9)
                data(0) = 0.0158
                data(1) = 0.0189
                data(2) = 2.75
                data(3) = 3.23
                data(4) = 3.1
                data(5) = 2.92
                data(6) = 0.019
                data(7) = 2.55
                data(8) = 2.89
                data(9) = 0.205
                p_GPHole = data
            ' ID -1 uses the same row as 17 and, being below 100, takes the grid branch.
            Case -1, 17
                Dim data(9)
                data(0) = 0.0216
                data(1) = 0.0266
                data(2) = 2.4
                data(3) = 2.78
                data(4) = 2.75
                data(5) = 2.57
                data(6) = 0.0285
                data(7) = 2.2
                data(8) = 2.66
                data(9) = 0.24
                p_GPHole = data
            Case 18
                Dim data(9)
                data(0) = 0.0127
                data(1) = 0.0136
                data(2) = 2.82
                data(3) = 3
                data(4) = 3.05
                data(5) = 2.8
                data(6) = 0.0139
                data(7) = 2.5
                data(8) = 2.85
                data(9) = 0.119
                p_GPHole = data
            Case 19
                Dim data(9)
                data(0) = 0.0192
                data(1) = 0.0192
                data(2) = 3
                data(3) = 3.35
                data(4) = 3.35
                data(5) = 3.1
                data(6) = 0.0192
                data(7) = 2.74
                data(8) = 3.1
                data(9) = 0.23
                p_GPHole = data
            Case 20
                Dim data(9)
                data(0) = 0.0189
                data(1) = 0.0186
                data(2) = 2.5515
                data(3) = 3.24
                data(4) = 3.18
                data(5) = 2.92
                data(6) = 0.0198
                data(7) = 2.39
                data(8) = 2.9
                data(9) = 0.214
                p_GPHole = data
            ' ID 77 shares this row with 21. Its only differences are the later factors, 0.95 on
            ' the flooding limit and 0.75 on the pressure drop.
            Case 21, 77
                Dim data(9)
                data(0) = 0.0178
                data(1) = 0.0213
                data(2) = 2.61
                data(3) = 3.15
                data(4) = 3.15
                data(5) = 3.02
                data(6) = 0.0235
                data(7) = 2.33
                data(8) = 3.04
                data(9) = 0.46
                p_GPHole = data
            Case 22
                Dim data(9)
                data(0) = 0.011
                data(1) = 0.012
                data(2) = 3.4
                data(3) = 3.42
                data(4) = 4
                data(5) = 3.7
                data(6) = 0.0131
                data(7) = 2.68
                data(8) = 2.89
                data(9) = 0.135
                p_GPHole = data
            Case 23
                Dim data(9)
                data(0) = 0.0141
                data(1) = 0.0154
                data(2) = 3.05
                data(3) = 3.39
                data(4) = 3.45
                data(5) = 3.17
                data(6) = 0.0169
                data(7) = 2.86
                data(8) = 3.15
                data(9) = 0.265
                p_GPHole = data
            Case 24
                Dim data(9)
                data(0) = 0.0084
                data(1) = 0.0085
                data(2) = 3.14
                data(3) = 3.8
                data(4) = 4.1
                data(5) = 3.72
                data(6) = 0.0086
                data(7) = 2.7
                data(8) = 3.45
                data(9) = 0.21
                p_GPHole = data
            ' ID 78 shares this row with 25 and differs by 1.05 on the flooding limit and 0.75 on
            ' the pressure drop.
            Case 25, 78
                Dim data(9)
                data(0) = 0.0188
                data(1) = 0.02
                data(2) = 2.7
                data(3) = 3.29
                data(4) = 3.49
                data(5) = 3.12
                data(6) = 0.0235
                data(7) = 2.32
                data(8) = 3.09
                data(9) = 0.42
                p_GPHole = data
            Case 26
                Dim data(9)
                data(0) = 0.0087
                data(1) = 0.0101
                data(2) = 3.67
                data(3) = 4
                data(4) = 4.02
                data(5) = 3.62
                data(6) = 0.0131
                data(7) = 3.2
                data(8) = 3.7
                data(9) = 0.33
                p_GPHole = data
            Case 27
                Dim data(9)
                data(0) = 0.0185
                data(1) = 0.0215
                data(2) = 2.65
                data(3) = 3.35
                data(4) = 3.35
                data(5) = 3.08
                data(6) = 0.0216
                data(7) = 2.38
                data(8) = 3.12
                data(9) = 0.46
                p_GPHole = data
            Case 28
                Dim data(9)
                data(0) = 0.0141
                data(1) = 0.0172
                data(2) = 2.9
                data(3) = 3.72
                data(4) = 3.72
                data(5) = 3.36
                data(6) = 0.0184
                data(7) = 2.5
                data(8) = 3.45
                data(9) = 0.31
                p_GPHole = data
            Case 29
                Dim data(9)
                data(0) = 0.0085
                data(1) = 0.0105
                data(2) = 2.75
                data(3) = 3.34
                data(4) = 3.46
                data(5) = 3
                data(6) = 0.0132
                data(7) = 2.53
                data(8) = 3.17
                data(9) = 0.17
                p_GPHole = data
            Case 30
                Dim data(9)
                data(0) = 0.0296
                data(1) = 0.0334
                data(2) = 2.61
                data(3) = 2.97
                data(4) = 3
                data(5) = 2.89
                data(6) = 0.0372
                data(7) = 2.4
                data(8) = 2.88
                data(9) = 0.44
                p_GPHole = data
            Case 31
                Dim data(9)
                data(0) = 0.0374
                data(1) = 0.0448
                data(2) = 2.2
                data(3) = 3.93
                data(4) = 3.93
                data(5) = 3.62
                data(6) = 0.0498
                data(7) = 2.06
                data(8) = 3.62
                data(9) = 1.1
                p_GPHole = data
            Case 32
                Dim data(9)
                data(0) = 0.0358
                data(1) = 0.0376
                data(2) = 2.78
                data(3) = 3
                data(4) = 3.17
                data(5) = 2.83
                data(6) = 0.0367
                data(7) = 2.25
                data(8) = 2.67
                data(9) = 0.5
                p_GPHole = data
            Case 33
                Dim data(9)
                data(0) = 0.0634
                data(1) = 0.0651
                data(2) = 1.12
                data(3) = 2.3
                data(4) = 3.6
                data(5) = 3.42
                data(6) = 0.0854
                data(7) = 1.39
                data(8) = 1.8
                data(9) = 1
                p_GPHole = data
            Case 34
                Dim data(9)
                data(0) = 0.01
                data(1) = 0.0131
                data(2) = 3.38
                data(3) = 4.31
                data(4) = 4.5
                data(5) = 3.6
                data(6) = 0.0131
                data(7) = 3.05
                data(8) = 3.65
                data(9) = 0.36
                p_GPHole = data
            Case 35
                Dim data(9)
                data(0) = 0.026
                data(1) = 0.0276
                data(2) = 3.15
                data(3) = 3.76
                data(4) = 3.78
                data(5) = 3.4
                data(6) = 0.0276
                data(7) = 3.07
                data(8) = 3.49
                data(9) = 0.565
                p_GPHole = data
            Case 36
                Dim data(9)
                data(0) = 0.01465
                data(1) = 0.0147
                data(2) = 2.7
                data(3) = 3.15
                data(4) = 3.9
                data(5) = 3.45
                data(6) = 0.0147
                data(7) = 2.4
                data(8) = 2.49
                data(9) = 0.3
                p_GPHole = data
            Case 37
                Dim data(9)
                data(0) = 0.01107
                data(1) = 0.01107
                data(2) = 2.23
                data(3) = 3.1
                data(4) = 3.08
                data(5) = 2.76
                data(6) = 0.01185
                data(7) = 2.15
                data(8) = 2.74
                data(9) = 0.104
                p_GPHole = data
            Case 38
                Dim data(9)
                data(0) = 0.03306
                data(1) = 0.03306
                data(2) = 2.85
                data(3) = 2.55
                data(4) = 3.43
                data(5) = 3.05
                data(6) = 0.03306
                data(7) = 2.48
                data(8) = 2.22
                data(9) = 0.5
                p_GPHole = data
            Case 39
                Dim data(9)
                data(0) = 0.0345
                data(1) = 0.0345
                data(2) = 2.8
                data(3) = 2.51
                data(4) = 3.5
                data(5) = 3
                data(6) = 0.0345
                data(7) = 2.3
                data(8) = 2.14
                data(9) = 0.47
                p_GPHole = data
            ' ID 91 shares this row with 40 and differs by 1.1 on the flooding limit and 0.9 on
            ' the pressure drop.
            Case 40, 91
                Dim data(9)
                data(0) = 0.01313813
                data(1) = 0.01316923
                data(2) = 3.62
                data(3) = 3.66
                data(4) = 3.68499998
                data(5) = 3.3
                data(6) = 0.01391138
                data(7) = 3.08
                data(8) = 2.76
                data(9) = 0.17
                p_GPHole = data
            ' ID 90 shares this row with 41 and differs by 1.1 on the flooding limit and 0.9 on
            ' the pressure drop.
            Case 41, 90
                Dim data(9)
                data(0) = 0.0145
                data(1) = 0.01417203
                data(2) = 3.5
                data(3) = 3.77
                data(4) = 3.73
                data(5) = 3.35
                data(6) = 0.0171
                data(7) = 2.85
                data(8) = 3.31
                data(9) = 0.29
                p_GPHole = data
            ' Both IDs get a flooding factor later: 1.1 for 42 and 1.21 for 79. ID 79 also gets
            ' 0.9 on its pressure drop.
            Case 42, 79
                Dim data(9)
                data(0) = 0.0174
                data(1) = 0.0197
                data(2) = 2.95
                data(3) = 3.56
                data(4) = 3.48
                data(5) = 3.03
                data(6) = 0.022
                data(7) = 2.45
                data(8) = 3.2
                data(9) = 0.343
                p_GPHole = data
            ' ID 92 shares this row with 43 and differs by 1.05 on the flooding limit and 1.25 on
            ' the pressure drop.
            Case 43, 92
                Dim data(9)
                data(0) = 0.0125
                data(1) = 0.01238147
                data(2) = 3.15
                data(3) = 3.35
                data(4) = 3.65
                data(5) = 3.4
                data(6) = 0.0157
                data(7) = 2.73
                data(8) = 3.01
                data(9) = 0.41
                p_GPHole = data
            Case 44
                Dim data(9)
                data(0) = 0.0289
                data(1) = 0.0322
                data(2) = 2.44
                data(3) = 3.21
                data(4) = 3.33
                data(5) = 2.87
                data(6) = 0.0383
                data(7) = 2.06
                data(8) = 2.92
                data(9) = 0.7
                p_GPHole = data
            Case 45
                Dim data(9)
                data(0) = 0.00683844
                data(1) = 0.0078
                data(2) = 3.8
                data(3) = 4.19
                data(4) = 4.25
                data(5) = 3.85
                data(6) = 0.008
                data(7) = 3.2
                data(8) = 3.9
                data(9) = 0.217
                p_GPHole = data
            Case 46
                Dim data(9)
                data(0) = 0.0069754
                data(1) = 0.00672924
                data(2) = 4
                data(3) = 4.18
                data(4) = 4.2
                data(5) = 3.57
                data(6) = 0.00877184
                data(7) = 3.4
                data(8) = 3.57
                data(9) = 0.1205
                p_GPHole = data
            Case 47
                Dim data(9)
                data(0) = 0.00682896
                data(1) = 0.00682896
                data(2) = 3.75
                data(3) = 3.77
                data(4) = 3.8
                data(5) = 3.38
                data(6) = 0.00811428
                data(7) = 3.2
                data(8) = 3.4
                data(9) = 0.0955
                p_GPHole = data
            Case 48
                Dim data(9)
                data(0) = 0.00697
                data(1) = 0.00730688
                data(2) = 2.55
                data(3) = 4.14
                data(4) = 3.96
                data(5) = 3.61
                data(6) = 0.0089
                data(7) = 2.65
                data(8) = 3.55
                data(9) = 0.136
                p_GPHole = data
            Case 49
                Dim data(9)
                data(0) = 0.01628208
                data(1) = 0.0187
                data(2) = 3.6
                data(3) = 5.02
                data(4) = 5.02
                data(5) = 5.02
                data(6) = 0.0187
                data(7) = 3.6
                data(8) = 5.02
                data(9) = 0.55
                p_GPHole = data
            Case 50
                Dim data(9)
                data(0) = 0.01272
                data(1) = 0.014
                data(2) = 3.6
                data(3) = 4.42
                data(4) = 4.43
                data(5) = 3.9
                data(6) = 0.01507
                data(7) = 2.9
                data(8) = 4
                data(9) = 0.685
                p_GPHole = data
            Case 51
                Dim data(9)
                data(0) = 0.01467
                data(1) = 0.01431
                data(2) = 2.8
                data(3) = 2.78
                data(4) = 2.6
                data(5) = 2.55
                data(6) = 0.01483
                data(7) = 2.4
                data(8) = 2.55
                data(9) = 0.0925
                p_GPHole = data
            Case 52
                Dim data(9)
                data(0) = 0.009
                data(1) = 0.00995
                data(2) = 2.9
                data(3) = 3.2
                data(4) = 2.68
                data(5) = 2.51
                data(6) = 0.01168
                data(7) = 2.5
                data(8) = 1.9
                data(9) = 0.061
                p_GPHole = data
            Case 53
                Dim data(9)
                data(0) = 0.00835
                data(1) = 0.00979
                data(2) = 3.3
                data(3) = 3.11
                data(4) = 2.55
                data(5) = 2.47
                data(6) = 0.0108
                data(7) = 2.7
                data(8) = 1.9
                data(9) = 0.0575
                p_GPHole = data
            Case 54
                Dim data(9)
                data(0) = 0.0159
                data(1) = 0.01679
                data(2) = 3.4
                data(3) = 4.3
                data(4) = 4.3
                data(5) = 4.3
                data(6) = 0.01679
                data(7) = 3.4
                data(8) = 4.3
                data(9) = 0.41
                p_GPHole = data
            Case 56
                Dim data(9)
                data(0) = 0.01208
                data(1) = 0.01385
                data(2) = 3.5
                data(3) = 3.81
                data(4) = 4.6
                data(5) = 4.14
                data(6) = 0.01608
                data(7) = 3.6
                data(8) = 3.45
                data(9) = 0.4405
                p_GPHole = data
            Case 57
                Dim data(9)
                data(0) = 0.01327
                data(1) = 0.01482
                data(2) = 2.7
                data(3) = 3.72
                data(4) = 3.99
                data(5) = 3.405
                data(6) = 0.01532
                data(7) = 2.8
                data(8) = 3.43
                data(9) = 0.3075
                p_GPHole = data
            Case 58
                Dim data(9)
                data(0) = 0.01147
                data(1) = 0.01259
                data(2) = 3.4
                data(3) = 3.54
                data(4) = 3.15
                data(5) = 2.175
                data(6) = 0.01422
                data(7) = 2.3
                data(8) = 3.03
                data(9) = 0.1625
                p_GPHole = data
            Case 59
                Dim data(9)
                data(0) = 0.016
                data(1) = 0.016
                data(2) = 3.8
                data(3) = 6.39
                data(4) = 3.48
                data(5) = 2.8
                data(6) = 0.0186
                data(7) = 3.85
                data(8) = 4.45
                data(9) = 0.3375
                p_GPHole = data
            Case 60
                Dim data(9)
                data(0) = 0.0202
                data(1) = 0.02227
                data(2) = 3.95
                data(3) = 4.46
                data(4) = 4.7
                data(5) = 4.2
                data(6) = 0.0258
                data(7) = 3.8
                data(8) = 4.16
                data(9) = 1.125
                p_GPHole = data
            Case 61
                Dim data(9)
                data(0) = 0.021037293
                data(1) = 0.0225
                data(2) = 5.16
                data(3) = 5.4
                data(4) = 5.5
                data(5) = 4.9
                data(6) = 0.0255
                data(7) = 4.55
                data(8) = 4.76
                data(9) = 0.65
                p_GPHole = data
            Case 62
                Dim data(9)
                data(0) = 0.0218
                data(1) = 0.02318
                data(2) = 5
                data(3) = 5.2
                data(4) = 5.5
                data(5) = 5.18
                data(6) = 0.0247
                data(7) = 4.6
                data(8) = 4.76
                data(9) = 0.755
                p_GPHole = data
            ' Row read by every wash-style device, whatever its own ID.
            Case 63
                Dim data(9)
                data(0) = 0.0172
                data(1) = 0.0171
                data(2) = 5.1
                data(3) = 5.31
                data(4) = 5.5
                data(5) = 5.18
                data(6) = 0.0172
                data(7) = 4.487
                data(8) = 4.82
                data(9) = 0.5715
                p_GPHole = data
            Case 64
                Dim data(9)
                data(0) = 0.0236
                data(1) = 0.0245
                data(2) = 3.93
                data(3) = 4.31
                data(4) = 4.24
                data(5) = 4.19
                data(6) = 0.0269
                data(7) = 3.47
                data(8) = 4.04
                data(9) = 1.165
                p_GPHole = data
            Case 65
                Dim data(9)
                data(0) = 0.0187
                data(1) = 0.0225
                data(2) = 3.45
                data(3) = 3.72
                data(4) = 4
                data(5) = 3.74
                data(6) = 0.0228
                data(7) = 3.35
                data(8) = 3.51
                data(9) = 0.66
                p_GPHole = data
            Case 66
                Dim data(9)
                data(0) = 0.02954
                data(1) = 0.02958
                data(2) = 5.11
                data(3) = 5.8
                data(4) = 5.82
                data(5) = 5.21
                data(6) = 0.03138
                data(7) = 4.73
                data(8) = 5.4
                data(9) = 1.0875
                p_GPHole = data
            Case 67
                Dim data(9)
                data(0) = 0.021859
                data(1) = 0.021
                data(2) = 4.9
                data(3) = 5.21
                data(4) = 5.3
                data(5) = 5.1
                data(6) = 0.0228
                data(7) = 3.95
                data(8) = 4.49
                data(9) = 0.63
                p_GPHole = data
            Case 68
                Dim data(9)
                data(0) = 0.021152
                data(1) = 0.0206
                data(2) = 4.9
                data(3) = 5.15
                data(4) = 5.25
                data(5) = 5
                data(6) = 0.0206
                data(7) = 4
                data(8) = 4.81
                data(9) = 0.6275
                p_GPHole = data
            Case 69
                Dim data(9)
                data(0) = 0.020143
                data(1) = 0.0199
                data(2) = 4.9
                data(3) = 5.4
                data(4) = 5.5
                data(5) = 5
                data(6) = 0.02
                data(7) = 4
                data(8) = 5.02
                data(9) = 0.6975
                p_GPHole = data
            Case 70
                Dim data(9)
                data(0) = 0.0208
                data(1) = 0.0232
                data(2) = 3.9
                data(3) = 4.46
                data(4) = 4.825
                data(5) = 4.347
                data(6) = 0.0256
                data(7) = 3.645
                data(8) = 4.16
                data(9) = 1.25
                p_GPHole = data
            ' VdropCalc gives ID 71 its own dry and wet curves. Of this row only entries 3 and 8
            ' (flooding limit) and 4 and 5 (critical-grid limit) feed the results.
            Case 71
                Dim data(9)
                data(0) = 0.02111789
                data(1) = 2.46223959
                data(2) = 5.22
                data(3) = 5.22
                data(4) = 5.22
                data(5) = 4.65
                data(6) = 0.0256
                data(7) = 3.645
                data(8) = 4.65
                data(9) = 1.25
                p_GPHole = data
            ' VdropCalc gives ID 72 its own wet curve. Its dry branch still uses entry 0, and
            ' entries 3, 4, 5 and 8 feed the two limits.
            Case 72
                Dim data(9)
                data(0) = 0.0208
                data(1) = 0.0232
                data(2) = 3.9
                data(3) = 4.59
                data(4) = 4.59
                data(5) = 4.02
                data(6) = 0.0256
                data(7) = 3.645
                data(8) = 4.02
                data(9) = 1.25
                p_GPHole = data
            ' Valve row layout: entries 0 to 6 become Vfo, Gfo, Vfc, Gfc, Gmin, RSo and RSc. The
            ' first five feed VpctFlood, with Gmin as the liquid-load breakpoint. RSo and RSc are
            ' the exponent and coefficient of the pressure-drop power law.
            Case 100
                Dim data(6)
                data(0) = 6.93
                data(1) = -0.1195
                data(2) = 7.263
                data(3) = -0.2361
                data(4) = 1.5
                data(5) = 1.995842
                data(6) = 0.06786
                p_GPHole = data
            ' ID 120 shares this row with 101 and differs by 1.05 in VpctFlood and 1.25 on the
            ' pressure drop.
            Case 101, 120
                Dim data(6)
                data(0) = 5.24
                data(1) = -0.3766
                data(2) = 4.893
                data(3) = -0.2063
                data(4) = 1.5
                data(5) = 2.027583
                data(6) = 0.05723
                p_GPHole = data
            Case 102
                Dim data(6)
                data(0) = 7.39
                data(1) = -0.0397
                data(2) = 8.433
                data(3) = -0.3661
                data(4) = 1.5
                data(5) = 2.244231
                data(6) = 0.04311
                p_GPHole = data
            Case 103
                Dim data(6)
                data(0) = 6.58
                data(1) = -0.0508
                data(2) = 6.942
                data(3) = -0.1811
                data(4) = 1.5
                data(5) = 2.031027
                data(6) = 0.091
                p_GPHole = data
            Case 104
                Dim data(6)
                data(0) = 5.65
                data(1) = -0.1164
                data(2) = 5.65
                data(3) = -0.0294
                data(4) = 1
                data(5) = 2.20582
                data(6) = 0.01148
                p_GPHole = data
            Case 105
                Dim data(6)
                data(0) = 6.3
                data(1) = -0.1448
                data(2) = 6.3
                data(3) = -0.0532
                data(4) = 1
                data(5) = 2.100456
                data(6) = 0.02098
                p_GPHole = data
            Case 106
                Dim data(6)
                data(0) = 6.9
                data(1) = -0.2786
                data(2) = 6.9
                data(3) = -0.0652
                data(4) = 1
                data(5) = 2.063275
                data(6) = 0.0311
                p_GPHole = data
            Case 107
                Dim data(6)
                data(0) = 9
                data(1) = -0.3054
                data(2) = 9
                data(3) = -0.0433
                data(4) = 1
                data(5) = 2.091257
                data(6) = 0.02251
                p_GPHole = data
            Case 108
                Dim data(6)
                data(0) = 8.8
                data(1) = -0.0851
                data(2) = 8.8
                data(3) = -0.0379
                data(4) = 1
                data(5) = 2.030493
                data(6) = 0.03696
                p_GPHole = data
            Case 109
                Dim data(6)
                data(0) = 8.5
                data(1) = -0.0924
                data(2) = 8.5
                data(3) = -0.0662
                data(4) = 1
                data(5) = 2.017819
                data(6) = 0.05139
                p_GPHole = data
            Case 110
                Dim data(6)
                data(0) = 6.3
                data(1) = -0.0875
                data(2) = 6.3
                data(3) = -0.0175
                data(4) = 1
                data(5) = 2.085135
                data(6) = 0.0102
                p_GPHole = data
            Case 111
                Dim data(6)
                data(0) = 7.2
                data(1) = -0.2302
                data(2) = 7.2
                data(3) = -0.0624
                data(4) = 1
                data(5) = 2.011321
                data(6) = 0.01705
                p_GPHole = data
            Case 119
                Dim data(6)
                data(0) = 8.02
                data(1) = -0.173
                data(2) = 8.02
                data(3) = -0.173
                data(4) = 1
                data(5) = 1.8735
                data(6) = 0.01325
                p_GPHole = data
            Case 112
                Dim data(6)
                data(0) = 6.13
                data(1) = -0.0614
                data(2) = 6.13
                data(3) = -0.1184
                data(4) = 1
                data(5) = 2.08705
                data(6) = 0.00885
                p_GPHole = data
            Case 113
                Dim data(6)
                data(0) = 9.41
                data(1) = -0.0799
                data(2) = 9.41
                data(3) = -0.2491
                data(4) = 1
                data(5) = 2.113486
                data(6) = 0.01395
                p_GPHole = data
            Case 114
                Dim data(6)
                data(0) = 15.2
                data(1) = 0
                data(2) = 15.2
                data(3) = 0
                data(4) = 1
                data(5) = 2.067232
                data(6) = 0.02343
                p_GPHole = data
            ' IDs 125 and 126 share the 115 row. They differ by flooding factors of 0.9225 and 0.9
            ' and pressure-drop factors of 0.75 and 0.5.
            Case 115, 125, 126
                Dim data(6)
                data(0) = 5.425
                data(1) = -0.3053
                data(2) = 5.425
                data(3) = -0.356
                data(4) = 1
                data(5) = 1.8067
                data(6) = 0.02336
                p_GPHole = data
            ' IDs 121 and 122 share the 116 row. They differ by flooding factors of 1.1 and 1.05
            ' and pressure-drop factors of 1.5 and 1.25.
            Case 116, 121, 122
                Dim data(6)
                data(0) = 8.1
                data(1) = -0.14111
                data(2) = 8.1
                data(3) = -0.98
                data(4) = 1
                data(5) = 2.013
                data(6) = 0.00718
                p_GPHole = data
            ' IDs 117, 123 and 124 share this row. Their flooding factors are 0.5, 0.55 and 0.45,
            ' and 123 and 124 also get 1.25 and 0.75 on the pressure drop.
            Case 117, 123, 124
                Dim data(6)
                data(0) = 8.7
                data(1) = -0.1522
                data(2) = 8.7
                data(3) = -0.6045
                data(4) = 1
                data(5) = 2.0424
                data(6) = 0.00999
                p_GPHole = data
            ' Any ID not listed above receives this seven-entry valve-style row.
            Case Else
                Dim data(6)
                data(0) = 8.25
                data(1) = -0.2003
                data(2) = 8.25
                data(3) = -0.1355
                data(4) = 1.5
                data(5) = 2.173
                data(6) = 0.15744
                p_GPHole = data
        End Select

        ' The family is chosen from the caller's ID, not intDev. IDs below 100 read the ten-entry
        ' layout and all others read the seven-entry layout.
        If intDeviceID < 100 Then
            V1 = p_GPHole(0)
            G1 = p_GPHole(1)
            V2 = p_GPHole(2)
            G2 = p_GPHole(3)
            V3 = p_GPHole(4)
            G3 = p_GPHole(5)
            V4 = p_GPHole(6)
            G4 = p_GPHole(7)
            W2 = p_GPHole(8)
            K1 = p_GPHole(9)
        Else
            ' Valve layout. The grid locals stay 0 on this path, and the valve locals stay 0 on
            ' the grid path.
            Vfo = p_GPHole(0)
            Gfo = p_GPHole(1)
            Vfc = p_GPHole(2)
            Gfc = p_GPHole(3)
            Gmin = p_GPHole(4)
            RSo = p_GPHole(5)
            RSc = p_GPHole(6)
        End If

        ' These fields must be set before FS, Cv, DensDiff, VpctFlood or VdropCalc are used, since
        ' all of them read the fields rather than the arguments.
        p_Area = pAreaFt2
        p_PctFlood = pPctFlood
        p_LiqLoad = pLiqLoadGpmFt2
        p_GasRate = pGasTotFt3s
        p_LiqDens = pLiqDensLbFt3
        p_VapDens = pVapDensLbFt3
        p_SurfTen = pSurfTen

        'cases for grid trays
        If intDeviceID < 100 Then

            ' Grid flooding correlation inputs: row entries 3 (G2) and 8 (W2) with the actual
            ' fluid properties and the chosen surface-tension model.
            TF.B6B7New(G2, W2, p_LiqDens, p_VapDens, p_SurfTen, _
                    B6, B7, VR, isSigmaModel)
            ' Flooding limit at the current liquid load, before any wash or device factor.
            p_FSCrit = TF.FSCritCalc(VR, p_LiqLoad, B6, B7, 1)

            If TF.isWashingOptionStyle(intDeviceID) Then
                ' Generic wash factors, one for each wash option from 1 to 5.
                Dim w(4)
                w(0) = 0.941037736
                w(1) = 0.963235294
                w(2) = 0.934624697
                w(3) = 0.897316821
                w(4) = 0.867269343
                p_GPHole = w
                Dim fsc As Double
                fsc = p_FSCrit * p_GPHole(intWashOption - 1)
                ' intWashOption - 1 turns the 1-based option into an array index. A fixed 10%
                ' increase then applies to every wash-style device.
                fsc = fsc * 1.1
                ' For IDs 80 to 87, device-specific factors replace the generic array in p_GPHole
                ' for the second multiplication.
                Select Case intDeviceID
                    Case 80
                        Dim wf(4)
                        wf(0) = 1.036674817
                        wf(1) = 0.997555012
                        wf(2) = 1.009779951
                        wf(3) = 0.997555012
                        wf(4) = 0.967957792
                        p_GPHole = wf
                    Case 81
                        Dim wf(4)
                        wf(0) = 0.975550122
                        wf(1) = 0.960880196
                        wf(2) = 0.943765281
                        wf(3) = 0.895122893
                        wf(4) = 0.839480118
                        p_GPHole = wf
                    Case 82
                        Dim wf(4)
                        wf(0) = 1.007334963
                        wf(1) = 0.990220049
                        wf(2) = 0.943893965
                        wf(3) = 0.90289538
                        wf(4) = 0.861253378
                        p_GPHole = wf
                    Case 83
                        Dim wf(4)
                        wf(0) = 0.97799511
                        wf(1) = 0.948655257
                        wf(2) = 0.946210269
                        wf(3) = 0.919315403
                        wf(4) = 0.88997555
                        p_GPHole = wf
                    Case 84
                        Dim wf(4)
                        wf(0) = 1.002573671
                        wf(1) = 0.936430318
                        wf(2) = 0.91205765
                        wf(3) = 0.870930382
                        wf(4) = 0.829803114
                        p_GPHole = wf
                    Case 85
                        Dim wf(4)
                        wf(0) = 1
                        wf(1) = 1.014669927
                        wf(2) = 1.026894866
                        wf(3) = 0.989473684
                        wf(4) = 0.989473684
                        p_GPHole = wf
                    Case 86
                        Dim wf(4)
                        wf(0) = 0.987775061
                        wf(1) = 0.987775061
                        wf(2) = 0.973105134
                        wf(3) = 0.946210269
                        wf(4) = 0.919315403
                        p_GPHole = wf
                    Case 87
                        Dim wf(4)
                        wf(0) = 0.880195599
                        wf(1) = 0.863080685
                        wf(2) = 0.855745721
                        wf(3) = 0.841075795
                        wf(4) = 0.841075795
                        p_GPHole = wf
                End Select
                ' Example with option 2 on ID 81 and an unadjusted limit of 2.0: 2.0 × 0.963235294
                ' × 1.1 = 2.1191, then × 0.960880196 ≈ 2.0362. For a wash-style ID outside 80 to
                ' 87, p_GPHole still holds w, so the generic factor is applied a second time.
                p_FSCrit = fsc * p_GPHole(intWashOption - 1)
            End If

            ' Both tests reduce to a load below 0.0001. Such loads report 0% flood and skip the
            ' device factors below, so pFSCrit comes back unadjusted. Loads between 0 and 0.0001
            ' still take VdropCalc's wet branch.
            If p_LiqLoad <= 0.0 Or p_LiqLoad < 0.0001 Then
                p_PctFlood = 0
            Else
                'Special liquld load adjustment factors
                Select Case intDeviceID
                    ' Per-device factors, applied after any wash scaling and only when liquid is
                    ' present.
                    Case 42 : p_FSCrit = p_FSCrit * 1.1
                    Case 76 : p_FSCrit = p_FSCrit * 1.05
                    Case 22 : p_FSCrit = p_FSCrit * 0.9
                    Case 77 : p_FSCrit = p_FSCrit * 0.95
                    Case 78 : p_FSCrit = p_FSCrit * 1.05
                    Case 79 : p_FSCrit = p_FSCrit * 1.21
                    Case 90 : p_FSCrit = p_FSCrit * 1.1
                    Case 91 : p_FSCrit = p_FSCrit * 1.1
                    Case 92 : p_FSCrit = p_FSCrit * 1.05
                    Case 55 : p_FSCrit = p_FSCrit * 1.1
                    Case 44 : p_FSCrit = p_FSCrit * 1.15
                    Case 23 : p_FSCrit = p_FSCrit * 0.925
                    Case 26 : p_FSCrit = p_FSCrit * 1.02
                End Select
                ' FS is read from the fields set above. Example: FS 1.5 against a limit of 2.0
                ' gives 75%. For ID 44 the limit would first rise to 2.3, giving about 65.2%.
                p_PctFlood = FS / p_FSCrit * 100
            End If

            ' Runs after the percent of flood, so for loads above 20 the percent still uses the
            ' computed limit while pFSCrit returns 0.0001. VdropCalc returns 200 for the same
            ' loads.
            If p_LiqLoad > 20 Then p_FSCrit = 0.0001

        Else 'cases for valve trays
            ' Valve IDs: VpctFlood sets p_FSCrit and p_PctFlood from the seven-entry row.
            VpctFlood(intDeviceID, Vfo, Gfo, Vfc, Gfc, Gmin, isSigmaModel)
        End If

        ' Arguments are matched by position and do not follow VdropCalc's parameter names; the
        ' mapping is described at VdropCalc. The valve path passes zeros for everything except RSo
        ' and RSc.
        dryDP = VdropCalc(V1, G1, V2, V3, G3, V4, G4, K1, RSo, RSc, intDeviceID, isSigmaModel)

        ' Wash scaling of the pressure drop uses the same two-step pattern as the flooding limit,
        ' without the 10% step.
        If TF.isWashingOptionStyle(intDeviceID) Then
            Dim JSVW(4)
            JSVW(0) = 1.006821
            JSVW(1) = 1.129506
            JSVW(2) = 1.021739
            JSVW(3) = 0.81982
            JSVW(4) = 1.098532
            p_GPHole = JSVW
            Dim dp As Double
            ' Generic factor chosen by the 1-based wash option.
            dp = dryDP * p_GPHole(intWashOption - 1)

            Select Case intDeviceID
                Case 80
                    Dim jw(4)
                    jw(0) = 1.221667
                    jw(1) = 1.248333
                    jw(2) = 1.38
                    jw(3) = 1.295
                    jw(4) = 0.795
                    p_GPHole = jw
                Case 81
                    Dim jw(4)
                    jw(0) = 1.23
                    jw(1) = 1.41
                    jw(2) = 1.41
                    jw(3) = 1.061667
                    jw(4) = 0.873333
                    p_GPHole = jw
                Case 82
                    Dim jw(4)
                    jw(0) = 1.525
                    jw(1) = 1.676667
                    jw(2) = 1.473333
                    jw(3) = 1.25
                    jw(4) = 1.133333
                    p_GPHole = jw
                Case 83
                    Dim jw(4)
                    jw(0) = 1.846667
                    jw(1) = 1.945
                    jw(2) = 2.125
                    jw(3) = 1.873333
                    jw(4) = 1.836667
                    p_GPHole = jw
                Case 84
                    Dim jw(4)
                    jw(0) = 1.598333
                    jw(1) = 1.856667
                    jw(2) = 1.81
                    jw(3) = 1.435
                    jw(4) = 1.32
                    p_GPHole = jw
                Case 85
                    Dim jw(4)
                    jw(0) = 1
                    jw(1) = 1.051667
                    jw(2) = 1.186667
                    jw(3) = 1.115
                    jw(4) = 1.373333
                    p_GPHole = jw
                Case 86
                    Dim jw(4)
                    jw(0) = 2.133333
                    jw(1) = 2.408333
                    jw(2) = 2.355
                    jw(3) = 2.403333
                    jw(4) = 2.561667
                    p_GPHole = jw
                Case 87
                    Dim jw(4)
                    jw(0) = 1.516667
                    jw(1) = 1.873333
                    jw(2) = 1.99
                    jw(3) = 1.676667
                    jw(4) = 1.875
                    p_GPHole = jw
            End Select
            ' Example with option 1 on ID 80 and a drop of 1.0: 1.0 × 1.006821, then × 1.221667 ≈
            ' 1.2300. A wash-style ID outside 80 to 87 keeps JSVW and gets that factor twice.
            dryDP = dp * p_GPHole(intWashOption - 1)
        End If

        'special CV adjustment factors
        Select Case intDeviceID
            ' Pressure-drop factors, applied after any wash scaling. Together with the flooding
            ' factors, they are the only difference between IDs that share a coefficient row.
            Case 76 : dryDP = dryDP * 1.25
            Case 77 : dryDP = dryDP * 0.75
            Case 78 : dryDP = dryDP * 0.75
            Case 79 : dryDP = dryDP * 0.9
            Case 90 : dryDP = dryDP * 0.9
            Case 91 : dryDP = dryDP * 0.9
            Case 92 : dryDP = dryDP * 1.25
            Case 56 : dryDP = dryDP * 1.15
            Case 120 : dryDP = dryDP * 1.25
            Case 121 : dryDP = dryDP * 1.5
            Case 122 : dryDP = dryDP * 1.25
            Case 123 : dryDP = dryDP * 1.25
            Case 124 : dryDP = dryDP * 0.75
            Case 125 : dryDP = dryDP * 0.75
            Case 126 : dryDP = dryDP * 0.5
            Case 110 : dryDP = dryDP * 2.0
            Case 119 : dryDP = dryDP * 1.5
        End Select
        ' Writes results back. pFS, pCv and pCVMax are recomputed from the fields here, and CvMax
        ' reads the p_PctFlood just set, so these lines must stay after the flooding and
        ' pressure-drop steps.
        pDPInH2O = dryDP
        pAreaFt2 = p_Area
        pFS = FS
        pCv = Cv
        pCVMax = CvMax
        pPctFlood = p_PctFlood
        pFSCrit = p_FSCrit
    End Sub

    ''' <summary>
    ''' Flooding limit for valve IDs: a power law in liquid load, VF × L^RS × f1, whose coefficient
    ''' and exponent switch at the Gmin breakpoint, followed by per-device factors and the percent
    ''' of flood. It reads p_LiqLoad, p_SurfTen, p_LiqDens and DensDiff, so FSCRIT must fill the
    ''' fields first; it writes p_FSCrit and p_PctFlood.
    ''' </summary>
    Private Sub VpctFlood(ByVal intDeviceID As Short, ByVal VfCum As Double, ByVal GfCum As Double, ByVal VfCumClosed As Double, ByVal GfCumClosed As Double, ByVal Gmin As Double, ByRef isSigmaModel As Boolean)
        'Analysis of liquid flooding in valve trays
        Dim RS As Double
        Dim VF As Double

        'Set borderline between Curve Sections (Gc and Go point)
        If p_LiqLoad > Gmin Then
            ' Above Gmin the closed-section pair applies; at or below it, the open pair. Example
            ' for ID 100 (Gmin 1.5): L = 4 uses 7.263 and -0.2361, and L = 1 uses 6.93 and
            ' -0.1195.
            RS = GfCumClosed
            VF = VfCumClosed
        Else
            RS = GfCum
            VF = VfCum
        End If

        Dim f1 As Double
        If isSigmaModel Then
            ' Sigma model: a fourth-root correction from surface tension and density difference
            ' that does not depend on RS. With 72 for surface tension, 62.4 for liquid and 0.075
            ' for vapor, it comes out about 1.
            f1 = System.Math.Pow(((p_SurfTen / 72) * DensDiff) / 62.324999999999996, 0.25)
        Else
            ' Density model: liquid-density and density-difference corrections whose powers follow
            ' RS. With 62.4 and 0.075 both factors are about 1.
            f1 = System.Math.Pow(p_LiqDens / 62.4, RS / 2) * System.Math.Pow(62.324999999999996 / DensDiff, RS / 2 - 0.5)
        End If

        ' Example for ID 100 at L = 4 with f1 of 1: 7.263 × 4^-0.2361 ≈ 7.263 × 0.7209 ≈ 5.236.
        p_FSCrit = VF * System.Math.Pow(p_LiqLoad, RS) * f1

        ' Per-device factors separate IDs that share a coefficient row, such as 120 to 126, and
        ' adjust a few others.
        Select Case intDeviceID
            Case 120 : p_FSCrit = p_FSCrit * 1.05
            Case 121 : p_FSCrit = p_FSCrit * 1.1
            Case 123 : p_FSCrit = p_FSCrit * 0.55
            Case 124 : p_FSCrit = p_FSCrit * 0.45
            Case 122 : p_FSCrit = p_FSCrit * 1.05
            Case 125 : p_FSCrit = p_FSCrit * 0.9225
            Case 126 : p_FSCrit = p_FSCrit * 0.9
            Case 102 : p_FSCrit = p_FSCrit * 0.84
            Case 110 : p_FSCrit = p_FSCrit * 1.1
            Case 111 : p_FSCrit = p_FSCrit * 0.75
            Case 103 : p_FSCrit = p_FSCrit * 1.4
            Case 119 : p_FSCrit = p_FSCrit * 0.77
            Case 117 : p_FSCrit = p_FSCrit * 0.5
        End Select

        ' At zero liquid load with a negative exponent, Math.Pow returns positive infinity. The
        ' limit is then infinite and the percent of flood comes out 0 instead of failing.
        If p_FSCrit > 0 Then
            p_PctFlood = FS / p_FSCrit * 100
        Else
            p_PctFlood = 0
        End If
    End Sub

    ''' <summary>
    ''' Pressure drop for both tray families. Parameters are filled by position: V1 gets V1, V2 gets
    ''' G1, W2 gets V2, WCrit gets V3, KCrit gets G3, V3 gets V4, K1 gets G4, SlotFactor gets K1,
    ''' DpExp gets RSo and DpCoef gets RSc. Grid rows leave the last two at 0 and valve rows leave
    ''' the first eight at 0, and each branch reads only what its family fills.
    ''' </summary>
    Private Function VdropCalc(ByVal V1 As Double, ByVal V2 As Double, ByVal W2 As Double, ByVal WCrit As Double, ByVal KCrit As Double, ByVal V3 As Double, ByVal K1 As Double, ByVal SlotFactor As Double, ByVal DpExp As Double, ByVal DpCoef As Double, ByVal intDeviceID As Short, ByVal isSigmaModel As Boolean) As Double
        'General Dry Pressure drop equation for GRID trays
        Dim Cho As Double, VcritB As Double, B6 As Double, B7 As Double, Cho2 As Double
        Dim Vhpsmin As Double, Vslocfw As Double, DpHFBasis7 As Double, VR As Double
        If intDeviceID > 99 Then
            ' Valve power law. Example for ID 100 with FS 2: 0.06786 × 2^1.995842 ≈ 0.06786 ×
            ' 3.988 ≈ 0.2707.
            VdropCalc = DpCoef * Math.Pow(FS, DpExp)
        ElseIf p_LiqLoad > 20 Then
            ' Grid loads above 20 return a fixed 200, matching the 0.0001 limit FSCRIT sets for
            ' the same loads.
            VdropCalc = 200
        ElseIf p_LiqLoad <= 0 Then
            'Dry Hole pressure drop for grid trays
            If intDeviceID = 71 Then
                ' ID 71 uses its own dry curve instead of the row coefficient.
                VdropCalc = 0.0105 * Math.Pow(FS, 2.344)
            Else
                ' Dry drop grows as FS^1.925 scaled by row entry 0. Example for row 1 with FS 2:
                ' 0.0908 × 3.797 ≈ 0.345.
                VdropCalc = V1 * Math.Pow(FS, 1.925)
            End If
        Else
            'critical grid area calculations
            TF.B6B7New(WCrit, KCrit, p_LiqDens, p_VapDens, p_SurfTen, B6, B7, VR, isSigmaModel)
            Dim FsCrit7 As Double
            ' Flooding limit at the actual liquid load and fluid properties, taken from the
            ' critical-grid entries 4 and 5 of the row.
            Dim FsCritAct As Double = TF.FSCritCalc(VR, p_LiqLoad, B6, B7, 1)
            ' Same correlation with fixed reference properties (62.4, 0.075, 72), so FsCritAct /
            ' FsCrit7 rescales the breakpoint P8 to the actual fluids. B6, B7 and VR are
            ' overwritten by this call.
            TF.B6B7New(WCrit, KCrit, 62.4, 0.075, 72.0, B6, B7, VR, isSigmaModel)
            FsCrit7 = TF.FSCritCalc(VR, p_LiqLoad, B6, B7, 1)

            If intDeviceID = 71 Then
                ' ID 71: at or below FsCritAct the fitted base curve applies; above it, an extra
                ' term grows with the excess FS and with liquid load.
                DpHFBasis7 = 0.0102 * FS ^ 2.5415
                If FS <= FsCritAct Then
                    VdropCalc = DpHFBasis7
                Else
                    VdropCalc = DpHFBasis7 + 1.7043 * (FS - FsCritAct) ^ 1.4122 * p_LiqLoad ^ 0.19724
                End If
            ElseIf intDeviceID = 72 Then
                ' ID 72: like 71, but the extra term starts at 90% of FsCritAct and does not
                ' depend on liquid load.
                DpHFBasis7 = 0.0146 * FS ^ 2.2652
                If FS <= FsCritAct * 0.9 Then
                    VdropCalc = DpHFBasis7
                Else
                    VdropCalc = DpHFBasis7 + 0.3 * (FS - FsCritAct * 0.9) ^ 0.755
                End If
            Else
                'Exit on data problems with lower V1 valve opening
                If V2 <= V1 Then V2 = V1 + 0.0002
                ' Forces V1 < V2 < V3 so that V1/V2 and V1/V3 are below 1 and psi1 and psi2 are
                ' positive for positive V1. The 0.0002 bumps keep rows with equal entries, such as
                ' 38 and 39, usable.
                If V3 <= V2 Then V3 = V2 + 0.0002

                Dim P8 As Double, P3 As Double, P4 As Double
                'Calculate Constants for Low frequency interpolation
                Dim psi1 As Double = 1 - (V1 / V2) ^ 0.4
                ' psi1 and psi2 measure how far V2 and V3 rise above V1 on a 0.4-power scale.
                Dim psi2 As Double = 1 - (V1 / V3) ^ 0.4
                ' P4 and P3 define the liquid-load bracket 1 - P3*L^P4 used below. P3 is chosen so
                ' that at L = 2.5 the bracket equals (V1/V3)^0.4, which makes V1 × bracket^-2.5
                ' equal V3 there. Example for row 1 (V1 0.0908, V2 0.0938, V3 0.0958): psi1 ≈
                ' 0.01292, psi2 ≈ 0.02121, P4 ≈ 0.2339 and P3 ≈ 0.01712.
                P4 = (Math.Log10(psi1 / psi2)) / (-0.92082)
                P3 = (1 - (V1 / V3) ^ 0.4) / (2.5 ^ P4)

                'calculate breakpoint velocity
                VcritB = V2 / V3 * Math.Pow((W2 / K1), 1.925)

                ' Ratio of row entries 2 and 7 (W2 and K1 here). At or below 1, the breakpoint is
                ' W2 rescaled to the actual fluids. This also avoids dividing by log10(1) = 0 in
                ' Cho2; row 1, with 2.33 / 2.33, takes this case.
                Vhpsmin = W2 / K1
                If (Vhpsmin <= 1) Then
                    P8 = (W2) * FsCritAct / FsCrit7
                Else
                    ' Cho2 is the exponent that links VcritB and Vhpsmin on a log scale, and Cho
                    ' is the matching coefficient. P8 is solved from Cho and the liquid-load
                    ' bracket, then rescaled by FsCritAct / FsCrit7.
                    Cho2 = (Math.Log10(VcritB)) / (Math.Log10(Vhpsmin))
                    Cho = V3 * Math.Pow(K1, 1.925 - Cho2)
                    P8 = (Cho / V1) * Math.Pow(1 - P3 * (p_LiqLoad ^ P4), 2.5)
                    P8 = Math.Pow(P8, 1 / (1.925 - Cho2)) * FsCritAct / FsCrit7
                End If

                ' Drop on the low-FS curve at FS = P8; the interpolation below starts from this
                ' point.
                DpHFBasis7 = V1 * Math.Pow(P8, 1.925) * Math.Pow(1 - P3 * (p_LiqLoad ^ P4), -2.5)

                'Test for low frequency no slot hole and closed slot leakage condition
                Vslocfw = SlotFactor * p_LiqDens / 62.4
                ' Upper anchor of the interpolation. It is normally row entry 9 scaled by liquid
                ' density relative to 62.4, replaced by fixed values for IDs 22, 32, 38 and 39
                ' (0.5) and 36 (0.3).
                If intDeviceID = 38 Or intDeviceID = 39 Or intDeviceID = 22 Or intDeviceID = 32 Then Vslocfw = 0.5
                If intDeviceID = 36 Then Vslocfw = 0.3

                ' The drop stays on the low-FS curve when FS has not passed the breakpoint, when
                ' the breakpoint is not below FsCritAct, or when the anchor is not above the
                ' breakpoint drop. These tests also keep the interpolation's divisor and slope
                ' positive.
                If (FS <= P8) Or (FsCritAct <= P8) Or (Vslocfw <= DpHFBasis7) Then
                    ' Example for row 1 at L = 2.5 with FS 2: the bracket term turns V1 into V3,
                    ' so the drop is 0.0958 × 3.797 ≈ 0.364.
                    VdropCalc = V1 * Math.Pow(FS, 1.925) * Math.Pow(1 - P3 * (p_LiqLoad ^ P4), -2.5)
                Else
                    'interpolate DpHFBasis7 and Vslocfw
                    Dim lnvalue As Double
                    ' Straight line in log-log space from (P8, DpHFBasis7) to (FsCritAct,
                    ' Vslocfw), extended past FsCritAct. Example: P8 1, base 0.5, FsCritAct 3,
                    ' anchor 1.0 and FS 2 give fraction 0.631 and a drop of about 0.774.
                    lnvalue = Math.Log10(DpHFBasis7) + ((Math.Log10(FS) - Math.Log10(P8)) / (Math.Log10(FsCritAct) - Math.Log10(P8))) * (Math.Log10(Vslocfw) - Math.Log10(DpHFBasis7))
                    VdropCalc = Math.Pow(10.0#, lnvalue)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Liquid minus vapor density, used by both models in VpctFlood.
    ''' </summary>
    Private ReadOnly Property DensDiff() As Double
        Get
            DensDiff = p_LiqDens - p_VapDens
        End Get
    End Property

    ''' <summary>
    ''' F-factor: superficial gas velocity over the given area times the square root of vapor
    ''' density. A zero or negative area gives 0 instead of dividing.
    ''' </summary>
    Private ReadOnly Property FS() As Double
        Get
            'Set F-factor
            If p_Area > 0.0# Then
                ' Example: 10 ft3/s over 5 ft2 with vapor density 0.25 gives 2 × 0.5 = 1.0.
                FS = p_GasRate / p_Area * Math.Sqrt(p_VapDens)
            Else
                FS = 0.0#
            End If
        End Get
    End Property

    Private ReadOnly Property Cv() As Double
        Get
            ' Example: FS 1.0 with densities 62.4 and 0.25 gives 1.0 / 7.884 ≈ 0.1268.
            Cv = FS / Math.Sqrt(p_LiqDens - p_VapDens)
        End Get
    End Property

    ''' <summary>
    ''' Cv scaled up to 100% flood. It reads p_PctFlood, so it is meaningful only after FSCRIT has
    ''' set that field.
    ''' </summary>
    Private ReadOnly Property CvMax() As Double
        Get
            'Set Super Gas Flow Capacity Parameter for no flooding
            If p_PctFlood > 0.0# Then
                ' Example: Cv 0.1268 at 80% flood gives 0.1585. A zero or negative percent returns
                ' 0.
                CvMax = Cv / p_PctFlood * 100.0#
            Else
                CvMax = 0.0#
            End If
        End Get
    End Property

End Class
End Namespace
