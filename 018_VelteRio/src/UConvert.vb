' Keeps one persisted unit choice per quantity (F and C factors, packing and tray pressure drop,
' height, area, volume, length, small dimension, absolute and per-length pressure drop) and turns
' the chosen unit into a numeric conversion factor. Each quantity has a default-ID property and a
' current-ID property. The current getter looks up a stored number through
' _trayFunc.intSystemNumber and, when none is positive, falls back to the default getter, which
' falls back to intDefaultUnitID or a constant. Setters store ID plus one with SaveSetting so that
' zero reads as unset. Conversion properties re-read the current ID on every call and pass it to
' ConvertValue. Every ID getter and setter overwrites the shared _cachedSystemNumber field, so it
' holds only the last value touched.
Imports AlleRio
Imports Resources

Partial Public Class UConv

#Region "FFactor Unit Conversions"

#Region "FFactor Functions"
    ''' <summary>
    ''' The F factor has no stored default key here; when nothing positive is stored, the getter
    ''' defers to intDefaultFFactorUnitID.
    ''' </summary>
    Public Property intCurrentFFactorUnitID As Short
        Get
            ' Looks up the stored number under the same key string the setter saves under; that
            ' number is the unit ID plus one.
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8034))
            ' A positive stored number is shifted back by one, e.g. stored 3 returns unit ID 2;
            ' zero or a negative number counts as not set.
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            Return intDefaultFFactorUnitID
        End Get
        Set(value As Short)
            ' Writing value + 1 keeps unit ID 0 distinct from the zero the getter treats as unset:
            ' ID 0 is saved as "1" and ID 2 as "3".
            _cachedSystemNumber = value + 1
            ' Arguments follow SaveSetting's application, section, key, value order; every
            ' property here shares the first two strings and differs only in the key, which must
            ' match the key its getter passes to intSystemNumber.
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8034), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property FFactorConversionFactor() As Double
        Get
            ' The unit ID is fetched fresh on each read, so the factor follows whatever unit is
            ' currently stored; 20 and 62.4 are passed to ConvertValue unchanged.
            Return ConvertValue(20, intCurrentFFactorUnitID, 62.4)
        End Get
    End Property
#End Region
#End Region

#Region "Correlation Constants Unit Conversions"

#Region "Correlation Constant C Unit Conversion"
#Region "Correlation Constant C Functions"

    ''' <summary>
    ''' Unlike the F factor, the C factor keeps its own stored default; with nothing stored it
    ''' returns intDefaultUnitID as is.
    ''' </summary>
    Public Property intDefaultCFactorUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8053))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            Return intDefaultUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8053), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentCFactorUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8066))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Resolution order is the current setting, then the stored default, then
            ' intDefaultUnitID; each step costs another settings lookup.
            Return intDefaultCFactorUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8066), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property CFactorConversionFactor() As Double
        Get
            ' Same pattern as the F factor but with 18 as the first ConvertValue argument.
            Return ConvertValue(18, intCurrentCFactorUnitID, 62.4)
        End Get
    End Property
#End Region
#End Region

#End Region

#Region "Packing Size Unit PressDrop Conversions"

#Region "Packing Size Unit PressDrop Functions"

    ''' <summary>
    ''' Stored default for the packing pressure-drop unit, read before the computed fallback below.
    ''' </summary>
    Public Property intDefaultPDropPackUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8085))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' The fallback inverts the general default: intDefaultUnitID 0 gives unit 3, and any
            ' other value (1, 2, ...) gives unit 1.
            If intDefaultUnitID = 0 Then
                Return 3
            Else
                Return 1
            End If
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8085), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentPDropPackUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8098))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' With neither this key nor the default key set, the result comes from the two-way
            ' choice in intDefaultPDropPackUnitID.
            Return intDefaultPDropPackUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8098), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property PackingPDropConversionFactor() As Double
        Get
            ' First ConvertValue argument 23 belongs to packing pressure drop; tray and absolute
            ' pressure drop use 21 and 22.
            Return ConvertValue(23, intCurrentPDropPackUnitID, 62.4)
        End Get
    End Property

#End Region

#End Region

#Region "Height Unit Conversions"

#Region "Height Unit Functions"

    Public Property intDefaultHeightUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8117))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Offsets the general default by two: intDefaultUnitID 0 gives 2 and 1 gives 3. Length
            ' and small dimension use the same offset.
            Return CShort(2 + intDefaultUnitID)
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8117), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentHeightUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8134))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Falls back to the height default, which may itself be the computed 2 +
            ' intDefaultUnitID.
            Return intDefaultHeightUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8134), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property HeightConversionFactor() As Double
        Get
            ' Passes 16 as the first argument, as LengthConversionFactor and
            ' SmallDimConversionFactor also do; the three differ only in which current unit ID
            ' they send.
            Return ConvertValue(16, intCurrentHeightUnitID, 62.4)
        End Get
    End Property

#End Region

#End Region

#Region "Area Unit Conversions"

#Region "Area Functions"

    Public Property intDefaultAreaUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8157))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' With nothing stored, the area default equals intDefaultUnitID without any offset.
            Return intDefaultUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8157), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public Property intCurrentAreaUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8174))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Every read of the current area ID also feeds AreaSmallConversionFactor and
            ' UnitDensityConversionFactor below.
            Return intDefaultAreaUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8174), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public ReadOnly Property AreaConversionFactor() As Double
        Get
            ' Uses the current area ID as stored, with 14 as the first ConvertValue argument.
            Return ConvertValue(14, intCurrentAreaUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Same category 14 as AreaConversionFactor, but the unit ID is remapped before conversion.
    ''' </summary>
    Public ReadOnly Property AreaSmallConversionFactor() As Double
        Get
            ' IDs 0 and 1 are raised by two (0 becomes 2, 1 becomes 3) and higher IDs pass
            ' through, so IDs 0 and 1 give the same factor as 2 and 3.
            If intCurrentAreaUnitID < 2 Then
                Return ConvertValue(14, CShort(intCurrentAreaUnitID + 2), 62.4)
            Else
                Return ConvertValue(14, intCurrentAreaUnitID, 62.4)
            End If
        End Get
    End Property
#End Region

#End Region

#Region "Volume Unit Conversions"

#Region "Volume Functions"

    Public Property intDefaultVolumeUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8197))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Same two-step offset as height: intDefaultUnitID 0 gives volume unit 2 and 1 gives
            ' 3.
            Return CShort(intDefaultUnitID + 2)
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8197), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public Property intCurrentVolumeUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8218))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Falls back to the volume default when the current volume key holds no positive
            ' number.
            Return intDefaultVolumeUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8218), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public ReadOnly Property VolumeConversionFactor() As Double
        Get
            ' Volume uses 67 as its first ConvertValue argument.
            Return ConvertValue(67, intCurrentVolumeUnitID, _
                                         62.4)
        End Get
    End Property
#End Region
#End Region

#Region "Density Unit Conversions"
    'It is assumed that the specific volume will be in the area units that are currently set....
    Public ReadOnly Property UnitDensityConversionFactor() As Double
        Get
            ' The unit ID passed here comes from the area setting, not a density setting, so
            ' changing the area unit also changes this factor.
            Return ConvertValue(62, intCurrentAreaUnitID, _
                                         62.4)
        End Get
    End Property
#End Region

#Region "Currency Per Terms"
    Public ReadOnly Property CurrencyPerMassConversionFactor() As Double
        Get
            ' Only weight unit ID 0 uses the currency ID directly; any other weight ID shifts the
            ' currency ID by three before conversion.
            If intCurrentWeightUnitID = 0 Then
                Return ConvertValue(68, intCurrentCurrencyUnitID, _
                                             62.4)
            Else
                ' For example, currency ID 1 with weight ID 1 converts as entry 4 under category
                ' 68.
                Return ConvertValue(68, CShort(intCurrentCurrencyUnitID + 3), _
                                             62.4)
            End If
        End Get
    End Property

    Public ReadOnly Property CurrencyPerVolumeConversionFactor() As Double
        Get
            ' Same selection rule as the mass version, but keyed on the current volume unit and
            ' using category 69.
            If intCurrentVolumeUnitID = 0 Then
                Return ConvertValue(69, intCurrentCurrencyUnitID, _
                                             62.4)
            Else
                ' For example, currency ID 2 with volume ID 2 converts as entry 5 under category
                ' 69.
                Return ConvertValue(69, CShort(intCurrentCurrencyUnitID + 3), _
                                             62.4)
            End If
        End Get
    End Property
#End Region

#Region "Length Unit Conversions"

#Region "Length Unit Functions"

    Public Property intDefaultLengthUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8245))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Computed fallback matches height and small dimension: 2 + intDefaultUnitID.
            Return CShort(2 + intDefaultUnitID)
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8245), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentLengthUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8268))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Falls back to the length default, which may itself be the computed offset value.
            Return intDefaultLengthUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8268), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property LengthConversionFactor() As Double
        Get
            ' Shares argument 16 with height; only the stored length unit ID differs.
            Return ConvertValue(16, intCurrentLengthUnitID, 62.4)
        End Get
    End Property

#End Region
#End Region

#Region "Small Dimension Unit Conversions"

#Region "Small Dimension Unit Functions"

    Public Property intDefaultSmallDimUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8297))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Same 2 + intDefaultUnitID fallback, so a fresh setup starts with the same
            ' small-dimension ID as length and height.
            Return CShort(2 + intDefaultUnitID)
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8297), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentSmallDimUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8322))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Falls back to the small-dimension default when no positive number is stored under
            ' its current key.
            Return intDefaultSmallDimUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8322), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property SmallDimConversionFactor() As Double
        Get
            ' Converts with the small-dimension ID under the shared argument 16.
            Return ConvertValue(16, intCurrentSmallDimUnitID, 62.4)
        End Get
    End Property

#End Region
#End Region

#Region "Tray PressDrop Unit Conversions"

#Region "Tray PressDrop Functions"

    Public Property intDefaultPDropTrayUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8353))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' The tray pressure-drop default mirrors intDefaultUnitID when its key holds no
            ' positive number.
            Return intDefaultUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8353), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentPDropTrayUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8372))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Resolution order is the current tray setting, then the stored tray default, then
            ' intDefaultUnitID.
            Return intDefaultPDropTrayUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8372), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public ReadOnly Property TrayPDropConversionFactor() As Double
        Get
            ' Category 21 with the current tray pressure-drop ID.
            Return ConvertValue(21, intCurrentPDropTrayUnitID, 62.4)
        End Get
    End Property
#End Region
#End Region

#Region "PressDrop Unit Conversions"

#Region "Absolute PressDrop Unit Conversions"
#Region "Absolute PressDrop Unit Functions"

    Public Property intDefaultPDropAbsUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8397))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Unlike most defaults here, the fallback is the constant 0 and ignores
            ' intDefaultUnitID.
            Return 0
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8397), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentPDropAbsUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8422))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' An unset current key gives the stored absolute default, or 0 when that is also
            ' unset.
            Return intDefaultPDropAbsUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8422), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public ReadOnly Property AbsPDropConversionFactor() As Double
        Get
            ' Category 22 with the current absolute pressure-drop ID.
            Return ConvertValue(22, intCurrentPDropAbsUnitID, 62.4)
        End Get
    End Property

#End Region
#End Region

#Region "PressDrop Per Length Unit"

#Region "Plg Unit Functions"

    Public Property intDefaultPDropIntUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8453))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Fixed fallback of 0, independent of intDefaultUnitID.
            Return 0
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8453), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentPDropIntUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8478))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' An unset current key gives the stored default, or 0.
            Return intDefaultPDropIntUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8478), CStr(_cachedSystemNumber))
        End Set
    End Property

    Public ReadOnly Property IntPDropConversionFactor() As Double
        Get
            ' Passes 30 as the first ConvertValue argument with the current per-length
            ' pressure-drop ID.
            Return ConvertValue(30, intCurrentPDropIntUnitID, 62.4)
        End Get
    End Property
#End Region

#Region "Integrated PressDrop Per Length Unit"
#Region "iPlg Functions"

    Public Property intDefaultPDropIntPerLgtUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8509))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' Fixed fallback of 1, independent of intDefaultUnitID.
            Return 1
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8509), CStr(_cachedSystemNumber))
        End Set
    End Property
    Public Property intCurrentPDropIntPerLgtUnitID As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(StringTable.GetString(8546))
            If _cachedSystemNumber > 0 Then Return _cachedSystemNumber - 1
            ' With both keys unset the result is 1, taken from the default getter above.
            Return intDefaultPDropIntPerLgtUnitID
        End Get
        Set(value As Short)
            _cachedSystemNumber = value + 1
            SaveSetting(StringTable.GetString(7610), StringTable.GetString(7629), StringTable.GetString(8546), CStr(_cachedSystemNumber))
        End Set
    End Property

#End Region
#End Region

#End Region

#End Region
End Class
