' Turns the per-panel results of a tray zone into zone-level values, choosing which panels to
' combine from _passCount. Three patterns recur. Some properties average a pair of panels chosen
' by pass count. Some take the largest value across the active panels, and one takes the smallest.
' Properties without the M suffix read their M counterpart and divide by a factor from
' _unitConversion, so both forms give the same number in different units. Write-only setters store
' values in fields that matching getters scale later, so each setter must run before its getter is
' read.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports AlleRio
Imports VelteRio

Namespace KGTrayCalcDesign
Partial Public Class TrDZone

#Region "Member Variables"

    'Unit conversion object
    'Number of Panels Evaluated

#End Region

#Region "Properties"

    ''' <summary>
    ''' Averages two panels chosen by pass count rather than all active panels. With two passes and
    ''' panels at 40 and 60 the result is 50. Three or four passes pair panel 1 with panel 3, and
    ''' six passes pair panel 1 with panel 4.
    ''' </summary>
    Public ReadOnly Property PDropDryMStd() As Double
        Get
            ' A pass count with no Case arm, such as fivepnl, matches nothing, so the property
            ' returns the Double default of 0.
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropDryMStd = _firstPanel.PDropDryMStd
                Case EnumPnls.twopnl
                    PDropDryMStd = (_firstPanel.PDropDryMStd + _secondPanel.PDropDryMStd) / 2
                ' Three and four passes share one arm, so panels 2 and 4 never enter this average.
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    PDropDryMStd = (_firstPanel.PDropDryMStd + _thirdPanel.PDropDryMStd) / 2
                Case EnumPnls.sixpnl
                    PDropDryMStd = (_firstPanel.PDropDryMStd + _fourthPanel.PDropDryMStd) / 2
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Divides the internal minimum by TrayPDropConversionFactor. Because this is Double division,
    ''' a zero factor gives Infinity or NaN rather than an exception.
    ''' </summary>
    Public ReadOnly Property SlotSealFRI() As Double
        Get
            SlotSealFRI = SlotSealFRIM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Unlike its neighbours, this takes the smallest value across the active panels. With three
    ''' passes and panels at 12, 9 and 15, the seed of 12 drops to 9 and stays there.
    ''' </summary>
    Public ReadOnly Property SlotSealFRIM() As Double
        Get
            Dim daTemp As Double

            ' Panel 1 seeds the running minimum because every pass count uses it.
            daTemp = _firstPanel.SlotSealFRIM
            ' Nested Ifs mean a panel beyond the pass count is never read, so unused panels may
            ' stay unassigned. All active panels, up to the sixth, are compared.
            If _passCount > EnumPnls.onepnl Then
                If daTemp > _secondPanel.SlotSealFRIM Then
                    daTemp = _secondPanel.SlotSealFRIM
                End If
            End If
            If _passCount > EnumPnls.twopnl Then
                If daTemp > _thirdPanel.SlotSealFRIM Then
                    daTemp = _thirdPanel.SlotSealFRIM
                End If
            End If
            If _passCount > EnumPnls.threepnl Then
                If daTemp > _fourthPanel.SlotSealFRIM Then
                    daTemp = _fourthPanel.SlotSealFRIM
                End If
            End If
            If _passCount > EnumPnls.fourpnl Then
                If daTemp > _fifthPanel.SlotSealFRIM Then
                    daTemp = _fifthPanel.SlotSealFRIM
                End If
            End If
            If _passCount > EnumPnls.fivepnl Then
                If daTemp > _sixthPanel.SlotSealFRIM Then
                    daTemp = _sixthPanel.SlotSealFRIM
                End If
            End If
            SlotSealFRIM = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Output form of ZeroSealPDropM, found by dividing by the tray pressure-drop factor.
    ''' </summary>
    Public ReadOnly Property ZeroSealPDrop() As Double
        Get
            ZeroSealPDrop = ZeroSealPDropM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Uses the same panel pairing as PDropDryMStd, so the same pass counts fall through to 0.
    ''' </summary>
    Public ReadOnly Property ZeroSealPDropM() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    ZeroSealPDropM = _firstPanel.ZeroSealPDropM
                Case EnumPnls.twopnl
                    ZeroSealPDropM = (_firstPanel.ZeroSealPDropM + _secondPanel.ZeroSealPDropM) / 2
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    ZeroSealPDropM = (_firstPanel.ZeroSealPDropM + _thirdPanel.ZeroSealPDropM) / 2
                Case EnumPnls.sixpnl
                    ZeroSealPDropM = (_firstPanel.ZeroSealPDropM + _fourthPanel.ZeroSealPDropM) / 2
            End Select
        End Get
    End Property

    Public ReadOnly Property PDropUDFC() As Double
        Get
            ' Same unit conversion as the other tray pressure-drop outputs.
            PDropUDFC = PDropUDFCM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest value across the active panels. Each test uses And, which evaluates both
    ''' operands, so every panel up to the sixth is read on every call. The pass-count test only
    ''' decides whether a panel's value may replace the running maximum.
    ''' </summary>
    Public ReadOnly Property PDropUDFCM() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.PDropUDFCM

            ' With two passes and panels at 0.8 and 1.1, the 1.1 replaces the seed. With one pass,
            ' the seed of 0.8 stands whatever panel 2 holds.
            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.PDropUDFCM Then
                daTemp = _secondPanel.PDropUDFCM
            End If
            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.PDropUDFCM Then
                daTemp = _thirdPanel.PDropUDFCM
            End If
            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.PDropUDFCM Then
                daTemp = _fourthPanel.PDropUDFCM
            End If
            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.PDropUDFCM Then
                daTemp = _fifthPanel.PDropUDFCM
            End If
            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.PDropUDFCM Then
                daTemp = _sixthPanel.PDropUDFCM
            End If
            PDropUDFCM = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Averages a reference pressure drop over the same panel pairs as the other averaged
    ''' properties.
    ''' </summary>
    Public ReadOnly Property PDropMFinalRef() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropMFinalRef = _firstPanel.PDropMFinalRef
                Case EnumPnls.twopnl
                    PDropMFinalRef = (_firstPanel.PDropMFinalRef + _secondPanel.PDropMFinalRef) / 2
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    PDropMFinalRef = (_firstPanel.PDropMFinalRef + _thirdPanel.PDropMFinalRef) / 2
                Case EnumPnls.sixpnl
                    PDropMFinalRef = (_firstPanel.PDropMFinalRef + _fourthPanel.PDropMFinalRef) / 2
            End Select
        End Get
    End Property

    Public ReadOnly Property PDropFinalRef() As Double
        Get
            ' Converts the averaged internal reference value to output units.
            PDropFinalRef = PDropMFinalRef / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Averages the final internal pressure drop per pass count. PDropFinal, PDropAbs and
    ''' PDropAbsFinal all derive from this value.
    ''' </summary>
    Public ReadOnly Property PDropMFinal() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropMFinal = _firstPanel.PDropMFinal
                Case EnumPnls.twopnl
                    PDropMFinal = (_firstPanel.PDropMFinal + _secondPanel.PDropMFinal) / 2
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    PDropMFinal = (_firstPanel.PDropMFinal + _thirdPanel.PDropMFinal) / 2
                Case EnumPnls.sixpnl
                    PDropMFinal = (_firstPanel.PDropMFinal + _fourthPanel.PDropMFinal) / 2
            End Select
        End Get
    End Property

    Public ReadOnly Property PDropFinal() As Double
        Get
            ' Output-unit form of PDropMFinal.
            PDropFinal = PDropMFinal / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Each panel call receives LiqDensKgM3, so the result changes with the zone's liquid density.
    ''' For three, four and six passes, it takes the largest of several panel averages instead of
    ''' one fixed pair.
    ''' </summary>
    Public ReadOnly Property PDropVSHFinal() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropVSHFinal = _firstPanel.PDropVSHFinal(LiqDensKgM3)
                Case EnumPnls.twopnl
                    PDropVSHFinal = (_firstPanel.PDropVSHFinal(LiqDensKgM3) + _secondPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                Case EnumPnls.threepnl
                    'maximum of combination 1+3 or 2
                    Dim dTemp As Double
                    ' With panel 1 at 30 and panel 3 at 50, the pair averages 40. If panel 2 gives
                    ' 45, then 45 is returned.
                    dTemp = (_firstPanel.PDropVSHFinal(LiqDensKgM3) + _thirdPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    If dTemp < _secondPanel.PDropVSHFinal(LiqDensKgM3) Then dTemp = _secondPanel.PDropVSHFinal(LiqDensKgM3)
                    PDropVSHFinal = dTemp
                Case EnumPnls.fourpnl
                    'maximum of combination 1+3 or 2+4
                    Dim dTemp As Double
                    ' Two averages compete: panels 1 and 3 against panels 2 and 4. The larger one
                    ' wins.
                    dTemp = (_firstPanel.PDropVSHFinal(LiqDensKgM3) + _thirdPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    If dTemp < (_secondPanel.PDropVSHFinal(LiqDensKgM3) + _fourthPanel.PDropVSHFinal(LiqDensKgM3)) / 2 Then _
                        dTemp = (_secondPanel.PDropVSHFinal(LiqDensKgM3) + _fourthPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    PDropVSHFinal = dTemp
                Case EnumPnls.sixpnl
                    'maximum of combination 1+4, 2+5 or 3+6
                    Dim dTemp As Double
                    ' The six panels form three pairs three apart (1+4, 2+5, 3+6), and the largest
                    ' pair average is kept.
                    dTemp = (_firstPanel.PDropVSHFinal(LiqDensKgM3) + _fourthPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    If dTemp < (_secondPanel.PDropVSHFinal(LiqDensKgM3) + _fifthPanel.PDropVSHFinal(LiqDensKgM3)) / 2 Then _
                        dTemp = (_secondPanel.PDropVSHFinal(LiqDensKgM3) + _fifthPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    If dTemp < (_thirdPanel.PDropVSHFinal(LiqDensKgM3) + _sixthPanel.PDropVSHFinal(LiqDensKgM3)) / 2 Then _
                        dTemp = (_thirdPanel.PDropVSHFinal(LiqDensKgM3) + _sixthPanel.PDropVSHFinal(LiqDensKgM3)) / 2
                    PDropVSHFinal = dTemp
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Averages over the same pairs as PDropMFinal. PDropSF and PDropSFAbs both derive from it.
    ''' </summary>
    Public ReadOnly Property PDropMSF() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropMSF = _firstPanel.PDropMSF
                Case EnumPnls.twopnl
                    PDropMSF = (_firstPanel.PDropMSF + _secondPanel.PDropMSF) / 2
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    PDropMSF = (_firstPanel.PDropMSF + _thirdPanel.PDropMSF) / 2
                Case EnumPnls.sixpnl
                    PDropMSF = (_firstPanel.PDropMSF + _fourthPanel.PDropMSF) / 2
            End Select
        End Get
    End Property

    Public ReadOnly Property PDropSF() As Double
        Get
            ' Output-unit form of PDropMSF.
            PDropSF = PDropMSF / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropSFAbs() As Double
        Get
            ' Absolute form. It first divides by a factor that depends on liquid density, then by
            ' the absolute pressure-drop factor, so the order of the two divisions does not change
            ' the result.
            PDropSFAbs = PDropMSF / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropAbs() As Double
        Get
            ' Uses the same formula as PDropAbsFinal, so the two always return equal values.
            PDropAbs = PDropMFinal / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Averages over the same pairs as the other pass-count averages.
    ''' </summary>
    Public ReadOnly Property PDropMTR123() As Double
        Get
            Select Case _passCount
                Case EnumPnls.onepnl
                    PDropMTR123 = _firstPanel.PDropMTR123
                Case EnumPnls.twopnl
                    PDropMTR123 = (_firstPanel.PDropMTR123 + _secondPanel.PDropMTR123) / 2
                Case EnumPnls.threepnl, EnumPnls.fourpnl
                    PDropMTR123 = (_firstPanel.PDropMTR123 + _thirdPanel.PDropMTR123) / 2
                Case EnumPnls.sixpnl
                    PDropMTR123 = (_firstPanel.PDropMTR123 + _fourthPanel.PDropMTR123) / 2
            End Select
        End Get
    End Property

    Public ReadOnly Property PDropTR123() As Double
        Get
            ' Output-unit form of PDropMTR123.
            PDropTR123 = PDropMTR123 / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropUFAbs() As Double
        Get
            ' Reads _hydraulicValue10 directly rather than the panels, so it reflects whatever was
            ' last stored in that field. The two properties below do the same with fields 11 and
            ' 12.
            PDropUFAbs = _hydraulicValue10 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDrop15UFAbs() As Double
        Get
            PDrop15UFAbs = _hydraulicValue11 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDrop35UFAbs() As Double
        Get
            PDrop35UFAbs = _hydraulicValue12 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

#End Region

#Region "Additional Properties"

    Public WriteOnly Property VapStaticHeadIn() As Double
        Set(ByVal Value As Double)
            ' Stores the value as given, with no unit conversion applied.
            _hydraulicValue67 = Value
        End Set
    End Property

    'Absolute total tray press. drop for governing panel
    Public ReadOnly Property PDropAbsFinal() As Double
        Get
            ' Divides the averaged final pressure drop by the density-dependent factor and then by
            ' the absolute factor.
            PDropAbsFinal = PDropMFinal / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property LiqLoadAA() As Double
        Get
            ' Only panels A and B carry this load, so the second panel is read only above one
            ' pass.
            Dim daTemp As Double
            daTemp = _firstPanel.LiqLoadAA
            If _passCount > EnumPnls.onepnl AndAlso daTemp < _secondPanel.LiqLoadAA Then
                daTemp = _secondPanel.LiqLoadAA
            End If
            LiqLoadAA = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest design vapour velocity across the panels. As with the other And chains,
    ''' each panel's value is read even when the pass count excludes it.
    ''' </summary>
    Public ReadOnly Property VapDesVelocM() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.VapDesVelocM

            ' With two passes and velocities of 2.0 and 2.4, the second panel's 2.4 becomes the
            ' result.
            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.VapDesVelocM Then
                daTemp = _secondPanel.VapDesVelocM
            End If

            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.VapDesVelocM Then
                daTemp = _thirdPanel.VapDesVelocM
            End If

            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.VapDesVelocM Then
                daTemp = _fourthPanel.VapDesVelocM
            End If

            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.VapDesVelocM Then
                daTemp = _fifthPanel.VapDesVelocM
            End If

            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.VapDesVelocM Then
                daTemp = _sixthPanel.VapDesVelocM
            End If

            VapDesVelocM = daTemp
        End Get
    End Property

    'used for output, converted to appropriate units
    Public ReadOnly Property VapDesVeloc() As Double
        Get
            ' Converts the governing velocity using DesVelocityConversionFactor, not the
            ' pressure-drop factor.
            VapDesVeloc = VapDesVelocM / _unitConversion.DesVelocityConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Returns the largest panel value. With three passes and panels at 0.10, 0.14 and 0.12, the
    ''' 0.14 from panel 2 replaces the seed, and panel 3 does not exceed it.
    ''' </summary>
    Public ReadOnly Property CFactor() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.CFactor
            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.CFactor Then
                daTemp = _secondPanel.CFactor
            End If
            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.CFactor Then
                daTemp = _thirdPanel.CFactor
            End If
            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.CFactor Then
                daTemp = _fourthPanel.CFactor
            End If
            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.CFactor Then
                daTemp = _fifthPanel.CFactor
            End If
            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.CFactor Then
                daTemp = _sixthPanel.CFactor
            End If
            CFactor = daTemp
        End Get
    End Property

    'used for output, converted to appopriate units
    Public ReadOnly Property OverallFFactor() As Double
        Get
            ' Reads the field set through FFactorFtS, which is already scaled on entry, and
            ' divides it by FFactorConversionFactor.
            OverallFFactor = _hydraulicValue06 / _unitConversion.FFactorConversionFactor
        End Get
    End Property

    'used for output, converted to appopriate units
    Public ReadOnly Property OverallCFactor() As Double
        Get
            ' Reads the stored _cFactorFtS rather than the panels, so it can differ from the
            ' CFactor maximum.
            OverallCFactor = _cFactorFtS / _unitConversion.CFactorConversionFactor
        End Get
    End Property

    'sets the value in code (FPS)
    Public WriteOnly Property CsWeepUFFtS() As Double
        Set(ByVal Value As Double)
            ' Stores the raw value. CsWeepUF applies both conversion factors later, on every read.
            _csWeepUFFtSValue = Value
        End Set
    End Property

    'converts the value to the appropriate units
    Public ReadOnly Property CsWeepUF() As Double
        Get
            ' Multiplies by MtoFtCFac before dividing by CFactorConversionFactor. The value stays
            ' 0 until CsWeepUFFtS has been set.
            CsWeepUF = _csWeepUFFtSValue * _unitConversion.MtoFtCFac / _unitConversion.CFactorConversionFactor
        End Get
    End Property

    'sets the value in code (FPS)
    Public WriteOnly Property CsWeepUF15FtS() As Double
        Set(ByVal Value As Double)
            ' Raw value, converted later by CsWeepUF15.
            _csWeepUF15FtSValue = Value
        End Set
    End Property

    'converts the value to the appropriate units
    Public ReadOnly Property CsWeepUF15() As Double
        Get
            ' Uses the same two-factor conversion as CsWeepUF, applied to its own stored field.
            CsWeepUF15 = _csWeepUF15FtSValue * _unitConversion.MtoFtCFac / _unitConversion.CFactorConversionFactor
        End Get
    End Property

    'sets the value in code (FPS)
    Public WriteOnly Property CsWeepUF35FtS() As Double
        Set(ByVal Value As Double)
            ' Raw value, converted later by CsWeepUF35.
            _csWeepUF35FtSValue = Value
        End Set
    End Property

    'converts the value to the appropriate units
    Public ReadOnly Property CsWeepUF35() As Double
        Get
            ' Uses the same two-factor conversion, applied to the field set by CsWeepUF35FtS.
            CsWeepUF35 = _csWeepUF35FtSValue * _unitConversion.MtoFtCFac / _unitConversion.CFactorConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest value across the active panels, seeded from panel 1.
    ''' </summary>
    Public ReadOnly Property CbAt10SFNew() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.CbAt10SFNew

            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.CbAt10SFNew Then
                daTemp = _secondPanel.CbAt10SFNew
            End If

            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.CbAt10SFNew Then
                daTemp = _thirdPanel.CbAt10SFNew
            End If

            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.CbAt10SFNew Then
                daTemp = _fourthPanel.CbAt10SFNew
            End If

            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.CbAt10SFNew Then
                daTemp = _fifthPanel.CbAt10SFNew
            End If

            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.CbAt10SFNew Then
                daTemp = _sixthPanel.CbAt10SFNew
            End If
            CbAt10SFNew = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest value across the active panels, in the same way as CbAt10SFNew.
    ''' </summary>
    Public ReadOnly Property CbAt50SFNew() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.CbAt50SFNew

            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.CbAt50SFNew Then
                daTemp = _secondPanel.CbAt50SFNew
            End If
            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.CbAt50SFNew Then
                daTemp = _thirdPanel.CbAt50SFNew
            End If
            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.CbAt50SFNew Then
                daTemp = _fourthPanel.CbAt50SFNew
            End If
            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.CbAt50SFNew Then
                daTemp = _fifthPanel.CbAt50SFNew
            End If
            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.CbAt50SFNew Then
                daTemp = _sixthPanel.CbAt50SFNew
            End If
            CbAt50SFNew = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest value across the active panels, so the most heavily loaded panel governs.
    ''' </summary>
    Public ReadOnly Property CbAtDCFlood() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.CbAtDCFlood

            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.CbAtDCFlood Then
                daTemp = _secondPanel.CbAtDCFlood
            End If
            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.CbAtDCFlood Then
                daTemp = _thirdPanel.CbAtDCFlood
            End If
            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.CbAtDCFlood Then
                daTemp = _fourthPanel.CbAtDCFlood
            End If
            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.CbAtDCFlood Then
                daTemp = _fifthPanel.CbAtDCFlood
            End If
            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.CbAtDCFlood Then
                daTemp = _sixthPanel.CbAtDCFlood
            End If
            CbAtDCFlood = daTemp
        End Get
    End Property

    ''' <summary>
    ''' Keeps the largest liquid load across up to six panels. By contrast, LiqLoadAA looks only at
    ''' the first two.
    ''' </summary>
    Public ReadOnly Property LLoadAtDCFlood() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.LLoadAtDCFlood

            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.LLoadAtDCFlood Then
                daTemp = _secondPanel.LLoadAtDCFlood
            End If

            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.LLoadAtDCFlood Then
                daTemp = _thirdPanel.LLoadAtDCFlood
            End If

            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.LLoadAtDCFlood Then
                daTemp = _fourthPanel.LLoadAtDCFlood
            End If

            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.LLoadAtDCFlood Then
                daTemp = _fifthPanel.LLoadAtDCFlood
            End If

            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.LLoadAtDCFlood Then
                daTemp = _sixthPanel.LLoadAtDCFlood
            End If
            LLoadAtDCFlood = daTemp
        End Get
    End Property

    Public WriteOnly Property FFactorFtS() As Double
        Set(ByVal Value As Double)
            ' Scales the value by a fixed multiplier before storing it, so setting 1.0 stores
            ' 1.219909. OverallFFactor then divides that stored value by its own factor.
            _hydraulicValue06 = Value * 1.219909
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest panel value, following the same And chain as the other maximum
    ''' properties.
    ''' </summary>
    Public ReadOnly Property FSValve() As Double
        Get
            Dim daTemp As Double

            daTemp = _firstPanel.FSValve

            If _passCount > EnumPnls.onepnl And daTemp < _secondPanel.FSValve Then
                daTemp = _secondPanel.FSValve
            End If
            If _passCount > EnumPnls.twopnl And daTemp < _thirdPanel.FSValve Then
                daTemp = _thirdPanel.FSValve
            End If
            If _passCount > EnumPnls.threepnl And daTemp < _fourthPanel.FSValve Then
                daTemp = _fourthPanel.FSValve
            End If
            If _passCount > EnumPnls.fourpnl And daTemp < _fifthPanel.FSValve Then
                daTemp = _fifthPanel.FSValve
            End If
            If _passCount > EnumPnls.fivepnl And daTemp < _sixthPanel.FSValve Then
                daTemp = _sixthPanel.FSValve
            End If
            FSValve = daTemp
        End Get
    End Property
#End Region

End Class
End Namespace
