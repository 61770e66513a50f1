' Turns unit-of-measure choices for many physical quantities into conversion factors. Most
' quantities have a Default and a Current unit-ID property plus a read-only factor property.
' Current reads its stored number and falls back to Default, and Default falls back to the base ID
' from intDefaultUnitID. The factor then passes the resolved Current ID, a fixed group number and
' 62.4 to ConvertValue. Stored numbers hold the unit ID plus one, so a stored value of 0 or less
' means unset. Apart from intDefaultUnitID, the keyed properties all overwrite the shared
' _cachedSystemNumber field on every read or write.
Partial Public Class UConv

    ''' <summary>
    ''' Maps a group name to the numeric group ID that ConvertValue expects, by comparing it with
    ''' localized names from the resource string table. A name that matches no case leaves the
    ''' function's default return of 0.
    ''' </summary>
    Private Function GroupNameToId(ByVal pstrGroupName As String) As Short
        Select Case pstrGroupName
            Case Resources.StringTable.GetString(4628) : GroupNameToId = 14
            Case Resources.StringTable.GetString(4874) : GroupNameToId = 4
            Case Resources.StringTable.GetString(5469) : GroupNameToId = 25
            Case Resources.StringTable.GetString(6107) : GroupNameToId = 56
            Case Resources.StringTable.GetString(5085) : GroupNameToId = 16
            Case Resources.StringTable.GetString(7003) : GroupNameToId = 3
            Case Resources.StringTable.GetString(5680) : GroupNameToId = 52
            Case Resources.StringTable.GetString(5315) : GroupNameToId = 53
            Case Resources.StringTable.GetString(5950) : GroupNameToId = 26
            Case Resources.StringTable.GetString(4716) : GroupNameToId = 54
            Case Resources.StringTable.GetString(6001) : GroupNameToId = 11
            Case Resources.StringTable.GetString(6055) : GroupNameToId = 55
            Case Resources.StringTable.GetString(5160) : GroupNameToId = 27
            ' Two different resource strings are accepted for this group, so both spellings
            ' resolve to the same ID 8.
            Case Resources.StringTable.GetString(6572), Resources.StringTable.GetString(6581) : GroupNameToId = 8
        End Select
    End Function

    ''' <summary>
    ''' Gives callers a factor for a unit chosen by group and unit name rather than by the stored
    ''' preferences. The resolved unit index is also returned through intID so the caller can keep
    ''' it. The result is -1.0 when the unit cannot be resolved.
    ''' </summary>
    Public Function GetConversionConstant(ByVal strGroupName As String,
                                          ByRef intID As Short,
                                          ByVal strUnitName As String,
                                          Optional ByVal isWarning As Boolean = True) As Double

        Dim intGroupID As Short

        ' isWarning is passed straight through to ResolveUnitIndex. A negative index is the
        ' failure signal tested just below.
        intID = ResolveUnitIndex(strGroupName, strUnitName, isWarning)
        If intID < 0 Then
            ' -1.0 is a sentinel value, not a real factor. Callers must check for it before
            ' multiplying, and intID still holds the negative index.
            GetConversionConstant = -1.0

        Else
            ' The group name is resolved a second time here. If ResolveUnitIndex accepts a name
            ' that GroupNameToId does not list, group 0 is passed to ConvertValue.
            intGroupID = GroupNameToId(strGroupName)
            GetConversionConstant = ConvertValue(intGroupID, intID, 62.4)

        End If

    End Function

    ''' <summary>
    ''' System-wide base unit ID used by most Default properties when they have no stored value. It
    ''' is clamped to 0 or 1: any stored number other than 1, including unset values, gives 0.
    ''' </summary>
    Public ReadOnly Property intDefaultUnitID() As Short
        Get
            intDefaultUnitID = _trayFunc.intSystemNumber("ScalarPrefUnits")
            If intDefaultUnitID <> 1 Then intDefaultUnitID = 0
        End Get
    End Property

    ''' <summary>
    ''' Default mass-rate unit. A stored 3 returns ID 2, and a stored 0 or negative returns the base
    ''' ID from intDefaultUnitID.
    ''' </summary>
    Public Property intDefaultMassRateUnitID() As Short
        Get
            ' _cachedSystemNumber is shared scratch that every keyed getter overwrites. Its value
            ' is only meaningful immediately after this assignment.
            _cachedSystemNumber = _trayFunc.intSystemNumber("MassRatePrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultMassRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultMassRateUnitID = intDefaultUnitID
            End If

        End Get
        Set
            ' The ID is stored plus one, so that ID 0 is saved as 1 and stays distinguishable from
            ' the unset value 0 that the getter tests for.
            _cachedSystemNumber = Value + 1
            ' Uses the same key name that the getter reads through _trayFunc.intSystemNumber.
            ' Renaming the key on only one side would break the round trip.
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "MassRatePrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current mass-rate unit. It falls back to the default mass-rate unit, which in turn may fall
    ''' back to the base ID, giving a three-level chain.
    ''' </summary>
    Public Property intCurrentMassRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentMassRateUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentMassRateUnitID = _cachedSystemNumber - 1
            Else
                ' The nested Default getter overwrites _cachedSystemNumber, but the stored value
                ' has already been tested, so this branch does not depend on it.
                intCurrentMassRateUnitID = intDefaultMassRateUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentMassRateUnit", _cachedSystemNumber)
        End Set
    End Property

    Public ReadOnly Property MassRateConversionFactor() As Double
        Get
            ' Group 3 is fixed for this quantity, and the ID always comes from the Current
            ' property, so the factor follows the saved preference on every read.
            MassRateConversionFactor = ConvertValue(3,
                                            intCurrentMassRateUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Default vapour volume-rate unit, built on the same plus-one pattern and base fallback as the
    ''' mass-rate default.
    ''' </summary>
    Public Property intDefaultVapVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("VapVolRatePrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultVapVolRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultVapVolRateUnitID = intDefaultUnitID
            End If

        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "VapVolRatePrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current vapour volume-rate unit. It falls back to intDefaultVapVolRateUnitID when its stored
    ''' number is 0 or less.
    ''' </summary>
    Public Property intCurrentVapVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentVapVolRateUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentVapVolRateUnitID = _cachedSystemNumber - 1
            Else
                intCurrentVapVolRateUnitID = intDefaultVapVolRateUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentVapVolRateUnit", _cachedSystemNumber)
        End Set
    End Property

    Public ReadOnly Property VapVolRateConversionFactor() As Double
        Get
            ' Factor for group 5, computed with the current vapour volume-rate unit.
            VapVolRateConversionFactor = ConvertValue(5,
                                              intCurrentVapVolRateUnitID, 62.4)
        End Get
    End Property


    ''' <summary>
    ''' Unlike most defaults, this one falls back to the base ID plus 2. A base of 0 gives ID 2 and
    ''' a base of 1 gives ID 3.
    ''' </summary>
    Public Property intDefaultTotalVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("TotalVolRatePrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultTotalVolRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultTotalVolRateUnitID = intDefaultUnitID + 2

            End If

        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "TotalVolRatePrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current total volume-rate unit, inheriting the shifted default from
    ''' intDefaultTotalVolRateUnitID when it is unset.
    ''' </summary>
    Public Property intCurrentTotalVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentTotalVolRateUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentTotalVolRateUnitID = _cachedSystemNumber - 1
            Else
                intCurrentTotalVolRateUnitID = intDefaultTotalVolRateUnitID

            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentTotalVolRateUnit", _cachedSystemNumber)
        End Set
    End Property


    Public ReadOnly Property TotalVolRateConversionFactor() As Double
        Get
            ' Factor for group 33 with the current total volume-rate unit.
            TotalVolRateConversionFactor = ConvertValue(33, intCurrentTotalVolRateUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Default vapour-density unit, using the plus-one storage and the plain base fallback.
    ''' </summary>
    Public Property intDefaultVapDensityUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("VapDensityPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultVapDensityUnitID = _cachedSystemNumber - 1
            Else
                intDefaultVapDensityUnitID = intDefaultUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "VapDensityPrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current vapour-density unit, falling back to intDefaultVapDensityUnitID.
    ''' </summary>
    Public Property intCurrentVapDensityUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentVapDensityUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentVapDensityUnitID = _cachedSystemNumber - 1
            Else
                intCurrentVapDensityUnitID = intDefaultVapDensityUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentVapDensityUnit", _cachedSystemNumber)
        End Set
    End Property


    Public ReadOnly Property VapDensityConversionFactor() As Double
        Get
            ' Factor for group 4 with the current vapour-density unit.
            VapDensityConversionFactor = ConvertValue(4, intCurrentVapDensityUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Default liquid-density unit. Its Current counterpart also drives
    ''' intCurrentMaterialDensityUnitID.
    ''' </summary>
    Public Property intDefaultLiqDensityUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("LiqDensityPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultLiqDensityUnitID = _cachedSystemNumber - 1
            Else
                intDefaultLiqDensityUnitID = intDefaultUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "LiqDensityPrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current liquid-density unit, falling back to intDefaultLiqDensityUnitID.
    ''' </summary>
    Public Property intCurrentLiqDensityUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentLiqDensityUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentLiqDensityUnitID = _cachedSystemNumber - 1
            Else
                intCurrentLiqDensityUnitID = intDefaultLiqDensityUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentLiqDensityUnit", _cachedSystemNumber)
        End Set
    End Property

    Public ReadOnly Property LiqDensityConversionFactor() As Double

        Get
            ' Factor for group 2 with the current liquid-density unit.
            LiqDensityConversionFactor = ConvertValue(2, intCurrentLiqDensityUnitID, 62.4)
        End Get

    End Property
    ''' <summary>
    ''' Derives a two-valued material-density unit from the current liquid-density unit rather than
    ''' storing its own setting. For example, liquid unit 8 gives 0 and liquid unit 5 gives 1.
    ''' </summary>
    Public ReadOnly Property intCurrentMaterialDensityUnitID() As Short
        Get

            Select Case intCurrentLiqDensityUnitID

                ' Only these seven liquid-density IDs map to material unit 0. A new liquid-density
                ' unit must be added here if it belongs to that set.
                Case 0, 2, 3, 4, 8, 10, 12
                    intCurrentMaterialDensityUnitID = 0

                ' Every other ID, including any out-of-range one, maps to 1.
                Case Else
                    intCurrentMaterialDensityUnitID = 1

            End Select

        End Get
    End Property

    Public ReadOnly Property MaterialDensityConversionFactor() As Double
        Get
            ' Factor for group 61, using the derived material unit 0 or 1.
            MaterialDensityConversionFactor = ConvertValue(61, intCurrentMaterialDensityUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Chooses a mesh length factor from the current F-factor unit. ID 0 means no conversion, and
    ''' any other ID uses the reciprocal of M2toFt2CFac.
    ''' </summary>
    Public ReadOnly Property MeshLgtConversionFactor() As Double
        Get
            If intCurrentFFactorUnitID = 0 Then
                MeshLgtConversionFactor = 1.0
            Else
                MeshLgtConversionFactor = 1.0 / M2toFt2CFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' Mesh diameter factor. It is 1.0 when the F-factor unit is 0, and MtoFtCFac itself otherwise.
    ''' </summary>
    Public ReadOnly Property MeshDiaConversionFactor() As Double
        Get
            If intCurrentFFactorUnitID = 0 Then
                MeshDiaConversionFactor = 1.0
            Else
                MeshDiaConversionFactor = MtoFtCFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' Mesh area factor. It is 1.0 when the F-factor unit is 0, and the reciprocal of MtoFtCFac
    ''' otherwise.
    ''' </summary>
    Public ReadOnly Property MeshAreaConversionFactor() As Double
        Get
            If intCurrentFFactorUnitID = 0 Then
                MeshAreaConversionFactor = 1.0
            Else
                MeshAreaConversionFactor = 1.0 / MtoFtCFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' Default liquid volume-rate unit. Its key name comes from string-table entry 7841, and the
    ''' getter and setter both read that same entry.
    ''' </summary>
    Public Property intDefaultLiqVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(Resources.StringTable.GetString(7841))
            If (_cachedSystemNumber > 0) Then
                intDefaultLiqVolRateUnitID = _cachedSystemNumber - 1
            Else
                intDefaultLiqVolRateUnitID = intDefaultUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, Resources.StringTable.GetString(7841), _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current liquid volume-rate unit. Its key comes from string-table entry 7860 in both
    ''' accessors.
    ''' </summary>
    Public Property intCurrentLiqVolRateUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber(Resources.StringTable.GetString(7860))
            If (_cachedSystemNumber > 0) Then
                intCurrentLiqVolRateUnitID = _cachedSystemNumber - 1
            Else
                intCurrentLiqVolRateUnitID = intDefaultLiqVolRateUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, Resources.StringTable.GetString(7860), _cachedSystemNumber)
        End Set
    End Property

    Public ReadOnly Property LiqVolRateConversionFactor() As Double
        Get
            ' Factor for group 8 with the current liquid volume-rate unit.
            LiqVolRateConversionFactor = ConvertValue(8, intCurrentLiqVolRateUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Tower-diameter default. Like the total volume-rate default, it falls back to the base ID
    ''' plus 2, giving 2 or 3.
    ''' </summary>
    Public Property intDefaultTwrDiaUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("TwrDiaPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultTwrDiaUnitID = _cachedSystemNumber - 1
            Else
                intDefaultTwrDiaUnitID = intDefaultUnitID + 2

            End If

        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "TwrDiaPrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current tower-diameter unit, falling back to intDefaultTwrDiaUnitID.
    ''' </summary>
    Public Property intCurrentTwrDiaUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentTwrDiaUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentTwrDiaUnitID = _cachedSystemNumber - 1
            Else
                intCurrentTwrDiaUnitID = intDefaultTwrDiaUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentTwrDiaUnit", _cachedSystemNumber)
        End Set
    End Property


    Public ReadOnly Property TwrDiaConversionFactor() As Double
        Get
            ' Factor for group 16 with the current tower-diameter unit.
            TwrDiaConversionFactor = ConvertValue(16, intCurrentTwrDiaUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Default liquid-load unit, which uses the plain base fallback.
    ''' </summary>
    Public Property intDefaultLiqLoadUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("LiqLoadPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultLiqLoadUnitID = _cachedSystemNumber - 1
            Else
                intDefaultLiqLoadUnitID = intDefaultUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "LiqLoadPrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current liquid-load unit. The liquid-load and mist-load factors below both read it.
    ''' </summary>
    Public Property intCurrentLiqLoadUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentLiqLoadUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentLiqLoadUnitID = _cachedSystemNumber - 1
            Else
                intCurrentLiqLoadUnitID = intDefaultLiqLoadUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentLiqLoadUnit", _cachedSystemNumber)
        End Set
    End Property


    Public ReadOnly Property LiqLoadConversionFactor() As Double
        Get
            ' Factor for group 9 with the current liquid-load unit.
            LiqLoadConversionFactor = ConvertValue(9, intCurrentLiqLoadUnitID, 62.4)
        End Get
    End Property


    Public ReadOnly Property MistLoadConversionFactor() As Double
        Get
            ' Mist load has no unit setting of its own. It reuses the liquid-load unit ID with
            ' group 66, so changing the liquid-load unit changes this factor as well.
            MistLoadConversionFactor = ConvertValue(66, intCurrentLiqLoadUnitID, 62.4)
        End Get
    End Property

    ''' <summary>
    ''' Default mass-rate-per-area unit, which uses the plain base fallback.
    ''' </summary>
    Public Property intDefaultMassRatePerAreaUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("MassRatePerAreaPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultMassRatePerAreaUnitID = _cachedSystemNumber - 1
            Else
                intDefaultMassRatePerAreaUnitID = intDefaultUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "MassRatePerAreaPrefUnits", _cachedSystemNumber)
        End Set
    End Property


    ''' <summary>
    ''' Current mass-rate-per-area unit. The mass-rate-per-area and weight-per-area factors both
    ''' read it.
    ''' </summary>
    Public Property intCurrentMassRatePerAreaUnitID() As Short
        Get
            _cachedSystemNumber = _trayFunc.intSystemNumber("CurrentMassRatePerAreaUnit")
            If (_cachedSystemNumber > 0) Then
                intCurrentMassRatePerAreaUnitID = _cachedSystemNumber - 1
            Else
                intCurrentMassRatePerAreaUnitID = intDefaultMassRatePerAreaUnitID
            End If
        End Get
        Set
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "CurrentMassRatePerAreaUnit", _cachedSystemNumber)
        End Set
    End Property


    Public ReadOnly Property MassRatePerAreaConversionFactor() As Double
        Get
            ' Factor for group 10 with the current mass-rate-per-area unit.
            MassRatePerAreaConversionFactor = ConvertValue(10, intCurrentMassRatePerAreaUnitID, 62.4)
        End Get
    End Property

    Public ReadOnly Property WeightPerAreaConversionFactor() As Double
        Get
            ' Weight per area shares the mass-rate-per-area unit ID but uses group 71.
            WeightPerAreaConversionFactor = ConvertValue(71, intCurrentMassRatePerAreaUnitID, 62.4)
        End Get
    End Property

    ' F-Factors are specialized "velocities" based on volume rates.
    Public Property intDefaultFFactorUnitID() As Short
        Get
            ' A stored number greater than 0 gives that number minus one as the ID. Otherwise the
            ' getter falls back to the base ID.
            _cachedSystemNumber = _trayFunc.intSystemNumber("FFactorsPrefUnits")
            If (_cachedSystemNumber > 0) Then
                intDefaultFFactorUnitID = _cachedSystemNumber - 1
            Else
                intDefaultFFactorUnitID = intDefaultUnitID
            End If
        End Get
        Set
            ' Saved plus one under the same key the getter reads, matching the other unit setters.
            _cachedSystemNumber = Value + 1
            SaveSetting(strAPPLICATION_NAME, strINFO_SECTION, "FFactorsPrefUnits", _cachedSystemNumber)
        End Set
    End Property

End Class
