' Reduces the results of up to six tray panels, one per flow pass, to single zone-level values.
' Each property starts from _firstPanel and brings in _secondPanel through _sixthPanel as far as
' _passCount allows. Weep, froth, dump and leakage figures take the largest panel value, tray
' activity takes the smallest, weep rates take a sum or a doubled heavier half, and pressure drops
' take a two-panel average. Pressure drops are averaged in the M-suffixed properties and divided
' by factors from _unitConversion to give the display values. Tray spacing is held in
' _hydraulicValue72 and feeds both SpacingIn and the dry pressure-drop check in isPDropDryOK.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports KGTrayCalcWeepage
Imports BelmeRo
Imports BelmeRo.TrayGeometryFunctions
Imports VelteRio
Imports AlleRio
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDZone
#Region " Private Vars "

#End Region
#Region " Private Properties "
#End Region
#Region " Public Properties setting other obj vars "
#End Region

    ''' <summary>
    ''' Zone outlet clear liquid height is the highest value among the active panels. Each step
    ''' replaces res only when the next panel reports more, so for three passes with 40, 55 and 50
    ''' the result is 55.
    ''' </summary>
    Public ReadOnly Property OutletClearLiqHt() As Double
        Get
            Dim res As Double

            res = _firstPanel.OutletClearLiqHt
            If _passCount > 1 And res < _secondPanel.OutletClearLiqHt Then res = _secondPanel.OutletClearLiqHt
            If _passCount > 2 And res < _thirdPanel.OutletClearLiqHt Then res = _thirdPanel.OutletClearLiqHt
            If _passCount > 3 And res < _fourthPanel.OutletClearLiqHt Then res = _fourthPanel.OutletClearLiqHt
            If _passCount > 4 And res < _fifthPanel.OutletClearLiqHt Then res = _fifthPanel.OutletClearLiqHt
            If _passCount > 5 And res < _sixthPanel.OutletClearLiqHt Then res = _sixthPanel.OutletClearLiqHt

            Return res
        End Get
    End Property

    ''' <summary>
    ''' Uses the opposite comparison from the neighbouring properties. The zone value is the lowest
    ''' activity of any active panel, so one weakly active pass decides the zone figure; for example
    ''' 90, 70 and 85 give 70.
    ''' </summary>
    Public ReadOnly Property PctTrayActivity() As Double
        Get
            Dim res As Double

            res = _firstPanel.PctTrayActivity
            If _passCount > 1 And res > _secondPanel.PctTrayActivity Then res = _secondPanel.PctTrayActivity
            If _passCount > 2 And res > _thirdPanel.PctTrayActivity Then res = _thirdPanel.PctTrayActivity
            If _passCount > 3 And res > _fourthPanel.PctTrayActivity Then res = _fourthPanel.PctTrayActivity
            If _passCount > 4 And res > _fifthPanel.PctTrayActivity Then res = _fifthPanel.PctTrayActivity
            If _passCount > 5 And res > _sixthPanel.PctTrayActivity Then res = _sixthPanel.PctTrayActivity

            Return res
        End Get
    End Property

    ''' <summary>
    ''' Only the first four panels are consulted here. For five or six passes the fifth and sixth
    ''' panels do not affect the zone dump percentage, which is the largest pctDumpFinal among the
    ''' first four.
    ''' </summary>
    Public ReadOnly Property pctDump() As Double
        Get
            Dim res As Double

            res = _firstPanel.pctDumpFinal
            If _passCount > 1 And res < _secondPanel.pctDumpFinal Then res = _secondPanel.pctDumpFinal
            If _passCount > 2 And res < _thirdPanel.pctDumpFinal Then res = _thirdPanel.pctDumpFinal
            If _passCount > 3 And res < _fourthPanel.pctDumpFinal Then res = _fourthPanel.pctDumpFinal

            Return res
        End Get
    End Property
    ''' <summary>
    ''' Returns the largest pctLoadsAtWeepPointFinal across the active panels, so the zone is judged
    ''' by its worst pass.
    ''' </summary>
    Public ReadOnly Property pctLoadsAtWeepPointFinal() As Double
        Get
            ' 20111110 corrected PctTrayActivity and pctWeepAvgFinal properties
            ' used by Tray Controls to highlight items to correct 
            ' in Pre-Design and Refined Design sections.
            ' Previously, these ignored Pass 2 - 6 results.

            Dim res As Double

            res = _firstPanel.pctLoadsAtWeepPointFinal
            If _passCount > 1 And res < _secondPanel.pctLoadsAtWeepPointFinal Then res = _secondPanel.pctLoadsAtWeepPointFinal
            If _passCount > 2 And res < _thirdPanel.pctLoadsAtWeepPointFinal Then res = _thirdPanel.pctLoadsAtWeepPointFinal
            If _passCount > 3 And res < _fourthPanel.pctLoadsAtWeepPointFinal Then res = _fourthPanel.pctLoadsAtWeepPointFinal
            If _passCount > 4 And res < _fifthPanel.pctLoadsAtWeepPointFinal Then res = _fifthPanel.pctLoadsAtWeepPointFinal
            If _passCount > 5 And res < _sixthPanel.pctLoadsAtWeepPointFinal Then res = _sixthPanel.pctLoadsAtWeepPointFinal

            Return res
        End Get

    End Property

    ''' <summary>
    ''' Worst-case weep percentage: the maximum pctWeepFinal over all active panels. By contrast,
    ''' pctWeepAvg averages the same panel values.
    ''' </summary>
    Public ReadOnly Property pctWeepMax() As Double
        Get
            ' 20111110 corrected PctTrayActivity and pctWeepAvgFinal properties
            ' used by Tray Controls to highlight items to correct 
            ' in Pre-Design and Refined Design sections.
            ' Previously, these ignored Pass 2 - 6 results.

            Dim res As Double

            res = _firstPanel.pctWeepFinal
            If _passCount > 1 And res < _secondPanel.pctWeepFinal Then res = _secondPanel.pctWeepFinal
            If _passCount > 2 And res < _thirdPanel.pctWeepFinal Then res = _thirdPanel.pctWeepFinal
            If _passCount > 3 And res < _fourthPanel.pctWeepFinal Then res = _fourthPanel.pctWeepFinal
            If _passCount > 4 And res < _fifthPanel.pctWeepFinal Then res = _fifthPanel.pctWeepFinal
            If _passCount > 5 And res < _sixthPanel.pctWeepFinal Then res = _sixthPanel.pctWeepFinal

            Return res
        End Get

    End Property

    ''' <summary>
    ''' Same maximum as pctWeepMax, taken over each panel's pctWeepFinalCurr instead of
    ''' pctWeepFinal.
    ''' </summary>
    Public ReadOnly Property pctWeepMaxCurr() As Double
        Get

            Dim res As Double

            res = _firstPanel.pctWeepFinalCurr
            If _passCount > 1 And res < _secondPanel.pctWeepFinalCurr Then res = _secondPanel.pctWeepFinalCurr
            If _passCount > 2 And res < _thirdPanel.pctWeepFinalCurr Then res = _thirdPanel.pctWeepFinalCurr
            If _passCount > 3 And res < _fourthPanel.pctWeepFinalCurr Then res = _fourthPanel.pctWeepFinalCurr
            If _passCount > 4 And res < _fifthPanel.pctWeepFinalCurr Then res = _fifthPanel.pctWeepFinalCurr
            If _passCount > 5 And res < _sixthPanel.pctWeepFinalCurr Then res = _sixthPanel.pctWeepFinalCurr

            Return res
        End Get

    End Property


    ''' <summary>
    ''' Arithmetic mean of pctWeepFinal over the active panels; for example, two passes at 10 and 20
    ''' give 15.
    ''' </summary>
    Public ReadOnly Property pctWeepAvg() As Double
        Get
            Dim res As Double = 0.0

            ' 20111110 corrected PctTrayActivity and pctWeepAvgFinal properties
            ' used by Tray Controls to highlight items to correct 
            ' in Pre-Design and Refined Design sections.
            ' Previously, these ignored Pass 2 - 6 results.

            res = _firstPanel.pctWeepFinal

            ' Case 1 leaves the first-panel value set above in place. A pass count with no
            ' matching case, such as 5, also falls through and returns only the first panel's
            ' value rather than an average.
            Select Case _passCount
                Case 1
                Case 2
                    res = (_firstPanel.pctWeepFinal + _secondPanel.pctWeepFinal) / 2.0
                Case 3
                    res = (_firstPanel.pctWeepFinal + _secondPanel.pctWeepFinal + _thirdPanel.pctWeepFinal) / 3.0
                Case 4
                    res = (_firstPanel.pctWeepFinal + _secondPanel.pctWeepFinal + _thirdPanel.pctWeepFinal + _fourthPanel.pctWeepFinal) / 4.0
                Case 6
                    res = (_firstPanel.pctWeepFinal + _secondPanel.pctWeepFinal + _thirdPanel.pctWeepFinal + _fourthPanel.pctWeepFinal + _fifthPanel.pctWeepFinal + _sixthPanel.pctWeepFinal) / 6.0
            End Select

            Return res
        End Get

    End Property

    ''' <summary>
    ''' Largest pctWeepGlitsch among the active panels.
    ''' </summary>
    Public ReadOnly Property pctWeepGlitsch() As Double
        Get
            ' 20111110 corrected PctTrayActivity and pctWeepAvgFinal properties
            ' used by Tray Controls to highlight items to correct 
            ' in Pre-Design and Refined Design sections.
            ' Previously, these ignored Pass 2 - 6 results.

            Dim res As Double

            res = _firstPanel.pctWeepGlitsch
            If _passCount > 1 And res < _secondPanel.pctWeepGlitsch Then res = _secondPanel.pctWeepGlitsch
            If _passCount > 2 And res < _thirdPanel.pctWeepGlitsch Then res = _thirdPanel.pctWeepGlitsch
            If _passCount > 3 And res < _fourthPanel.pctWeepGlitsch Then res = _fourthPanel.pctWeepGlitsch
            If _passCount > 4 And res < _fifthPanel.pctWeepGlitsch Then res = _fifthPanel.pctWeepGlitsch
            If _passCount > 5 And res < _sixthPanel.pctWeepGlitsch Then res = _sixthPanel.pctWeepGlitsch

            Return res
        End Get

    End Property

    ''' <summary>
    ''' Largest pctWeepSFNewX among the active panels, exposed under the name pctWeepSFNew.
    ''' </summary>
    Public ReadOnly Property pctWeepSFNew() As Double
        Get
            '20070912 
            Dim res As Double


            res = _firstPanel.pctWeepSFNewX
            If _passCount > 1 And res < _secondPanel.pctWeepSFNewX Then res = _secondPanel.pctWeepSFNewX
            If _passCount > 2 And res < _thirdPanel.pctWeepSFNewX Then res = _thirdPanel.pctWeepSFNewX
            If _passCount > 3 And res < _fourthPanel.pctWeepSFNewX Then res = _fourthPanel.pctWeepSFNewX
            If _passCount > 4 And res < _fifthPanel.pctWeepSFNewX Then res = _fifthPanel.pctWeepSFNewX
            If _passCount > 5 And res < _sixthPanel.pctWeepSFNewX Then res = _sixthPanel.pctWeepSFNewX

            Return res
        End Get

    End Property
    ''' <summary>
    ''' Reads only the first and second panels, without checking _passCount, and returns the larger
    ''' of their pctVapAt10pctWeep values. The third to sixth panels are never read, and
    ''' _secondPanel is read even for a single-pass zone.
    ''' </summary>
    Public ReadOnly Property pctVapAt10pctWeep() As Double
        Get
            Dim res As Double

            res = _firstPanel.pctVapAt10pctWeep
            If res < _secondPanel.pctVapAt10pctWeep Then res = _secondPanel.pctVapAt10pctWeep

            Return res
        End Get
    End Property


    ''' <summary>
    ''' Builds the zone weep rate from panel WeepRateF values. For 1 or 3 passes every panel is
    ''' summed. Even counts treat the panels as two halves, take the heavier half and double it, so
    ''' the result is never below the plain sum of all panels.
    ''' </summary>
    Public ReadOnly Property WeepRate() As Double
        Get
            Dim ret As Double

            ' Pass counts without a case (0, 5, or more than 6) leave ret at its Double default of
            ' zero.
            Select Case _passCount
                Case 1
                    ret = _firstPanel.WeepRateF
                Case 2
                    ret = _firstPanel.WeepRateF
                    If ret < _secondPanel.WeepRateF Then ret = _secondPanel.WeepRateF
                    ret *= 2.0
                Case 3
                    ret = _firstPanel.WeepRateF + _secondPanel.WeepRateF + _thirdPanel.WeepRateF
                Case 4
                    ret = _firstPanel.WeepRateF + _secondPanel.WeepRateF
                    ' Panels one and two form one half and panels three and four the other. With
                    ' rates 1, 2, 3 and 1 the halves are 3 and 4, so the zone rate is 4 × 2 = 8.
                    If ret < _thirdPanel.WeepRateF + _fourthPanel.WeepRateF Then ret = _thirdPanel.WeepRateF + _fourthPanel.WeepRateF
                    ret *= 2.0
                Case 6
                    ret = _firstPanel.WeepRateF + _secondPanel.WeepRateF + _thirdPanel.WeepRateF

                    Dim tmp As Double = _fourthPanel.WeepRateF + _fifthPanel.WeepRateF + _sixthPanel.WeepRateF
                    If ret < tmp Then
                        ret = tmp
                    End If
                    ' For six passes the halves are panels one to three and panels four to six,
                    ' and the larger triple sum is doubled.
                    ret *= 2.0
            End Select

            WeepRate = ret

        End Get
    End Property
    ''' <summary>
    ''' True only when every active panel reports ispctWeepFinalOK; once res turns False, the later
    ''' panels are not consulted. Unlike the other properties here, this one gates on intPasses
    ''' rather than _passCount.
    ''' </summary>
    Public ReadOnly Property ispctWeepFinalOK() As Boolean
        Get
            Dim res As Boolean

            res = _firstPanel.ispctWeepFinalOK
            If intPasses > 1 And res Then res = _secondPanel.ispctWeepFinalOK
            If intPasses > 2 And res Then res = _thirdPanel.ispctWeepFinalOK
            If intPasses > 3 And res Then res = _fourthPanel.ispctWeepFinalOK
            ' When more than four passes are active, the fifth and sixth panels are combined in
            ' one step, and both must pass.
            If intPasses > 4 And res Then res = _fifthPanel.ispctWeepFinalOK And _sixthPanel.ispctWeepFinalOK

            Return res
        End Get
    End Property
    ''' <summary>
    ''' Applies the same half-and-double scheme as WeepRate to each panel's WeepRateSFNew. Unmatched
    ''' pass counts return zero.
    ''' </summary>
    Public ReadOnly Property WeepRateSFNew() As Double
        Get
            '20070912
            Dim ret As Double

            Select Case _passCount
                Case 1
                    ret = _firstPanel.WeepRateSFNew
                Case 2
                    ret = _firstPanel.WeepRateSFNew
                    If ret < _secondPanel.WeepRateSFNew Then ret = _secondPanel.WeepRateSFNew
                    ret *= 2.0
                Case 3
                    ret = _firstPanel.WeepRateSFNew + _secondPanel.WeepRateSFNew + _thirdPanel.WeepRateSFNew
                Case 4
                    ret = _firstPanel.WeepRateSFNew + _secondPanel.WeepRateSFNew
                    If ret < _thirdPanel.WeepRateSFNew + _fourthPanel.WeepRateSFNew Then ret = _thirdPanel.WeepRateSFNew + _fourthPanel.WeepRateSFNew
                    ret *= 2.0
                Case 6
                    ret = _firstPanel.WeepRateSFNew + _secondPanel.WeepRateSFNew + _thirdPanel.WeepRateSFNew

                    Dim tmp As Double = _fourthPanel.WeepRateSFNew + _fifthPanel.WeepRateSFNew + _sixthPanel.WeepRateSFNew
                    If ret < tmp Then
                        ret = tmp
                    End If
                    ret *= 2.0
            End Select

            Return ret
        End Get
    End Property
    ''' <summary>
    ''' Largest pctLeak25Final among the active panels.
    ''' </summary>
    Public ReadOnly Property pctLeak25() As Double
        Get
            Dim res As Double

            res = _firstPanel.pctLeak25Final
            If _passCount > 1 And res < _secondPanel.pctLeak25Final Then res = _secondPanel.pctLeak25Final
            If _passCount > 2 And res < _thirdPanel.pctLeak25Final Then res = _thirdPanel.pctLeak25Final
            If _passCount > 3 And res < _fourthPanel.pctLeak25Final Then res = _fourthPanel.pctLeak25Final
            If _passCount > 4 And res < _fifthPanel.pctLeak25Final Then res = _fifthPanel.pctLeak25Final
            If _passCount > 5 And res < _sixthPanel.pctLeak25Final Then res = _sixthPanel.pctLeak25Final

            Return res
        End Get
    End Property

    ''' <summary>
    ''' Largest pctFroth among the active panels.
    ''' </summary>
    Public ReadOnly Property pctFroth() As Double
        Get
            Dim res As Double

            res = _firstPanel.pctFroth
            If _passCount > 1 And res < _secondPanel.pctFroth Then res = _secondPanel.pctFroth
            If _passCount > 2 And res < _thirdPanel.pctFroth Then res = _thirdPanel.pctFroth
            If _passCount > 3 And res < _fourthPanel.pctFroth Then res = _fourthPanel.pctFroth
            If _passCount > 4 And res < _fifthPanel.pctFroth Then res = _fifthPanel.pctFroth
            If _passCount > 5 And res < _sixthPanel.pctFroth Then res = _sixthPanel.pctFroth

            Return res
        End Get
    End Property

    ''' <summary>
    ''' The zone dry pressure drop is the mean of two representative panels rather than all of them.
    ''' It uses panels one and two for two passes, one and three for three or four passes, and one
    ''' and four for six passes; any other pass count returns zero.
    ''' </summary>
    Public ReadOnly Property DryDPSFNewM() As Double
        Get
            Dim res As Double

            Select Case _passCount
                Case 1
                    res = _firstPanel.DryDPSFNewM
                Case 2
                    res = (_firstPanel.DryDPSFNewM + _secondPanel.DryDPSFNewM) / 2
                ' With three passes, 0.04 on panel one and 0.06 on panel three give 0.05. Panel
                ' two is not read.
                Case 3, 4
                    res = (_firstPanel.DryDPSFNewM + _thirdPanel.DryDPSFNewM) / 2.0
                Case 6
                    res = (_firstPanel.DryDPSFNewM + _fourthPanel.DryDPSFNewM) / 2.0
            End Select

            Return res
        End Get
    End Property

    ''' <summary>
    ''' Same two-panel averaging as DryDPSFNewM, applied to DryDPSFNewNoWeepM.
    ''' </summary>
    Public ReadOnly Property DryDPSFNewNoWeepM() As Double
        Get
            Dim res As Double

            Select Case _passCount
                Case 1
                    res = _firstPanel.DryDPSFNewNoWeepM
                Case 2
                    res = (_firstPanel.DryDPSFNewNoWeepM + _secondPanel.DryDPSFNewNoWeepM) / 2
                Case 3, 4
                    res = (_firstPanel.DryDPSFNewNoWeepM + _thirdPanel.DryDPSFNewNoWeepM) / 2.0
                Case 6
                    res = (_firstPanel.DryDPSFNewNoWeepM + _fourthPanel.DryDPSFNewNoWeepM) / 2.0
            End Select

            Return res
        End Get

    End Property
    ''' <summary>
    ''' Display value of the dry no-weep pressure drop: the averaged M value divided by
    ''' TrayPDropConversionFactor.
    ''' </summary>
    Public ReadOnly Property DryDPSFNewNoWeep() As Double
        Get
            '?? 20100118: note m2 is not appropriate?? no its ok here
            DryDPSFNewNoWeep = DryDPSFNewNoWeepM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same conversion as DryDPSFNewNoWeep, applied to DryDPSFNewM.
    ''' </summary>
    Public ReadOnly Property DryDPSFNew() As Double
        Get
            '?? 20100118: note m2 is not appropriate?? no its ok here
            DryDPSFNew = DryDPSFNewM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property
    ' WetDPSFNew
    Public ReadOnly Property WetDPSFNewM() As Double
        Get
            ' Uses the same pair selection as DryDPSFNewM. Because the result is assigned through
            ' the property name, an unmatched pass count returns zero.
            Select Case _passCount
                Case 1
                    WetDPSFNewM = _firstPanel.WetDPSFNewM
                Case 2
                    WetDPSFNewM = (_firstPanel.WetDPSFNewM + _secondPanel.WetDPSFNewM) / 2.0
                Case 3, 4
                    WetDPSFNewM = (_firstPanel.WetDPSFNewM + _thirdPanel.WetDPSFNewM) / 2.0
                Case 6
                    WetDPSFNewM = (_firstPanel.WetDPSFNewM + _fourthPanel.WetDPSFNewM) / 2.0
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Divides by the same tray pressure-drop factor as the dry values, so the wet and dry results
    ''' share a unit and can be added.
    ''' </summary>
    Public ReadOnly Property WetDPSFNew() As Double
        Get
            '?? 20100118: note m2 is not appropriate?? no its ok here
            WetDPSFNew = WetDPSFNewM / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Sum of the converted wet and dry values. Since both divide by TrayPDropConversionFactor,
    ''' this equals (WetDPSFNewM + DryDPSFNewM) divided by that factor.
    ''' </summary>
    Public ReadOnly Property TotalDPSFNew() As Double
        Get

            TotalDPSFNew = WetDPSFNew + DryDPSFNew
        End Get
    End Property

    Public ReadOnly Property PDropDryAbsFinal() As Double
        Get
            ' Converts the no-weep dry drop in two divisions: first by a factor that depends on
            ' LiqDensKgM3, then by AbsPDropConversionFactor. A change in liquid density therefore
            ' changes this result even when the panels do not.
            PDropDryAbsFinal = (PDropDryMFinalNoWeep / _unitConversion.PDropmmHgCfac(LiqDensKgM3)) / _unitConversion.AbsPDropConversionFactor
            ' Note use of NoWeep value!
        End Get
    End Property

    Public ReadOnly Property PDropDryFinalNoWeep() As Double
        Get
            ' 20130424 leave weep cond correction value off this property
            '            use properties that do on recommended screen and in database
            PDropDryFinalNoWeep = PDropDryMFinalNoWeep / _unitConversion.TrayPDropConversionFactor

        End Get
    End Property
    ''' <summary>
    ''' Passes if any active panel passes. Temp stays True after the first panel that meets
    ''' LimitRatio, and later panels are consulted only while it is False; for example, panel one
    ''' failing and panel two passing gives True.
    ''' </summary>
    Public ReadOnly Property isPdropDryLimitOK(ByVal LimitRatio As Double) As Boolean
        Get
            Dim Temp As Boolean
            Temp = _firstPanel.isPDropDryLimitOK(LimitRatio)
            If Not Temp And _passCount > 1 Then Temp = _secondPanel.isPDropDryLimitOK(LimitRatio)
            If Not Temp And _passCount > 2 Then Temp = _thirdPanel.isPDropDryLimitOK(LimitRatio)
            If Not Temp And _passCount > 3 Then Temp = _fourthPanel.isPDropDryLimitOK(LimitRatio)
            ' When more than four passes are active, the fifth and sixth panels are tested
            ' together, and either one passing is enough.
            If Not Temp And _passCount > 4 Then Temp = _fifthPanel.isPDropDryLimitOK(LimitRatio) Or _sixthPanel.isPDropDryLimitOK(LimitRatio)
            isPdropDryLimitOK = Temp
        End Get
    End Property
    ''' <summary>
    ''' Same any-panel-passes logic as isPdropDryLimitOK, using each panel's isPDropDryStdOK with
    ''' the same LimitRatio.
    ''' </summary>
    Public ReadOnly Property isPdropDryStdOK(ByVal LimitRatio As Double) As Boolean
        Get
            Dim Temp As Boolean
            Temp = _firstPanel.isPDropDryStdOK(LimitRatio)
            If Not Temp And _passCount > 1 Then Temp = _secondPanel.isPDropDryStdOK(LimitRatio)
            If Not Temp And _passCount > 2 Then Temp = _thirdPanel.isPDropDryStdOK(LimitRatio)
            If Not Temp And _passCount > 3 Then Temp = _fourthPanel.isPDropDryStdOK(LimitRatio)
            If Not Temp And _passCount > 4 Then Temp = _fifthPanel.isPDropDryStdOK(LimitRatio) Or _sixthPanel.isPDropDryStdOK(LimitRatio)
            isPdropDryStdOK = Temp
        End Get
    End Property
    ''' <summary>
    ''' Checks the zone no-weep dry drop against a fraction of tray spacing: 15 percent when
    ''' isPrefVersion is True, 20 percent otherwise. With SpacingM at 0.6 the limits are 0.09 and
    ''' 0.12, so a drop of 0.1 fails the preferred check and passes the other. The two values are
    ''' compared directly, so they must share a length unit.
    ''' </summary>
    Public Function isPDropDryOK(ByVal isPrefVersion As Boolean) As Boolean
        isPDropDryOK = True
        If isPrefVersion Then
            If Me.PDropDryMFinalNoWeep > 0.15 * Me.SpacingM Then
                isPDropDryOK = False
            End If
        Else
            If Me.PDropDryMFinalNoWeep > 0.2 * Me.SpacingM Then
                isPDropDryOK = False
            End If
        End If

    End Function
    ' SpacingIn is used to display the tray spacing in units of in in parts of this class (in ZoneInfo for now)
    Public ReadOnly Property SpacingIn() As Double
        Get
            ' Divides the stored spacing by MtoInCFac to give the value in inches.
            SpacingIn = _hydraulicValue72 / _unitConversion.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Backing store for tray spacing. SpacingIn and isPDropDryOK read the same field, so setting
    ''' it changes both. A spacing of zero makes isPDropDryOK return False for any positive dry
    ''' drop.
    ''' </summary>
    Public Property SpacingM() As Double
        Get
            Return _hydraulicValue72
        End Get
        Set(ByVal Value As Double)
            _hydraulicValue72 = Value
        End Set
    End Property
    ' 20110420 all Final dP values should respect weep cond flag, i.e. use
    ' properties that already do
    Public ReadOnly Property PDropDryFinal() As Double
        Get
            '?? 20100118: all "old" dPs should be m2! but accessible in CalcOpt for PDropInCfac
            PDropDryFinal = PDropDryMFinal / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Converts the reference value PDropDryMFinalRef with the same tray pressure-drop factor used
    ''' by PDropDryFinal.
    ''' </summary>
    Public ReadOnly Property PDropDryFinalRef() As Double
        Get
            '?? 20100118: all "old" dPs should be m2! but accessible in CalcOpt for PDropInCfac
            PDropDryFinalRef = PDropDryMFinalRef / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Converts PDropDryMStd with the tray pressure-drop factor.
    ''' </summary>
    Public ReadOnly Property PDropDryStd() As Double
        Get
            '?? 20100118: all "old" dPs should be m2! but accessible in CalcOpt for PDropInCfac
            PDropDryStd = PDropDryMStd / _unitConversion.TrayPDropConversionFactor
        End Get
    End Property

    '20071007 Added No Weep values to properties
    ' -set equivalent method values
    Public ReadOnly Property PDropDryMFinalRef() As Double
        Get
            Dim res As Double

            ' Pair selection matches DryDPSFNewM: panels one and two for two passes, panels one
            ' and three for three or four passes, and panels one and four for six passes. Any
            ' other count gives zero.
            Select Case _passCount
                Case 1
                    res = _firstPanel.PDropDryMFinalRef
                Case 2
                    res = (_firstPanel.PDropDryMFinalRef + _secondPanel.PDropDryMFinalRef) / 2
                Case 3, 4
                    res = (_firstPanel.PDropDryMFinalRef + _thirdPanel.PDropDryMFinalRef) / 2.0
                Case 6
                    res = (_firstPanel.PDropDryMFinalRef + _fourthPanel.PDropDryMFinalRef) / 2.0
            End Select

            Return res
        End Get

    End Property

    ''' <summary>
    ''' Same two-panel average, applied to PDropDryMFinal; this is the value PDropDryFinal converts
    ''' for display.
    ''' </summary>
    Public ReadOnly Property PDropDryMFinal() As Double
        Get
            Dim res As Double

            Select Case _passCount
                Case 1
                    res = _firstPanel.PDropDryMFinal
                Case 2
                    res = (_firstPanel.PDropDryMFinal + _secondPanel.PDropDryMFinal) / 2
                Case 3, 4
                    res = (_firstPanel.PDropDryMFinal + _thirdPanel.PDropDryMFinal) / 2.0
                Case 6
                    res = (_firstPanel.PDropDryMFinal + _fourthPanel.PDropDryMFinal) / 2.0
            End Select

            Return res
        End Get
    End Property
    ''' <summary>
    ''' Two-panel average of PDropDryMFinalNoWeep. isPDropDryOK, PDropDryAbsFinal and
    ''' PDropDryFinalNoWeep all build on this value, so a change to the pair selection here changes
    ''' all three.
    ''' </summary>
    Public ReadOnly Property PDropDryMFinalNoWeep() As Double
        Get
            Dim res As Double

            Select Case _passCount
                Case 1
                    res = _firstPanel.PDropDryMFinalNoWeep
                Case 2
                    res = (_firstPanel.PDropDryMFinalNoWeep + _secondPanel.PDropDryMFinalNoWeep) / 2
                Case 3, 4
                    res = (_firstPanel.PDropDryMFinalNoWeep + _thirdPanel.PDropDryMFinalNoWeep) / 2.0
                Case 6
                    res = (_firstPanel.PDropDryMFinalNoWeep + _fourthPanel.PDropDryMFinalNoWeep) / 2.0
            End Select

            Return res
        End Get
    End Property

End Class
End Namespace
