Option Strict Off
Option Explicit On

Imports AlleRio.Math
Imports AlleRio.PubConstants
Imports AlleRio.Enumerations
Imports AlleRio.ValueClasses

Partial Public Class UConv

    ' Module variable used locally for the SystemNumber value.

    ''' <summary>
    ''' The pressure drop per inch of liquid conversion factor.
    ''' </summary>
    Public ReadOnly Property IntPDropPerLgtConversionFactor() As Double
        Get
            ' The fixed 62.4 is passed where the other factors take a density argument, so this
            ' factor does not vary with the liquid. The same holds for every factor below that
            ' passes 62.4.
            IntPDropPerLgtConversionFactor = _
                   ConvertValue(32, intCurrentPDropIntPerLgtUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Gets the hot tray pressure drop per inch of liquid conversion factor.
    ''' </summary>
    ''' <param name="LiqDensLbFt3">Liquid density in lb/ft3.</param>
    ''' <value>Hot tray Pressure drop per inch of liquid conversion factor.</value>
    Default Public ReadOnly Property IntPDropHotConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' This is the Default property, so indexing a UConv object with a density, as in
            ' obj(density), returns this factor. It follows the current tray pressure drop unit.
            IntPDropHotConversionFactor = ConvertValue(70, intCurrentPDropTrayUnitID, LiqDensLbFt3)
        End Get
    End Property

    ''' <summary>
    ''' Returns the conversion factor from PSIa to in. liquid column depending on the liquid density.
    ''' </summary>
    ''' <param name="LiqDensLbFt3">The liquid density in lb / ft3.</param>
    ''' <returns>The conversion factor from PSIa to in. liquid column depending on the liquid density.</returns>
    Public ReadOnly Property IntPDropHotConversionFactorPsiaToIn(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Unit ID 1 is fixed here, so this factor ignores the user's chosen pressure drop unit
            ' and depends only on the density passed in. It shares quantity code 70 with the hot
            ' tray factor above.
            IntPDropHotConversionFactorPsiaToIn = ConvertValue(70, 1, LiqDensLbFt3)
        End Get
    End Property

    ''' <summary>
    ''' The default length unit ID.
    ''' </summary>
    Public Property intDefaultHeadUnitID() As Short
        Get
            ' Stored values are the unit ID plus one, so a stored value of 0 or less means no unit
            ' was chosen. Example: ID 2 is written as "3" and read back as 3 - 1 = 2.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTDEFHEAD)

            ' Any value of 0 or below, including the 0 written when the setter is given -1, goes
            ' to the fallback and never yields a negative ID.
            If _cachedSystemNumber > 0 Then
                intDefaultHeadUnitID = _cachedSystemNumber - 1
            Else
                ' Unlike the other defaults, the head default falls back to a fixed 0 and does not
                ' follow intDefaultUnitID.
                intDefaultHeadUnitID = 0
            End If
        End Get
        Set(value As Short)
            'Set the Length Unit ID in the registry
            _cachedSystemNumber = value + 1
            ' Adding one keeps 0 free as the "not set" marker, and the getter undoes it. The key
            ' must stay identical to the one the getter reads, or saved choices are never seen.
            ' Short.MaxValue does not round-trip, because adding one leaves the Short range.
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTDEFHEAD, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current length unit ID.
    '''Returns current length unitID value of the Register Entry.
    '''Sets the length unitID value into the Register.
    ''' </summary>
    Public Property intCurrentHeadUnitID() As Short
        Get
            ' The store is read again on every access; nothing is kept between calls. The shared
            ' field is overwritten here and again by the default getter in the fallback branch, so
            ' its value only lasts until the next unit property is touched.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYHEAD)
            If _cachedSystemNumber > 0 Then
                intCurrentHeadUnitID = _cachedSystemNumber - 1
            Else
                ' A current unit that was never saved follows whatever default is stored. Changing
                ' the default therefore also changes the current unit until a current unit is
                ' saved.
                intCurrentHeadUnitID = intDefaultHeadUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Length Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYHEAD, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' Gets the length conversion factor.
    ''' </summary>
    ''' <param name="LiqDensLbFt3">Liquid density in lb/ft3.</param>
    ''' <value>Length conversion factor.</value>
    Public ReadOnly Property HeadConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' The unit ID is looked up afresh on each read. A factor kept by a caller does not
            ' follow later unit changes.
            HeadConversionFactor = ConvertValue(31, intCurrentHeadUnitID, LiqDensLbFt3)
        End Get
    End Property

    ''' <summary>
    ''' The default volumetric flow per inch of weir length unit ID.
    ''' </summary>
    Public Property intDefaultWeirLoadUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTWLOADDEF)

            If _cachedSystemNumber > 0 Then
                intDefaultWeirLoadUnitID = _cachedSystemNumber - 1
            Else
                ' With no stored default, this falls back to intDefaultUnitID, as the temperature,
                ' pressure, enthalpy, heat rate, weight, currency, velocity and vapor standard
                ' rate defaults do.
                intDefaultWeirLoadUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Weir Load Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTWLOADDEF, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current volumetric flow per inch of weir length unit ID.
    '''Returns current weir load unitID value of the Register Entry.
    '''Sets the weir load unitID value into the Register.
    ''' </summary>
    Public Property intCurrentWeirLoadUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYWLOAD)

            If _cachedSystemNumber > 0 Then
                intCurrentWeirLoadUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current weir load unit follows the stored default weir load unit,
                ' as the other current getters do.
                intCurrentWeirLoadUnitID = intDefaultWeirLoadUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Weir Load Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYWLOAD, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The volumetric flow per inch of weir conversion factor.
    ''' </summary>
    Public ReadOnly Property WeirLoadConversionFactor() As Double
        Get
            ' Reading this factor reads the current weir load unit, so it costs one or two store
            ' reads on every access.
            WeirLoadConversionFactor = _
                   ConvertValue(24, intCurrentWeirLoadUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default temperature unit ID.
    ''' </summary>
    Public Property intDefaultTemperatureUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTTEMPER)

            If _cachedSystemNumber > 0 Then
                intDefaultTemperatureUnitID = _cachedSystemNumber - 1
            Else
                intDefaultTemperatureUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Temperature Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTTEMPER, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current temperature unit ID.
    '''Returns current tempreture unitID value of the Register Entry.
    '''Sets the temperature unitID value into the Register.
    ''' </summary>
    Public Property intCurrentTemperatureUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYTEMPER)
            If _cachedSystemNumber > 0 Then
                intCurrentTemperatureUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current temperature unit reads the stored default, which may in turn
                ' fall back to intDefaultUnitID. That costs two store reads.
                intCurrentTemperatureUnitID = intDefaultTemperatureUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Temperature Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYTEMPER, CStr(_cachedSystemNumber))
        End Set
    End Property


    ''' <summary>
    ''' The default pressure unit ID.
    ''' </summary>
    Public Property intDefaultPressureUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTPRESSURE)

            If _cachedSystemNumber > 0 Then
                intDefaultPressureUnitID = _cachedSystemNumber - 1
            Else
                intDefaultPressureUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Pressure Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTPRESSURE, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current pressure unit ID.
    '''Returns current pressure unitID value of the Register Entry.
    '''Sets the pressure unitID value into the Register.
    ''' </summary>
    Public Property intCurrentPressureUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYPRESSURE)

            If _cachedSystemNumber > 0 Then
                intCurrentPressureUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current pressure unit follows the stored default pressure unit. Its
                ' factor below changes with it.
                intCurrentPressureUnitID = intDefaultPressureUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Pressure Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYPRESSURE, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The pressure conversion factor.
    ''' </summary>
    Public ReadOnly Property PressureConversionFactor() As Double
        Get
            PressureConversionFactor = _
                   ConvertValue(12, intCurrentPressureUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The heat transfer coef conversion factor.
    ''' </summary>
    Public ReadOnly Property HeatCoefConversionFactor() As Double
        Get
            ' This factor follows the enthalpy unit setting, as there is no separate unit ID for
            ' it. Changing the enthalpy unit changes this factor as well as
            ' EnthalpyConversionFactor.
            HeatCoefConversionFactor = ConvertValue(58, intCurrentEnthalpyUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default enthalpy unit ID.
    ''' </summary>
    Public Property intDefaultEnthalpyUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTENTHALPY)

            If _cachedSystemNumber > 0 Then
                intDefaultEnthalpyUnitID = _cachedSystemNumber - 1
            Else
                intDefaultEnthalpyUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Enthalpy Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTENTHALPY, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current enthalpy unit ID.
    '''Returns current entahlpy unitID value of the Register Entry.
    '''Sets the entahlpy unitID value into the Register.
    ''' </summary>
    Public Property intCurrentEnthalpyUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYENTHALPY)
            If _cachedSystemNumber > 0 Then
                intCurrentEnthalpyUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current enthalpy unit follows the stored default. Both the enthalpy
                ' and heat coefficient factors change with it.
                intCurrentEnthalpyUnitID = intDefaultEnthalpyUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Enthalpy Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYENTHALPY, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The enthalpy conversion factor.
    ''' </summary>
    Public ReadOnly Property EnthalpyConversionFactor() As Double
        Get
            EnthalpyConversionFactor = _
                   ConvertValue(25, intCurrentEnthalpyUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default heat unit / time ID.
    ''' </summary>
    Public Property intDefaultHeatRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTHEATRATE)

            If _cachedSystemNumber > 0 Then
                intDefaultHeatRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultHeatRateUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Heat Rate Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTHEATRATE, CStr(_cachedSystemNumber))
        End Set
    End Property


    ''' <summary>
    ''' The current unit heat / time (BTU / hr.) ID.
    '''Returns current heat rate unitID value of the Register Entry.
    '''Sets the heat rate unitID value into the Register.
    ''' </summary>
    Public Property intCurrentHeatRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYHEATRATE)
            If _cachedSystemNumber > 0 Then
                intCurrentHeatRateUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current heat rate unit follows the stored default heat rate unit.
                intCurrentHeatRateUnitID = intDefaultHeatRateUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Heat Rate Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYHEATRATE, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The heat rate conversion factor.
    ''' </summary>
    Public ReadOnly Property HeatRateConversionFactor() As Double
        Get
            HeatRateConversionFactor = ConvertValue(56, intCurrentHeatRateUnitID, 62.4)
        End Get
    End Property


    ''' <summary>
    ''' The default mass unit ID.
    ''' </summary>
    Public Property intDefaultWeightUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTWEIGHT)

            If _cachedSystemNumber > 0 Then
                intDefaultWeightUnitID = _cachedSystemNumber - 1
            Else
                intDefaultWeightUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Weight Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTWEIGHT, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current weight unit ID.
    '''Returns current weight unitID value of the Register Entry.
    '''Sets the weight unitID value into the Register.
    ''' </summary>
    Public Property intCurrentWeightUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSYWEIGHT)

            If _cachedSystemNumber > 0 Then
                intCurrentWeightUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current weight unit follows the stored default weight unit.
                intCurrentWeightUnitID = intDefaultWeightUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Weight Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSYWEIGHT, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The weight conversion factor.
    ''' </summary>
    Public ReadOnly Property WeightConversionFactor() As Double
        Get
            WeightConversionFactor = _
                   ConvertValue(28, intCurrentWeightUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default currency unit ID.
    ''' </summary>
    Public Property intDefaultCurrencyUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTCURRENCY)

            If _cachedSystemNumber > 0 Then
                intDefaultCurrencyUnitID = _cachedSystemNumber - 1
            Else
                intDefaultCurrencyUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Currency Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTCURRENCY, CStr(_cachedSystemNumber))
        End Set
    End Property


    ''' <summary>
    ''' The current currency unit ID.
    '''Returns current currency unitID value of the Register Entry.
    '''Sets the currency unitID value into the Register.
    ''' </summary>
    Public Property intCurrentCurrencyUnitID() As Short
        Get
            ' The key is CSCURRENCY, without the Y. The getter and setter must keep using the same
            ' name, or the saved currency unit is never found.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSCURRENCY)

            If _cachedSystemNumber > 0 Then
                intCurrentCurrencyUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current currency unit follows the stored default currency unit.
                intCurrentCurrencyUnitID = intDefaultCurrencyUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Currency Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSCURRENCY, CStr(_cachedSystemNumber))
        End Set
    End Property


    ''' <summary>
    ''' This is the currency conversion factor.
    ''' </summary>
    Public ReadOnly Property CurrencyConversionFactor() As Double
        Get
            CurrencyConversionFactor = _
                   ConvertValue(29, intCurrentCurrencyUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default Superficial vapor velocity unit ID.
    ''' </summary>
    Public Property intDefaultVapLoadUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTVAPORLOAD)

            If _cachedSystemNumber > 0 Then
                intDefaultVapLoadUnitID = _cachedSystemNumber - 1

            Else
                'Sets the Default Superficial Vapor Velocity Unit to be cfs / ft2
                If intDefaultUnitID = 0 Then
                    ' The fallback here is not intDefaultUnitID itself. It maps a system ID of 0
                    ' to 5 and any other system ID to 3, so changing this mapping changes the
                    ' vapor load unit every user without a saved choice sees.
                    intDefaultVapLoadUnitID = 5
                Else
                    intDefaultVapLoadUnitID = 3
                End If
            End If
        End Get
        Set(value As Short)
            'Set the Superficial Vapor Velocity'Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTVAPORLOAD, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current Superficial Vapor velocity unit ID.
    '''Returns current superficial vapor velocity unitID value of the Register Entry.
    '''Sets the superficial vapor velocity unitID value into the Register.
    ''' </summary>
    Public Property intCurrentVapLoadUnitID() As Short
        Get
            ' The key name SYCVAPORLOAD does not follow the CSY pattern of the other current keys.
            ' The setter below writes the same key, and the two must be changed together.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYCVAPORLOAD)
            If _cachedSystemNumber > 0 Then
                intCurrentVapLoadUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current vapor load unit follows the default getter, including its 5 or
                ' 3 mapping when no default is stored.
                intCurrentVapLoadUnitID = intDefaultVapLoadUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Superficial Vapor Velocity Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYCVAPORLOAD, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The superficial vapor velocity conversion factor.
    ''' </summary>
    Public ReadOnly Property VapLoadConversionFactor() As Double
        Get
            ' The quantity code 5 is fixed; only the vapor load unit ID changes the result.
            VapLoadConversionFactor = _
                   ConvertValue(5, intCurrentVapLoadUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The default velocity unit ID.
    ''' </summary>
    Public Property intDefaultVelocityUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTVELOCITY)

            If _cachedSystemNumber > 0 Then
                intDefaultVelocityUnitID = _cachedSystemNumber - 1
            Else
                intDefaultVelocityUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Velocity Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTVELOCITY, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The current velocity unit ID.
    '''Returns current velocity unitID value of the Register Entry.
    '''Sets the velocity unitID value into the Register.
    ''' </summary>
    Public Property intCurrentVelocityUnitID() As Short
        Get
            ' The key is CSVELOCITY. It must match the key written in the setter below.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSVELOCITY)
            If _cachedSystemNumber > 0 Then
                intCurrentVelocityUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current velocity unit follows the stored default. Both velocity
                ' factors change with it.
                intCurrentVelocityUnitID = intDefaultVelocityUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Velocity Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSVELOCITY, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The velocity conversion factor.
    ''' </summary>
    Public ReadOnly Property VelocityConversionFactor() As Double
        Get
            VelocityConversionFactor = ConvertValue(18, intCurrentVelocityUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The design velocity conversion factor.
    ''' </summary>
    Public ReadOnly Property DesVelocityConversionFactor() As Double
        Get
            ' This uses the same velocity unit as VelocityConversionFactor but a different
            ' quantity code. Both factors change together when the velocity unit is changed.
            DesVelocityConversionFactor = ConvertValue(63, intCurrentVelocityUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The Default vapor standard volumetric flow rate unit ID.
    ''' </summary>
    Public Property intDefaultVapStdRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & SYTVAPSTDRATE)

            If _cachedSystemNumber > 0 Then
                intDefaultVapStdRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultVapStdRateUnitID = intDefaultUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Vapor Standard Volumetric Flow Rate Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & SYTVAPSTDRATE, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' Is used to change the vapor standard volumetric flow rate unit ID.
    '''Returns current vapor standard volumetric flow rate unitID value of the Register Entry.
    '''Sets the vapor standard volumetric flow rate unitID value into the Register.
    ''' </summary>
    Public Property intCurrentVapStdRateUnitID() As Short
        Get
            ' The key is CSVAPSTDRATE. It must match the key written in the setter below.
            _cachedSystemNumber = _trayFunc.intSystemNumber(C.lcUnits & CSVAPSTDRATE)
            If _cachedSystemNumber > 0 Then
                intCurrentVapStdRateUnitID = _cachedSystemNumber - 1
            Else
                ' A missing current vapor standard rate unit follows the stored default.
                intCurrentVapStdRateUnitID = intDefaultVapStdRateUnitID
            End If
        End Get
        Set(value As Short)
            'Set the Vapor Standard Volumetric Flow Rate Unit ID in the registry
            _cachedSystemNumber = value + 1
            SaveSetting(C.lcKPROG, C.lcSSYSTEM_UNITS, C.lcUnits & CSVAPSTDRATE, CStr(_cachedSystemNumber))
        End Set
    End Property

    ''' <summary>
    ''' The Vapor standard volumetric flow rate conversion factor.
    ''' </summary>
    Public ReadOnly Property VapStdRateConversionFactor() As Double
        Get
            ' The quantity code 6 is fixed; only the vapor standard rate unit ID changes the
            ' result.
            VapStdRateConversionFactor = ConvertValue(6, _
                    intCurrentVapStdRateUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' The Momentum factor conversion factor.
    ''' </summary>
    Public ReadOnly Property MomentumConversionFactor() As Double
        Get
            MomentumConversionFactor = ConvertValue(64, intCurrentFFactorUnitID, 62.4)
        End Get
    End Property

End Class
