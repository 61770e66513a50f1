Imports SylaVo

Namespace KGTrayObjects

''' <summary>
''' Results holder for one tray panel. Most numeric results are kept in one internal basis.
''' Accessors ending in In or FtS convert to and from input units on every get and set. Accessors
''' ending in M or MS return the stored value unchanged. Unsuffixed read-only accessors divide by a
''' display factor taken from mUCTO. Setting an In accessor and reading it back gives the same
''' number up to floating point rounding. A few values are kept exactly as set, and this is noted
''' where it happens.
''' </summary>
Public Class wPnlRes

    ''' <summary>
    ''' Each instance owns its own converter. Every display getter reads its factor from this object
    ''' at the moment of the call, and no converted value is cached.
    ''' </summary>
    Dim mUCTO As VelteRio.UConv = New VelteRio.UConv

    ''' <summary>
    ''' ParS6, ParS5, ParK2 and ChForVibration store whatever number they are given, with no
    ''' converter factor, clamp or derived field. ResetResults does not touch any of the four, so
    ''' they keep their last values from one calculation to the next.
    ''' </summary>
    Private mdblDefaultParS6 As Double

    Public Property ParS6() As Double
        Get
            Return mdblDefaultParS6
        End Get
        Set(ByVal value As Double)
            mdblDefaultParS6 = value
        End Set
    End Property

    Private mdblDefaultParS5 As Double

    Public Property ParS5() As Double
        Get
            Return mdblDefaultParS5
        End Get
        Set(ByVal value As Double)
            mdblDefaultParS5 = value
        End Set
    End Property

    Private mdblDefaultParK2 As Double

    Public Property ParK2() As Double
        Get
            Return mdblDefaultParK2
        End Get
        Set(ByVal value As Double)
            mdblDefaultParK2 = value
        End Set
    End Property

    Private mdblDefaultChForVibration As Double

    Public Property ChForVibration() As Double
        Get
            Return mdblDefaultChForVibration
        End Get
        Set(ByVal value As Double)
            mdblDefaultChForVibration = value
        End Set
    End Property

    ''' <summary>
    ''' The standard clear liquid height has only two views: ClearLiqHtInStd for the stored number
    ''' and ClearLiqHtStd for the display value. Nothing else in the class reads or writes this
    ''' field, and ResetResults leaves it unchanged.
    ''' </summary>
    Private mdblLiquidHtOverTrayStdInformation As Double

    Public ReadOnly Property ClearLiqHtStd() As Double
        Get
            ' This field is stored exactly as set, unlike most height fields in this class. It is
            ' first multiplied by MtoInCFac to reach the internal basis and only then divided by
            ' HeightConversionFactor for display. ClearLiqHtInStd returns the stored number
            ' unchanged.
            Return mdblLiquidHtOverTrayStdInformation * mUCTO.MtoInCFac / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property ClearLiqHtInStd() As Double
        Get
            Return mdblLiquidHtOverTrayStdInformation
        End Get
        Set(ByVal value As Double)
            mdblLiquidHtOverTrayStdInformation = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the final head loss on the internal basis. HeadLossInFinal is its only writer, and
    ''' ResetResults clears it through that setter, so all three head loss views read 0 after a
    ''' reset.
    ''' </summary>
    Private mdblHeadLossFinal As Double

    Public ReadOnly Property HeadLossFinal() As Double
        Get
           ' The display value depends on the converter's current HeightConversionFactor, so the
           ' same stored number can read differently if the converter changes. Example: a stored
           ' 0.05 with a display factor of 0.01 returns 5.
           Return mdblHeadLossFinal / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property HeadLossInFinal() As Double
        Get
            Return mdblHeadLossFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' The setter multiplies by MtoInCFac and the getter divides by it. HeadLossMFinal
            ' therefore returns the stored number and HeadLossFinal its display value. The other
            ' In accessors in this class follow the same pattern.
            mdblHeadLossFinal = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The Std, SF and TR123 head losses each have only an In accessor. They have no display or M
    ''' getter and are not cleared by ResetResults, so they keep their previous values until a
    ''' caller sets them again.
    ''' </summary>
    Private mdblHeadLossInStd As Double

    Public Property HeadLossInStd() As Double
        Get
            Return mdblHeadLossInStd / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblHeadLossInStd = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblHeadLossInSF As Double

    Public Property HeadLossInSF() As Double
        Get
            Return mdblHeadLossInSF / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblHeadLossInSF = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblHeadLossInTR123 As Double

    Public Property HeadLossInTR123() As Double
        Get
            Return mdblHeadLossInTR123 / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblHeadLossInTR123 = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored final head loss with no division. Example: for a MtoInCFac of 2, setting
    ''' HeadLossInFinal to 3 stores 6, and this returns 6.
    ''' </summary>
    Public ReadOnly Property HeadLossMFinal() As Double
        Get
            Return mdblHeadLossFinal 
        End Get
    End Property

    ''' <summary>
    ''' Holds the crest height without bypass on the internal basis, because its only writer
    ''' multiplies by MtoInCFac. The M accessor returns it as stored and the display accessor
    ''' divides it by HeightConversionFactor.
    ''' </summary>
    Private mdblHtOverWeirInStd As Double

    Public ReadOnly Property HtOverWeirWithoutBypass() As Double
        Get
            ' The setter's clamp means this reads 0, not a negative height, after a negative or
            ' NaN input.
            Return mdblHtOverWeirInStd / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property HtOverWeirMWithoutBypass() As Double
        Get
            Return mdblHtOverWeirInStd 
        End Get
    End Property

    Public Property HtOverWeirInWithoutBypass() As Double
        Get
            Return mdblHtOverWeirInStd / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' Zero, negative and NaN heights are stored as 0, so HtOverWeirWithoutBypass and
            ' HtOverWeirMWithoutBypass never return a negative value.
            If value > 0 Then
                mdblHtOverWeirInStd = value * mUCTO.MtoInCFac
            Else
                mdblHtOverWeirInStd = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' The final crest height, kept apart from the without-bypass figure above. ResetResults clears
    ''' both of them through their In setters, where 0 takes the Else branch and is stored as 0.
    ''' </summary>
    Private mdblHtOverWeirMFinal As Double

    Public ReadOnly Property HtOverWeirM() As Double
        Get
            Return mdblHtOverWeirMFinal 
        End Get
    End Property

    Public Property HtOverWeirIn() As Double
        Get
            Return mdblHtOverWeirMFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' Same clamp as the without-bypass crest height, but this is a separate field. Setting
            ' one never changes the other.
            If value > 0 Then
                mdblHtOverWeirMFinal = value * mUCTO.MtoInCFac
            Else
                mdblHtOverWeirMFinal = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' No display or M getter exists for this TR123 clear liquid height, and ResetResults does not
    ''' clear it.
    ''' </summary>
    Private mdblClearLiqHtInTR123 As Double

    Public Property ClearLiqHtInTR123() As Double
        Get
            ' Kept exactly as set, unlike HeadLossInTR123 and the other TR123 heights, which are
            ' converted through MtoInCFac.
            Return mdblClearLiqHtInTR123
        End Get
        Set(ByVal value As Double)
            mdblClearLiqHtInTR123 = value
        End Set
    End Property

    ''' <summary>
    ''' One field serves FSValve, FSValveMS and FSValveFtS. FSValveFtS is its only writer, and
    ''' ResetResults leaves it unchanged.
    ''' </summary>
    Private mdblSPRelFactorForDPAndWeirLoadUS As Double
    Public ReadOnly Property FSValve() As Double
        Get
            ' The display value divides by FFactorConversionFactor from the converter, while
            ' FSValveFtS divides by the fixed 1.219909. The two readings agree only when those
            ' divisors are equal.
            Return mdblSPRelFactorForDPAndWeirLoadUS / mUCTO.FFactorConversionFactor
        End Get
    End Property
    Public ReadOnly Property FSValveMS() As Double
        Get
            Return mdblSPRelFactorForDPAndWeirLoadUS 
        End Get
    End Property
    Public Property FSValveFtS() As Double
        Get
            ' Example: a stored 2.439818 reads back as 2, the inverse of the setter's scaling.
            Return mdblSPRelFactorForDPAndWeirLoadUS / 1.219909
        End Get
        Set(ByVal value As Double)
            ' Uses the fixed factor 1.219909 rather than mUCTO, so 1 is stored as 1.219909.
            ' FSValveMS returns that stored number unchanged.
            mdblSPRelFactorForDPAndWeirLoadUS = value * 1.219909
        End Set
    End Property


    ''' <summary>
    ''' These two fields always move together. The first holds the value given to VH2DVL, and the
    ''' second holds that value times M2toFt2CFac, computed once in the VH2DVL setter.
    ''' </summary>
    Private mdblVapDesVelocM As Double
    Private mdblVapDesVelocFtS As Double
    Public Property VH2DVL() As Double
        Get
            Return mdblVapDesVelocM 
        End Get
        Set(ByVal value As Double)
            mdblVapDesVelocM  = value
            ' The second field is derived only here, at set time. DesVeloc reads the derived
            ' field, so assigning mdblVapDesVelocM anywhere else would leave DesVeloc reporting
            ' the old value.
            mdblVapDesVelocFtS = mdblVapDesVelocM * mUCTO.M2toFt2CFac
        End Set
    End Property

    ''' <summary>
    ''' Reads the derived field, so the result is VH2DVL times M2toFt2CFac divided by
    ''' DesVelocityConversionFactor. Example: for factors of 2 and 4, VH2DVL = 3 gives 1.5.
    ''' </summary>
    Public ReadOnly Property DesVeloc() As Double
        Get
            Return mdblVapDesVelocFtS / mUCTO.DesVelocityConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Returns the derived field, not the value passed to VH2DVL. Example: for a M2toFt2CFac of 2,
    ''' VH2DVL = 3 makes this 6 while VH2DVL itself reads 3.
    ''' </summary>
    Public ReadOnly Property VapDesVelocM() As Double
        Get
            Return mdblVapDesVelocFtS
        End Get
    End Property

    ''' <summary>
    ''' The reference lights figure is stored as given. ResetResults sets it to 0 together with its
    ''' flag.
    ''' </summary>
    Private mdblRefLightsFinal As Double
    Public Property UnitRefLights() As Double
        Get
            Return mdblRefLightsFinal
        End Get
        Set(ByVal value As Double)
            mdblRefLightsFinal = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is kept in the Double field declared below. When storing, VB converts True to -1
    ''' and False to 0. When reading, it converts any nonzero number back to True, so the getter
    ''' returns the Boolean that was set.
    ''' </summary>
    Public Property isUnitRefLightsOK() As Boolean
        Get
            Return mintFinishedRefLights
        End Get
        Set(ByVal value As Boolean)
            mintFinishedRefLights = value
        End Set
    End Property
    Private mintFinishedRefLights As Double
    ''' <summary>
    ''' UnitRefHeavys stores its value unchanged. Unlike UnitRefLights, ResetResults does not clear
    ''' it.
    ''' </summary>
    Private mdblRefHeaviesFinal As Double
    Public Property UnitRefHeavys() As Double
        Get
            Return mdblRefHeaviesFinal
        End Get
        Set(ByVal value As Double)
            mdblRefHeaviesFinal = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the standard dry pressure drop on the internal basis. PDropDryStd, PDropDryInStd and
    ''' PDropDryMStd read it, and so do isPDropDryStdOK and the PDropMStd total. ResetResults does
    ''' not clear it.
    ''' </summary>
    Private mdblTrayPDDryLTransition As Double

    Public ReadOnly Property PDropDryStd() As Double
        Get
            ' Dry pressure drops use TrayPDropConversionFactor for display, while the height-like
            ' values in this class use HeightConversionFactor.
            Return mdblTrayPDDryLTransition / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The final reference dry drop. It feeds PDropMFinalRef and is not cleared by ResetResults, so
    ''' the reference total can keep an old dry part after a reset.
    ''' </summary>
    Private mdblTrayPDDryLFinalRef As Double

    Public ReadOnly Property PDropDryFinalRef() As Double
        Get
            Return mdblTrayPDDryLFinalRef / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInFinalRef() As Double
        Get
            Return mdblTrayPDDryLFinalRef / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTrayPDDryLFinalRef = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The no-weep dry drop. isPulsationWarning reads it back in input units through
    ''' PDropDryInFinalNoWeep, and ResetResults clears it through that setter.
    ''' </summary>
    Private mdblTrayPDDryLFinalNoWeep As Double

    Public ReadOnly Property PDropDryFinalNoWeep() As Double
        Get
            Return mdblTrayPDDryLFinalNoWeep / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The final dry drop. It is the dry half of PDropMFinal, which in turn feeds PDropFinal,
    ''' PDropAbsFinal and PDropVSHFinal.
    ''' </summary>
    Private mdblTrayPDDryLFinal As Double

    Public ReadOnly Property PDropDryFinal() As Double
        Get
            Return mdblTrayPDDryLFinal / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInFinalNoWeep() As Double
        Get
            Return mdblTrayPDDryLFinalNoWeep / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' For a MtoInCFac of 2, an input of 0.4 stores 0.8. PDropDryMFinalNoWeep then returns
            ' 0.8, and PDropDryInFinalNoWeep returns 0.4 again.
            mdblTrayPDDryLFinalNoWeep = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public Property PDropDryInFinal() As Double
        Get
            Return mdblTrayPDDryLFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTrayPDDryLFinal = value * mUCTO.MtoInCFac
        End Set
    End Property


    Public Property PDropDryInStd() As Double
        Get
            Return mdblTrayPDDryLTransition / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' This writer is the only way to set the Std dry drop, and ResetResults never calls
            ' it.
            mdblTrayPDDryLTransition = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Returns the Std dry drop on the internal basis, which PDropMStd adds to the floored wet Std
    ''' drop.
    ''' </summary>
    Public ReadOnly Property PDropDryMStd() As Double
        Get
            Return mdblTrayPDDryLTransition 
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinalNoWeep() As Double
        Get
            Return mdblTrayPDDryLFinalNoWeep 
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinal() As Double
        Get
            Return mdblTrayPDDryLFinal 
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinalRef() As Double
        Get
            Return mdblTrayPDDryLFinalRef
        End Get
    End Property

    ''' <summary>
    ''' The dry and wet drops tagged PV exist only as In properties, with no display or M view.
    ''' ResetResults does not clear them.
    ''' </summary>
    Private mdblCDOPPretLSS As Double

    Public Property PDropDryInPV() As Double
        Get
            Return mdblCDOPPretLSS / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblCDOPPretLSS = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblP0W As Double

    Public Property PDropWetInPV() As Double
        Get
            Return mdblP0W / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblP0W = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblTrayPDryForLimitIn As Double

    Public Property PDropDryForLimitIn() As Double
        Get
            ' Kept exactly as set, unlike the other dry pressure drops. isPDropDryLimitOK divides
            ' it by FullSpacingIn without conversion.
            Return mdblTrayPDryForLimitIn
        End Get
        Set(ByVal value As Double)
            mdblTrayPDryForLimitIn = value
        End Set
    End Property

    ''' <summary>
    ''' The SF dry drop. PDropMSF adds this field directly, so the SF total uses the stored number
    ''' and does not go through a getter.
    ''' </summary>
    Private mdblSPRelFactorForPDDryUS As Double

    Public ReadOnly Property PDropDrySF() As Double
        Get
            ' Example: a stored 0.06 with a TrayPDropConversionFactor of 0.002 returns 30.
            Return mdblSPRelFactorForPDDryUS / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInSF() As Double
        Get
            Return mdblSPRelFactorForPDDryUS / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSPRelFactorForPDDryUS = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryMSF() As Double
        Get
            Return mdblSPRelFactorForPDDryUS 
        End Get
    End Property

    ''' <summary>
    ''' The TR123 dry drop. PDropMTR123 reads the field directly. No floor applies to it, and
    ''' ResetResults does not clear it.
    ''' </summary>
    Private mdblTrayPDDryLTR123 As Double

    Public ReadOnly Property PDropDryTR123() As Double
        Get
            Return mdblTrayPDDryLTR123 / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInTR123() As Double
        Get
            Return mdblTrayPDDryLTR123 / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTrayPDDryLTR123 = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryTR123M() As Double
        Get
            Return mdblTrayPDDryLTR123 
        End Get
    End Property

    ''' <summary>
    ''' The final pressure drop flag starts False, is set by the caller, and is cleared again by
    ''' ResetResults.
    ''' </summary>
    Private mblnFinishedPDropF As Boolean

    Public Property isPDropFinalOK() As Boolean
        Get
            Return mblnFinishedPDropF
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedPDropF = value
        End Set
    End Property

    Public Function isPDropDryLimitOK(ByVal LimitRatio As Double) As Boolean
        ' The limit is a ratio of the dry pressure drop to the full tray spacing. Both values are
        ' kept exactly as set, so they must be given in the same length unit. A ratio equal to
        ' LimitRatio passes. Example: 3 over 24 gives 0.125, which fails a limit of 0.1 and passes
        ' a limit of 0.125. With FullSpacingIn at 0, a positive drop gives Infinity and fails. A
        ' zero drop gives NaN, which passes because NaN > LimitRatio is False.
        Dim tmpRisDrySFRatio As Double = PDropDryForLimitIn / FullSpacingIn
        If tmpRisDrySFRatio > LimitRatio Then
            isPDropDryLimitOK = False
        Else
            isPDropDryLimitOK = True
        End If
    End Function

    ''' <summary>
    ''' Example: a PDropDryInStd of 2 with FullSpacingIn at 24 gives about 0.083, which passes a
    ''' limit of 0.1. The same drop with a spacing of 12 gives about 0.167 and fails.
    ''' </summary>
    Public Function isPDropDryStdOK(ByVal LimitRatio As Double) As Boolean
        ' Same rule as isPDropDryLimitOK. Here the drop is read through PDropDryInStd, so it is
        ' the converted field brought back to input units. FullSpacingIn must be in those same
        ' units.
        Dim tmpRisDrySFRatio As Double = PDropDryInStd / FullSpacingIn
        If tmpRisDrySFRatio > LimitRatio Then
            isPDropDryStdOK = False
        Else
            isPDropDryStdOK = True
        End If
    End Function

    ''' <summary>
    ''' The full tray spacing is stored exactly as set and is read only as the divisor in the two
    ''' dry-limit checks. ResetResults does not clear it, so it carries over between calculations.
    ''' </summary>
    Private mdblTrayFullSpacIn As Double

    Public Property FullSpacingIn() As Double
        Get
            Return mdblTrayFullSpacIn
        End Get
        Set(ByVal value As Double)
            mdblTrayFullSpacIn = value
        End Set
    End Property

    ''' <summary>
    ''' The zero-seal pressure drop is set only through ZeroSealPDropIn and is read back either as a
    ''' pressure drop or on the internal basis. ResetResults zeroes it.
    ''' </summary>
    Private mdblSealPanPDLFinal As Double

    Public Property ZeroSealPDropIn() As Double
        Get
            Return mdblSealPanPDLFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSealPanPDLFinal = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property ZeroSealPDrop() As Double
        Get
            ' The display view uses the pressure drop factor even though the setter is named like
            ' a height In accessor.
            Return mdblSealPanPDLFinal / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property ZeroSealPDropM() As Double
        Get
            Return mdblSealPanPDLFinal 
        End Get
    End Property


    ''' <summary>
    ''' The hydraulic gradient on the internal basis. OutletClearLiqHt subtracts its display value
    ''' from the inlet height. ResetResults does not clear it, so after a reset the outlet height
    ''' can come out as the negated old gradient.
    ''' </summary>
    Private mdblHydraulicGradientM As Double
    Public Property HydraulicGradientIn() As Double
        Get
            Return mdblHydraulicGradientM / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblHydraulicGradientM = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property HydraulicGradient() As Double
        Get
            Return mdblHydraulicGradientM / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property HydraulicGradientM() As Double
        Get
            Return mdblHydraulicGradientM
        End Get
    End Property

    Private mdblDepression As Double
    Public WriteOnly Property DepressionIn() As Double
        Set(ByVal value As Double)
            ' Write-only and stored without conversion. Only DumpSafetyFactorBCap reads it, and
            ' ResetResults leaves it unchanged.
            mdblDepression = value
        End Set
    End Property

    ''' <summary>
    ''' The inlet clear liquid height on the internal basis. OutletClearLiqHt and
    ''' DumpSafetyFactorBCap both read it, and ResetResults clears it through InletClearLiqHtIn.
    ''' </summary>
    Private mdblLiqHtInLessSSTotal As Double
    Public Property InletClearLiqHtIn() As Double
        Get
            Return mdblLiqHtInLessSSTotal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblLiqHtInLessSSTotal = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property InletClearLiqHt() As Double
        Get
            Return mdblLiqHtInLessSSTotal / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property InletClearLiqHtM() As Double
        Get
            Return mdblLiqHtInLessSSTotal
        End Get
    End Property

    Public ReadOnly Property OutletClearLiqHt() As Double
        Get
            ' The inlet clear liquid height minus the hydraulic gradient, both already in display
            ' units. No floor is applied, so a gradient larger than the inlet height gives a
            ' negative result. Example: 4 minus 1.5 gives 2.5.
            Return InletClearLiqHt - HydraulicGradient
        End Get
    End Property

    ''' <summary>
    ''' The field holds a Double on the internal basis, whatever its prefix suggests. SlotSealFRIIn
    ''' is its only writer, and the display view uses the pressure drop factor.
    ''' </summary>
    Private mblnSlotSealPDLFinal As Double
    Public Property SlotSealFRIIn() As Double
        Get
            Return mblnSlotSealPDLFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mblnSlotSealPDLFinal = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property SlotSealFRI() As Double
        Get
            Return mblnSlotSealPDLFinal / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property SlotSealFRIM() As Double
        Get
            Return mblnSlotSealPDLFinal
        End Get
    End Property

    ''' <summary>
    ''' The dump height on the internal basis. It is the numerator of DumpSafetyFactorBCap, and
    ''' ResetResults does not clear it.
    ''' </summary>
    Private mdblDumpHtM As Double

    Public Property DumpHtIn() As Double
        Get
            Return mdblDumpHtM / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblDumpHtM = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property DumpHt() As Double
        Get
            Return mdblDumpHtM / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property DumpHtM() As Double
        Get
            Return mdblDumpHtM
        End Get
    End Property

    Public ReadOnly Property DumpSafetyFactorBCap() As Double
        Get
            ' The dump safety factor is the dump height divided by the sum of the inlet clear
            ' liquid height and the depression. mdblDepression is stored exactly as written
            ' through DepressionIn, while the other two are read back in input units, so
            ' DepressionIn must be given in those same units. Example: 6 over (3 + 1) gives 1.5. A
            ' zero denominator yields Infinity or NaN, not an exception, because every operand is
            ' Double.
            Return DumpHtIn / (InletClearLiqHtIn + mdblDepression)
        End Get
    End Property

    ''' <summary>
    ''' Backs PDropWetInFinal. The private totals mdblTotalPDropALiqSF and mdblTotalPDropALiqSFM
    ''' read it with the same zero floor, and through the latter it reaches PDropMFinal.
    ''' </summary>
    Private mdblAvgIncludeSSTotalBZTR120F As Double
    Public Property PDropWetInFinal() As Double
        Get
            ' Zero and negative stored values read as 0 here and in the private totals built on
            ' this field. As a result, PDropInFinal and PDropMFinal count a negative wet drop as
            ' nothing.
            If mdblAvgIncludeSSTotalBZTR120F > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120F / mUCTO.MtoInCFac
            Else
                Return 0.0
            End If

        End Get
        Set(ByVal value As Double)
            If value > 0 Then
                mdblAvgIncludeSSTotalBZTR120F = value * mUCTO.MtoInCFac
            End If
            ' Whatever the sign, the value ends up stored times MtoInCFac, so a negative input is
            ' kept in the field and only the readers turn it into 0.
            mdblAvgIncludeSSTotalBZTR120F = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Backs PDropWetInFinalRef. The setter stores any sign, and the getter and the private SSFinal
    ''' totals floor it at 0. ResetResults does not clear it.
    ''' </summary>
    Private mdblAvgIncludeSSTotalBZTR120LFIN As Double
    Public Property PDropWetInFinalRef() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LFIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LFIN / mUCTO.MtoInCFac
            Else
                Return 0.0
            End If
        End Get
        Set(ByVal value As Double)
            mdblAvgIncludeSSTotalBZTR120LFIN = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Backs PDropWetInStd and the private mdblP0WIXL and mdblP0WIXLM. ResetResults clears it
    ''' through PDropWetInStd, while the matching Std dry drop keeps its value.
    ''' </summary>
    Private mdblAvgIncludeSSTotalBZTR120LIN As Double
    Public Property PDropWetInStd() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LIN / mUCTO.MtoInCFac
            Else
                Return 0.0
            End If

        End Get
        Set(ByVal value As Double)
            mdblAvgIncludeSSTotalBZTR120LIN = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The tray activity percentage is stored as given, with no clamp, and ResetResults does not
    ''' clear it.
    ''' </summary>
    Private mdblPercentTrayActivity As Double
    Public Property PctTrayActivity() As Double
        Get
            Return mdblPercentTrayActivity
        End Get
        Set(ByVal value As Double)
            mdblPercentTrayActivity = value
        End Set
    End Property

    ''' <summary>
    ''' The display form of the floored standard wet drop, divided by TrayPDropConversionFactor like
    ''' the dry display values.
    ''' </summary>
    Private ReadOnly Property mdblP0WIXL() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LIN / mUCTO.TrayPDropConversionFactor
            Else
                Return 0.0
            End If

        End Get
    End Property

    ''' <summary>
    ''' The floored standard wet drop on the internal basis, added to PDropDryMStd in PDropMStd.
    ''' Example: a stored -0.01 reads as 0.
    ''' </summary>
    Private ReadOnly Property mdblP0WIXLM() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LIN
            Else
                Return 0.0
            End If

        End Get
    End Property
    ''' <summary>
    ''' The display and M forms of the floored final reference wet drop. The M form feeds
    ''' PDropMFinalRef.
    ''' </summary>
    Private ReadOnly Property mdblTotalPDropALiqSSFinal() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LFIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LFIN / mUCTO.TrayPDropConversionFactor
            Else
                Return 0.0
            End If

        End Get
    End Property

    Private ReadOnly Property mdblTotalPDropALiqSSFinalM() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120LFIN > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120LFIN 
            Else
                Return 0.0
            End If

        End Get
    End Property
    ''' <summary>
    ''' Reads the field set through PDropWetInFinal, floored at 0. The M form below is the wet half
    ''' of PDropMFinal.
    ''' </summary>
    Private ReadOnly Property mdblTotalPDropALiqSF() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120F > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120F / mUCTO.TrayPDropConversionFactor
            Else
                Return 0.0
            End If

        End Get
    End Property

    Private ReadOnly Property mdblTotalPDropALiqSFM() As Double
        Get
            If mdblAvgIncludeSSTotalBZTR120F > 0 Then
                Return mdblAvgIncludeSSTotalBZTR120F 
            Else
                Return 0.0
            End If

        End Get
    End Property

    ''' <summary>
    ''' Backed by mdblAvgIncludeSSTotalBTR120F, declared just below. That field is distinct from the
    ''' BZ field behind PDropWetInFinal, although the two names differ by one letter.
    ''' </summary>
    Public Property PDropWetInSF() As Double
        Get
            If mdblAvgIncludeSSTotalBTR120F > 0 Then
                Return mdblAvgIncludeSSTotalBTR120F / mUCTO.MtoInCFac
            Else
                Return 0.0
            End If
        End Get
        Set(ByVal value As Double)
            mdblAvgIncludeSSTotalBTR120F = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblAvgIncludeSSTotalBTR120F As Double
    ''' <summary>
    ''' Backed by mdblTotalP0WALiqTR120, declared below. The getter floors the value at 0, but
    ''' PDropMTR123 reads the field raw.
    ''' </summary>
    Public Property PDropWetInTR123() As Double
        Get
            If mdblTotalP0WALiqTR120 > 0 Then
                Return mdblTotalP0WALiqTR120 / mUCTO.MtoInCFac
            Else
                Return 0.0
            End If
        End Get
        Set(ByVal value As Double)
            mdblTotalP0WALiqTR120 = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblTotalP0WALiqTR120 As Double

    ''' <summary>
    ''' The display form of the floored TR123 wet drop.
    ''' </summary>
    Private ReadOnly Property mdblTotalPDropALiqTR123() As Double
        Get
            If mdblTotalP0WALiqTR120 > 0 Then
                Return mdblTotalP0WALiqTR120 / mUCTO.TrayPDropConversionFactor
            Else
                Return 0.0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads the field declared below, which can be written only through the write-only
    ''' PDropUDFCIn. No In getter exists, so the value can be read back only in display units or on
    ''' the internal basis.
    ''' </summary>
    Public ReadOnly Property PDropUDFC() As Double
        Get
            Return mdblLiqBKChSSATTR120 / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropUDFCM() As Double
        Get
            Return mdblLiqBKChSSATTR120
        End Get
    End Property


    Private mdblLiqBKChSSATTR120 As Double

    Public WriteOnly Property PDropUDFCIn() As Double
        Set(ByVal value As Double)
            mdblLiqBKChSSATTR120 = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The final backup height on the internal basis. ResetResults clears it through BackupInFinal,
    ''' but the TR123, TR101, SF and other method-specific backups keep their values.
    ''' </summary>
    Private mdblWLMaxFinal As Double
    Public ReadOnly Property BackupFinal() As Double
        Get
            Return mdblWLMaxFinal / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInFinal() As Double
        Get
            Return mdblWLMaxFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblWLMaxFinal = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The final backup flag starts False and ResetResults clears it. The Std backup flag below is
    ''' not cleared.
    ''' </summary>
    Private mblnFinishedFinalBackup As Boolean

    Public Property isFinalBackupOK() As Boolean
        Get
            Return mblnFinishedFinalBackup
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedFinalBackup = value
        End Set
    End Property

    Private mblnFinishedFinalStdBackup As Boolean

    Public Property isFinalBackupStdOK() As Boolean
        Get
            Return mblnFinishedFinalStdBackup
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedFinalStdBackup = value
        End Set
    End Property

    ''' <summary>
    ''' The TR123 and TR101 backups follow the usual pattern: an In setter scales by MtoInCFac, and
    ''' the display getter divides by HeightConversionFactor.
    ''' </summary>
    Private mdblOverFlowGPMTR120RF7R As Double

    Public ReadOnly Property BackupTR123() As Double
        Get
            Return mdblOverFlowGPMTR120RF7R / mUCTO.HeightConversionFactor
        End Get
    End Property

    Private mdblOverFlowGPMTF62SL As Double

    Public ReadOnly Property BackupTR101() As Double
        Get
            Return mdblOverFlowGPMTF62SL / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInTR123() As Double
        Get
            Return mdblOverFlowGPMTR120RF7R / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblOverFlowGPMTR120RF7R = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public Property BackupInTR101() As Double
        Get
            Return mdblOverFlowGPMTF62SL / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblOverFlowGPMTF62SL = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The BELLAVIA backup has a display and an In view, like the two above.
    ''' </summary>
    Private mdblOverFlowGPMLBM6 As Double
    Public ReadOnly Property BackupBELLAVIA() As Double
        Get
            Return mdblOverFlowGPMLBM6 / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInBELLAVIA() As Double
        Get
            Return mdblOverFlowGPMLBM6 / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblOverFlowGPMLBM6 = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblLADDER As Double

    ''' <summary>
    ''' The Glitsch, BU4900 and SF backups have only In accessors.
    ''' </summary>
    Private mdblKoch860Glitsch As Double
    Public Property BackupInGlitsch() As Double
        Get
            Return mdblKoch860Glitsch / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblKoch860Glitsch = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblUNIFLUXGlitsch As Double
    Public Property BackupBU4900In() As Double
        Get
            Return mdblUNIFLUXGlitsch / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblUNIFLUXGlitsch = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The NorPro backup has a display and an In view.
    ''' </summary>
    Private mdblNorProF As Double
    Public ReadOnly Property BackupNorPro() As Double
        Get
            Return mdblNorProF / mUCTO.HeightConversionFactor
        End Get
    End Property


    Public Property BackupInNorPro() As Double
        Get
            Return mdblNorProF / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNorProF = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblHAP130TWIN1P1625SSSCF3 As Double

    Public Property BackupInSF() As Double
        Get
            Return mdblHAP130TWIN1P1625SSSCF3 / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblHAP130TWIN1P1625SSSCF3 = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The two backup percentages are stored as given. pctBackup uses the field ending in 16 and
    ''' pctBackupNorPro the one ending in 162. ResetResults clears only pctBackup.
    ''' </summary>
    Private mdblWLHAP130TWIN1P16 As Double
    Private mdblWLHAP130TWIN1P162 As Double
    Public Property pctBackupNorPro() As Double
        Get
            Return mdblWLHAP130TWIN1P162
        End Get
        Set(ByVal value As Double)
            mdblWLHAP130TWIN1P162 = value
        End Set
    End Property

    Public Property pctBackup() As Double
        Get
            Return mdblWLHAP130TWIN1P16
        End Get
        Set(ByVal value As Double)
            mdblWLHAP130TWIN1P16 = value
        End Set
    End Property

    Public ReadOnly Property PDropInStd() As Double
        Get
            ' The sum is taken in input units. Example: dry 2.0 and wet 1.5 give 3.5.
            Return PDropDryInStd + PDropWetInStd
        End Get
    End Property

    Public ReadOnly Property PDropMStd() As Double
        Get
            ' Dry and wet parts are both on the internal basis, and mdblP0WIXLM floors the wet
            ' part at 0. Example: dry 0.05 and wet 0.03 give 0.08, which PDropStd then divides by
            ' TrayPDropConversionFactor.
            Return PDropDryMStd + mdblP0WIXLM
        End Get
    End Property
    Public ReadOnly Property PDropMFinal() As Double
        Get
            ' The final total uses the wet field set through PDropWetInFinal, floored at 0, so it
            ' matches PDropInFinal after conversion.
            Return PDropDryMFinal + mdblTotalPDropALiqSFM
        End Get
    End Property

    ''' <summary>
    ''' Same shape as PDropMFinal for the reference case: the dry reference drop plus the floored
    ''' wet reference drop, both on the internal basis. Neither part is cleared by ResetResults.
    ''' </summary>
    Public ReadOnly Property PDropMFinalRef() As Double
        Get
            Return PDropDryMFinalRef + mdblTotalPDropALiqSSFinalM
        End Get
    End Property
    ''' <summary>
    ''' Adds the two getters in input units. Example: a dry drop of 1.2 and a wet drop of 0.8 give
    ''' 2.0.
    ''' </summary>
    Public ReadOnly Property PDropInFinal() As Double
        Get
            Return PDropDryInFinal + PDropWetInFinal
        End Get
    End Property

    ''' <summary>
    ''' The division is applied once, to the sum. Because it is linear, this equals PDropDryStd plus
    ''' the floored wet display value mdblP0WIXL.
    ''' </summary>
    Public ReadOnly Property PDropStd() As Double
        Get
            Return PDropMStd / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Example: a PDropMFinal of 0.08 with a TrayPDropConversionFactor of 0.002 gives 40.
    ''' </summary>
    Public ReadOnly Property PDropFinal() As Double
        Get
            Return PDropMFinal / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropFinalRef() As Double
        Get
            Return PDropMFinalRef / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Adds the two SF drops in input units. The wet term goes through its getter and is floored at
    ''' 0.
    ''' </summary>
    Public ReadOnly Property PDropInSF() As Double
        Get
            Return PDropDryInSF + PDropWetInSF
        End Get
    End Property

    Public ReadOnly Property PDropMSF() As Double
        Get
            ' The wet term here is the raw field behind PDropWetInSF, without the zero floor its
            ' getter applies. A negative wet drop therefore lowers this total but counts as 0 in
            ' PDropInSF. PDropMTR123 uses its wet field the same way.
            Return mdblSPRelFactorForPDDryUS + mdblAvgIncludeSSTotalBTR120F
        End Get
    End Property

    ''' <summary>
    ''' Converts the raw SF sum. PDropSF can therefore be lower than the converted PDropInSF when
    ''' the stored wet SF drop is negative.
    ''' </summary>
    Public ReadOnly Property PDropSF() As Double
        Get
            Return PDropMSF / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropMTR123() As Double
        Get
            Return mdblTrayPDDryLTR123 + mdblTotalP0WALiqTR120
        End Get
    End Property

    ''' <summary>
    ''' Converts the raw TR123 sum, which includes a negative wet part if one was stored.
    ''' </summary>
    Public ReadOnly Property PDropTR123() As Double
        Get
            Return PDropMTR123 / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Declared Default with a parameter, so indexing an instance with a liquid density, as in
    ''' result(density), returns this value. PDropMFinal is divided first by PDropmmHgCfac for that
    ''' density and then by AbsPDropConversionFactor.
    ''' </summary>
    Default Public ReadOnly Property PDropAbsFinal(ByVal LiqDensKgM3 As Double) As Double
        Get
            ' Line continuation splits one expression, evaluated left to right. Example: a
            ' PDropMFinal of 0.08, a density factor of 4 and an absolute factor of 2 give 0.01.
            Return PDropMFinal / mUCTO. _
            PDropmmHgCfac(LiqDensKgM3) / mUCTO.AbsPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The balanced dry drop flag starts False and is not cleared by ResetResults.
    ''' </summary>
    Private mblnFinishedBalDryDropLHFinal As Boolean

    Public Property isBalancedDryDropLH() As Boolean
        Get
            Return mblnFinishedBalDryDropLHFinal
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedBalDryDropLHFinal = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True, so isClearLiqHtOK reports success until a calculation sets it, and ResetResults
    ''' leaves it unchanged.
    ''' </summary>
    Private mblnFinishedLiqHtF As Boolean = True

    Public Property isClearLiqHtOK() As Boolean
        Get
            Return mblnFinishedLiqHtF
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedLiqHtF = value
        End Set
    End Property

    ''' <summary>
    ''' The two downcomer rates are stored as given, with no floor, unlike rtLiqFlow and rtVapFlow.
    ''' rtDcmVapFlow uses the field whose name mentions liquid and rtDcmLiqFlow the one whose name
    ''' mentions vapour.
    ''' </summary>
    Private mdblLRATEGPMLOADINR120 As Double

    Public Property rtDcmVapFlow() As Double
        Get
            Return mdblLRATEGPMLOADINR120
        End Get
        Set(ByVal value As Double)
            mdblLRATEGPMLOADINR120 = value
        End Set
    End Property

    Private mdblVRATELBMHX As Double

    Public Property rtDcmLiqFlow() As Double
        Get
            Return mdblVRATELBMHX
        End Get
        Set(ByVal value As Double)
            mdblVRATELBMHX = value
        End Set
    End Property

    ''' <summary>
    ''' Backs rtVapFlow. The next field backs rtLiqFlow. Both setters floor at 0.0001.
    ''' </summary>
    Private mdblVRATEL1VRATEL2LL As Double

    Private mdblLRATEGPMFinalLoad As Double

    Public Property rtLiqFlow() As Double
        Get
            Return mdblLRATEGPMFinalLoad
        End Get
        Set(ByVal value As Double)

            ' Any value below 0.0001, including 0 and negatives, is stored as 0.0001, so the
            ' getter never returns zero or a negative number. NaN fails the comparison and is
            ' stored unchanged.
            If value < 0.0001 Then
                ' Example: 0, -3 and 0.00005 all store 0.0001, while 0.0002 is stored unchanged.
                mdblLRATEGPMFinalLoad = 0.0001
            Else
                mdblLRATEGPMFinalLoad = value
            End If
        End Set
    End Property

    Public Property rtVapFlow() As Double
        Get
            Return mdblVRATEL1VRATEL2LL
        End Get
        Set(ByVal value As Double)
            ' Same floor of 0.0001 as rtLiqFlow, with the same NaN behaviour.
            If value < 0.0001 Then
                mdblVRATEL1VRATEL2LL = 0.0001
            Else
                mdblVRATEL1VRATEL2LL = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The liquid rate read by WeepRateGPM, WeepRateSFNewGPM and LiqRateWithoutMSDGPM. ResetResults
    ''' does not clear it.
    ''' </summary>
    Private mdblLiqLoadGPMFT As Double

    Public Property LiqRateGPM() As Double

        Get
            Return mdblLiqLoadGPMFT
        End Get

        Set(ByVal value As Double)

            If value > 1000000 Then
                mdblLiqLoadGPMFT = value
            End If

            ' Every value is stored as given, with no floor. Unlike rtLiqFlow, a zero or negative
            ' rate reaches the weep rates and LiqRateWithoutMSDGPM unchanged.
            mdblLiqLoadGPMFT = value

        End Set
    End Property

    Public ReadOnly Property LiqRateWithoutMSDGPM() As Double
        Get
            ' MSDpctBypassW is a percentage. Example: 500 with 20 gives 500 × 0.8 = 400. The
            ' result is not clamped, so a bypass above 100 gives a negative rate and a negative
            ' bypass raises the rate above the stored value.
            Return mdblLiqLoadGPMFT * (1 - MSDpctBypassW * 0.01)
        End Get

    End Property


    ''' <summary>
    ''' The whole-tray vapour rate is stored as given. VapRatePnlOnlyCFS subtracts the insert rate
    ''' from it, and ResetResults does not clear it.
    ''' </summary>
    Private mdblVRATEFT3SECOND As Double

    Public Property VapRateCFS() As Double
        Get
            Return mdblVRATEFT3SECOND
        End Get
        Set(ByVal value As Double)
            mdblVRATEFT3SECOND = value
        End Set
    End Property

    ''' <summary>
    ''' Example: for a M3toFt3CFac of 0.5, a panel-only rate of 10 gives 5.
    ''' </summary>
    Public ReadOnly Property VapRatePnlOnlyM3S() As Double
        Get
            ' Multiplies by the same M3toFt3CFac that the VapLoadCFS setter uses.
            Return VapRatePnlOnlyCFS * mUCTO.M3toFt3CFac
        End Get
    End Property

    Public ReadOnly Property VapRatePnlOnlyCFS() As Double
        Get
            ' The total rate minus the Nye insert rate, both in the same units. Example: 12 minus
            ' 2 gives 10. No floor is applied, so an insert rate larger than the total gives a
            ' negative panel rate.
            Return mdblVRATEFT3SECOND - mblnNyeInsVapRateCFS
        End Get
    End Property


    ''' <summary>
    ''' The vapour load on the internal basis. VapLoadCFS is its only writer, and ResetResults does
    ''' not clear it.
    ''' </summary>
    Private mblnVRATEF3HrLoad As Double

    Public ReadOnly Property VapLoadPnl() As Double
        Get
            ' The stored load is multiplied by 3600 before the display division. VapLoadCFS and
            ' VapLoadPnlOnlyCFS share this field.
            Return mblnVRATEF3HrLoad * 3600 / mUCTO.VapVolRateConversionFactor
        End Get
    End Property

    Public Property VapLoadCFS() As Double
        Get
            Return mblnVRATEF3HrLoad / mUCTO.M3toFt3CFac
        End Get
        Set(ByVal value As Double)
            ' For a M3toFt3CFac of 2, an input of 5 stores 10. VapLoadPnl then returns 36000
            ' divided by VapVolRateConversionFactor.
            mblnVRATEF3HrLoad = value * mUCTO.M3toFt3CFac
        End Set
    End Property

    Public ReadOnly Property VapLoadPnlOnlyCFS() As Double
        Get
            ' Removes the Nye insert share from the total vapour load by dividing by one plus the
            ' insert flow ratio. Example: 10 with a ratio of 0.25 gives 8. After ResetResults the
            ' ratio is 0 and the full load is returned. A ratio of -1 divides by zero, which gives
            ' Infinity or NaN for Double.
            Return mblnVRATEF3HrLoad / mUCTO.M3toFt3CFac / (1 + rtVapFlowNyeIns)
        End Get
    End Property

    ''' <summary>
    ''' The C-factor on the internal basis. ResetResults clears this field directly rather than
    ''' through CFactorFtS.
    ''' </summary>
    Private mdblFFactorFtS As Double

    Public ReadOnly Property CFactor() As Double

        Get
            ' Example: a stored 0.3 with a CFactorConversionFactor of 0.1 returns 3.
            Return mdblFFactorFtS / mUCTO.CFactorConversionFactor
            End Get
    End Property

    Public ReadOnly Property CFactorMS() As Double
        Get
            Return mdblFFactorFtS 
        End Get
    End Property

    Public Property CFactorFtS() As Double
        Get
            Return mdblFFactorFtS / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            ' The C-factor is stored times MtoFtCFac. CFactorMS returns it unchanged and CFactor
            ' divides it by the display factor. FHFactorFtS, FHSafeDesignFtS and the CbAt
            ' accessors work the same way.
            mdblFFactorFtS = value * mUCTO.MtoFtCFac
        End Set
    End Property

    ''' <summary>
    ''' Each of these fields holds a Double, whatever its prefix, and backs one percentage property
    ''' with no clamp or conversion. Several property names differ from their field names, so the
    ''' pairing is set by the property bodies below.
    ''' </summary>
    Private mblnPCTEQ13 As Double
    Private mintPCTFldFri112 As Double
    Private mblnPCTFldFRI138 As Double

    Private mblnPCTFLDKOCH150D As Double

    Private mblnPCTFLDP81 As Double

    Private mdblPctFldBaffleTR102 As Double

    Private mblnPCTFLDBAFFLETR76 As Double

    Private mblnPCTFLDDUALFLOWTR100 As Double
    ''' <summary>
    ''' The two dual-flow efficiencies are stored as given and are not cleared by ResetResults.
    ''' </summary>
    Private mintEFFDualflowVapDens As Double
    Private mintEFFDualflowTwoFilm As Double

    Private mdblPCTKECI99 As Double

    Private mdblPctFldKKoch960 As Double

    Private mintPCTFLDFAN107X107H97 As Double

    Private mdblPctFldGFC As Double
    ''' <summary>
    ''' Among the flood percentages, ResetResults clears pctFldEq13, pctFldGTF, pctFldBrandX,
    ''' pctFldBELLAVIA, pctFldKER, pctFldKKoch960 and pctFldSieve. The FRI, baffle, dual-flow, Fan,
    ''' GFC and other figures keep their previous values.
    ''' </summary>
    Public Property pctFldEq13() As Double
        Get
            Return mblnPCTEQ13
        End Get
        Set(ByVal value As Double)
            mblnPCTEQ13 = value
        End Set
    End Property

    Public Property pctFldFRI112() As Double
        Get
            Return mintPCTFldFri112
        End Get
        Set(ByVal value As Double)
            mintPCTFldFri112 = value
        End Set
    End Property

    Public Property pctFldFRI138() As Double
        Get
            Return mblnPCTFldFRI138
        End Get
        Set(ByVal value As Double)
            mblnPCTFldFRI138 = value
        End Set
    End Property

    ''' <summary>
    ''' pctFldGTF is backed by mblnPCTFLDKOCH150D, and ResetResults clears it.
    ''' </summary>
    Public Property pctFldGTF() As Double

        Get
            Return mblnPCTFLDKOCH150D
        End Get
        Set(ByVal value As Double)
            mblnPCTFLDKOCH150D = value
        End Set

    End Property

    ''' <summary>
    ''' pctFldBrandX is backed by mblnPCTFLDP81.
    ''' </summary>
    Public Property pctFldBrandX() As Double

        Get
            Return mblnPCTFLDP81
        End Get
        Set(ByVal value As Double)
            mblnPCTFLDP81 = value
        End Set

    End Property

    Public Property pctFldBaffleTR102() As Double

        Get
            Return mdblPctFldBaffleTR102
        End Get
        Set(ByVal value As Double)
            mdblPctFldBaffleTR102 = value
        End Set

    End Property

    Public Property pctFldBaffleTR76() As Double

        Get
            Return mblnPCTFLDBAFFLETR76
        End Get
        Set(ByVal value As Double)
            mblnPCTFLDBAFFLETR76 = value
        End Set

    End Property


    Public Property pctFldDualflowOld() As Double
        Get
            Return mblnPCTFLDDUALFLOWTR100
        End Get
        Set(ByVal value As Double)
            mblnPCTFLDDUALFLOWTR100 = value
        End Set
    End Property

    Public Property EfficDualflowVapDens() As Double
        Get
            Return mintEFFDualflowVapDens
        End Get
        Set(ByVal value As Double)
            mintEFFDualflowVapDens = value
        End Set
    End Property

    Public Property EfficDualflowTwoFilm() As Double
        Get
            Return mintEFFDualflowTwoFilm
        End Get
        Set(ByVal value As Double)
            mintEFFDualflowTwoFilm = value
        End Set
    End Property

    ''' <summary>
    ''' pctFldBELLAVIA is the reference for isBigFloodDifferenceWarning. ResetResults sets it to 0
    ''' but leaves pctFldKERUncorrected alone, so an uncorrected figure of 25 left from an earlier
    ''' run would still warn after a reset.
    ''' </summary>
    Public Property pctFldBELLAVIA() As Double
        Get
            Return mdblPCTKECI99
        End Get
        Set(ByVal value As Double)
            mdblPCTKECI99 = value
        End Set
    End Property

    Public Property pctFldKKoch960() As Double

        Get
            Return mdblPctFldKKoch960
        End Get
        Set(ByVal value As Double)
            mdblPctFldKKoch960 = value
        End Set

    End Property

    ''' <summary>
    ''' pctFldFan is backed by mintPCTFLDFAN107X107H97, which is a Double like the rest.
    ''' </summary>
    Public Property pctFldFan() As Double

        Get
            Return mintPCTFLDFAN107X107H97
        End Get
        Set(ByVal value As Double)
            mintPCTFLDFAN107X107H97 = value
        End Set

    End Property

    Public Property pctFldGFC() As Double

        Get
            Return mdblPctFldGFC
        End Get
        Set(ByVal value As Double)
            mdblPctFldGFC = value
        End Set

    End Property

    ''' <summary>
    ''' The corrected and uncorrected KER flood figures have separate fields. Only the corrected one
    ''' is cleared by ResetResults.
    ''' </summary>
    Private mblnPercentKER121K101R100 As Double
    Public Property pctFldKER() As Double

        Get
            Return mblnPercentKER121K101R100
        End Get
        Set(ByVal value As Double)
            mblnPercentKER121K101R100 = value
        End Set

    End Property

    Private mblnPCTKERUncorrected As Double
    Public Property pctFldKERUncorrected() As Double

        Get
            Return mblnPCTKERUncorrected
        End Get
        Set(ByVal value As Double)
            mblnPCTKERUncorrected = value
        End Set

    End Property

    Public ReadOnly Property isBigFloodDifferenceWarning() As Boolean
        Get
            ' Compares the uncorrected KER flood with the BELLAVIA flood, both in percent. The gap
            ' must be strictly above 20 points in either direction. Example: 85 against 60 gives
            ' 25 and warns, while 80 against 60 gives exactly 20 and does not.
            If Math.Abs(pctFldKERUncorrected - pctFldBELLAVIA) > 20 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' The Sieve, ProValve, Triton, bubble cap, valve tray and Kittel flood percentages below are
    ''' plain stored values. Of these, ResetResults clears only pctFldSieve.
    ''' </summary>
    Private mdblPCTSIEVE102 As Double

    Public Property pctFldSieve() As Double

        Get
            Return mdblPCTSIEVE102
        End Get
        Set(ByVal value As Double)
            mdblPCTSIEVE102 = value
        End Set

    End Property

    Private mdblPCTFLDS9S11 As Double

    Public Property pctFldProValve() As Double

        Get
            Return mdblPCTFLDS9S11
        End Get
        Set(ByVal value As Double)
            mdblPCTFLDS9S11 = value
        End Set

    End Property

    Private mdblPercentFldTriton As Double
    Public Property pctFldTriton() As Double

        Get
            Return mdblPercentFldTriton
        End Get
        Set(ByVal value As Double)
            mdblPercentFldTriton = value
        End Set

    End Property


    Private mdblPctFloodBubbleCapTR78S As Double

    Public Property pctFldBCapTR78S() As Double

        Get
            Return mdblPctFloodBubbleCapTR78S
        End Get
        Set(ByVal value As Double)
            mdblPctFloodBubbleCapTR78S = value
        End Set

    End Property

    Private mdblPctFloodBubbleCapTR150 As Double

    Public Property pctFldBCapTR150() As Double

        Get
            Return mdblPctFloodBubbleCapTR150
        End Get
        Set(ByVal value As Double)
            mdblPctFloodBubbleCapTR150 = value
        End Set

    End Property


    Private mdblPCTFLDVALVE As Double

    Public Property pctFldVtray() As Double

        Get
            Return mdblPCTFLDVALVE
        End Get
        Set(ByVal value As Double)
            mdblPCTFLDVALVE = value
        End Set
    End Property

    Private mdblPCTFldKittelSqr As Double

    Public Property pctFldKittelSqr() As Double

        Get

            Return mdblPCTFldKittelSqr

        End Get
        Set(ByVal value As Double)

            mdblPCTFldKittelSqr = value

        End Set

    End Property

    ''' <summary>
    ''' The final and current jet flood percentages are stored as given, and ResetResults clears
    ''' both.
    ''' </summary>
    Private mdblWorkingFinalJetFloodLoadPercent As Double

    Public Property pctJetFldFinal() As Double
        Get
            Return mdblWorkingFinalJetFloodLoadPercent
        End Get
        Set(ByVal value As Double)
            mdblWorkingFinalJetFloodLoadPercent = value
        End Set
    End Property

    Private mdblTotalFloodOrHoleVelPercent As Double

    Public Property pctJetFldFinalCurr() As Double
        Get
            Return mdblTotalFloodOrHoleVelPercent
        End Get
        Set(ByVal value As Double)
            mdblTotalFloodOrHoleVelPercent = value
        End Set
    End Property

    ''' <summary>
    ''' The spray height on the internal basis, set through SprayHtIn and read in display units
    ''' through SprayHt. ResetResults does not clear it.
    ''' </summary>
    Private mdblSprayHeightM As Double

    Public ReadOnly Property SprayHt() As Double
        Get
            Return mdblSprayHeightM / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property SprayHtIn() As Double
        Get
            Return mdblSprayHeightM / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSprayHeightM = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The flag is kept in a Double field. VB stores True as -1 and False as 0, and reads any
    ''' nonzero number back as True. isSFResultOK below works the same way.
    ''' </summary>
    Private mblnPASSTRWL As Double

    Public Property isFinalResultSFTROK() As Boolean
        Get
            Return mblnPASSTRWL
        End Get
        Set(ByVal value As Boolean)
            mblnPASSTRWL = value
        End Set
    End Property

    ''' <summary>
    ''' ResetResults clears this flag and isFinalResultSFTROK does not.
    ''' </summary>
    Private mblnPASSWL As Double

    Public Property isSFResultOK() As Boolean
        Get
            Return mblnPASSWL
        End Get
        Set(ByVal value As Boolean)
            mblnPASSWL = value
        End Set
    End Property

    ''' <summary>
    ''' The froth percentage is stored as given and cleared by ResetResults.
    ''' </summary>
    Private mdblPctFoamTR141 As Double

    Public Property pctFroth() As Double

        Get
            Return mdblPctFoamTR141
        End Get
        Set(ByVal value As Double)
            mdblPctFoamTR141 = value
        End Set

    End Property

    ''' <summary>
    ''' The three average froth densities are stored as given. Only the Final one is cleared by
    ''' ResetResults.
    ''' </summary>
    Private mblnFinalAvgFrothDens As Double
    Private mblnAvgFrothDensSF As Double
    Private mblnAvgFrothDensTR123 As Double

    Public Property AvgFrothDensFinal() As Double
        Get
            Return mblnFinalAvgFrothDens
        End Get
        Set(ByVal value As Double)
            mblnFinalAvgFrothDens = value
        End Set
    End Property

    Public Property AvgFrothDensSF() As Double
        Get
            Return mblnAvgFrothDensSF
        End Get
        Set(ByVal value As Double)
            mblnAvgFrothDensSF = value
        End Set
    End Property

    Public Property AvgFrothDensTR123() As Double
        Get
            Return mblnAvgFrothDensTR123
        End Get
        Set(ByVal value As Double)
            mblnAvgFrothDensTR123 = value
        End Set
    End Property

    ''' <summary>
    ''' The bottom froth densities follow the same rule: each is stored unchanged, and ResetResults
    ''' clears only BtmFrothDensFinal.
    ''' </summary>
    Private mdblBottomFrothDensityLbFt3 As Double
    Private mdblBottomFrothDensitySF As Double
    Private mdblBottomFrothDensityTR123 As Double

    Public Property BtmFrothDensFinal() As Double
        Get
            Return mdblBottomFrothDensityLbFt3
        End Get
        Set(ByVal value As Double)
            mdblBottomFrothDensityLbFt3 = value
        End Set
    End Property

    Public Property BtmFrothDensSF() As Double
        Get
            Return mdblBottomFrothDensitySF
        End Get
        Set(ByVal value As Double)
            mdblBottomFrothDensitySF = value
        End Set
    End Property

    Public Property BtmFrothDensTR123() As Double
        Get
            Return mdblBottomFrothDensityTR123
        End Get
        Set(ByVal value As Double)
            mdblBottomFrothDensityTR123 = value
        End Set
    End Property

    ''' <summary>
    ''' The final total froth height on the internal basis, with display and In views. ResetResults
    ''' clears it.
    ''' </summary>
    Private mdblTotalFrothHtFinal As Double

    Public ReadOnly Property TotalFrothHtFinal() As Double
        Get
            Return mdblTotalFrothHtFinal / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property TotalFrothHtInFinal() As Double
        Get
            Return mdblTotalFrothHtFinal / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTotalFrothHtFinal = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The NorPro, SF and TR123 froth heights have only In accessors and are not reset.
    ''' </summary>
    Private mdblTotalFrothHtInNorPro As Double

    Public Property TotalFrothHtInNorPro() As Double
        Get
            Return mdblTotalFrothHtInNorPro / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTotalFrothHtInNorPro = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblTotalFrothHtInSf As Double

    Public Property TotalFrothHtInSF() As Double
        Get
            Return mdblTotalFrothHtInSf / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTotalFrothHtInSf = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblTotalFrothHtInTR123 As Double

    Public Property TotalFrothHtInTR123() As Double
        Get
            Return mdblTotalFrothHtInTR123 / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblTotalFrothHtInTR123 = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The flood percentage without baffles is a plain stored value and is not reset.
    ''' </summary>
    Private mdblFloodPercentWithoutBaffles As Double
    Public Property pctFldWithoutBaffles() As Double

        Get
            Return mdblFloodPercentWithoutBaffles
        End Get
        Set(ByVal value As Double)
            mdblFloodPercentWithoutBaffles = value
        End Set

    End Property

    Private mdblPercentEntrainmentFRITR112I3 As Double
    Public Property pctEntrainmentFRI112() As Double
        Get

            ' The cap applies on read, so the stored value keeps anything above 100. FRI138 and
            ' GTF follow the same rule. The Sieve and BCap entrainment figures are not capped at
            ' all.
            If mdblPercentEntrainmentFRITR112I3 > 100 Then
                Return 100
            Else
                Return mdblPercentEntrainmentFRITR112I3
            End If

        End Get
        Set(ByVal value As Double)
            mdblPercentEntrainmentFRITR112I3 = value
        End Set
    End Property

    Private mdblPercentEntrainmentFRITR138 As Double
    Public Property pctEntrainmentFRI138() As Double
        Get
            If mdblPercentEntrainmentFRITR138 > 100 Then
                Return 100.0
            Else
                Return mdblPercentEntrainmentFRITR138
            End If
        End Get
        Set(ByVal value As Double)
            mdblPercentEntrainmentFRITR138 = value
        End Set
    End Property

    Private mdblPercentEntrainmentGTFTR150D As Double

    Public Property pctEntrainmentGTF() As Double

        Get
            If mdblPercentEntrainmentGTFTR150D > 100 Then
                Return 100.0
            Else
                Return mdblPercentEntrainmentGTFTR150D
            End If

        End Get
        Set(ByVal value As Double)
            mdblPercentEntrainmentGTFTR150D = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the FRI and GTF entrainment figures, the Sieve and BCap percentages are returned
    ''' exactly as stored.
    ''' </summary>
    Private mdblPercentEntrainmentSieveTR102 As Double
    Public Property pctEntrainmentSieve() As Double
        Get
            Return mdblPercentEntrainmentSieveTR102
        End Get
        Set(ByVal value As Double)
            mdblPercentEntrainmentSieveTR102 = value
        End Set
    End Property

    Private mdblPercentEntrainmentBCap As Double
    Public Property pctEntrainmentBCap() As Double
        Get
            Return mdblPercentEntrainmentBCap
        End Get
        Set(ByVal value As Double)
            mdblPercentEntrainmentBCap = value
        End Set
    End Property

    Private mdblPercentEntrainmentKittel As Double
    Public Property pctEntrainmentKittel() As Double
        Set(ByVal value As Double)
            ' Kittel entrainment is capped on write, unlike the FRI and GTF figures. A value of
            ' 120 is stored as 100 and the original is lost. Negative values pass through
            ' unchanged.
            If value < 100 Then
                mdblPercentEntrainmentKittel = value
            Else
                mdblPercentEntrainmentKittel = 100
            End If
        End Set
        Get
            Return mdblPercentEntrainmentKittel
        End Get
    End Property


    ''' <summary>
    ''' Holds the bubble cap entrainment after the fixed scaling in EntrainmentBCapLbHrFt2.
    ''' </summary>
    Private mdblEntrainmentBTCAPLBHRFT2 As Double

    Public ReadOnly Property EntrainmentBCap() As Double
        Get
            ' Example: an input of 1000 stores 1.35623, and a MassRatePerAreaConversionFactor of
            ' 0.5 then gives 2.71246.
            Return mdblEntrainmentBTCAPLBHRFT2 / mUCTO.MassRatePerAreaConversionFactor
        End Get
    End Property

    Public WriteOnly Property EntrainmentBCapLbHrFt2() As Double

        Set(ByVal value As Double)

            ' Stored as the input times 0.00135623, so 1000 stores 1.35623. The value can only be
            ' read back through EntrainmentBCap in display units.
            mdblEntrainmentBTCAPLBHRFT2 = value * 0.00135623

        End Set

    End Property

    ''' <summary>
    ''' Completion flags for the flood methods. Each starts False and is set by the caller.
    ''' ResetResults clears none of the flags in this group.
    ''' </summary>
    Private mblnFinishedFRIFLD As Boolean
    Private mblnFinishedFRIFLD112 As Boolean
    Private mblnFinishedFRIFLD138 As Boolean
    Private mblnFinishedGTFFLD As Boolean
    Private mblnFinishedKERFLD As Boolean
    Private mblnFinishedKERFLDUncorrected As Boolean
    Private mblnFinishedSIEVEFLD As Boolean


    Public Property isFRIFldOK() As Boolean
        Get
            Return mblnFinishedFRIFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedFRIFLD = value
        End Set
    End Property

    Public Property isGTFFldOK() As Boolean
        Get
            Return mblnFinishedGTFFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedGTFFLD = value
        End Set
    End Property

    Public Property isKERFldOK() As Boolean
        Get
            Return mblnFinishedKERFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedKERFLD = value
        End Set
    End Property

    Public Property isKERFldUncorrectedOK() As Boolean
        Get
            Return mblnFinishedKERFLDUncorrected
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedKERFLDUncorrected = value
        End Set
    End Property

    Public Property isSieveFldOK() As Boolean
        Get
            Return mblnFinishedSIEVEFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedSIEVEFLD = value
        End Set
    End Property

    ''' <summary>
    ''' The Fan, GFC and jet flood flags also start False. Of the three, ResetResults clears only
    ''' the jet flag.
    ''' </summary>
    Private mblnFinishedFANFLD As Boolean

    Public Property isFANFldOK() As Boolean
        Get
            Return mblnFinishedFANFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedFANFLD = value
        End Set
    End Property

    Private mblnFinishedGFCFLD As Boolean

    Public Property isGFCFldOK() As Boolean
        Get
            Return mblnFinishedGFCFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedGFCFLD = value
        End Set
    End Property

    Private mblnFinishedJETFLD As Boolean

    Public Property isJetFldOK() As Boolean
        Get
            Return mblnFinishedJETFLD
        End Get
        Set(ByVal value As Boolean)
            mblnFinishedJETFLD = value
        End Set
    End Property

    ''' <summary>
    ''' Backs pctWeepW, a percentage kept as a Double.
    ''' </summary>
    Private mblnWeepPointFactorLiqLiq As Double

    Public Property pctWeepW() As Double

        Get
            Return mblnWeepPointFactorLiqLiq
        End Get
        Set(ByVal value As Double)
            ' Caps at 100 but has no lower bound, so negative values are stored as given and NaN
            ' is stored as 100. The other weep percentages below follow this rule, except
            ' pctWeepFinal and pctWeepFinalCurr, which also floor at 0.
            If value < 100 Then
                mblnWeepPointFactorLiqLiq = value
            Else
                mblnWeepPointFactorLiqLiq = 100
            End If

        End Set
    End Property

    ''' <summary>
    ''' Backs pctWeepFinal, which WeepRateGPM multiplies by the liquid rate.
    ''' </summary>
    Private mintPercentWeepF As Double
    Public Property pctWeepFinal() As Double
        Get
            Return mintPercentWeepF
        End Get
        Set(ByVal value As Double)
            ' Clamps to 0..100. Example: -5 stores 0, 42 stores 42 and 150 stores 100. NaN fails
            ' both comparisons and is stored as 100. pctWeepFinalCurr follows the same rule.
            If value < 0 Then
                mintPercentWeepF = 0.0
            ElseIf value < 100 Then
                mintPercentWeepF = value
            Else
                mintPercentWeepF = 100
            End If
        End Set
    End Property

    ''' <summary>
    ''' The current-weep percentage is clamped the same way as pctWeepFinal but is not cleared by
    ''' ResetResults.
    ''' </summary>
    Private mdblPercentWeepFinalCurr As Double
    Public Property pctWeepFinalCurr() As Double
        Get
            Return mdblPercentWeepFinalCurr
        End Get
        Set(ByVal value As Double)
            If value < 0 Then
                mdblPercentWeepFinalCurr = 0.0
            ElseIf value < 100 Then
                mdblPercentWeepFinalCurr = value
            Else
                mdblPercentWeepFinalCurr = 100
            End If
        End Set
    End Property

    ''' <summary>
    ''' The FRI KER, BiFrac, NorPro1, Kittel, SF, SFNewX and TR123 weep percentages all use the
    ''' cap-only rule of pctWeepW. Example: 100 itself takes the Else branch and is stored as 100,
    ''' and 99.9 is stored as 99.9.
    ''' </summary>
    Private mdblWeepPctFRIKER101P1At60 As Double

    Public Property pctWeepFRIKER() As Double

        Get
            Return mdblWeepPctFRIKER101P1At60
        End Get
        Set(ByVal value As Double)

            If value < 100 Then
                mdblWeepPctFRIKER101P1At60 = value
            Else
                mdblWeepPctFRIKER101P1At60 = 100
            End If

        End Set

    End Property



    Private mdblWeepPctBiFrac As Double

    Public Property pctWeepBiFrac() As Double
        Get
            Return mdblWeepPctBiFrac
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPctBiFrac = value
            Else
                mdblWeepPctBiFrac = 100
            End If

        End Set
    End Property

    Private mdblWeepPctNorPro1 As Double

    Public Property pctWeepNorPro1() As Double
        Get
            Return mdblWeepPctNorPro1
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPctNorPro1 = value
            Else
                mdblWeepPctNorPro1 = 100
            End If

        End Set
    End Property

    Private mdblWeepPctKittel As Double
    Public Property pctWeepKittel() As Double
        Get
            Return mdblWeepPctKittel
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPctKittel = value
            Else
                mdblWeepPctKittel = 100
            End If

        End Set
    End Property

    Private mdblWeepPercentSF As Double

    Public Property pctWeepSF() As Double

        Get
            Return mdblWeepPercentSF
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPercentSF = value
            Else
                mdblWeepPercentSF = 100
            End If

        End Set

    End Property

    Private mdblWeepPercentSFNewX As Double

    Public Property pctWeepSFNewX() As Double

        Get
            Return mdblWeepPercentSFNewX
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPercentSFNewX = value
            Else
                mdblWeepPercentSFNewX = 100
            End If

        End Set

    End Property
    ''' <summary>
    ''' The GPM figure is scaled by the fixed 0.2271256 and then divided by
    ''' LiqVolRateConversionFactor. Example: 100 becomes 22.71256 before that division.
    ''' </summary>
    Public ReadOnly Property WeepRateSFNew() As Double

        Get
            Return WeepRateSFNewGPM * 0.2271256 / mUCTO.LiqVolRateConversionFactor
        End Get
    End Property
    Public ReadOnly Property WeepRateSFNewGPM() As Double

        Get
            ' pctWeepSFNewX is capped at 100 but has no lower bound. A negative percentage
            ' therefore gives a negative weep rate here, which WeepRateGPM cannot produce.
            Return LiqRateGPM * pctWeepSFNewX / 100
        End Get
    End Property

    Private mdblWeepPercentTR123 As Double

    Public Property pctWeepTR123() As Double

        Get
            Return mdblWeepPercentTR123
        End Get
        Set(ByVal value As Double)
            If value < 100 Then
                mdblWeepPercentTR123 = value
            Else
                mdblWeepPercentTR123 = 100
            End If

        End Set

    End Property

    ''' <summary>
    ''' Unlike the weep percentages above, pctVapAt10pctWeep and pctWeepGlitsch store any value,
    ''' including values above 100 and below 0.
    ''' </summary>
    Private mdblPercentWeepVapAt10PctWeep As Double

    Public Property pctVapAt10pctWeep() As Double

        Get
            Return mdblPercentWeepVapAt10PctWeep
        End Get
        Set(ByVal value As Double)

            mdblPercentWeepVapAt10PctWeep = value

        End Set

    End Property

    Private mdblWeepPctGlitsch As Double

    Public Property pctWeepGlitsch() As Double

        Get
            Return mdblWeepPctGlitsch
        End Get
        Set(ByVal value As Double)

            mdblWeepPctGlitsch = value

        End Set

    End Property

    Public ReadOnly Property WeepRateF() As Double

        Get
            ' The GPM figure is scaled by the same fixed 0.2271256 used in WeepRateSFNew and then
            ' divided by the converter's liquid volume rate factor.
            Return WeepRateGPM * 0.2271256 / mUCTO.LiqVolRateConversionFactor
        End Get
    End Property

    Public ReadOnly Property WeepRateGPM() As Double

        Get
            ' The setter of pctWeepFinal clamps it to 0..100, so for a non-negative liquid rate
            ' this never exceeds LiqRateGPM. Example: 500 at 12 percent gives 60.
            Return LiqRateGPM * pctWeepFinal / 100
        End Get
    End Property

    ''' <summary>
    ''' The loads-at-weep-point percentages are plain stored values. ResetResults clears only
    ''' pctLoadsAtWeepPointFinal.
    ''' </summary>
    Private mblnPercentLoadsatWPF As Double

    Public Property pctLoadsAtWeepPointW() As Double

        Get
            Return mblnPercentLoadsatWPF
        End Get
        Set(ByVal value As Double)

            mblnPercentLoadsatWPF = value

        End Set

    End Property

    Private mblnPercentLoadsatWPFinal As Double

    Public Property pctLoadsAtWeepPointFinal() As Double

        Get
            Return mblnPercentLoadsatWPFinal
        End Get
        Set(ByVal value As Double)

            mblnPercentLoadsatWPFinal = value

        End Set

    End Property


    Private mblnPercentLoadsatWPFRIKER As Double

    Public Property pctLoadsAtWeepPointFRIKER() As Double

        Get
            Return mblnPercentLoadsatWPFRIKER
        End Get
        Set(ByVal value As Double)

            mblnPercentLoadsatWPFRIKER = value

        End Set

    End Property



    Private mblnPercentLoadsatWPSF As Double

    Public Property pctLoadsAtWeepPointSF() As Double
        Get
            Return mblnPercentLoadsatWPSF
        End Get
        Set(ByVal value As Double)

            mblnPercentLoadsatWPSF = value

        End Set

    End Property

    Private mdblPercentLoadsAtWeepPointTR123 As Double
    Public Property pctLoadsAtWeepPointTR123() As Double
        Get
            Return mdblPercentLoadsAtWeepPointTR123
        End Get
        Set(ByVal value As Double)
            mdblPercentLoadsAtWeepPointTR123 = value
        End Set
    End Property

    Private mdblPerLoadWPGlitsch As Double

    Public Property pctLoadsAtWeepPointGlitsch() As Double
        Get
            Return mdblPerLoadWPGlitsch
        End Get
        Set(ByVal value As Double)

            mdblPerLoadWPGlitsch = value

        End Set

    End Property

    Private mdblPerLoadWPNorPro As Double

    Public Property pctLoadsAtWeepPointNorPro() As Double
        Get
            Return mdblPerLoadWPNorPro
        End Get
        Set(ByVal value As Double)

            mdblPerLoadWPNorPro = value

        End Set

    End Property

    ''' <summary>
    ''' The leak and dump percentages below are stored as given. ResetResults clears only
    ''' pctDumpFinal.
    ''' </summary>
    Private mdblPercentLeakLimitFinal As Double

    Public Property pctLeak25Final() As Double
        Get
            Return mdblPercentLeakLimitFinal
        End Get
        Set(ByVal value As Double)

            mdblPercentLeakLimitFinal = value

        End Set
    End Property

    Private mdblPercentLeakLimitGlitsch As Double

    Public Property pctLeak25Glitsch() As Double
        Get
            Return mdblPercentLeakLimitGlitsch
        End Get
        Set(ByVal value As Double)

            mdblPercentLeakLimitGlitsch = value

        End Set
    End Property
    Private mdblPercentLeakLimitTR123 As Double

    Public Property pctLeak25TR123() As Double
        Get
            Return mdblPercentLeakLimitTR123
        End Get
        Set(ByVal value As Double)

            mdblPercentLeakLimitTR123 = value

        End Set
    End Property
    Private mdblPCTDUMPF As Double

    Public Property pctDumpFinal() As Double
        Get
            Return mdblPCTDUMPF
        End Get
        Set(ByVal value As Double)

            mdblPCTDUMPF = value

        End Set
    End Property
    Private mdblPercentDumpTR123 As Double

    Public Property pctDumpTR123() As Double
        Get
            Return mdblPercentDumpTR123
        End Get
        Set(ByVal value As Double)

            mdblPercentDumpTR123 = value

        End Set
    End Property

    Private mdblPercentDumpGlitsch As Double

    Public Property pctDumpGlitsch() As Double

        Get
            Return mdblPercentDumpGlitsch
        End Get
        Set(ByVal value As Double)

            mdblPercentDumpGlitsch = value

        End Set
    End Property


    ''' <summary>
    ''' The blow rate and TurnDown are cleared by ResetResults. WeepTurnDown and both safety factors
    ''' below are not.
    ''' </summary>
    Private mdblPercentBlowRate As Double
    Public Property pctBlowRate() As Double

        Get
            Return mdblPercentBlowRate
        End Get
        Set(ByVal value As Double)

            mdblPercentBlowRate = value

        End Set
    End Property

    Private mblnTurndown As Double

    Public Property TurnDown() As Double
        Get
            Return mblnTurndown
        End Get
        Set(ByVal value As Double)

            mblnTurndown = value

        End Set
    End Property

    Private mblnWeepTurndown As Double
    Public Property WeepTurnDown() As Double
        Get
            Return mblnWeepTurndown
        End Get
        Set(ByVal value As Double)

            mblnWeepTurndown = value

        End Set
    End Property

    Private mdblWeepPtSafetyFact As Double
    Public Property WeepSafFact() As Double
        Get
            Return mdblWeepPtSafetyFact
        End Get
        Set(ByVal value As Double)

            mdblWeepPtSafetyFact = value

        End Set
    End Property


    Private mdblDumpSafFact As Double
    Public Property DumpSafFact() As Double
        Get
            Return mdblDumpSafFact
        End Get
        Set(ByVal value As Double)

            mdblDumpSafFact = value

        End Set
    End Property


    ''' <summary>
    ''' The standard escape velocity on the internal basis. It has only the FtS accessor and is not
    ''' reset.
    ''' </summary>
    Private mblnUVAPF3TrayFtperS As Double
    Public Property DcmEscVelocFtSStd() As Double
        Get
            Return mblnUVAPF3TrayFtperS / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mblnUVAPF3TrayFtperS = value * mUCTO.MtoFtCFac
        End Set
    End Property


    ''' <summary>
    ''' The final escape velocity. DcmEscVelocFtSFinal stores it through MtoFtCFac and
    ''' DcmEscVelocMSFinal stores it unchanged. ResetResults zeroes it through the FtS setter, which
    ''' also zeroes the MS view.
    ''' </summary>
    Private mdblUVAPF3TrayFtperF As Double
    Public Property DcmEscVelocFtSFinal() As Double
        Get
            Return mdblUVAPF3TrayFtperF / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblUVAPF3TrayFtperF = value * mUCTO.MtoFtCFac
        End Set
    End Property

    Public Property DcmEscVelocMSFinal() As Double
        Get
            Return mdblUVAPF3TrayFtperF 
        End Get
        Set(ByVal value As Double)
            ' Writes the same field as DcmEscVelocFtSFinal but without conversion. A value set
            ' through either accessor is seen, converted, through the other.
            mdblUVAPF3TrayFtperF = value 
        End Set
    End Property

    ''' <summary>
    ''' The SF and TR123 escape velocities are stored exactly as given and have no converted view.
    ''' </summary>
    Private mdblUVAPF3TrayMSSF As Double
    Public Property DcmEscVelocMSSF() As Double
        Get
            Return mdblUVAPF3TrayMSSF 
        End Get
        Set(ByVal value As Double)
            mdblUVAPF3TrayMSSF = value 
        End Set
    End Property

    Private mdblUVAPF3TrayMSTR123 As Double
    Public Property DcmEscVelocMSTR123() As Double
        Get
            Return mdblUVAPF3TrayMSTR123
        End Get
        Set(ByVal value As Double)
            mdblUVAPF3TrayMSTR123 = value
        End Set
    End Property

    Public ReadOnly Property DcmEscVelocFinal() As Double
        Get
            ' Example: a stored 1.5 with a VelocityConversionFactor of 0.3 returns 5.
            Return mdblUVAPF3TrayFtperF / mUCTO.VelocityConversionFactor
        End Get
    End Property


    ''' <summary>
    ''' The liquid load per area is stored unchanged. LiqLoadAA divides it by the converter's liquid
    ''' load factor for display.
    ''' </summary>
    Private mdblLIQMFLOWVL1GM2 As Double

    Public Property LiqLoadAAM3HrM2() As Double
        Get
            Return mdblLIQMFLOWVL1GM2
        End Get
        Set(ByVal value As Double)
            mdblLIQMFLOWVL1GM2 = value

        End Set
    End Property


    Public ReadOnly Property LiqLoadAA() As Double
        Get
            Return mdblLIQMFLOWVL1GM2 / mUCTO.LiqLoadConversionFactor
        End Get
    End Property
    Private mdblUVAPF3NyeFaceFtperS As Double
    Public WriteOnly Property NyeFaceVapVelFpS() As Double

        Set(ByVal value As Double)

            ' Face and bottom vapour velocities use MtoFtCFac. The VH2DVL variants use
            ' M2toFt2CFac, matching VH2DVL itself.
            mdblUVAPF3NyeFaceFtperS = value * mUCTO.MtoFtCFac

        End Set

    End Property
    ''' <summary>
    ''' The face and bottom vapour velocity values are write-only on input. They can be read back
    ''' only in display units or on the stored basis.
    ''' </summary>
    Public ReadOnly Property NyeFaceVapVel() As Double
        Get
            Return mdblUVAPF3NyeFaceFtperS / mUCTO.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeFaceVapVelMS() As Double
        Get
            Return mdblUVAPF3NyeFaceFtperS 
        End Get
    End Property


    ''' <summary>
    ''' Stored through M2toFt2CFac, like VH2DVL, and displayed with DesVelocityConversionFactor.
    ''' </summary>
    Private mdblUVAPF3NyeFaceFtperF As Double
    Public WriteOnly Property NyeFaceVH2DVLFpS() As Double

        Set(ByVal value As Double)

            mdblUVAPF3NyeFaceFtperF = value * mUCTO.M2toFt2CFac

        End Set

    End Property

    Public ReadOnly Property NyeFaceVH2DVL() As Double
        Get
            Return mdblUVAPF3NyeFaceFtperF / mUCTO.DesVelocityConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeFaceVH2DVLMS() As Double
        Get
            Return mdblUVAPF3NyeFaceFtperF 
        End Get
    End Property
    ''' <summary>
    ''' The bottom velocities mirror the face ones: MtoFtCFac with VelocityConversionFactor, and
    ''' M2toFt2CFac with DesVelocityConversionFactor.
    ''' </summary>
    Private mdblUVAPF3NyeBtmFtperS As Double
    Public WriteOnly Property NyeBtmVapVelFpS() As Double

        Set(ByVal value As Double)

            mdblUVAPF3NyeBtmFtperS = value * mUCTO.MtoFtCFac

        End Set

    End Property
    Public ReadOnly Property NyeBtmVapVel() As Double
        Get
            Return mdblUVAPF3NyeBtmFtperS / mUCTO.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeBtmVapVelMS() As Double
        Get
            Return mdblUVAPF3NyeBtmFtperS 
        End Get
    End Property
    Private mdblUVAPF3NyeBtmFtperF As Double
    Public WriteOnly Property NyeBtmVH2DVLFpS() As Double

        Set(ByVal value As Double)

            mdblUVAPF3NyeBtmFtperF = value * mUCTO.M2toFt2CFac

        End Set

    End Property

    Public ReadOnly Property NyeBtmVH2DVL() As Double
        Get
            Return mdblUVAPF3NyeBtmFtperF / mUCTO.DesVelocityConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeBtmVH2DVLMS() As Double
        Get
            Return mdblUVAPF3NyeBtmFtperF 
        End Get
    End Property
    ''' <summary>
    ''' Scaled by M3HrtoCFMCFac on set and divided by it on get, so the figure read back equals the
    ''' figure written, up to rounding. ResetResults clears it.
    ''' </summary>
    Private mdblSRATED_SRATE_CFMPerValve As Double
    Public Property VapRateCFMPerValve2() As Double

        Get
            Return mdblSRATED_SRATE_CFMPerValve / mUCTO.M3HrtoCFMCFac


        End Get
        Set(ByVal value As Double)

            mdblSRATED_SRATE_CFMPerValve = value * mUCTO.M3HrtoCFMCFac

        End Set
    End Property
    ''' <summary>
    ''' Filled only by VapRateCFMPerValve1. ResetResults does not clear it, so
    ''' VapLoadPerValveAirBasis keeps its old value after a reset.
    ''' </summary>
    Private mdblLoadPerValve As Double
    Public ReadOnly Property VapLoadPerValveAirBasis() As Double

        Get
            ' The stored value is M3HrtoCFMCFac times the input, here divided by
            ' VapLoadConversionFactor. Example: for factors of 2 and 4, an input of 6 returns 3.
            Return mdblLoadPerValve / mUCTO.VapLoadConversionFactor


        End Get

    End Property

    Private mdblLRATEU3Valvelb_cuft_LOADYV101YR25YL25 As Double
    Public WriteOnly Property VapRateCFMPerValve1() As Double

        Set(ByVal value As Double)

            ' Writes mdblLoadPerValve, the field read by VapLoadPerValveAirBasis, not the field
            ' behind VapRateCFMPerValve2. The two valve figures are independent.
            mdblLoadPerValve = value * mUCTO.M3HrtoCFMCFac

        End Set

    End Property

    Private mdblWeirLoadLMinMMWithoutBypass As Double
    Public Property LoadInWeirWithoutBypass() As Double
        Get
            ' The In accessors use the fixed factor 0.1490275 rather than mUCTO. LoadInBtmChord
            ' and LoadInNyeInsert use the same constant. Example: 2 is stored as 0.298055.
            Return mdblWeirLoadLMinMMWithoutBypass / 0.1490275
        End Get
        Set(ByVal value As Double)
            ' Same clamp to 0 for zero, negative and NaN input. Every weir load accessor below
            ' derives from this one field.
            If value > 0 Then
                mdblWeirLoadLMinMMWithoutBypass = value * 0.1490275
            Else
                mdblWeirLoadLMinMMWithoutBypass = 0
            End If
        End Set
    End Property
    Public ReadOnly Property LoadFtWeirWithoutBypass() As Double
        Get

            ' Example: 2.5 per inch gives 30 per foot.
            Return LoadInWeirWithoutBypass * 12

        End Get
    End Property
    Private mdblWeirLoadLMinMMPnlOnly As Double
    ''' <summary>
    ''' WeirLoadLMinMM, WeirLoadLMinMMWithoutBypass, WeirLoadGpmFtWithoutBypass, WeirLoadM3HrM,
    ''' WeirLoad and WeirLoadWithoutBypass all read the single field set through
    ''' LoadInWeirWithoutBypass.
    ''' </summary>
    Public ReadOnly Property WeirLoadLMinMM() As Double
        Get
            Return mdblWeirLoadLMinMMWithoutBypass
        End Get
    End Property
    Public ReadOnly Property WeirLoadLMinMMWithoutBypass() As Double
        Get
            Return mdblWeirLoadLMinMMWithoutBypass
        End Get
    End Property
    ''' <summary>
    ''' Example: LoadInWeirWithoutBypass = 2 stores 0.298055, which this divides to about 24.0,
    ''' matching LoadFtWeirWithoutBypass to within rounding.
    ''' </summary>
    Public ReadOnly Property WeirLoadGpmFtWithoutBypass() As Double
        Get

            ' This divisor and the one in WeirLoadM3HrM are fixed and do not depend on mUCTO.
            ' These two properties therefore report the same figures whichever display factors
            ' mUCTO holds.
            Return mdblWeirLoadLMinMMWithoutBypass / 0.012419

        End Get
    End Property

    ''' <summary>
    ''' Example: the same stored 0.298055 gives about 17.88 here.
    ''' </summary>
    Public ReadOnly Property WeirLoadM3HrM() As Double
        Get

            Return mdblWeirLoadLMinMMWithoutBypass / 0.0166662

        End Get
    End Property
    ''' <summary>
    ''' The only weir load reader that depends on the converter.
    ''' </summary>
    Public ReadOnly Property WeirLoad() As Double
        Get
            Return mdblWeirLoadLMinMMWithoutBypass / mUCTO.WeirLoadConversionFactor

        End Get
    End Property

    Private mdblWeirLoadLMinMMWithoutBypass2 As Double
    ''' <summary>
    ''' Returns the same number as WeirLoad, because both divide the same field by the same factor.
    ''' </summary>
    Public ReadOnly Property WeirLoadWithoutBypass() As Double
        Get
            Return mdblWeirLoadLMinMMWithoutBypass / mUCTO.WeirLoadConversionFactor

        End Get
    End Property

    ''' <summary>
    ''' The bottom chord load, stored through the fixed 0.1490275 and displayed with
    ''' WeirLoadConversionFactor. Example: 4 stores 0.59611. ResetResults does not clear it.
    ''' </summary>
    Private mdblCPipeWL_FLODen As Double

    Public ReadOnly Property BtmChordLoadLMinMM() As Double
        Get
            Return mdblCPipeWL_FLODen
        End Get
    End Property

    Public ReadOnly Property BtmChordLoad() As Double
        Get
            Return mdblCPipeWL_FLODen / mUCTO.WeirLoadConversionFactor
        End Get

    End Property


    Public Property LoadInBtmChord() As Double
        Get
            Return mdblCPipeWL_FLODen / 0.1490275
        End Get
        Set(ByVal value As Double)
            mdblCPipeWL_FLODen = value * 0.1490275
        End Set
    End Property

    ''' <summary>
    ''' The Nye insert load follows the bottom chord pattern, but its In accessor is write-only.
    ''' </summary>
    Private mdblNyeInsertLMinMM As Double
    Public ReadOnly Property LoadNyeInsertLMinMM() As Double
        Get
            Return mdblNyeInsertLMinMM
        End Get
    End Property


    Public ReadOnly Property LoadNyeInsert() As Double
        Get
            Return mdblNyeInsertLMinMM / mUCTO.WeirLoadConversionFactor
        End Get
    End Property

    Public WriteOnly Property LoadInNyeInsert() As Double

        Set(ByVal value As Double)
            mdblNyeInsertLMinMM = value * 0.1490275
        End Set


    End Property

    ''' <summary>
    ''' The hole counts are stored as given. No conversion applies to them and ResetResults does not
    ''' clear them.
    ''' </summary>
    Private mdblNyeFaceHoles As Double
    Public Property NyeFaceHoles() As Double
        Get
            Return mdblNyeFaceHoles
        End Get
        Set(ByVal value As Double)
            mdblNyeFaceHoles = value
        End Set
    End Property

    Private mdblNyeBtmHoles As Double
    Public Property NyeBtmHoles() As Double
        Get
            Return mdblNyeBtmHoles
        End Get
        Set(ByVal value As Double)
            mdblNyeBtmHoles = value
        End Set
    End Property

    ''' <summary>
    ''' The balanced-flow percentage is a plain stored value.
    ''' </summary>
    Private mblnpctNyeBalFlow As Double
    Public Property pctNyeBalFlow() As Double
        Get
            Return mblnpctNyeBalFlow
        End Get
        Set(ByVal value As Double)
            mblnpctNyeBalFlow = value
        End Set
    End Property
    ''' <summary>
    ''' The insert vapour flow ratio used as the divisor term in VapLoadPnlOnlyCFS. ResetResults
    ''' sets it to 0.
    ''' </summary>
    Private mdblrtVapFlowNyeIns As Double
    Public Property rtVapFlowNyeIns() As Double
        Get
            Return mdblrtVapFlowNyeIns
        End Get
        Set(ByVal value As Double)
            mdblrtVapFlowNyeIns = value
        End Set
    End Property
    Public ReadOnly Property NyeInsVapVolRate() As Double
        Get
            ' A fixed scale of 101.936799 is applied before the converter's volume rate factor.
            ' Example: 1 gives 101.936799 before that division.
            Return NyeInsVapRateCFS * 101.936799 / mUCTO.VapVolRateConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The insert vapour rate, subtracted in VapRatePnlOnlyCFS and scaled in NyeInsVapVolRate.
    ''' ResetResults sets it to 0.
    ''' </summary>
    Private mblnNyeInsVapRateCFS As Double
    Public Property NyeInsVapRateCFS() As Double
        Get
            Return mblnNyeInsVapRateCFS
        End Get
        Set(ByVal value As Double)
            mblnNyeInsVapRateCFS = value
        End Set
    End Property


    ''' <summary>
    ''' Filled only by NyeInsVapRateLbS.
    ''' </summary>
    Private mdblNyeInsVapRateLbS As Double
    Public ReadOnly Property NyeInsVapRate() As Double
        Get
            Return mdblNyeInsVapRateLbS / mUCTO.MassRateConversionFactor
        End Get
    End Property
    Public WriteOnly Property NyeInsVapRateLbS() As Double

        Set(ByVal value As Double)

            ' Stored as the input times 0.45359239 times 3600, so an input of 1 stores
            ' 1632.932604. NyeInsVapRate reads it back through MassRateConversionFactor.
            mdblNyeInsVapRateLbS = value * 0.45359239 * 3600

        End Set


    End Property

    ''' <summary>
    ''' The insert height is kept exactly as set. isNyeInsertHtOK beside it is a separate flag, also
    ''' not reset.
    ''' </summary>
    Private mdblNyeInsertHtIn As Double

    Public ReadOnly Property NyeInsertHt() As Double

        Get

            ' Same pattern as ClearLiqHtStd. The insert height is kept as set, so it is multiplied
            ' by MtoInCFac before the display division.
            Return mdblNyeInsertHtIn * mUCTO.MtoInCFac / mUCTO.HeightConversionFactor

        End Get

    End Property

    Public Property NyeInsertHtIn() As Double
        Get

            Return mdblNyeInsertHtIn

        End Get
        Set(ByVal value As Double)

            mdblNyeInsertHtIn = value

        End Set
    End Property

    Private mintFinishedNyeInsertHt As Boolean

    Public Property isNyeInsertHtOK() As Boolean

        Get

            Return mintFinishedNyeInsertHt

        End Get
        Set(ByVal value As Boolean)

            mintFinishedNyeInsertHt = value
        End Set
    End Property

    ''' <summary>
    ''' The face and bottom dry drops of the insert each follow the In, M and display pattern of the
    ''' tray dry drops.
    ''' </summary>
    Private mdblNyeFacePDropDry As Double
    Public ReadOnly Property NyeFacePDropDry() As Double
        Get
            Return mdblNyeFacePDropDry / mUCTO.TrayPDropConversionFactor
        End Get
    End Property


    Public ReadOnly Property NyeFacePDropDryM() As Double
        Get
            Return mdblNyeFacePDropDry
        End Get
    End Property
    Public Property NyeFacePDropDryIn() As Double
        Get
            Return mdblNyeFacePDropDry / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNyeFacePDropDry = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblNyeBtmPDropDry As Double
    Public ReadOnly Property NyeBtmPDropDry() As Double
        Get
            Return mdblNyeBtmPDropDry / mUCTO.TrayPDropConversionFactor
        End Get
    End Property


    Public ReadOnly Property NyeBtmPDropDryM() As Double
        Get
            Return mdblNyeBtmPDropDry
        End Get
    End Property

    Public Property NyeBtmPDropDryIn() As Double
        Get
            Return mdblNyeBtmPDropDry / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNyeBtmPDropDry = value * mUCTO.MtoInCFac

        End Set
    End Property
    Public ReadOnly Property NyeInsPDropDry() As Double
        Get
            ' Face and bottom dry drops can be added directly because both are divided by the same
            ' TrayPDropConversionFactor.
            Return NyeBtmPDropDry + NyeFacePDropDry
        End Get
    End Property
    Public ReadOnly Property NyeInsPDropWet() As Double
        Get
            ' The wet drop of the Nye insert is found by difference in display units, with no
            ' floor. It is negative whenever the two recorded dry parts exceed the total.
            Return NyeInsPDrop - NyeInsPDropDry
        End Get
    End Property

    ''' <summary>
    ''' The total insert drop. NyeInsPDropWet subtracts the two dry parts from its display value.
    ''' </summary>
    Private mdblNyeInsPDrop As Double

    Public ReadOnly Property NyeInsPDrop() As Double
         Get
            Return mdblNyeInsPDrop / mUCTO.TrayPDropConversionFactor
         End Get
    End Property

    Public Property NyeInsPDropIn() As Double

        Get
            Return mdblNyeInsPDrop / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNyeInsPDrop = value * mUCTO.MtoInCFac
        End Set

    End Property

    ''' <summary>
    ''' The insert drop flag, the SF drop check flag and the Glitsch weep flag start False and are
    ''' not reset.
    ''' </summary>
    Private mintFinishedNyePDrop As Boolean

    Public Property isNyePDropOK() As Boolean

        Get

            Return mintFinishedNyePDrop

        End Get
        Set(ByVal value As Boolean)

            mintFinishedNyePDrop = value

        End Set

    End Property

    Private mintFinishedSFNewDropCheck As Boolean

    Public Property isSFrPDropOK() As Boolean
        Get
            Return mintFinishedSFNewDropCheck
        End Get
        Set(ByVal value As Boolean)
            mintFinishedSFNewDropCheck = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True like the clear liquid height flag, and ResetResults does not clear it.
    ''' </summary>
    Private mdblOopWPointFinalSatisfied As Boolean = True
    Public Property ispctWeepFinalOK() As Boolean
        Get
            Return mdblOopWPointFinalSatisfied
        End Get
        Set(ByVal value As Boolean)
            mdblOopWPointFinalSatisfied = value
        End Set
    End Property


    Private mdblOopWPGlitschSatisfied As Boolean
    Public Property ispctWeepGlitschOK() As Boolean
        Get
            Return mdblOopWPGlitschSatisfied
        End Get
        Set(ByVal value As Boolean)
            mdblOopWPGlitschSatisfied = value
        End Set
    End Property

    ''' <summary>
    ''' The back pressure of the weir insert, on the internal basis, with display, In and M views.
    ''' </summary>
    Private mdblNyeWeirInsBackPresM As Double
    Public ReadOnly Property NyeWeirInsBackPres() As Double
        Get
            Return mdblNyeWeirInsBackPresM / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property NyeWeirInsBackPresIn() As Double
        Get
            Return mdblNyeWeirInsBackPresM / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNyeWeirInsBackPresM = value * mUCTO.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeWeirInsBackPresM() As Double
        Get
            Return mdblNyeWeirInsBackPresM
        End Get
    End Property


    Private mdblHFActMOverCrestInlWeir As Double
    Public ReadOnly Property HtOverInlWeir() As Double
        Get
            Return mdblHFActMOverCrestInlWeir / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property HtOverInlWeirM() As Double
        Get
            Return mdblHFActMOverCrestInlWeir
        End Get
    End Property
    Public WriteOnly Property HtOverInlWeirIn() As Double

        Set(ByVal value As Double)
            ' Write-only. The crest height is stored through MtoInCFac and can be read back only
            ' in display units or in M.
            mdblHFActMOverCrestInlWeir = value * mUCTO.MtoInCFac
        End Set


    End Property


    ''' <summary>
    ''' The insert gap over crest follows the same three-view pattern.
    ''' </summary>
    Private mdblNYEINSEG60drop As Double
    Public ReadOnly Property NyeInsGapOverCrest() As Double
        Get
            Return mdblNYEINSEG60drop / mUCTO.HeightConversionFactor
        End Get
    End Property
    Public Property NyeInsGapOverCrestIn() As Double
        Get
            Return mdblNYEINSEG60drop / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblNYEINSEG60drop = value * mUCTO.MtoInCFac
        End Set
    End Property
    Public ReadOnly Property NyeInsGapOverCrestM() As Double
        Get
            Return mdblNYEINSEG60drop
        End Get
    End Property

    ''' <summary>
    ''' The seal difference can be read only in display units or on the internal basis, because its
    ''' In accessor is write-only.
    ''' </summary>
    Private mdblSDF As Double

    Public ReadOnly Property NyeSealDiff() As Double
        Get
            Return mdblSDF / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeSealDiffM() As Double
        Get
            Return mdblSDF
        End Get
    End Property

    Public WriteOnly Property NyeSealDiffIn() As Double

        Set(ByVal value As Double)

            mdblSDF = value * mUCTO.MtoInCFac

        End Set

    End Property

    Private mdblNyeRatio As Double
    Public Property NyeRatio() As Double
        Get
            ' A stored value of 0 or less reads as 1. The field starts at 0, so a ratio that was
            ' never set reads as 1.
            If mdblNyeRatio > 0 Then
                Return mdblNyeRatio
            Else
                Return 1
            End If
        End Get
        Set(ByVal value As Double)
            mdblNyeRatio = value
        End Set
    End Property


    Private mdblMSDHtM As Double
    Public Property MSDHtInFinal() As Double
        Get
            Return mdblMSDHtM / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' The final MSD height is converted through MtoInCFac, while MSDHtInSF and
            ' MSDHtInTR123 are stored exactly as set. MSDHt reads only this final field.
            mdblMSDHtM = value * mUCTO.MtoInCFac
        End Set
    End Property

    Private mdblmds4ESURE As Double
    Public Property MSDHtInSF() As Double
        Get
            Return mdblmds4ESURE
        End Get
        Set(ByVal value As Double)
            mdblmds4ESURE = value
        End Set
    End Property

    Private mdblMSDTR011 As Double
    Public Property MSDHtInTR123() As Double
        Get
            Return mdblMSDTR011
        End Get
        Set(ByVal value As Double)
            mdblMSDTR011 = value
        End Set
    End Property

    ''' <summary>
    ''' Reads only the final MSD height. The SF and TR123 heights have no display view.
    ''' </summary>
    Public ReadOnly Property MSDHt() As Double
        Get
            Return mdblMSDHtM / mUCTO.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' MSDBackupMFinal stores its value unchanged and MSDBackup divides that by
    ''' HeightConversionFactor. A caller must therefore supply it on the internal basis, not in
    ''' input units.
    ''' </summary>
    Private mdblMSDBackupM As Double
    Public ReadOnly Property MSDBackup() As Double
        Get
            Return mdblMSDBackupM / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property MSDBackupMFinal() As Double
        Get
            Return mdblMSDBackupM
        End Get
        Set(ByVal value As Double)
            mdblMSDBackupM = value
        End Set
    End Property
    Private mdblMSDBackupMSF As Double

    Public Property MSDBackupMSF() As Double
        Get
            Return mdblMSDBackupMSF
        End Get
        Set(ByVal value As Double)
            mdblMSDBackupMSF = value
        End Set
    End Property

    Private mdblMSDBackupMTR123 As Double

    Public Property MSDBackupMTR123() As Double
        Get
            Return mdblMSDBackupMTR123
        End Get
        Set(ByVal value As Double)
            mdblMSDBackupMTR123 = value
        End Set
    End Property


    ''' <summary>
    ''' Same arrangement as the MSD backup: the final head loss is stored as given and displayed
    ''' through HeightConversionFactor. The SF and TR123 variants have no display view.
    ''' </summary>
    Private mdblMSDPDLEMBEDMETERSECOND As Double
    Public ReadOnly Property MSDHeadLoss() As Double
        Get
            Return mdblMSDPDLEMBEDMETERSECOND / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public Property MSDHeadLossMFinal() As Double
        Get
            Return mdblMSDPDLEMBEDMETERSECOND
        End Get
        Set(ByVal value As Double)
            mdblMSDPDLEMBEDMETERSECOND = value
        End Set
    End Property
    Private mdblMSDPDLEMBEDMSF As Double
    Public Property MSDHeadLossMSF() As Double
        Get
            Return mdblMSDPDLEMBEDMSF
        End Get
        Set(ByVal value As Double)
            mdblMSDPDLEMBEDMSF = value
        End Set
    End Property

    Private mdblMSDPDLEMBEDMTR As Double
    Public Property MSDHeadLossMTR123() As Double
        Get
            Return mdblMSDPDLEMBEDMTR
        End Get
        Set(ByVal value As Double)
            mdblMSDPDLEMBEDMTR = value
        End Set
    End Property

    ''' <summary>
    ''' The MSD froth and bottom densities are plain stored values with no conversion.
    ''' </summary>
    Private mdblMSDRHOBKGCM3 As Double
    Public Property MSDFrothDensFinal() As Double
        Get
            Return mdblMSDRHOBKGCM3
        End Get
        Set(ByVal value As Double)
            mdblMSDRHOBKGCM3 = value
        End Set
    End Property

    Private mdblMSDRHOBKGCM32 As Double
    Public Property MSDFrothDensSF() As Double
        Get
            Return mdblMSDRHOBKGCM32
        End Get
        Set(ByVal value As Double)
            mdblMSDRHOBKGCM32 = value
        End Set
    End Property

    Private mdblMSDRHOBKGMTR As Double
    Public Property MSDFrothDensTR123() As Double
        Get
            Return mdblMSDRHOBKGMTR
        End Get
        Set(ByVal value As Double)
            mdblMSDRHOBKGMTR = value
        End Set
    End Property

    Private mdblMSDRHO3BKGCM3 As Double
    Public Property MSDBtmDensFinal() As Double
        Get
            Return mdblMSDRHO3BKGCM3
        End Get
        Set(ByVal value As Double)
            mdblMSDRHO3BKGCM3 = value
        End Set
    End Property

    Private mdblMSDRHO3BKGCM32 As Double
    Public Property MSDBtmDensSF() As Double
        Get
            Return mdblMSDRHO3BKGCM32
        End Get
        Set(ByVal value As Double)
            mdblMSDRHO3BKGCM32 = value
        End Set
    End Property

    Private mdblMSDRHO3BKGMTR As Double
    Public Property MSDBtmDensTR123() As Double
        Get
            Return mdblMSDRHO3BKGMTR
        End Get
        Set(ByVal value As Double)
            mdblMSDRHO3BKGMTR = value
        End Set
    End Property

    ''' <summary>
    ''' Among the bypass percentages only MSDpctBypassW is read inside the class, by
    ''' LiqRateWithoutMSDGPM. The Final, SF and TR123 percentages are stored as given.
    ''' </summary>
    Private mdblMSDByPaCCh As Double = 0
    Public Property MSDpctBypassFinal() As Double
        Get
            Return mdblMSDByPaCCh
        End Get
        Set(ByVal value As Double)
            mdblMSDByPaCCh = value
        End Set
    End Property
    Private mdblMSDByPaCChW As Double
    Public Property MSDpctBypassW() As Double
        Get
            Return mdblMSDByPaCChW
        End Get
        Set(ByVal value As Double)
            mdblMSDByPaCChW = value
        End Set
    End Property
    Private mdblMSDByPaCChSF As Double
    Public Property MSDpctBypassSF() As Double
        Get
            Return mdblMSDByPaCChSF
        End Get
        Set(ByVal value As Double)
            mdblMSDByPaCChSF = value
        End Set
    End Property

    Private mdblMSDByPaCChTR As Double
    Public Property MSDpctBypassTR123() As Double
        Get
            Return mdblMSDByPaCChTR
        End Get
        Set(ByVal value As Double)
            mdblMSDByPaCChTR = value
        End Set
    End Property


    ''' <summary>
    ''' The downcomer choke and aerated flood percentages are stored as given. ResetResults clears
    ''' the TR123 ones and leaves the SF ones.
    ''' </summary>
    Private mdblPctDynamicChokeFood As Double
    Public Property pctDcmChokeFloodSF() As Double
        Get
            Return mdblPctDynamicChokeFood
        End Get
        Set(ByVal value As Double)
            mdblPctDynamicChokeFood = value
        End Set
    End Property

    Private mblnpctDcmAerFloodTR123 As Double
    Public Property pctDcmAerFloodTR123() As Double
        Get
            Return mblnpctDcmAerFloodTR123
        End Get
        Set(ByVal value As Double)
            mblnpctDcmAerFloodTR123 = value
        End Set
    End Property

    Private mdblpctDcmAerFlood As Double
    Public Property pctDcmAerFloodSF() As Double
        Get
            Return mdblpctDcmAerFlood
        End Get
        Set(ByVal value As Double)
            mdblpctDcmAerFlood = value
        End Set
    End Property

    ''' <summary>
    ''' The liquid downcomer velocity is stored unchanged.
    ''' </summary>
    Private mdblVelLiqLimitF As Double
    Public Property LiqDcmVelocityMS() As Double
        Get
            Return mdblVelLiqLimitF
        End Get
        Set(ByVal value As Double)
            mdblVelLiqLimitF = value
        End Set
    End Property


    ''' <summary>
    ''' The MSD height flags start False and are not reset.
    ''' </summary>
    Private mblnMSDHtOKF As Boolean
    Public Property isMSDHtOKFinal() As Boolean
        Get
            Return mblnMSDHtOKF
        End Get
        Set(ByVal value As Boolean)
            mblnMSDHtOKF = value
        End Set
    End Property

    Private mblnMSDHtOKSF As Boolean
    Public Property isMSDHtSFOK() As Boolean
        Get
            Return mblnMSDHtOKSF
        End Get
        Set(ByVal value As Boolean)
            mblnMSDHtOKSF = value
        End Set
    End Property

    Private mblnMSDHtOKTR123 As Boolean

    Public Property isMSDHtTR123OK() As Boolean
        Get
            Return mblnMSDHtOKTR123
        End Get
        Set(ByVal value As Boolean)
            mblnMSDHtOKTR123 = value
        End Set
    End Property


    ''' <summary>
    ''' Of the result and flood check flags below, ResetResults clears only isTR123ResultOK.
    ''' </summary>
    Private mblnPassedTR123WL As Boolean
    Public Property isTR123ResultOK() As Boolean
        Get
            Return mblnPassedTR123WL
        End Get
        Set(ByVal value As Boolean)
            mblnPassedTR123WL = value
        End Set
    End Property

    Private mblnPassedMDDROPSFTR As Boolean

    Public Property isPDropSFOK() As Boolean
        Get
            Return mblnPassedMDDROPSFTR
        End Get
        Set(ByVal value As Boolean)
            mblnPassedMDDROPSFTR = value
        End Set
    End Property

    Private mblnPassedMDDROPTR As Boolean

    Public Property isPDropTR123OK() As Boolean
        Get
            Return mblnPassedMDDROPTR
        End Get
        Set(ByVal value As Boolean)
            mblnPassedMDDROPTR = value
        End Set
    End Property

    Private mblnPassedSFDCMFLD As Boolean

    Public Property isSFDcmFloodOK() As Boolean
        Get
            Return mblnPassedSFDCMFLD
        End Get
        Set(ByVal value As Boolean)
            mblnPassedSFDCMFLD = value
        End Set
    End Property

    Private mblnPassedTR123DCMFLD As Boolean

    Public Property isTR123DcmFloodOK() As Boolean
        Get
            Return mblnPassedTR123DCMFLD
        End Get
        Set(ByVal value As Boolean)
            mblnPassedTR123DCMFLD = value
        End Set
    End Property

    Private mblnDcmAerFloodSFOK As Boolean
    Public Property isDcmAerFloodSFOK() As Boolean
        Get
            Return mblnDcmAerFloodSFOK
        End Get
        Set(ByVal value As Boolean)
            mblnDcmAerFloodSFOK = value
        End Set
    End Property
    Private mblnDcmAerFloodTR123OK As Boolean
    Public Property isDcmAerFloodTR123OK() As Boolean
        Get
            Return mblnDcmAerFloodTR123OK
        End Get
        Set(ByVal value As Boolean)
            mblnDcmAerFloodTR123OK = value
        End Set
    End Property
    ''' <summary>
    ''' Starts True, so isEscAreaOK reports success until a calculation sets it.
    ''' </summary>
    Private mblnEscAreaOK As Boolean = True
    Public Property isEscAreaOK() As Boolean
        Get
            Return mblnEscAreaOK
        End Get
        Set(ByVal value As Boolean)
            mblnEscAreaOK = value
        End Set
    End Property

    ''' <summary>
    ''' The outlet straight length on the internal basis, with display, M and In views. It is not
    ''' reset.
    ''' </summary>
    Private mdblBTMTRAYL As Double
    Public ReadOnly Property DcmOutStraightLgt() As Double
        Get
            Return mdblBTMTRAYL / mUCTO.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property DcmOutStraightLgtM() As Double
        Get
            Return mdblBTMTRAYL
        End Get
    End Property

    Public Property DcmOutStraightLgtIn() As Double
        Get
            Return mdblBTMTRAYL / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblBTMTRAYL = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The bottom slope angle is stored as given. ResetResults sets it to 0.
    ''' </summary>
    Private mdblBACKTB As Double
    Public Property BtmSlopeAngleFinal() As Double
        Get
            Return mdblBACKTB
        End Get
        Set(ByVal value As Double)
            mdblBACKTB = value
        End Set
    End Property

    Private mblnpctDcmChokeFloodTR123 As Double
    Public Property pctDcmChokeFloodTR123() As Double
        Get
            Return mblnpctDcmChokeFloodTR123
        End Get
        Set(ByVal value As Double)
            mblnpctDcmChokeFloodTR123 = value
        End Set
    End Property

    Private mdblAREAUDF_AREAUNI As Double

    Public ReadOnly Property AreaUDM2() As Double
        Get

            ' The area is kept as set through AreaUDSqFt, and the M2 figure is recomputed on every
            ' read.
            Return AreaUDSqFt * mUCTO.M2toFt2CFac
        End Get
    End Property

    ''' <summary>
    ''' The area is kept as set, and AreaUDM2 derives the metric figure from it. Example: for a
    ''' M2toFt2CFac of 0.1, 50 gives 5.
    ''' </summary>
    Private mdblAREAUDFTSQ As Double
    Public Property AreaUDSqFt() As Double
        Get
            Return mdblAREAUDFTSQ
        End Get
        Set(ByVal value As Double)
            mdblAREAUDFTSQ = value
        End Set
    End Property

    ''' <summary>
    ''' The clearance is stored exactly as given.
    ''' </summary>
    Private mdblClearanceIn As Double
    Public Property ClearanceIn() As Double
        Get
            Return mdblClearanceIn
        End Get
        Set(ByVal value As Double)
            mdblClearanceIn = value
        End Set
    End Property

    ''' <summary>
    ''' The static head read by mdblPressureDropMFinalVSH. ResetResults clears this field directly.
    ''' </summary>
    Private mdblVapStaticHeadIn As Double
    Public Property VapStaticHeadIn() As Double
        Get
            Return mdblVapStaticHeadIn
        End Get
        Set(ByVal value As Double)
            mdblVapStaticHeadIn = value
        End Set
    End Property

    ''' <summary>
    ''' Same as PDropAbsFinal but including the vapour static head added in
    ''' mdblPressureDropMFinalVSH. The caller passes the density each time and nothing stores it, so
    ''' the value can be read for several densities without side effects.
    ''' </summary>
    Public ReadOnly Property PDropVSHFinal(ByVal LiqDensKgM3 As Double) As Double

        Get

            ' Example: a PDropMFinal of 0.08, a density factor of 4, a static head of 0 and an
            ' absolute factor of 1 give 0.02. A static head of 1728 adds 51.714758 before the
            ' final division.
            Return mdblPressureDropMFinalVSH(PDropMFinal, LiqDensKgM3) / mUCTO.AbsPDropConversionFactor

        End Get
    End Property

    ''' <summary>
    ''' The FH factor and safe-design factor follow the CFactor pattern: stored through MtoFtCFac
    ''' and displayed with CFactorConversionFactor.
    ''' </summary>
    Private mdblCRITHOLEVELF As Double

    Public ReadOnly Property FHFactor() As Double
        Get
            Return mdblCRITHOLEVELF / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Public Property FHFactorFtS() As Double
        Get
            Return mdblCRITHOLEVELF / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblCRITHOLEVELF = value * mUCTO.MtoFtCFac
        End Set
    End Property

    Private mdblHoleVelCSD As Double

    Public ReadOnly Property FHSafeDesign() As Double
        Get
            Return mdblHoleVelCSD / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Public Property FHSafeDesignFtS() As Double
        Get
            Return mdblHoleVelCSD / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblHoleVelCSD = value * mUCTO.MtoFtCFac
        End Set
    End Property

    ''' <summary>
    ''' Converts a stored total pressure drop to an absolute basis and adds the vapour static head
    ''' term. Only the first term is divided by PDropmmHgCfac for the given liquid density. The
    ''' static head term is added after that division, and PDropVSHFinal then divides the whole sum
    ''' by AbsPDropConversionFactor. With mdblVapStaticHeadIn at 1728 the added term is exactly
    ''' 51.714758. At 0, as after ResetResults, the result equals the plain converted drop.
    ''' </summary>
    Private Function mdblPressureDropMFinalVSH(ByVal mdblPressureDropMFinal As Double _
                       , ByVal LiqDensKgM3 As Double) As Double
        ' Division binds tighter than addition, so only the drop is divided by the density factor.
        ' The static head term is evaluated left to right. Example: a head of 864 adds 25.857379.
        Return mdblPressureDropMFinal / mUCTO. _
            PDropmmHgCfac(LiqDensKgM3) + mdblVapStaticHeadIn / 1728 * 51.714758
    End Function

    Private mdblRHOf As Double

    Public Property PctFloodSFNew10Ent() As Double
        Get
            Return mdblRHOf
        End Get
        Set(ByVal value As Double)
            ' Zero, negative and NaN values are stored as 0.
            If value > 0 Then
                mdblRHOf = value
            Else
                mdblRHOf = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' The newer SF flood, entrainment, choke and froth percentages below are stored as given. Some
    ''' of them are cleared by ResetResults.
    ''' </summary>
    Private mdblPercentFloodNew95Ent As Double

    Public Property PctFloodSFNew95Ent() As Double
        Get
            Return mdblPercentFloodNew95Ent
        End Get
        Set(ByVal value As Double)
            mdblPercentFloodNew95Ent = value
        End Set
    End Property
    Private mdblPercentDCEntSFNew As Double

    Public Property PctEntSFNew() As Double
        Get
            Return mdblPercentDCEntSFNew
        End Get
        Set(ByVal value As Double)
            mdblPercentDCEntSFNew = value
        End Set
    End Property

    Private mdblPercentDCChokeSFNew As Double
    Public Property PctTSDCChokeSFNew() As Double
        Get
            Return mdblPercentDCChokeSFNew
        End Get
        Set(ByVal value As Double)
            mdblPercentDCChokeSFNew = value
        End Set
    End Property

    Private mdblPctSTDNewDCFld As Double
    Public Property PctDCChokeFloodSFNew() As Double
        Get
            Return mdblPctSTDNewDCFld
        End Get
        Set(ByVal value As Double)
            mdblPctSTDNewDCFld = value
        End Set
    End Property

    Private mdblPercentFroth158STDSFNew As Double
    Public Property PctDcmFrothSFNew() As Double
        Get
            Return mdblPercentFroth158STDSFNew
        End Get
        Set(ByVal value As Double)
            mdblPercentFroth158STDSFNew = value
        End Set
    End Property

    ''' <summary>
    ''' The froth gravity is a plain stored value.
    ''' </summary>
    Private mdblFLODENFrothGravity As Double
    Public Property FrothGravity() As Double
        Get
            Return mdblFLODENFrothGravity
        End Get
        Set(ByVal value As Double)
            mdblFLODENFrothGravity = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the field declared just below, which only CbAtWeepPointFtS writes.
    ''' </summary>
    Public ReadOnly Property CbAtWeepPoint() As Double
        Get
            Return mdblCBATWPF_GRATE_K111_GBK112 / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Private mdblCBATWPF_GRATE_K111_GBK112 As Double
    Public Property CbAtWeepPointFtS() As Double
        Get
            Return mdblCBATWPF_GRATE_K111_GBK112 / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblCBATWPF_GRATE_K111_GBK112 = value * mUCTO.MtoFtCFac
        End Set
    End Property
    ''' <summary>
    ''' The load at the weep point for the newer SF method, stored unchanged.
    ''' </summary>
    Private mblnPercentLoadatWPFSFNew As Double
    Public Property PctLoadAtWeepPointSFNew() As Double
        Get
            Return mblnPercentLoadatWPFSFNew
        End Get
        Set(ByVal value As Double)
            mblnPercentLoadatWPFSFNew = value
        End Set
    End Property

    ''' <summary>
    ''' The newer SF dry drop. ResetResults clears it through DryDPSFNewIn but leaves the no-weep
    ''' variant.
    ''' </summary>
    Private mdblSFDRYDPSFNew As Double
    Public ReadOnly Property DryDPSFNew() As Double
        Get
            Return mdblSFDRYDPSFNew / mUCTO.TrayPDropConversionFactor
        End Get
    End Property

    Private mdblSFDRYDPSFNewNoWeep As Double
    Public ReadOnly Property DryDPSFNewNoWeep() As Double
        Get
            Return mdblSFDRYDPSFNewNoWeep / mUCTO.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property DryDPSFNewNoWeepM() As Double
        Get
            Return mdblSFDRYDPSFNewNoWeep 
        End Get
    End Property

    Public ReadOnly Property DryDPSFNewM() As Double
        Get
            Return mdblSFDRYDPSFNew
        End Get
    End Property

    Public Property DryDPSFNewNoWeepIn() As Double
        Get
            Return mdblSFDRYDPSFNewNoWeep / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSFDRYDPSFNewNoWeep = value * mUCTO.MtoInCFac
        End Set
    End Property
    Public Property DryDPSFNewIn() As Double
        Get
            Return mdblSFDRYDPSFNew / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSFDRYDPSFNew = value * mUCTO.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The newer SF wet drop. Unlike the final wet drop, it has no zero floor. ResetResults clears
    ''' it.
    ''' </summary>
    Private mdblSFAVGWETDP_DLWATCHAFacLib As Double
    Public Property WetDPSFNewIn() As Double
        Get
            Return mdblSFAVGWETDP_DLWATCHAFacLib / mUCTO.MtoInCFac
        End Get
        Set(ByVal value As Double)
            mdblSFAVGWETDP_DLWATCHAFacLib = value * mUCTO.MtoInCFac
        End Set
    End Property
    Public ReadOnly Property WetDPSFNewM() As Double
        Get
            Return mdblSFAVGWETDP_DLWATCHAFacLib 
        End Get
    End Property
    Public ReadOnly Property WetDPSFNew() As Double
        Get
            Return mdblSFAVGWETDP_DLWATCHAFacLib / mUCTO.TrayPDropConversionFactor
        End Get
    End Property


    ''' <summary>
    ''' The newer SF capacity factors at 10 and 50 follow the CFactor pattern. The 10 variant also
    ''' has an MS view.
    ''' </summary>
    Private mdblCBA10SFNew As Double
    Public ReadOnly Property CbAt10SFNew() As Double
        Get
            Return mdblCBA10SFNew / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property CbAt10SFNewMS() As Double
        Get
            Return mdblCBA10SFNew
        End Get
    End Property

    Public Property CbAt10SFNewFtS() As Double
        Get
            Return mdblCBA10SFNew / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblCBA10SFNew = value * mUCTO.MtoFtCFac
        End Set
    End Property

    Private mdblCBA50SFNew As Double

    Public ReadOnly Property CbAt50SFNew() As Double
        Get
            Return mdblCBA50SFNew / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Public Property CbAt50SFNewFtS() As Double
        Get
            Return mdblCBA50SFNew / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblCBA50SFNew = value * mUCTO.MtoFtCFac
        End Set
    End Property

    ''' <summary>
    ''' The capacity factor at downcomer flood also follows that pattern.
    ''' </summary>
    Private mblnCBADCFLOODSFNew As Double
    Public Property CbAtDCFloodFtS() As Double
        Get
            Return mblnCBADCFLOODSFNew / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mblnCBADCFLOODSFNew = value * mUCTO.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property CbAtDCFlood() As Double
        Get
            Return mblnCBADCFLOODSFNew / mUCTO.CFactorConversionFactor
        End Get
    End Property

    Private mblnlLoadAtDcFloodSFNew As Double

    Public Property LLoadAtDCFloodGPMFt2() As Double
        Get
            Return mblnlLoadAtDcFloodSFNew / 2.44444444
        End Get
        Set(ByVal value As Double)
            ' Fixed factor, independent of mUCTO. Example: 9 is stored as 21.99999996 and reads
            ' back as 9.
            mblnlLoadAtDcFloodSFNew = value * 2.44444444
        End Set
    End Property

    ''' <summary>
    ''' Divides by the converter's liquid load factor, while the GPMFt2 accessor uses the fixed
    ''' 2.44444444.
    ''' </summary>
    Public ReadOnly Property LLoadAtDCFlood() As Double
        Get
            Return mblnlLoadAtDcFloodSFNew / mUCTO.LiqLoadConversionFactor
        End Get
    End Property


    ''' <summary>
    ''' The blow-back flag starts False and is not reset.
    ''' </summary>
    Private mblnBLOWBACKOK As Boolean

    Public Property isBlowBackOK() As Boolean
        Get
            Return mblnBLOWBACKOK
        End Get
        Set(ByVal value As Boolean)
            mblnBLOWBACKOK = value
        End Set

    End Property

    Private mintNSPFR102 As Short

    ''' <summary>
    ''' Every Short value is stored as given. No conversion or clamp applies.
    ''' </summary>
    Public Property intStartUpSpouts() As Short
        Get
            Return mintNSPFR102
        End Get
        Set(ByVal value As Short)
            If value > 100 Then
                mintNSPFR102 = value
            Else
                mintNSPFR102 = value
            End If
        End Set
    End Property


    Public Function isPulsationWarning(ByVal VapDensityLbFt3 As Double) As Boolean
        ' Example: a density of 0.1 with a no-weep dry drop of 0.3 warns, and a density of 0.1
        ' with a drop of 0.6 does not.
        isPulsationWarning = False
        ' Both conditions are strict, so a vapour density of exactly 0.2 or a dry drop of exactly
        ' 0.5 never warns. The dry drop is the no-weep value read back in input units. VB And
        ' evaluates both sides, which costs only two property reads here.
        If VapDensityLbFt3 < 0.2 And PDropDryInFinalNoWeep < 0.5 Then
            isPulsationWarning = True
        End If

    End Function

    Public Function isVibrationWarning(ByVal VapDensityLbFt3 As Double) As Boolean

        isVibrationWarning = False
        ' Warns when the vapour density is below 1 and the hole velocity lies between 50 and 100
        ' percent of the critical hole velocity, both ends inclusive. Example: with a critical
        ' value of 20, hole velocities of 10 and 20 warn and 21 does not. When both velocities are
        ' 0 the band test passes, so only the density decides.
        If VapDensityLbFt3 < 1 And HoleVelocityFtS >= 0.5 * CriticalHoleVelocityFtS _
        And HoleVelocityFtS <= 1 * CriticalHoleVelocityFtS Then
            isVibrationWarning = True
        End If

    End Function

    Private mdblHoleVelocityFtS As Double

    Public Property HoleVelocityFtS() As Double
        Get
            ' Hole and critical hole velocities are stored through MtoFtCFac. isVibrationWarning
            ' compares both read back in input units, so the factor cancels out of the comparison.
            Return mdblHoleVelocityFtS / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblHoleVelocityFtS = value * mUCTO.MtoFtCFac
        End Set

    End Property

    ''' <summary>
    ''' The display values of the hole and critical velocities use VelocityConversionFactor. The
    ''' comparison in isVibrationWarning does not use them.
    ''' </summary>
    Public ReadOnly Property HoleVelocity() As Double
        Get
            Return mdblHoleVelocityFtS / mUCTO.VelocityConversionFactor
        End Get

    End Property

    Private mdblCriticalHoleVelocityFtS As Double

    Public Property CriticalHoleVelocityFtS() As Double
        Get
            Return mdblCriticalHoleVelocityFtS / mUCTO.MtoFtCFac
        End Get
        Set(ByVal value As Double)
            mdblCriticalHoleVelocityFtS = value * mUCTO.MtoFtCFac
        End Set

    End Property

    Public ReadOnly Property CriticalHoleVelocity() As Double
        Get
            Return mdblCriticalHoleVelocityFtS / mUCTO.VelocityConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' The contact times and Schmidt numbers below are stored as given and are not cleared by
    ''' ResetResults.
    ''' </summary>
    Private mdblCTICON As Double

    Public Property LiquidContactTime() As Double

        Get
            Return mdblCTICON
        End Get
        Set(ByVal value As Double)

            mdblCTICON = value

        End Set
    End Property

    Private mdblCTIVAC As Double

    Public Property VaporContactTime() As Double

        Get
            Return mdblCTIVAC
        End Get
        Set(ByVal value As Double)

            mdblCTIVAC = value

        End Set
    End Property

    Private mdblSCLINH2 As Double

    Public Property LiquidSchmidtNumber() As Double

        Get
            Return mdblSCLINH2
        End Get
        Set(ByVal value As Double)

            mdblSCLINH2 = value

        End Set
    End Property

    Private mdblCV As Double

    Public Property VaporSchmidtNumber() As Double

        Get
            Return mdblCV
        End Get
        Set(ByVal value As Double)

            mdblCV = value

        End Set
    End Property


    ''' <summary>
    ''' Clears the final results before a new calculation. Values are written through their
    ''' properties, so clamps and conversions run, and each of them maps 0 to 0. Results not named
    ''' here keep their previous values, including most Std, SF, TR123 and Nye figures. The same
    ''' holds for entered rates such as LiqRateGPM and rtLiqFlow, DepressionIn, and the flags that
    ''' start True.
    ''' </summary>
    Public Sub ResetResults()

        ' Each assignment writes only its own fields, so the order of these lines does not change
        ' the outcome.
        AvgFrothDensFinal = 0.0
        ' Only the final backup is cleared. The method-specific backups keep their values.
        BackupInFinal = 0.0
        BtmFrothDensFinal = 0.0
        BtmSlopeAngleFinal = 0.0
        ' Zeroes the shared final escape velocity field, so DcmEscVelocMSFinal and
        ' DcmEscVelocFinal also read 0.
        DcmEscVelocFtSFinal = 0.0
        DryDPSFNewIn = 0.0
        HeadLossInFinal = 0.0
        ' The critical hole velocity is not cleared. With a remaining critical value of 20, a hole
        ' velocity of 0 fails 0 >= 10, so isVibrationWarning stays False.
        HoleVelocityFtS = 0.0
        ' Both crest heights take the Else branch and store 0.
        HtOverWeirIn = 0.0
        HtOverWeirInWithoutBypass = 0.0
        InletClearLiqHtIn = 0.0
        isFinalBackupOK = False
        isJetFldOK = False
        isPDropFinalOK = False
        isSFResultOK = False
        isTR123ResultOK = False
        ' False is stored in the Double field as 0.
        isUnitRefLightsOK = False
        pctBackup = 0.0
        pctBlowRate = 0.0
        PctDCChokeFloodSFNew = 0.0
        pctDcmAerFloodTR123 = 0.0
        pctDcmChokeFloodTR123 = 0.0
        pctDumpFinal = 0.0
        PctEntSFNew = 0.0
        pctFldBrandX = 0.0
        pctFldEq13 = 0.0
        pctFldGTF = 0.0
        pctFldBELLAVIA = 0.0
        pctFldKER = 0.0
        pctFldKKoch960 = 0.0
        pctFldSieve = 0.0
        pctFroth = 0.0
        PctFloodSFNew10Ent = 0.0
        PctFloodSFNew95Ent = 0.0
        pctJetFldFinal = 0.0
        pctJetFldFinalCurr = 0.0
        pctLoadsAtWeepPointFinal = 0.0
        PctTSDCChokeSFNew = 0.0
        ' 0 passes the first test and is stored as 0, so WeepRateGPM reads 0 until a new weep
        ' percentage is set.
        pctWeepFinal = 0.0
        PDropDryInFinal = 0.0
        PDropDryInFinalNoWeep = 0.0
        ' Only the Final and Std wet drops are cleared. The Ref, SF and TR123 wet drops keep their
        ' values.
        PDropWetInFinal = 0.0
        PDropWetInStd = 0.0
        TotalFrothHtInFinal = 0.0
        TurnDown = 0.0
        UnitRefLights = 0.0
        ' Zeroes both VH2DVL fields, so DesVeloc and VapDesVelocM read 0 as well.
        VH2DVL = 0.0
        ' Clears only the field behind VapRateCFMPerValve2. VapLoadPerValveAirBasis keeps its last
        ' value.
        VapRateCFMPerValve2 = 0.0
        ' Clears the single field behind every weir load reader.
        LoadInWeirWithoutBypass = 0.0
        WetDPSFNewIn = 0.0
        ZeroSealPDropIn = 0.0
        ' With the insert ratio and rate at 0, VapLoadPnlOnlyCFS and VapRatePnlOnlyCFS equal the
        ' whole-tray figures until new insert values are set.
        rtVapFlowNyeIns = 0.0
        NyeInsVapRateCFS = 0.0
        ' These two are cleared through their fields. The effect is the same as through
        ' VapStaticHeadIn and CFactorFtS, since 0 times any factor is 0.
        mdblVapStaticHeadIn = 0.0
        mdblFFactorFtS = 0.0

    End Sub

End Class
End Namespace
