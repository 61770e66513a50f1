Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports AlleRio

Public Class PackSupport
    Public Event DesignUpdate()

    Private F As New TrayFunc

    Private MySup As UtType

    Private mPackCalc As New BelviTra.PkCalc1
    Private WithEvents mUConv As New VelteRio.UConv

    Public Sub CalcAllPackings(ByRef mLoadings As QuanoTro.clsLoadings, ByVal isMin As Boolean, ByVal isMax As Boolean)
        Dim i As Short
        With mLoadings
            For i = 0 To 4
                If .isValidLoad(i, "PACK") Then
                    If .isPctFloodConstLVF(i) Then
                        DiamCalc(i, mLoadings, 4, .PctFloodBilinConstLV(i), isMin, isMax)
                    ElseIf .isPctFloodConstLF(i) Then
                        DiamCalc(i, mLoadings, 5, .PctFloodBilinConstLiq(i), isMin, isMax)
                    ElseIf .isSystemLimitFloodF(i) Then
                        DiamCalc(i, mLoadings, 6, .PctSystemLimitFlood(i), isMin, isMax)
                    Else
                        CalculatePackResults(i, mLoadings, isMin, isMax, False)
                    End If
                End If
            Next i
            Dim mCombinedDPmmHg As Double = CalcTotalDPMmHg(mLoadings, isMin, isMax, Nothing)
        End With
        RaiseEvent DesignUpdate()
    End Sub

    Public Sub CalculatePackResults(ByVal intLoadIndex As Short, ByRef mLoadings As QuanoTro.clsLoadings, ByVal isMin As Boolean, ByVal isMax As Boolean, ByVal isTest As Boolean)
        Dim PctFldLVGPC As Double
        Dim PctFldLiqGPC As Double
        Dim DpSmmHg As Double
        Dim sngWFtFlood As Double
        Dim DPin401 As Double
        Dim PctFloodLV401 As Double
        Dim PctFloodLiq401 As Double
        Dim PctFloodLV As Double
        Dim PctFloodLiq As Double
        Dim sngDP As Double
        Dim intErrorID As Short
        Dim i As Short

        For i = 1 To 1000
            With mLoadings
                Dim isVapF As Boolean = .isVapViscF(intLoadIndex)
                Dim isLiqF As Boolean = .isLiqViscF(intLoadIndex)
                Dim isSrfF As Boolean = .isSurfTensionF(intLoadIndex)

                .VapViscCP(intLoadIndex) = .VapVisc(intLoadIndex, "TRAY")
                .LiqViscCP(intLoadIndex) = .LiqVisc(intLoadIndex, "TRAY")
                .SurfTensionDynCm2(intLoadIndex) = .SurfTension(intLoadIndex, "TRAY")
                If isTest Then
                    .intPackingIDSet(intLoadIndex) = i
                    If i = 17 Then
                        sngDP = 0
                    End If
                End If
                .DPBilinInWFt(intLoadIndex) = 0
                .PctFloodBilinConstLV(intLoadIndex) = 0
                .PctFloodBilinConstLiq(intLoadIndex) = 0
                sngDP = 0
                PctFldLiqGPC = 0

                If .isPackingTypeOK(intLoadIndex) Then
                    .intErrorID(intLoadIndex) = 0
                    If .TwrDiaM(intLoadIndex, "PACK") <= 0.0 Then
                        .intErrorID(intLoadIndex) = 2
                        If isTest Then Exit Sub
                        GoTo GetOut
                    End If
                    mPackCalc.PkCalcBiLin(mLoadings, intLoadIndex, isMin, isMax, mLoadings.intPackingID(intLoadIndex), mLoadings.TwrDiaFt(intLoadIndex, "PACK"), 0, PctFldLiqGPC, PctFldLVGPC, DpSmmHg, intErrorID, 0, True)
ChkMax:
                    If intErrorID <> 100 Then
                        .DPBilinInWFt(intLoadIndex) = DpSmmHg / .SystemFactor(0)
                        .intErrorID(intLoadIndex) = intErrorID
                        If DpSmmHg > 0.0# Or intErrorID = 2 Then
                            .PctFloodBilinConstLV(intLoadIndex) = PctFldLVGPC / .SystemFactor(0)
                            .PctFloodBilinConstLiq(intLoadIndex) = PctFldLiqGPC / .SystemFactor(0)
                        End If
                        .isBilinearModel(intLoadIndex) = True  'May be revised below in special cases
                    End If

                    If intErrorID = 100 Then
                        mPackCalc.PkCalcNew(mLoadings, intLoadIndex, isMin, isMax, .intPackingID(intLoadIndex), .TwrDiaFt(intLoadIndex, "PACK"), 0, PctFloodLV401, PctFloodLiq401, DPin401, PctFloodLV, PctFloodLiq, PctFldLVGPC, PctFldLiqGPC, intErrorID, 0, True)

                        .DP401InWFt(intLoadIndex) = DPin401

                        .DPBilinInWFt(intLoadIndex) = DPin401 / .SystemFactor(0)
                        .PctFloodBilinConstLiq(intLoadIndex) = PctFldLiqGPC / .SystemFactor(0)
                        .PctFloodBilinConstLV(intLoadIndex) = PctFldLVGPC / .SystemFactor(0)
                        .intErrorID(intLoadIndex) = intErrorID
                    End If

                    .PctSystemLimitFloodSet(intLoadIndex) = .SystemLimitFldPack(intLoadIndex, False, isMin, isMax)
                End If
GetOut:
                .isVapViscF(intLoadIndex) = isVapF
                .isLiqViscF(intLoadIndex) = isLiqF
                .isSurfTensionF(intLoadIndex) = isSrfF
                If Not isTest Then
                    Exit For
                Else
                End If
            End With
        Next i

        If isTest Then MsgBox("Test Over")
    End Sub

    Public Sub DiamCalc(ByVal intLoadIndex As Short, ByRef mLoadings As QuanoTro.clsLoadings, ByVal intFloodType As Short, ByVal FloodValue As Double, ByVal isMin As Boolean, ByVal isMax As Boolean)
        Dim i As Short
        Dim mIterationCount As Short = 1
        Dim mAC, mDiamInFt, mBC, DelMin As Double
        Dim JunkFunc, FracErrorMax As Double
        mAC = 1.0# ' Initial guess for tower diameter in meters
        mBC = 0.05 ' Second guess delta from initial guess
        DelMin = 0.0001 ' Convergence criterion in Meters
        Dim Junk1 As Double = 0.001 '5/9/07
        Dim Junk2 As Double = 50
        Dim X1, F1 As Double ' Iterate's previous point, kept between its calls
        Dim PctFloodValue As Double

        With mLoadings
            For i = 1 To 50
                .SetTwrDiaM(intLoadIndex) = mAC 'NOTE Make setting loop go to end. Don't Exit For
                .isTwrDiaF(intLoadIndex) = True
                CalculatePackResults(intLoadIndex, mLoadings, isMin, isMax, False)
                Select Case intFloodType
                    Case 4
                        PctFloodValue = .PctFloodBilinConstLV(intLoadIndex)
                    Case 5
                        PctFloodValue = .PctFloodBilinConstLiq(intLoadIndex)
                    Case 6
                        PctFloodValue = .PctSystemLimitFlood(intLoadIndex)
                End Select
                If PctFloodValue = 0 Or PctFloodValue > 300 Then
                    mAC = mAC + 2
                    GoTo NextIteration
                End If
                FracErrorMax = (FloodValue - PctFloodValue)
                JunkFunc = F.Iterate(mAC, FracErrorMax, mBC, DelMin, Junk1, Junk2, mIterationCount, X1, F1)

                If JunkFunc > 0 Then Exit For
NextIteration:
            Next i
            .isTwrDiaF(intLoadIndex) = False
            If i > 50 Then
                .SetTwrDiaM(intLoadIndex) = 0.0
            End If
        End With
        RaiseEvent DesignUpdate()
    End Sub

    Public Function CalcTotalDPMmHg(ByRef mLoading As QuanoTro.clsLoadings, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean, ByRef isTotalDPOK As Boolean) As Double
        Dim intLoadIndex As Short
        CalcTotalDPMmHg = 0.0
        isTotalDPOK = False

        With mLoading
            For intLoadIndex = 0 To 99
                If .isValidLoad(intLoadIndex, "PACK") Then
                    If .PackingHeightM(intLoadIndex) > 0.0 Then
                        CalculatePackResults(intLoadIndex, mLoading, isMinRate, isMaxRate, False)
                        If .isDPOK(intLoadIndex) Then
                            CalcTotalDPMmHg = CalcTotalDPMmHg + mLoading.PackingHeightM(intLoadIndex) * .DPSelectedmmHgM(intLoadIndex)
                            isTotalDPOK = True
                        Else
                            CalcTotalDPMmHg = 0.0
                            isTotalDPOK = False
                            Exit For
                        End If
                    End If
                End If
            Next intLoadIndex
        End With
    End Function

    Public Sub GetPackingNames(ByVal intPackingID As Short, ByRef strName1 As String, ByRef strName2 As String, ByRef strName3 As String, ByRef strSizePrefix As String)

        strName1 = ""
        strName2 = "random"
        strName3 = "packing"
        strSizePrefix = ""

        Select Case intPackTypeFromID(intPackingID)
            Case 0 'Fleximax
                strName1 = "FLEXIMAX®"
            Case 1 'Flexipac_HC_
                strName1 = "FLEXIPAC® HC®"
                strName2 = "structured"
            Case 2 'Flexipac
                strName1 = "FLEXIPAC®"
                strName2 = "structured"
            Case 19 'Flexipac_S_
                strName1 = "FLEXIPAC® S"
                strName2 = "structured"
            Case 3  'CMR
                strName1 = "CMR"
            Case 4 'Flexeramic
                strName1 = "FLEXERAMIC"
                strName2 = "structured"
            Case 5    'Flexigrid
                strName1 = "FLEXIGRID®"
                strName2 = "structured"
            Case 23    'PROFLUX
                strName1 = "PROFLUX®"
                strName2 = "structured"
            Case 6 'Flexiring
                strName1 = "FLEXIRING®"
            Case 7 'SupInt Saddles
                strName1 = "Super INTALOX®"
                strSizePrefix = "Saddles"
            Case 8 'Flexisaddle
                strName1 = "FLEXISADDLE"
            Case 20 'Flexisaddle for LPD
                strName1 = "FLEXISADDLE"
                strSizePrefix = "LPD"
            Case 9  'Hy-Pak
                strName1 = "HY-PAK®"
            Case 10 'Wire gauze
                strName1 = "Wire Gauze"
                strName2 = "structured"
            Case 11 'Snowflakes
                strName1 = "INTALOX®"
                strSizePrefix = "SNOWFLAKE®"
            Case 22 'Intalox® (for PerfLowProfile option)
                strName1 = "INTALOX®"
            Case 12 'IMTP
                strName1 = "IMTP®"
            Case 13 'InterInt Struct
                strName1 = "INTALOX®"
                strName2 = "structured"
            Case 14 'Gempak
                strName1 = "GEMPAK®"
                strName2 = "structured"
            Case 15 'Sellavik Grid
                strName1 = "SELLAVIK GRID®"
                strName2 = "structured"
            Case 18 'BetaRing
                strName1 = "BETA RING®"
        End Select
    End Sub

    Public Function intPackTypeFromID(ByVal intPackingID As Short) As Short
        Select Case intPackingID
            Case 51, 60, 87, 88
                intPackTypeFromID = 0 'Fleximax
            Case 48, 91, 92, 93, 94, 95, 100, 101, 108, 109, 110, 111, 112, 113, 114, 115, 148, 193
                intPackTypeFromID = 1 'Flexipac_HC_
            Case 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 39, 42, 43, 47, 49, 50, 89, 90, 102, 103, 104, 105, 106, 107, 251, 603
                intPackTypeFromID = 2 'Flexipac
            Case 205, 228, 229, 232, 247, 249, 250, 613
                intPackTypeFromID = 19 'Flexipac_S_
            Case 65, 66, 67, 68, 72, 96, 97, 98, 99, 519, 521, 522, 523, 524, 525, 526, 539, 540, 541, 542
                intPackTypeFromID = 3 'CMR
            Case 34, 35, 36
                intPackTypeFromID = 4 'Flexeramic
            Case 52, 54, 59
                intPackTypeFromID = 23 'Proflux
            Case 22, 23, 55, 56, 57, 58
                intPackTypeFromID = 5 'Flexigrid
            Case 1, 2, 3, 4, 5, 6, 8, 9, 10, 11, 12, 13
                intPackTypeFromID = 6 'Flexiring
            Case 14, 15, 16
                intPackTypeFromID = 7 'SupInt Saddles
            Case 17, 19, 21, 44, 45
                intPackTypeFromID = 8 'Flexisaddle
            Case 75, 76, 77, 78
                intPackTypeFromID = 9 'Hy-Pak
            Case 37, 61, 62
                intPackTypeFromID = 10 'Wire gauze
            Case 122
                intPackTypeFromID = 11 'Snowflakes
            Case 859, 860, 861, 862, 863, 864
                intPackTypeFromID = 22 'Intalox®
            Case 801, 802, 803, 804, 805, 806
                intPackTypeFromID = 12 'IMTP
            Case 851, 852, 853, 854, 855, 856, 857, 858
                intPackTypeFromID = 13 'InterInt Struct
            Case 81, 126, 127, 128, 129, 131, 132, 133, 149, 190
                intPackTypeFromID = 14 'Gempak
            Case 40, 503, 504
                intPackTypeFromID = 15 'Sellavik Grid
            Case 900, 901, 902, 903, 905, 906, 907
                intPackTypeFromID = 18 'BetaRing
            Case 18, 20, 46
                intPackTypeFromID = 20 'Flexisaddle LPD only
            Case Else
                intPackTypeFromID = -1 'error
        End Select
    End Function

    Default Public ReadOnly Property strPackingSize(ByVal intPackingID As Short) As String
        Get
            Select Case intPackingID
                Case 87
                    Return "200(obs)"
                Case 51
                    Return "300(obs)"
                Case 60
                    Return "400(obs)"
                Case 88
                    Return "700(obs)"
                Case 30
                    Return "1X"
                Case 24
                    Return "1Y"
                Case 91
                    Return "1Y"
                Case 102
                    Return "350X"
                Case 25
                    Return "350Y"
                Case 92
                    Return "350Y"
                Case 103
                    Return "1.6X"
                Case 26
                    Return "1.6Y"
                Case 94
                    Return "1.6Y"
                Case 31
                    Return "2X"
                Case 27
                    Return "2Y"
                Case 193
                    Return "2Y"
                Case 93
                    Return "2Y"
                Case 105
                    Return "2.5X"
                Case 205
                    Return "2.5XS"
                Case 49
                    Return "2.5Y"
                Case 249
                    Return "2.5YS"
                Case 32
                    Return "3X"
                Case 232
                    Return "3XS"
                Case 47
                    Return "3.5X"
                Case 247
                    Return "3.5XS"
                Case 50
                    Return "4X"
                Case 250
                    Return "4XS"
                Case 28
                    Return "3Y"
                Case 228
                    Return "3YS"
                Case 603
                    Return "3.5Y"
                Case 613
                    Return "3.5YS"
                Case 29
                    Return "4Y"
                Case 229
                    Return "4YS"
                Case 104
                    Return "250X"
                Case 90
                    Return "250Y"
                Case 95
                    Return "250Y"
                Case 107
                    Return "350Y SS"
                Case 106
                    Return "500Y"
                Case 109
                    Return "500Y"
                Case 113
                    Return "2Y"
                Case 110
                    Return "2Y (obs)"
                Case 111
                    Return "500Z"
                Case 115
                    Return "2.2Y"
                Case 114
                    Return "2.5Y"
                Case 108
                    Return "3Y"
                Case 39
                    Return "700Y"
                Case 89
                    Return "700Y"
                Case 100
                    Return "700Y Aq."
                Case 101
                    Return "700Y"
                Case 33
                    Return "2Y"
                Case 42
                    Return "1Y"
                Case 43
                    Return "3Y"
                Case 251
                    Return "3X"
                Case 48
                    Return "500Z standard"
                Case 148
                    Return "500Z high strength"
                Case 526
                    Return "0 (obs)"
                Case 65
                    Return "1"
                Case 97
                    Return "1.25(obs)"
                Case 98
                    Return "1.5"
                Case 66
                    Return "2"
                Case 99
                    Return "2.5"
                Case 67
                    Return "3"
                Case 68
                    Return "4"
                Case 96
                    Return "5"
                Case 519
                    Return "1(obs)"
                Case 72
                    Return "2"
                Case 521
                    Return "3(obs)"
                Case 539
                    Return "0A(obs)"
                Case 540
                    Return "1A"
                Case 541
                    Return "2A"
                Case 542
                    Return "3A"
                Case 522
                    Return "2"
                Case 523
                    Return "3"
                Case 524
                    Return "5"
                Case 525
                    Return "7"
                Case 34
                    Return "28"
                Case 35
                    Return "48"
                Case 36
                    Return "88"
                Case 59
                    Return "45"
                Case 54
                    Return "64"
                Case 52
                    Return "40X"
                Case 55
                    Return "2-33"
                Case 22
                    Return "2-45"
                Case 56
                    Return "2-67"
                Case 57
                    Return "3-33"
                Case 23
                    Return "3-45"
                Case 58
                    Return "3-67"
                Case 1
                    Return "5/8"""
                Case 2
                    Return "1"""
                Case 3
                    Return "1.5"""
                Case 4
                    Return "2"""
                Case 5
                    Return "3.5"""
                Case 8
                    Return "4"""
                Case 9
                    Return "5/8"""
                Case 10
                    Return "1"""
                Case 11
                    Return "1.5"""
                Case 12
                    Return "2"""
                Case 6
                    Return "1A (EU)"
                Case 13
                    Return "3.5"""
                Case 14
                    Return "1"""
                Case 15
                    Return "2"""
                Case 16
                    Return "3"""
                Case 17
                    Return "3/4"""
                Case 45
                    Return "1"""
                Case 18
                    Return "1"""
                Case 19
                    Return "1.5"""
                Case 20
                    Return "1.5"""
                Case 44
                    Return "2"""
                Case 21
                    Return "3"""
                Case 46
                    Return "3"""
                Case 504
                    Return "C-GRID"
                Case 40
                    Return "EF-25A"
                Case 503
                    Return "EF-300"
                Case 129
                    Return "0.5A (obs)"
                Case 128
                    Return "1A (obs)"
                Case 132
                    Return "1B (obs)"
                Case 133
                    Return "0.75A (obs)"
                Case 149
                    Return "1.5A (obs)"
                Case 127
                    Return "2A (obs)"
                Case 131
                    Return "2B (obs)"
                Case 190
                    Return "2.5A (obs)"
                Case 126
                    Return "3A (obs)"
                Case 81
                    Return "4 A (Obs)"
                Case 77
                    Return "1"
                Case 75
                    Return "1.5"
                Case 76
                    Return "2"
                Case 78
                    Return "3"
                Case 37
                    Return "BX"
                Case 61
                    Return "AX"
                Case 62
                    Return "BXHC"
                Case 801
                    Return "15"
                Case 802
                    Return "25"
                Case 803
                    Return "40"
                Case 804
                    Return "50"
                Case 805
                    Return "60"
                Case 806
                    Return "70"
                Case 851
                    Return "1T"
                Case 852
                    Return "1.5T"
                Case 853
                    Return "2T"
                Case 854
                    Return "3T"
                Case 855
                    Return "4T"
                Case 856
                    Return "5T"
                Case 857
                    Return "HS-10"
                Case 858
                    Return "5TX"
                Case 122
                    Return " "
                Case 859
                    Return "ULTRA A"
                Case 860
                    Return "ULTRA L"
                Case 861
                    Return "ULTRA T"
                Case 862
                    Return "ULTRA O"
                Case 863
                    Return "ULTRA X"
                Case 864
                    Return "ULTRA N"
                Case 900
                    Return "1"
                Case 901
                    Return "2"
                Case 902
                    Return "2.5"
                Case 903
                    Return "3"
                Case 905
                    Return "1"
                Case 906
                    Return "2"
                Case 907
                    Return "3"
            End Select

            Return ""
        End Get
    End Property

    Function strMaterialType(ByVal intPackingID As Short) As String
        If intPackingID = 0 Then Return ""

        Select Case intPackingID
            Case 33, 42, 43, 48, 110, 113, 148, 251
                Return "PLASTIC"
            Case 72, 519, 521, 539, 540, 541, 542
                Return "PLASTIC"
            Case 522, 523, 524, 525
                Return "CERAMIC" 'Never mind their composition
            Case 34, 35, 36
                Return "CERAMIC"
            Case 6, 8, 9, 10, 11, 12, 13
                Return "PLASTIC"
            Case 14, 15, 16
                Return "PLASTIC"
            Case 17, 18, 19, 20, 21, 44, 45, 46
                Return "CERAMIC"
            Case 122
                Return "PLASTIC"
            Case 905, 906, 907
                Return "PLASTIC"
            Case Else
                Return "METAL"
        End Select

    End Function
    Function strPackingType(ByVal intPackingID As Short) As String

        strPackingType = ""

        Select Case intPackTypeFromID(intPackingID)
            Case 0 'Fleximax
                strPackingType = "FLEXIMAX®"
            Case 1 'Flexipac_HC_
                If strMaterialType(intPackingID) = "METAL" Then
                    strPackingType = "FLEXIPAC® HC® (Metal)"
                Else
                    strPackingType = "FLEXIPAC® HC® (Plastic)"
                End If
            Case 2 'Flexipac
                If strMaterialType(intPackingID) = "METAL" Then
                    strPackingType = "FLEXIPAC® (Metal)"
                Else
                    strPackingType = "FLEXIPAC® (Plastic)"
                End If
            Case 19 'Flexipac_S_
                ' Only Metal
                strPackingType = "FLEXIPAC® S (Metal)"
            Case 3 'CMR
                If strMaterialType(intPackingID) = "METAL" Then
                    strPackingType = "CMR (Metal)"
                Else
                    strPackingType = "CMR (Plastic)"
                End If
            Case 4 'Flexeramic
                strPackingType = "FLEXERAMIC"
            Case 5 'Flexigrid
                strPackingType = "FLEXIGRID®"
            Case 23 'Proflux
                strPackingType = "PROFLUX®"
            Case 6 'Flexiring
                If strMaterialType(intPackingID) = "METAL" Then
                    strPackingType = "FLEXIRING® (Metal)"
                Else
                    strPackingType = "FLEXIRING®(Plastic)"
                End If
            Case 7 'Supint Saddles
                strPackingType = "Super INTALOX® Saddles"
            Case 8 'Flexisaddle
                strPackingType = "FLEXISADDLE"
            Case 20 'Flexisaddle LPD
                strPackingType = "FLEXISADDLE LPD"
            Case 9  'Hy-Pak
                strPackingType = "HY-PAK®"
            Case 10 'Wire gauze
                strPackingType = "Wire Gauze"

            Case 11 'Snowflakes
                strPackingType = "INTALOX® SNOWFLAKE®"
            Case 22 'Intalox
                strPackingType = "INTALOX®"

            Case 12 'IMTP
                strPackingType = "IMTP®"
            Case 13 'InterInt Struct
                strPackingType = "INTALOX® Struct. Packing"
            Case 14 'Gempak
                strPackingType = "GEMPAK®"
            Case 15 'Sellavik Grid
                strPackingType = "SELLAVIK GRID®"
            Case 18 'BetaRing
                If strMaterialType(intPackingID) = "METAL" Then
                    strPackingType = "BETA RING® (Metal)"
                Else
                    strPackingType = "BETA RING® (Plastic)"
                End If
        End Select
    End Function
    Public Function GetName(ByVal strFullName As String, ByRef strFullPathName As String, ByRef strPureName As String) As String
        Dim i, lenway As Short
        Dim strPath As String
        Dim strFileName As String
        Dim mFolder As String = ""
        Dim mSubFolder As String = ""
        Dim strShortName As String

        Dim strChar As String

        lenway = VB.Len(strFullName)

        For i = 1 To lenway - 1
            strChar = VB.Left(VB.Right(strFullName, i), 1)
            If strChar = "\" Or strChar = "/" Then
                strPureName = VB.Right(strFullName, i - 1)

                mSubFolder = VB.Left(strFullName, lenway - i)

                Exit For
            End If
        Next i
        strFullPathName = mSubFolder
        If lenway <= 38 Then Return strFullName

        '   Find mSubFolder name

        For i = 1 To lenway - 1
            strChar = VB.Right(VB.Left(strFullName, i), 1)
            If strChar = "\" Or strChar = "/" Then
                mFolder = VB.Left(strFullName, i)
                Exit For
            End If
        Next i

        For i = 1 To VB.Len(mSubFolder) - 1
            strChar = VB.Left(VB.Right(mSubFolder, i), 1)
            If strChar = "\" Or strChar = "/" Then
                mSubFolder = VB.Right(mSubFolder, i - 1)
                Exit For
            ElseIf strChar = ":" Then
                mSubFolder = ""
                Exit For
            End If
        Next i

        If VB.Len(mSubFolder) > 15 Then mSubFolder = VB.Left(mSubFolder, 12) & "..."

        strShortName = mFolder & "...\" & mSubFolder & "\" & strPureName
        If VB.Len(strShortName) > 38 Then strShortName = VB.Left(strShortName, 38) & "..."
        Return strShortName
    End Function

    Public Function intPackIDFromOldFile(ByVal intPackType As Short, ByVal intPackSize As Short) As Short
        Dim i As Short
        intPackIDFromOldFile = 0
        Select Case intPackType
            Case 0
                intPackIDFromOldFile = 37
            Case 1
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 30
                    Case 1
                        intPackIDFromOldFile = 24
                    Case 2
                        intPackIDFromOldFile = 102 'Only for nonpressure designs
                    Case 3
                        intPackIDFromOldFile = 25
                    Case 4
                        intPackIDFromOldFile = 103
                    Case 5
                        intPackIDFromOldFile = 26
                    Case 6
                        intPackIDFromOldFile = 31
                    Case 7
                        intPackIDFromOldFile = 27
                    Case 8
                        intPackIDFromOldFile = 33
                    Case 9
                        intPackIDFromOldFile = 105
                    Case 10
                        intPackIDFromOldFile = 49
                    Case 11
                        intPackIDFromOldFile = 32
                    Case 12
                        intPackIDFromOldFile = 28
                    Case 13
                        intPackIDFromOldFile = 603
                    Case 14
                        intPackIDFromOldFile = 29
                    Case 15
                        intPackIDFromOldFile = 104
                    Case 16
                        intPackIDFromOldFile = 90
                    Case 17
                        intPackIDFromOldFile = 107
                    Case 18
                        intPackIDFromOldFile = 106
                    Case 19
                        intPackIDFromOldFile = 39
                End Select
            Case 2
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 91
                    Case 1
                        intPackIDFromOldFile = 92
                    Case 2
                        intPackIDFromOldFile = 94
                    Case 3
                        intPackIDFromOldFile = 93
                    Case 4
                        intPackIDFromOldFile = 95
                    Case 5
                        intPackIDFromOldFile = 108
                    Case 6
                        intPackIDFromOldFile = 109
                    Case 7
                        intPackIDFromOldFile = 101
                    Case 8
                        intPackIDFromOldFile = 100
                End Select
            Case 3
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 34
                    Case 1
                        intPackIDFromOldFile = 35
                    Case 2
                        intPackIDFromOldFile = 36
                End Select
            Case 4
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 65
                    Case 1
                        intPackIDFromOldFile = 97
                    Case 2
                        intPackIDFromOldFile = 98
                    Case 3
                        intPackIDFromOldFile = 66
                    Case 4
                        intPackIDFromOldFile = 99
                    Case 5
                        intPackIDFromOldFile = 67
                    Case 6
                        intPackIDFromOldFile = 68
                    Case 7
                        intPackIDFromOldFile = 96
                    Case 8
                        intPackIDFromOldFile = 519
                    Case 9
                        intPackIDFromOldFile = 72
                    Case 10
                        intPackIDFromOldFile = 521
                    Case 11
                        intPackIDFromOldFile = 540
                    Case 12
                        intPackIDFromOldFile = 541
                    Case 13
                        intPackIDFromOldFile = 542
                End Select
            Case 5
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 87
                    Case 1
                        intPackIDFromOldFile = 51
                    Case 2
                        intPackIDFromOldFile = 60
                    Case 3
                        intPackIDFromOldFile = 88
                End Select
            Case 6
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 1
                    Case 1
                        intPackIDFromOldFile = 2
                    Case 2
                        intPackIDFromOldFile = 3
                    Case 3
                        intPackIDFromOldFile = 4
                    Case 4
                        intPackIDFromOldFile = 5
                    Case 5
                        intPackIDFromOldFile = 9
                    Case 6
                        intPackIDFromOldFile = 10
                    Case 7
                        intPackIDFromOldFile = 11
                    Case 8
                        intPackIDFromOldFile = 12
                    Case 9
                        intPackIDFromOldFile = 13
                End Select
            Case 7
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 14
                    Case 1
                        intPackIDFromOldFile = 15
                    Case 2
                        intPackIDFromOldFile = 16
                    Case 3
                        intPackIDFromOldFile = 17
                    Case 4
                        intPackIDFromOldFile = 45
                    Case 5
                        intPackIDFromOldFile = 19
                    Case 6
                        intPackIDFromOldFile = 44
                    Case 7
                        intPackIDFromOldFile = 21
                End Select
            Case 8
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 77
                    Case 1
                        intPackIDFromOldFile = 75
                    Case 2
                        intPackIDFromOldFile = 76
                    Case 3
                        intPackIDFromOldFile = 78
                End Select
            Case 9
                Select Case intPackSize
                    Case 0
                        intPackIDFromOldFile = 22
                    Case 1
                        intPackIDFromOldFile = 23
                    Case 2
                        intPackIDFromOldFile = 40
                End Select
        End Select
    End Function
End Class
