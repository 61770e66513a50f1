' Holds the hydraulic results of one tray design zone and converts them between stored units and
' display units. Most setters store a value as given, or scale it once, and most getters divide by
' a `_unitConversion` factor, so the stored field stays in one unit and only reads change with the
' display unit system. Many results come in three parallel forms: a base form and forms with the
' suffixes 15 and 35, each kept in its own field. Other properties combine the results of up to
' six panel objects, gated by a pass count, by taking a maximum or by combining flags with AND or
' OR. Pressure-drop setters scale by `PDropmmHgCfac(LiqDensKgM3)` at the moment of the write, so
' the liquid density should be in place before those values are written.
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDZone

    Delegate Sub UpdHydraulicsEventHandler()

    ''' <summary>
    ''' The flood percentages are stored and returned unchanged, with no unit conversion, so the
    ''' caller sets and reads the same number.
    ''' </summary>
    Public Property PctFloodUF2 As Double
        Get
            Return _hydraulicValue61
        End Get
        Set(value As Double)
            _hydraulicValue61 = value
        End Set
    End Property

    Public Property PctFloodUF215 As Double
        Get
            Return _hydraulicValue62
        End Get
        Set(value As Double)
            _hydraulicValue62 = value
        End Set
    End Property

    Public Property PctFloodUF235 As Double
        Get
            Return _hydraulicValue63
        End Get
        Set(value As Double)
            _hydraulicValue63 = value
        End Set
    End Property

    Public Property PctFloodUFDRC As Double
        Get
            Return _hydraulicValue64
        End Get
        Set(value As Double)
            _hydraulicValue64 = value
        End Set
    End Property

    Public Property PctFloodUFDRC15 As Double
        Get
            Return _hydraulicValue65
        End Get
        Set(value As Double)
            _hydraulicValue65 = value
        End Set
    End Property

    Public Property PctFloodUFDRC35 As Double
        Get
            Return _hydraulicValue66
        End Get
        Set(value As Double)
            _hydraulicValue66 = value
        End Set
    End Property

    ''' <summary>
    ''' Divides the stored pressure drop by the tray pressure-drop factor to give display units. The
    ''' field is written through `PDropUFM` or `PDropUFMMHg`, which have already scaled it by the
    ''' density-dependent factor.
    ''' </summary>
    Public ReadOnly Property PDropUF As Double
        Get
            Return _hydraulicValue10 / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same conversion as `PDropUF`, applied to the field written by `PDrop15UFM`.
    ''' </summary>
    Public ReadOnly Property PDropUF15 As Double
        Get
            Return _hydraulicValue11 / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same conversion as `PDropUF`, applied to the field written by `PDrop35UFM`.
    ''' </summary>
    Public ReadOnly Property PDropUF35 As Double
        Get
            Return _hydraulicValue12 / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The setter multiplies its input by the density-dependent factor, but the getter returns the
    ''' stored product, so a read does not give back the written value unless that factor is 1. For
    ''' example, with a factor of 2, writing 5 stores 10, and `PDropUFM` then reads 10.
    ''' </summary>
    Public Property PDropUFM As Double
        Get
            Return _hydraulicValue10
        End Get
        Set(value As Double)
            ' The factor is evaluated with the density current at the time of the write, so a
            ' later change of `LiqDensKgM3` does not rescale the stored value.
            _hydraulicValue10 = value * _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the stored value is read back through `PDropUF15` or `PDropUFVSHAbs15`.
    ''' </summary>
    Public WriteOnly Property PDrop15UFM As Double
        Set(value As Double)
            _hydraulicValue11 = value * _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the stored value is read back through `PDropUF35` or `PDropUFVSHAbs35`.
    ''' </summary>
    Public WriteOnly Property PDrop35UFM As Double
        Set(value As Double)
            _hydraulicValue12 = value * _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored, already-scaled wet pressure drop. `PDropWetUFmmHg` divides the same
    ''' field back by the density factor.
    ''' </summary>
    Public ReadOnly Property PDropWetUFM As Double
        Get
            Return _hydraulicValue13
        End Get
    End Property

    ''' <summary>
    ''' Multiplies on set and divides on get by the same density-dependent factor, so the written
    ''' value reads back unchanged as long as `LiqDensKgM3` has not changed in between.
    ''' </summary>
    Public Property PDropWetUFmmHg As Double
        Get
            Return _hydraulicValue13 / _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Get
        Set(value As Double)
            _hydraulicValue13 = value * _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' The clear liquid heights are stored raw through the `ClearLiqHtM` properties; these
    ''' read-only forms divide by `HeightConversionFactor` for display.
    ''' </summary>
    Public ReadOnly Property ClearLiqHt As Double
        Get
            Return _clearLiqHtM / _unitConversion.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property ClearLiqHt15 As Double
        Get
            Return _clearLiqHtM15 / _unitConversion.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property ClearLiqHt35 As Double
        Get
            Return _clearLiqHtM35 / _unitConversion.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Raw accessors with no conversion; the display forms above read from these same fields.
    ''' </summary>
    Public Property ClearLiqHtM As Double
        Get
            Return _clearLiqHtM
        End Get
        Set(value As Double)
            _clearLiqHtM = value
        End Set
    End Property

    Public Property ClearLiqHtM15 As Double
        Get
            Return _clearLiqHtM15
        End Get
        Set(value As Double)
            _clearLiqHtM15 = value
        End Set
    End Property

    Public Property ClearLiqHtM35 As Double
        Get
            Return _clearLiqHtM35
        End Get
        Set(value As Double)
            _clearLiqHtM35 = value
        End Set
    End Property

    ''' <summary>
    ''' The turndown percentages are stored and returned without conversion.
    ''' </summary>
    Public Property PctTurnDownUF As Double
        Get
            Return _hydraulicValue17
        End Get
        Set(value As Double)
            _hydraulicValue17 = value
        End Set
    End Property

    Public Property PctTurnDownUF15 As Double
        Get
            Return _hydraulicValue18
        End Get
        Set(value As Double)
            _hydraulicValue18 = value
        End Set
    End Property

    Public Property PctTurnDownUF35 As Double
        Get
            Return _hydraulicValue19
        End Get
        Set(value As Double)
            _hydraulicValue19 = value
        End Set
    End Property

    ''' <summary>
    ''' The weep and blowing percentages are plain stored values with no conversion.
    ''' </summary>
    Public Property PctWeepLowLiquid As Double
        Get
            Return _hydraulicValue30
        End Get
        Set(value As Double)
            _hydraulicValue30 = value
        End Set
    End Property

    Public Property PctWeepUF As Double
        Get
            Return _hydraulicValue31
        End Get
        Set(value As Double)
            _hydraulicValue31 = value
        End Set
    End Property

    Public Property PctWeepUF15 As Double
        Get
            Return _hydraulicValue32
        End Get
        Set(value As Double)
            _hydraulicValue32 = value
        End Set
    End Property

    Public Property PctWeepUF35 As Double
        Get
            Return _hydraulicValue33
        End Get
        Set(value As Double)
            _hydraulicValue33 = value
        End Set
    End Property

    Public Property PctBlowUF As Double
        Get
            Return _hydraulicValue34
        End Get
        Set(value As Double)
            _hydraulicValue34 = value
        End Set
    End Property

    Public Property PctBlowVNIFT As Double
        Get
            Return _hydraulicValue35
        End Get
        Set(value As Double)
            _hydraulicValue35 = value
        End Set
    End Property

    ''' <summary>
    ''' Divides the stored liquid load by `LiqLoadConversionFactor`. `LiqLoadUFMHr` reads and writes
    ''' the same field without conversion.
    ''' </summary>
    Public ReadOnly Property LiqLoadUF As Double
        Get
            Return _hydraulicValue36 / _unitConversion.LiqLoadConversionFactor
        End Get
    End Property

    Public Property LiqLoadUFMHr As Double
        Get
            Return _hydraulicValue36
        End Get
        Set(value As Double)
            _hydraulicValue36 = value
        End Set
    End Property

    ''' <summary>
    ''' The louver liquid load is stored as given by `LiqLoadLouverUFM3Hr` and divided by the
    ''' volume-rate factor on read.
    ''' </summary>
    Public ReadOnly Property LiqLoadLouverUF As Double
        Get
            Return _hydraulicValue39 / _unitConversion.LiqVolRateConversionFactor
        End Get
    End Property

    Public WriteOnly Property LiqLoadLouverUFM3Hr As Double
        Set(value As Double)
            _hydraulicValue39 = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the raw value from `AnnularFFactorMS` and divides it by `FFactorConversionFactor` on
    ''' read.
    ''' </summary>
    Public ReadOnly Property AnnularFFactor As Double
        Get
            Return _annularFFactorMs / _unitConversion.FFactorConversionFactor
        End Get
    End Property

    Public WriteOnly Property AnnularFFactorMS As Double
        Set(value As Double)
            _annularFFactorMs = value
        End Set
    End Property

    ''' <summary>
    ''' The cylinder vapor load is stored as given and divided by `VapVolRateConversionFactor` on
    ''' read.
    ''' </summary>
    Public ReadOnly Property VapLoadCylUF As Double
        Get
            Return _hydraulicValue37 / _unitConversion.VapVolRateConversionFactor
        End Get
    End Property

    Public WriteOnly Property VapLoadCylUFM3Hr As Double
        Set(value As Double)
            _hydraulicValue37 = value
        End Set
    End Property

    ''' <summary>
    ''' The getter divides by the volume-rate factor, but the setter stores its input unconverted,
    ''' so values must be written in stored units. `LiqLoadCylUFGpm` reads the same field through a
    ''' different factor.
    ''' </summary>
    Public Property LiqLoadCylUF As Double
        Get
            Return _hydraulicValue38 / _unitConversion.LiqVolRateConversionFactor
        End Get
        Set(value As Double)
            _hydraulicValue38 = value
        End Set
    End Property

    ''' <summary>
    ''' Divides the stored cylinder liquid rate by `M3HrtoGPMCFac`. `ShowerLiqRateGpm` multiplies by
    ''' this same factor on write.
    ''' </summary>
    Public ReadOnly Property LiqLoadCylUFGpm As Double
        Get
            Return _hydraulicValue38 / _unitConversion.M3HrtoGPMCFac
        End Get
    End Property

    ''' <summary>
    ''' Combines the panel checks with AND, gated by `intPasses`. The first panel is always checked,
    ''' and each later panel up to the fourth is checked only when `intPasses` is above its position
    ''' minus one. Above 4, the fifth and sixth panels are checked together, so `intPasses` = 5 also
    ''' checks the sixth. For example, `intPasses` = 3 checks panels 1 to 3, and 0 or 1 checks only
    ''' the first.
    ''' </summary>
    Public ReadOnly Property isNyeInsertHtOK As Boolean
        Get
            Dim result As Boolean = _firstPanel.isNyeInsertHtOK
            If intPasses > 1 Then
                If Not _secondPanel.isNyeInsertHtOK Then
                    result = False
                End If
            End If
            If intPasses > 2 Then
                If Not _thirdPanel.isNyeInsertHtOK Then
                    result = False
                End If
            End If
            If intPasses > 3 Then
                If Not _fourthPanel.isNyeInsertHtOK Then
                    result = False
                End If
            End If
            If intPasses > 4 Then
                If Not _fifthPanel.isNyeInsertHtOK Then
                    result = False
                End If
                If Not _sixthPanel.isNyeInsertHtOK Then
                    result = False
                End If
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' A plain flag; nothing in this part sets or reads it apart from this property.
    ''' </summary>
    Public Property isDistributionError As Boolean
        Get
            Return _distributionError
        End Get
        Set(value As Boolean)
            _distributionError = value
        End Set
    End Property

    ''' <summary>
    ''' The downcomer velocity is stored as given and divided by `VelocityConversionFactor` on read
    ''' through `VuDCUF`.
    ''' </summary>
    Public WriteOnly Property VuDCUFMS As Double
        Set(value As Double)
            _hydraulicValue40 = value
        End Set
    End Property

    Public ReadOnly Property VuDCUF As Double
        Get
            Return _hydraulicValue40 / _unitConversion.VelocityConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The inlet velocity is stored raw; `DCInletVelocity` divides it by the velocity factor for
    ''' display.
    ''' </summary>
    Public WriteOnly Property DCInletVelocityMS As Double
        Set(value As Double)
            _dcInletVelocityMs = value
        End Set
    End Property

    Public ReadOnly Property DCInletVelocity As Double
        Get
            Return _dcInletVelocityMs / _unitConversion.VelocityConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The zone liquid heads are stored as written. The read forms multiply by `MtoInCFac` and then
    ''' divide by `HeightConversionFactor`.
    ''' </summary>
    Public WriteOnly Property Zone1LiqHeadIn As Double
        Set(value As Double)
            _hydraulicValue26 = value
        End Set
    End Property

    Public ReadOnly Property Zone1LiqHead As Double
        Get
            Return _hydraulicValue26 * _unitConversion.MtoInCFac / _unitConversion.HeightConversionFactor
        End Get
    End Property

    Public WriteOnly Property Zone2LiqHeadIn As Double
        Set(value As Double)
            _hydraulicValue27 = value
        End Set
    End Property

    Public ReadOnly Property Zone2LiqHead As Double
        Get
            Return _hydraulicValue27 * _unitConversion.MtoInCFac / _unitConversion.HeightConversionFactor
        End Get
    End Property

    Public WriteOnly Property Zone3LiqHeadIn As Double
        Set(value As Double)
            _hydraulicValue28 = value
        End Set
    End Property

    Public ReadOnly Property Zone3LiqHead As Double
        Get
            Return _hydraulicValue28 * _unitConversion.MtoInCFac / _unitConversion.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The downcomer flood percentage is stored and returned unchanged.
    ''' </summary>
    Public Property PctDCFloodUF As Double
        Get
            Return _hydraulicValue29
        End Get
        Set(value As Double)
            _hydraulicValue29 = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest of the three stored zone heads, in stored units without conversion. For
    ''' example, heads of 2, 5 and 3 give 5. On ties, the earlier value is kept, which gives the
    ''' same number.
    ''' </summary>
    Public ReadOnly Property MaxLiqHeadIn As Double
        Get
            Dim result As Double = _hydraulicValue26
            If _hydraulicValue26 < _hydraulicValue27 Then
                result = _hydraulicValue27
            End If
            If result < _hydraulicValue28 Then
                result = _hydraulicValue28
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Converts the stored pressure drop back with the density factor, adds the caller's `VSHmmHg`
    ''' in the same unit, and divides by `AbsPDropConversionFactor`. For example, with stored 10, a
    ''' factor of 2, `VSHmmHg` 3 and an absolute factor of 1, the result is (10/2+3)/1 = 8.
    ''' </summary>
    Public Function PDropUFVSHAbs(VSHmmHg As Double) As Double
        Return (_hydraulicValue10 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) + VSHmmHg) / _unitConversion.AbsPDropConversionFactor
    End Function

    ''' <summary>
    ''' Same calculation as `PDropUFVSHAbs`, applied to the field written by `PDrop15UFM`.
    ''' </summary>
    Public Function PDropUFVSHAbs15(VSHmmHg As Double) As Double
        Return (_hydraulicValue11 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) + VSHmmHg) / _unitConversion.AbsPDropConversionFactor
    End Function

    ''' <summary>
    ''' Same calculation as `PDropUFVSHAbs`, applied to the field written by `PDrop35UFM`.
    ''' </summary>
    Public Function PDropUFVSHAbs35(VSHmmHg As Double) As Double
        Return (_hydraulicValue12 / _unitConversion.PDropmmHgCfac(LiqDensKgM3) + VSHmmHg) / _unitConversion.AbsPDropConversionFactor
    End Function

    ''' <summary>
    ''' Undoes the density scaling of `pDropM` and adds `_hydraulicValue67` multiplied by 51.714758
    ''' and divided by 1728. Unlike the `PDropUFVSHAbs` functions, it does not divide by the
    ''' absolute pressure-drop factor.
    ''' </summary>
    Private Function ComputePDropWithVsh(pDropM As Double) As Double
        Return pDropM / _unitConversion.PDropmmHgCfac(LiqDensKgM3) + _hydraulicValue67 / 1728.0 * 51.714758
    End Function

    ''' <summary>
    ''' Codes 1 to 3 select their own result. Any other value, including 0, 4 and negatives, returns
    ''' the default result instead of failing.
    ''' </summary>
    Public Function DcmResByType(intType As Short) As wDcmRes
        Dim result As wDcmRes
        Select Case intType
            Case 1
                result = _dcm1Res
            Case 2
                result = _dcm2Res
            Case 3
                result = _dcm3Res
            Case Else
                result = _dcmDefaultRes
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Codes 1 to 5 select the matching panel. Every other value, including 0, 6 and negatives,
    ''' falls through to the sixth panel.
    ''' </summary>
    Public Function PnlResByType(intType As Short) As wPnlRes
        Dim result As wPnlRes
        Select Case intType
            Case 1
                result = _firstPanel
            Case 2
                result = _secondPanel
            Case 3
                result = _thirdPanel
            Case 4
                result = _fourthPanel
            Case 5
                result = _fifthPanel
            Case Else
                result = _sixthPanel
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Combines the panel warnings with OR, passing the vapor density in each call. The first panel
    ''' is always asked. The gate here is `_passCount`, not the `intPasses` used by the velocity and
    ''' insert checks. Above 4, both the fifth and the sixth panel are asked.
    ''' </summary>
    Public ReadOnly Property isPulsationWarning As Boolean
        Get
            Dim result As Boolean = _firstPanel.isPulsationWarning(VapDensLbFt3)
            If _passCount > 1 Then
                If _secondPanel.isPulsationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 2 Then
                If _thirdPanel.isPulsationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 3 Then
                If _fourthPanel.isPulsationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 4 Then
                If _fifthPanel.isPulsationWarning(VapDensLbFt3) Then
                    result = True
                End If
                If _sixthPanel.isPulsationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Same OR combination and `_passCount` gating as `isPulsationWarning`, applied to the
    ''' vibration check.
    ''' </summary>
    Public ReadOnly Property isVibrationWarning As Boolean
        Get
            Dim result As Boolean = _firstPanel.isVibrationWarning(VapDensLbFt3)
            If _passCount > 1 Then
                If _secondPanel.isVibrationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 2 Then
                If _thirdPanel.isVibrationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 3 Then
                If _fourthPanel.isVibrationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            If _passCount > 4 Then
                If _fifthPanel.isVibrationWarning(VapDensLbFt3) Then
                    result = True
                End If
                If _sixthPanel.isVibrationWarning(VapDensLbFt3) Then
                    result = True
                End If
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Takes the highest hole velocity over the active panels. VB `And` does not short-circuit, so
    ''' the second to fourth panels' `HoleVelocity` is read even when `intPasses` excludes them, and
    ''' those panel objects must exist regardless.
    ''' </summary>
    Public ReadOnly Property HoleVelocity As Double
        Get
            Dim maxVelocity As Double = _firstPanel.HoleVelocity
            If intPasses > 1 And maxVelocity < _secondPanel.HoleVelocity Then
                maxVelocity = _secondPanel.HoleVelocity
            End If
            If intPasses > 2 And maxVelocity < _thirdPanel.HoleVelocity Then
                maxVelocity = _thirdPanel.HoleVelocity
            End If
            If intPasses > 3 And maxVelocity < _fourthPanel.HoleVelocity Then
                maxVelocity = _fourthPanel.HoleVelocity
            End If
            If intPasses > 4 Then
                If maxVelocity < _fifthPanel.HoleVelocity Then
                    maxVelocity = _fifthPanel.HoleVelocity
                End If
                If maxVelocity < _sixthPanel.HoleVelocity Then
                    maxVelocity = _sixthPanel.HoleVelocity
                End If
            End If
            Return maxVelocity
        End Get
    End Property

    ''' <summary>
    ''' Same maximum pattern as `HoleVelocity`. The panel properties are again evaluated for
    ''' inactive passes, because `And` evaluates both operands.
    ''' </summary>
    Public ReadOnly Property CriticalHoleVelocity As Double
        Get
            Dim maxVelocity As Double = _firstPanel.CriticalHoleVelocity
            If intPasses > 1 And maxVelocity < _secondPanel.CriticalHoleVelocity Then
                maxVelocity = _secondPanel.CriticalHoleVelocity
            End If
            If intPasses > 2 And maxVelocity < _thirdPanel.CriticalHoleVelocity Then
                maxVelocity = _thirdPanel.CriticalHoleVelocity
            End If
            If intPasses > 3 And maxVelocity < _fourthPanel.CriticalHoleVelocity Then
                maxVelocity = _fourthPanel.CriticalHoleVelocity
            End If
            If intPasses > 4 Then
                If maxVelocity < _fifthPanel.CriticalHoleVelocity Then
                    maxVelocity = _fifthPanel.CriticalHoleVelocity
                End If
                If maxVelocity < _sixthPanel.CriticalHoleVelocity Then
                    maxVelocity = _sixthPanel.CriticalHoleVelocity
                End If
            End If
            Return maxVelocity
        End Get
    End Property

    ''' <summary>
    ''' The shower percentage is a plain stored value.
    ''' </summary>
    Public Property PctShowerLiqRate As Double
        Get
            Return _hydraulicValue68
        End Get
        Set(value As Double)
            _hydraulicValue68 = value
        End Set
    End Property

    ''' <summary>
    ''' Divides the stored shower rate by the volume-rate factor. The value is written only through
    ''' `ShowerLiqRateGpm`, which multiplies by `M3HrtoGPMCFac`.
    ''' </summary>
    Public ReadOnly Property ShowerLiqRate As Double
        Get
            Return _hydraulicValue69 / _unitConversion.LiqVolRateConversionFactor
        End Get
    End Property

    Public WriteOnly Property ShowerLiqRateGpm As Double
        Set(value As Double)
            _hydraulicValue69 = value * _unitConversion.M3HrtoGPMCFac
        End Set
    End Property

    ''' <summary>
    ''' The setter multiplies by `MtoInCFac`. The stored value is returned raw by
    ''' `GlobalDPForBaffleTraysM`, divided by the tray pressure-drop factor in
    ''' `GlobalDPForBaffleTrays`, and divided by the density factor and then the absolute factor in
    ''' `GlobalDPForBaffleTraysAbs`.
    ''' </summary>
    Public WriteOnly Property GlobalDPForBaffleTraysIn As Double
        Set(value As Double)
            _globalDpBaffleTrays = value * _unitConversion.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property GlobalDPForBaffleTraysM As Double
        Get
            Return _globalDpBaffleTrays
        End Get
    End Property

    Public ReadOnly Property GlobalDPForBaffleTrays As Double
        Get
            Return _globalDpBaffleTrays / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property GlobalDPForBaffleTraysAbs As Double
        Get
            Return _globalDpBaffleTrays / _unitConversion.PDropmmHgCfac(LiqDensKgM3) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Stored as given and read only by `GlobalDPForBaffleTraysVSH`.
    ''' </summary>
    Public WriteOnly Property VSHForBaffleTraysIn As Double
        Set(value As Double)
            _hydraulicValue71 = value
        End Set
    End Property

    ''' <summary>
    ''' Same formula as `ComputePDropWithVsh`, but applied to the baffle-tray pressure drop and
    ''' `_hydraulicValue71`, with a final division by the absolute pressure-drop factor.
    ''' </summary>
    Public ReadOnly Property GlobalDPForBaffleTraysVSH As Double
        Get
            Return (_globalDpBaffleTrays / _unitConversion.PDropmmHgCfac(LiqDensKgM3) + _hydraulicValue71 / 1728.0 * 51.714758) / _unitConversion.AbsPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Takes the maximum over at most four panels, gated by `_passCount`. The fifth and sixth
    ''' panels are never considered, even when `_passCount` is above 4.
    ''' </summary>
    Public ReadOnly Property pctFldBaffleTR102 As Double
        Get
            Dim maxFlood As Double = _firstPanel.pctFldBaffleTR102
            If _passCount > 1 And maxFlood < _secondPanel.pctFldBaffleTR102 Then
                maxFlood = _secondPanel.pctFldBaffleTR102
            End If
            If _passCount > 2 And maxFlood < _thirdPanel.pctFldBaffleTR102 Then
                maxFlood = _thirdPanel.pctFldBaffleTR102
            End If
            If _passCount > 3 And maxFlood < _fourthPanel.pctFldBaffleTR102 Then
                maxFlood = _fourthPanel.pctFldBaffleTR102
            End If
            Return maxFlood
        End Get
    End Property

    ''' <summary>
    ''' Same four-panel maximum as `pctFldBaffleTR102`, applied to the other flood measure.
    ''' </summary>
    Public ReadOnly Property pctFldBaffleTR76 As Double
        Get
            Dim maxFlood As Double = _firstPanel.pctFldBaffleTR76
            If _passCount > 1 And maxFlood < _secondPanel.pctFldBaffleTR76 Then
                maxFlood = _secondPanel.pctFldBaffleTR76
            End If
            If _passCount > 2 And maxFlood < _thirdPanel.pctFldBaffleTR76 Then
                maxFlood = _thirdPanel.pctFldBaffleTR76
            End If
            If _passCount > 3 And maxFlood < _fourthPanel.pctFldBaffleTR76 Then
                maxFlood = _fourthPanel.pctFldBaffleTR76
            End If
            Return maxFlood
        End Get
    End Property

    ''' <summary>
    ''' Stops asking panels once a warning is found, because each step runs only while `warning` is
    ''' False. Above 4 passes, the fifth and sixth panels are combined with OR.
    ''' </summary>
    Public ReadOnly Property isBigFloodDifferenceWarning As Boolean
        Get
            Dim warning As Boolean = _firstPanel.isBigFloodDifferenceWarning
            If Not warning And _passCount > 1 Then
                warning = _secondPanel.isBigFloodDifferenceWarning
            End If
            If Not warning And _passCount > 2 Then
                warning = _thirdPanel.isBigFloodDifferenceWarning
            End If
            If Not warning And _passCount > 3 Then
                warning = _fourthPanel.isBigFloodDifferenceWarning
            End If
            If Not warning And _passCount > 4 Then
                warning = _fifthPanel.isBigFloodDifferenceWarning Or _sixthPanel.isBigFloodDifferenceWarning
            End If
            Return warning
        End Get
    End Property

    ''' <summary>
    ''' A stored zero reads back as 100, so an unset field reports 100 percent. Writing 0 therefore
    ''' cannot be read back as 0, while writing 80 reads back as 80.
    ''' </summary>
    Public Property PctMinVapRate As Double
        Get
            If _hydraulicValue74 = 0 Then
                Return 100
            Else
                Return _hydraulicValue74
            End If
        End Get
        Set(value As Double)
            _hydraulicValue74 = value
        End Set
    End Property

    ''' <summary>
    ''' Same zero-means-100 rule as `PctMinVapRate`.
    ''' </summary>
    Public Property PctMaxVapRate As Double
        Get
            If _hydraulicValue75 = 0 Then
                Return 100
            Else
                Return _hydraulicValue75
            End If
        End Get
        Set(value As Double)
            _hydraulicValue75 = value
        End Set
    End Property

    ''' <summary>
    ''' Same zero-means-100 rule as `PctMinVapRate`.
    ''' </summary>
    Public Property PctMinLiqRate As Double
        Get
            If _hydraulicValue76 = 0 Then
                Return 100
            Else
                Return _hydraulicValue76
            End If
        End Get
        Set(value As Double)
            _hydraulicValue76 = value
        End Set
    End Property

    ''' <summary>
    ''' Same zero-means-100 rule as `PctMinVapRate`.
    ''' </summary>
    Public Property PctMaxLiqRate As Double
        Get
            If _hydraulicValue77 = 0 Then
                Return 100
            Else
                Return _hydraulicValue77
            End If
        End Get
        Set(value As Double)
            _hydraulicValue77 = value
        End Set
    End Property

    ''' <summary>
    ''' A plain stored flood percentage, separate from the `PctFloodUF2` fields.
    ''' </summary>
    Public Property PctFloodUF As Double
        Get
            Return _hydraulicValue73
        End Get
        Set(value As Double)
            _hydraulicValue73 = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the same field, with the same density scaling, as the `PDropUFM` setter, so whichever
    ''' of the two runs last wins.
    ''' </summary>
    Public WriteOnly Property PDropUFMMHg As Double
        Set(value As Double)
            _hydraulicValue10 = value * _unitConversion.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the value as given. The following branch only sets True again when the
    ''' value is already True, so the net effect is a plain assignment.
    ''' </summary>
    Public Property isLoadPresent As Boolean
        Get
            Return _flag03
        End Get
        Set(value As Boolean)
            _flag03 = value
            If value Then
                _flag03 = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' AND over at most four panels, gated by `_passCount`; the fifth and sixth panels are not
    ''' checked.
    ''' </summary>
    Public ReadOnly Property isUnitRefLightsOK As Boolean
        Get
            Dim result As Boolean = _firstPanel.isUnitRefLightsOK
            If _passCount > 1 Then
                If Not _secondPanel.isUnitRefLightsOK Then
                    result = False
                End If
            End If
            If _passCount > 2 Then
                If Not _thirdPanel.isUnitRefLightsOK Then
                    result = False
                End If
            End If
            If _passCount > 3 Then
                If Not _fourthPanel.isUnitRefLightsOK Then
                    result = False
                End If
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' True unless both checks pass. Because `And` evaluates both operands, `isUnitRefLightsOK` is
    ''' computed even when `isJetFldOK` is False.
    ''' </summary>
    Public ReadOnly Property isErrorInResults As Boolean
        Get
            If isJetFldOK And isUnitRefLightsOK Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

End Class
End Namespace
