' Summarises a multi-pass tray zone from its per-panel results (PanelA to PanelF, each a wPnlRes)
' and four downcomer results (wDcmRes), and holds zone-level rates, fluid properties, loads and
' flood percentages. Most scalar properties are plain pass-throughs to private backing fields
' declared elsewhere in the partial class. The computed properties read the pass count (intPasses
' or _passCount) and fold the active panels into one value: a maximum, a weighted average, a
' max/min ratio, or a flag that every checked panel must pass. Unit-converted views divide a
' stored metric value by a factor from _unitConversion, and the settable converted properties
' multiply back when storing, so the metric value is what is kept. Reading isLoadOK rewrites
' strWhyLoadNotOK, so read that text only after reading isLoadOK.
Imports System.Math
Imports KGTrayObjects
Namespace KGTrayCalcDesign
Partial Public Class TrDZone

    ''' <summary>
    ''' Returns the largest NyeRatio of PanelA and, depending on intPasses, PanelB to PanelD; PanelE
    ''' and PanelF are not consulted. VB's And does not short-circuit, so each PanelB/C/D getter
    ''' runs even when intPasses is smaller, and those panels must therefore be assigned. Example: A
    ''' = 0.6, B = 0.9, intPasses = 2 gives 0.9.
    ''' </summary>
    Public ReadOnly Property NyeRatio As Double
        Get
            With Me

                Dim dblNyeRatio As Double

                dblNyeRatio = .PanelA.NyeRatio

                If .intPasses > 1 And dblNyeRatio < .PanelB.NyeRatio Then dblNyeRatio = .PanelB.NyeRatio
                If .intPasses > 2 And dblNyeRatio < .PanelC.NyeRatio Then dblNyeRatio = .PanelC.NyeRatio
                If .intPasses > 3 And dblNyeRatio < .PanelD.NyeRatio Then dblNyeRatio = .PanelD.NyeRatio

                NyeRatio = dblNyeRatio
            End With
        End Get
    End Property
    ''' <summary>
    ''' Plain stored value with no logic of its own, like UnitRefHeavys below.
    ''' </summary>
    Public Property UnitRefLights As Double
        Get
            Return _hydraulicValue41
        End Get
        Set(value As Double)
            _hydraulicValue41 = value
        End Set
    End Property

    Public Property UnitRefHeavys As Double
        Get
            Return _hydraulicValue42
        End Get
        Set(value As Double)
            _hydraulicValue42 = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputes validity from the four zone inputs on every read and, as a side effect, rebuilds
    ''' strWhyLoadNotOK to explain a failure.
    ''' </summary>
    Public ReadOnly Property isLoadOK As Boolean
        Get
            With Me
                ' Starts from pass and an empty reason, so text left over from an earlier read
                ' never survives into this result.
                isLoadOK = True
                .strWhyLoadNotOK = ""

                ' Any rate or density at or below zero fails the load; the ordering check below is
                ' then skipped.
                If .VapRateKgHr <= 0 Or .LiqRateKgHr <= 0 Or .VapDensKgM3 <= 0 Or .LiqDensKgM3 <= 0 Then
                    isLoadOK = False
                    ' Rate messages are assigned with "=": one combined message when both rates
                    ' are bad, otherwise a single-rate message, or none when only densities are
                    ' bad.
                    If .VapRateKgHr <= 0 Then
                        If .LiqRateKgHr <= 0 Then
                            .strWhyLoadNotOK = TrayCalcResources.StringTable.ReadString(4485)
                        Else
                            .strWhyLoadNotOK = TrayCalcResources.StringTable.ReadString(4560)
                        End If
                    Else
                        If .LiqRateKgHr <= 0 Then .strWhyLoadNotOK = TrayCalcResources.StringTable.ReadString(4613)
                    End If
                    ' Density messages are appended with "+=" so they follow any rate message.
                    ' Example: vapour rate 0 and liquid density 0 with the other two positive
                    ' gives message 4560 followed by 4804.
                    If .VapDensKgM3 <= 0 Then
                        If .LiqDensKgM3 <= 0 Then
                            .strWhyLoadNotOK += TrayCalcResources.StringTable.ReadString(4668)
                        Else
                            .strWhyLoadNotOK += TrayCalcResources.StringTable.ReadString(4747)
                        End If
                    Else
                        If .LiqDensKgM3 <= 0 Then .strWhyLoadNotOK += TrayCalcResources.StringTable.ReadString(4804)
                    End If

                ' Reached only when all four inputs are positive; liquid density must be strictly
                ' greater than vapour density, so equal densities also fail.
                ElseIf .LiqDensKgM3 <= .VapDensKgM3 Then
                    .strWhyLoadNotOK = TrayCalcResources.StringTable.ReadString(4863)
                    isLoadOK = False
                End If

            End With

        End Get
    End Property
    ''' <summary>
    ''' Plain flag with no logic here; its value comes entirely from whatever code sets it, with the
    ''' reason kept in strWhyHydraulicsNotOK.
    ''' </summary>
    Public Property isHydraulicsOK As Boolean
        Get
            Return _flag01
        End Get
        Set(value As Boolean)
            _flag01 = value
        End Set
    End Property
    Public Property strWhyBalancesNotOK As String
        Get
            Return _statusText
        End Get
        Set(value As String)
            _statusText = value
        End Set
    End Property
    Public Property strWhyKTDWarning As String
        Get
            Return _textValue04
        End Get
        Set(value As String)
            _textValue04 = value
        End Set
    End Property
    ''' <summary>
    ''' Overwritten on every read of isLoadOK, so a value set directly lasts only until the next
    ''' such read.
    ''' </summary>
    Public Property strWhyLoadNotOK As String
        Get
            Return _textValue03
        End Get
        Set(value As String)
            _textValue03 = value
        End Set
    End Property
    Public Property strWhyHydraulicsNotOK As String
        Get
            Return _resourceText
        End Get
        Set(value As String)
            _resourceText = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored in m3/h: the setter multiplies by M3HtoFt3SCFac and the getter divides
    ''' by the same factor, so a value set and then read back is unchanged apart from rounding.
    ''' </summary>
    Public Property VapLoadCFS As Double
        Get
            Return VapLoadM3H() / _unitConversion.M3HtoFt3SCFac
        End Get
        Set(dblVapLoadCFS As Double)
            _hydraulicValue49 = dblVapLoadCFS * _unitConversion.M3HtoFt3SCFac
        End Set
    End Property
    ''' <summary>
    ''' Raw stored vapour load shared by VapLoadCFS and VapLoad; it can only be changed through the
    ''' VapLoadCFS setter.
    ''' </summary>
    Public ReadOnly Property VapLoadM3H As Double
        Get
            Return _hydraulicValue49
        End Get
    End Property
    ''' <summary>
    ''' Another view of the same stored m3/h load, scaled by VapVolRateConversionFactor.
    ''' </summary>
    Public ReadOnly Property VapLoad As Double
        Get
            Return VapLoadM3H() / _unitConversion.VapVolRateConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Derived from the per-valve backing field that only the VapLoadCFMPerValve setter writes.
    ''' </summary>
    Public ReadOnly Property VapLoadPerValve As Double
        Get
            Return VapLoadM3HPerValve() / _unitConversion.VapLoadConversionFactor
        End Get
    End Property
    Public ReadOnly Property VapLoadM3HPerValve As Double
        Get
            Return _hydraulicValue51
        End Get
    End Property

    ''' <summary>
    ''' Same store-in-m3/h pattern as VapLoadCFS, using M3HrtoCFMCFac on the per-valve field.
    ''' </summary>
    Public Property VapLoadCFMPerValve As Double
        Get
            Return VapLoadM3HPerValve() / _unitConversion.M3HrtoCFMCFac
        End Get
        Set(dblVapLoadCFM As Double)
            _hydraulicValue51 = dblVapLoadCFM * _unitConversion.M3HrtoCFMCFac
        End Set
    End Property

    ''' <summary>
    ''' Writes the air-basis per-valve field that VapLoadPerValveAirBasis also reads, kept apart
    ''' from the process-basis per-valve load above.
    ''' </summary>
    Public Property VapLoadCFMPerValveAirBasis As Double
        Get
            Return _hydraulicValue50 / _unitConversion.M3HrtoCFMCFac
        End Get
        Set(dblVapLoadCFM As Double)
            _hydraulicValue50 = dblVapLoadCFM * _unitConversion.M3HrtoCFMCFac
        End Set
    End Property

    Public ReadOnly Property VapLoadPerValveAirBasis As Double
        Get
            Return _hydraulicValue50 / _unitConversion.VapLoadConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Computes each active panel's liquid/vapour flow ratio and returns the largest divided by the
    ''' smallest. Because both extremes start at 1, the result is at least 1 whenever every panel
    ''' ratio is positive. Example: one pass with ratio 2 gives max 2, min 1, result 2; two panels
    ''' with 0.8 and 1.5 give 1.5 / 0.8 = 1.875.
    ''' </summary>
    Public ReadOnly Property DistrRatio As Double
        Get
            With Me
                Dim dblMaxPnlDistrRatio As Double = 1            'Forces Distr Ratios
                Dim dblMinPnlDistrRatio As Double = 1            'Forces Distr Ratios
                Dim dblPnlDistrRatio As Double

                For i As Short = 1 To ._passCount

                    ' Reset for each panel so that a panel without positive vapour flow, or a pass
                    ' number above 6, contributes a ratio of 0.
                    dblPnlDistrRatio = 0
                    Select Case i
                        Case 1
                            If .PanelA.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelA.rtLiqFlow / .PanelA.rtVapFlow

                        Case 2
                            If .PanelB.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelB.rtLiqFlow / .PanelB.rtVapFlow

                        Case 3
                            If .PanelC.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelC.rtLiqFlow / .PanelC.rtVapFlow

                        Case 4
                            If .PanelD.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelD.rtLiqFlow / .PanelD.rtVapFlow

                        Case 5
                            If .PanelE.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelE.rtLiqFlow / .PanelE.rtVapFlow

                        Case 6
                            If .PanelF.rtVapFlow > 0 Then dblPnlDistrRatio = .PanelF.rtLiqFlow / .PanelF.rtVapFlow

                    End Select

                    If dblPnlDistrRatio > dblMaxPnlDistrRatio Then dblMaxPnlDistrRatio = dblPnlDistrRatio
                    ' A zero ratio pulls the minimum to 0, which makes the branch below return 0
                    ' instead of dividing by zero.
                    If dblPnlDistrRatio < dblMinPnlDistrRatio Then dblMinPnlDistrRatio = dblPnlDistrRatio
                Next

                If dblMinPnlDistrRatio > 0 Then
                    DistrRatio = dblMaxPnlDistrRatio / dblMinPnlDistrRatio
                Else
                    DistrRatio = 0
                End If
            End With
        End Get
    End Property
    ''' <summary>
    ''' SystemLimit and its two variants below are plain stored values with no logic here.
    ''' </summary>
    Public Property SystemLimit As Double
        Get
            Return _hydraulicValue01
        End Get
        Set(value As Double)
            _hydraulicValue01 = value
        End Set
    End Property
    Public Property SystemLimitTR125 As Double
        Get
            Return _hydraulicValue02
        End Get
        Set(value As Double)
            _hydraulicValue02 = value
        End Set
    End Property
    Public Property SystemLimitTR136 As Double
        Get
            Return _hydraulicValue03
        End Get
        Set(value As Double)
            _hydraulicValue03 = value
        End Set
    End Property
    Public Property PctTNFFlood As Double
        Get
            Return _hydraulicValue04
        End Get
        Set(value As Double)
            _hydraulicValue04 = value
        End Set
    End Property
    ''' <summary>
    ''' Starts from PanelA's result and fails if any checked panel fails. PanelB is checked when the
    ''' pass count exceeds 1, C above 2, D above 3, and E and F together only above 4.
    ''' </summary>
    Public ReadOnly Property isEscAreaOK As Boolean
        Get
            With Me
                isEscAreaOK = .PanelA.isEscAreaOK

                If ._passCount > 1 Then
                    If Not .PanelB.isEscAreaOK Then isEscAreaOK = False

                    If ._passCount > 2 Then
                        If Not .PanelC.isEscAreaOK Then isEscAreaOK = False

                        If ._passCount > 3 Then
                            If Not .PanelD.isEscAreaOK Then isEscAreaOK = False
                        End If

                        If ._passCount > 4 Then
                            If Not .PanelE.isEscAreaOK Then isEscAreaOK = False
                            If Not .PanelF.isEscAreaOK Then isEscAreaOK = False
                        End If
                    End If
                End If
            End With
        End Get
    End Property

    ''' <summary>
    ''' Fails when any of PanelA to PanelD has a negative NyeSealDiff; zero passes, and PanelE and
    ''' PanelF are never checked.
    ''' </summary>
    Public ReadOnly Property isSealDiffOK As Boolean
        Get
            With Me
                isSealDiffOK = True
                If .PanelA.NyeSealDiff < 0 Then isSealDiffOK = False
                If ._passCount > 1 Then
                    If .PanelB.NyeSealDiff < 0 Then isSealDiffOK = False

                    If ._passCount > 2 Then
                        If .PanelC.NyeSealDiff < 0 Then isSealDiffOK = False

                        If ._passCount > 3 Then
                            If .PanelD.NyeSealDiff < 0 Then isSealDiffOK = False
                        End If
                    End If
                End If
            End With
        End Get
    End Property

    ''' <summary>
    ''' A panel fails when its final bottom slope angle is below 24.99, so 24.99 passes and 24.98
    ''' fails; panels are included by pass count as in isEscAreaOK.
    ''' </summary>
    Public ReadOnly Property isBtmSlopeOK As Boolean
        Get
            With Me
                isBtmSlopeOK = True
                If .PanelA.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False
                If ._passCount > 1 Then
                    If .PanelB.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False

                    If ._passCount > 2 Then
                        If .PanelC.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False

                        If ._passCount > 3 Then
                            If .PanelD.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False
                        End If

                        If ._passCount > 4 Then
                            If .PanelE.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False
                            If .PanelF.BtmSlopeAngleFinal < 24.99 Then isBtmSlopeOK = False
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    ''' <summary>
    ''' A panel fails when its final bottom density is below 0.75; PanelE and PanelF are checked
    ''' only when the pass count exceeds 4.
    ''' </summary>
    Public ReadOnly Property isMSDBtmDensOK As Boolean
        Get
            With Me
                isMSDBtmDensOK = True
                If .PanelA.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False
                If ._passCount > 1 Then
                    If .PanelB.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False

                    If ._passCount > 2 Then
                        If .PanelC.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False

                        If ._passCount > 3 Then
                            If .PanelD.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False
                            If ._passCount > 4 Then
                                If .PanelE.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False
                                If .PanelF.MSDBtmDensFinal < 0.75 Then isMSDBtmDensOK = False
                            End If
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    ''' <summary>
    ''' Starts from PanelA's flag, so a single-pass zone simply mirrors PanelA, and any other active
    ''' panel with a false flag makes the result false.
    ''' </summary>
    Public ReadOnly Property IsMsdHtOk As Boolean
        Get
            With Me
                IsMsdHtOk = .PanelA.isMSDHtOKFinal
                If ._passCount > 1 Then
                    If Not .PanelB.isMSDHtOKFinal Then IsMsdHtOk = False

                    If ._passCount > 2 Then
                        If Not .PanelC.isMSDHtOKFinal Then IsMsdHtOk = False

                        If ._passCount > 3 Then
                            If Not .PanelD.isMSDHtOKFinal Then IsMsdHtOk = False

                            If ._passCount > 4 Then
                                If Not .PanelE.isMSDHtOKFinal Then IsMsdHtOk = False
                                If Not .PanelF.isMSDHtOKFinal Then IsMsdHtOk = False
                            End If
                        End If
                    End If
                End If
            End With
        End Get
    End Property

    Public Property VapRateKgHr As Double
        Get
            Return _hydraulicValue43
        End Get
        Set(value As Double)
            _hydraulicValue43 = value
        End Set
    End Property
    ''' <summary>
    ''' Only an exactly zero density is guarded. Example: 10000 kg/h at 5 kg/m3 gives 2000 /
    ''' 101.936799, about 19.62.
    ''' </summary>
    Public ReadOnly Property VapRateCFS As Double
        Get
            With Me
                If .VapDensKgM3 = 0 Then
                    VapRateCFS = 0
                Else
                    VapRateCFS = .VapRateKgHr / .VapDensKgM3 / 101.936799
                End If
            End With
        End Get
    End Property
    Public Property LiqRateKgHr As Double        'Kg/hr
        Get
            Return _hydraulicValue44
        End Get
        Set(value As Double)
            _hydraulicValue44 = value
        End Set
    End Property
    ''' <summary>
    ''' Guarded the same way on zero liquid density. Example: 50000 kg/h at 800 kg/m3 gives 62.5 /
    ''' 0.2271256, about 275.2; MSDpctBypassFinal uses this value as its denominator.
    ''' </summary>
    Public ReadOnly Property LiqRateGPM As Double
        Get
            With Me
                If .LiqDensKgM3 = 0 Then
                    LiqRateGPM = 0
                Else
                    LiqRateGPM = .LiqRateKgHr / .LiqDensKgM3 / 0.2271256

                End If
            End With
        End Get
    End Property

    Public Property VapDensKgM3 As Double
        Get
            Return _hydraulicValue45
        End Get
        Set(value As Double)
            _hydraulicValue45 = value
        End Set
    End Property
    ''' <summary>
    ''' Derived on each read from the stored kg/m3 density; there is no setter, so changing it means
    ''' setting VapDensKgM3.
    ''' </summary>
    Public ReadOnly Property VapDensLbFt3 As Double
        Get
            Return VapDensKgM3() / _unitConversion.KgM3toLbFt3CFac
        End Get
    End Property
    Public Property LiqDensKgM3 As Double
        Get
            Return _hydraulicValue46
        End Get
        Set(value As Double)
            _hydraulicValue46 = value
        End Set
    End Property
    Public ReadOnly Property LiqDensLbFt3 As Double
        Get
            Return LiqDensKgM3() / _unitConversion.KgM3toLbFt3CFac
        End Get
    End Property

    Public Property VapVisc As Double
        Get
            Return _hydraulicValue47
        End Get
        Set(value As Double)
            _hydraulicValue47 = value
        End Set
    End Property
    Public Property LiqVisc As Double
        Get
            Return _hydraulicValue48
        End Get
        Set(value As Double)
            _hydraulicValue48 = value
        End Set
    End Property

    ''' <summary>
    ''' Per-panel results. The zone properties above and below read only as many of these as the
    ''' pass count selects, but several read some panels regardless, so assign every panel they
    ''' touch.
    ''' </summary>
    Public Property PanelA As wPnlRes
        Get
            Return _firstPanel
        End Get
        Set(value As wPnlRes)
            _firstPanel = value
        End Set
    End Property
    Public Property PanelB As wPnlRes
        Get
            Return _secondPanel
        End Get
        Set(value As wPnlRes)
            _secondPanel = value
        End Set
    End Property
    Public Property PanelC As wPnlRes
        Get
            Return _thirdPanel
        End Get
        Set(value As wPnlRes)
            _thirdPanel = value
        End Set
    End Property
    Public Property PanelD As wPnlRes
        Get
            Return _fourthPanel
        End Get
        Set(value As wPnlRes)
            _fourthPanel = value
        End Set
    End Property
    Public Property PanelE As wPnlRes
        Get
            Return _fifthPanel
        End Get
        Set(value As wPnlRes)
            _fifthPanel = value
        End Set
    End Property
    Public Property PanelF As wPnlRes
        Get
            Return _sixthPanel
        End Get
        Set(value As wPnlRes)
            _sixthPanel = value
        End Set
    End Property
    ''' <summary>
    ''' Maps a panel number to the panel result used as the one below it, with a mapping that
    ''' depends on intPasses. One pass always gives PanelA. For 2 passes, panel 1 maps to B and any
    ''' other to A. For 3 passes, 1 maps to C, 2 to B and others to A.
    ''' </summary>
    Public ReadOnly Property PnlBelow(ByVal intPnlID As Short) As wPnlRes
        Get
            With Me
                Select Case .intPasses
                    Case 1  'Fix for DCMBelowBelow

                        PnlBelow = .PanelA
                    Case 2
                        Select Case intPnlID
                            Case 1
                                PnlBelow = .PanelB
                            Case Else
                                PnlBelow = .PanelA
                        End Select
                    Case 3
                        Select Case intPnlID
                            Case 1
                                PnlBelow = .PanelC
                            Case 2
                                PnlBelow = .PanelB
                            Case Else
                                PnlBelow = .PanelA
                        End Select
                    ' Example: with 4 passes, panel 2 maps to PanelD and any number other than 1
                    ' to 3 maps to PanelB.
                    Case 4
                        Select Case intPnlID
                            Case 1
                                PnlBelow = .PanelC
                            Case 2
                                PnlBelow = .PanelD
                            Case 3
                                PnlBelow = .PanelA
                            Case Else
                                PnlBelow = .PanelB
                        End Select
                    ' Used for any intPasses other than 1 to 4: 1 maps to D, 2 to E, 3 to F, 4 to
                    ' A, 5 to B and any other number to C.
                    Case Else
                        Select Case intPnlID
                            Case 1
                                PnlBelow = .PanelD
                            Case 2
                                PnlBelow = .PanelE
                            Case 3
                                PnlBelow = .PanelF
                            Case 4
                                PnlBelow = .PanelA
                            Case 5
                                PnlBelow = .PanelB
                            Case Else
                                PnlBelow = .PanelC
                        End Select
                End Select
            End With
        End Get
    End Property

    ''' <summary>
    ''' Downcomer results; isFinalResultSFTROK decides from the pass count which of these four are
    ''' consulted.
    ''' </summary>
    Public Property DcmSide As wDcmRes
        Get
            Return _dcm1Res
        End Get
        Set(value As wDcmRes)
            _dcm1Res = value
        End Set
    End Property
    Public Property DcmCenter As wDcmRes
        Get
            Return _dcm3Res
        End Get
        Set(value As wDcmRes)
            _dcm3Res = value
        End Set
    End Property
    Public Property DcmOffCenter As wDcmRes
        Get
            Return _dcm2Res
        End Get
        Set(value As wDcmRes)
            _dcm2Res = value
        End Set
    End Property
    Public Property DcmOffSide As wDcmRes
        Get
            Return _dcmDefaultRes
        End Get
        Set(value As wDcmRes)
            _dcmDefaultRes = value
        End Set
    End Property

    ''' <summary>
    ''' Liquid-weighted bypass percentage. Each active panel's percent times its liquid GPM gives
    ''' bypassed GPM; the sum is divided by the zone's liquid GPM. Example: A at 10% of 100 GPM and
    ''' B at 20% of 300 GPM give 10 + 60 = 70; with a zone LiqRateGPM of 400 the result is 17.5%.
    ''' </summary>
    Public ReadOnly Property MSDpctBypassFinal As Double
        Get
            Dim dblSum As Double
            With Me

                dblSum = .PanelA.MSDpctBypassFinal * .PanelA.LiqRateGPM / 100.0

                If ._passCount > 1 Then dblSum += .PanelB.MSDpctBypassFinal * .PanelB.LiqRateGPM / 100.0
                If ._passCount > 2 Then dblSum += .PanelC.MSDpctBypassFinal * .PanelC.LiqRateGPM / 100.0
                If ._passCount > 3 Then dblSum += .PanelD.MSDpctBypassFinal * .PanelD.LiqRateGPM / 100.0
                If ._passCount > 4 Then
                    dblSum += .PanelE.MSDpctBypassFinal * .PanelE.LiqRateGPM / 100.0
                    dblSum += .PanelF.MSDpctBypassFinal * .PanelF.LiqRateGPM / 100.0
                End If

                ' The denominator is the zone rate computed from VapRateKgHr-style inputs
                ' (LiqRateKgHr and LiqDensKgM3), not the sum of panel GPMs, so the two need not
                ' agree. A zero zone rate, including zero liquid density, returns 0.
                If .LiqRateGPM > 0 Then
                    MSDpctBypassFinal = dblSum / .LiqRateGPM * 100.0
                Else
                    MSDpctBypassFinal = 0
                End If
            End With
        End Get
    End Property

    ''' <summary>
    ''' Takes the maximum over the active panels; PanelE and PanelF are compared only when intPasses
    ''' exceeds 4. The getters of PanelB to PanelD still run for smaller pass counts because And
    ''' does not short-circuit.
    ''' </summary>
    Public ReadOnly Property AvgFrothDensFinal As Double
        Get
            With Me

                Dim dblMaxFrothDens As Double

                dblMaxFrothDens = .PanelA.AvgFrothDensFinal
                If .intPasses > 1 And dblMaxFrothDens < .PanelB.AvgFrothDensFinal Then dblMaxFrothDens = .PanelB.AvgFrothDensFinal
                If .intPasses > 2 And dblMaxFrothDens < .PanelC.AvgFrothDensFinal Then dblMaxFrothDens = .PanelC.AvgFrothDensFinal
                If .intPasses > 3 And dblMaxFrothDens < .PanelD.AvgFrothDensFinal Then dblMaxFrothDens = .PanelD.AvgFrothDensFinal
                If .intPasses > 4 Then
                    If dblMaxFrothDens < .PanelE.AvgFrothDensFinal Then dblMaxFrothDens = .PanelE.AvgFrothDensFinal
                    If dblMaxFrothDens < .PanelF.AvgFrothDensFinal Then dblMaxFrothDens = .PanelF.AvgFrothDensFinal
                End If

                AvgFrothDensFinal = dblMaxFrothDens

            End With
        End Get
    End Property
    ''' <summary>
    ''' Same maximum-over-active-panels rule as AvgFrothDensFinal, applied to bottom froth density.
    ''' </summary>
    Public ReadOnly Property BtmFrothDensFinal As Double
        Get
            With Me

                Dim dblMaxFrothDens As Double

                dblMaxFrothDens = .PanelA.BtmFrothDensFinal
                If .intPasses > 1 And dblMaxFrothDens < .PanelB.BtmFrothDensFinal Then dblMaxFrothDens = .PanelB.BtmFrothDensFinal
                If .intPasses > 2 And dblMaxFrothDens < .PanelC.BtmFrothDensFinal Then dblMaxFrothDens = .PanelC.BtmFrothDensFinal
                If .intPasses > 3 And dblMaxFrothDens < .PanelD.BtmFrothDensFinal Then dblMaxFrothDens = .PanelD.BtmFrothDensFinal
                If .intPasses > 4 Then
                    If dblMaxFrothDens < .PanelE.BtmFrothDensFinal Then dblMaxFrothDens = .PanelE.BtmFrothDensFinal
                    If dblMaxFrothDens < .PanelF.BtmFrothDensFinal Then dblMaxFrothDens = .PanelF.BtmFrothDensFinal
                End If

                BtmFrothDensFinal = dblMaxFrothDens

            End With
        End Get
    End Property
    ''' <summary>
    ''' Same maximum rule, applied to total froth height.
    ''' </summary>
    Public ReadOnly Property TotalFrothHtFinal As Double
        Get
            With Me

                Dim dblMaxTotalFrothHt As Double

                dblMaxTotalFrothHt = .PanelA.TotalFrothHtFinal
                If .intPasses > 1 And dblMaxTotalFrothHt < .PanelB.TotalFrothHtFinal Then dblMaxTotalFrothHt = .PanelB.TotalFrothHtFinal
                If .intPasses > 2 And dblMaxTotalFrothHt < .PanelC.TotalFrothHtFinal Then dblMaxTotalFrothHt = .PanelC.TotalFrothHtFinal
                If .intPasses > 3 And dblMaxTotalFrothHt < .PanelD.TotalFrothHtFinal Then dblMaxTotalFrothHt = .PanelD.TotalFrothHtFinal
                If .intPasses > 4 Then
                    If dblMaxTotalFrothHt < .PanelE.TotalFrothHtFinal Then dblMaxTotalFrothHt = .PanelE.TotalFrothHtFinal
                    If dblMaxTotalFrothHt < .PanelF.TotalFrothHtFinal Then dblMaxTotalFrothHt = .PanelF.TotalFrothHtFinal
                End If

                TotalFrothHtFinal = dblMaxTotalFrothHt

            End With
        End Get
    End Property

    ''' <summary>
    ''' The side downcomer is always checked, the center one only for 2, 4 or 6 passes, the
    ''' off-center one above 2 passes and the off-side one above 4. Example: 3 passes check side and
    ''' off-center; 5 passes check side, off-center and off-side; 6 check all four.
    ''' </summary>
    Public ReadOnly Property isFinalResultSFTROK As Boolean
        Get
            With Me
                isFinalResultSFTROK = .DcmSide.isFinalResultSFTROK

                If ._passCount = 2 Or ._passCount = 4 Or ._passCount = 6 Then
                    If Not .DcmCenter.isFinalResultSFTROK Then isFinalResultSFTROK = False
                End If

                If ._passCount > 2 Then
                    If Not .DcmOffCenter.isFinalResultSFTROK Then isFinalResultSFTROK = False
                End If

                If ._passCount > 4 Then
                    If Not .DcmOffSide.isFinalResultSFTROK Then isFinalResultSFTROK = False
                End If
            End With
        End Get
    End Property
    ''' <summary>
    ''' Stored in ft/s; CFactorSep below is derived from it on each read.
    ''' </summary>
    Public Property CFactorSepFtS As Double
        Get
            Return _hydraulicValue53
        End Get
        Set(value As Double)
            _hydraulicValue53 = value
        End Set
    End Property

    ''' <summary>
    ''' Multiplies the stored value by MtoFtCFac, then divides by CFactorConversionFactor.
    ''' </summary>
    Public ReadOnly Property CFactorSep As Double
        Get
            Return CFactorSepFtS() * _unitConversion.MtoFtCFac / _unitConversion.CFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' This and the flood percentages below are plain stored values with no logic here.
    ''' </summary>
    Public Property PctFloodUFVNIFT As Double
        Get
            Return _hydraulicValue54
        End Get
        Set(value As Double)
            _hydraulicValue54 = value
        End Set
    End Property
    Public Property PctFloodUFVNIFT15 As Double
        Get
            Return _hydraulicValue55
        End Get
        Set(value As Double)
            _hydraulicValue55 = value
        End Set
    End Property
    Public Property PctFloodUFVNIFT35 As Double
        Get
            Return _hydraulicValue56
        End Get
        Set(value As Double)
            _hydraulicValue56 = value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod As Double
        Get
            Return _hydraulicValue57
        End Get
        Set(value As Double)
            _hydraulicValue57 = value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod15 As Double
        Get
            Return _hydraulicValue58
        End Get
        Set(value As Double)
            _hydraulicValue58 = value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod35 As Double
        Get
            Return _hydraulicValue59
        End Get
        Set(value As Double)
            _hydraulicValue59 = value
        End Set
    End Property
    Public Property PctFloodLowLiquid As Double
        Get
            Return _hydraulicValue60
        End Get
        Set(value As Double)
            _hydraulicValue60 = value
        End Set
    End Property
End Class
End Namespace
