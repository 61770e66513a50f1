' Per-zone loading, heat-requirement and tray or packing properties read and write records in
' mmPackingArray, indexed by the zone index that nearly every member takes, and convert between
' stored metric values and display units through the factors on m_Imports2. Flooding and loading
' factors combine vapor volumetric rate, tower area and phase densities from other members of the
' class, and return 0 when an area or density is not positive. Heat requirement is stored as one
' given value plus a mode code in intQRates, and QRequiredMMKcalHr scales it to the design,
' minimum or maximum rate. TraySpacing, SystemFactor and the percentage-load setters raise
' UpdateAndCalculate after storing, so a handler can recompute the zone; the metric, inch and
' TraySpacingAbove setters do not. Several getters fall back to a related value when their own was
' never set.
Partial Public Class clsLoadings
    ''' <summary>
    ''' Source of every unit conversion factor and unit label used here; each display-unit property
    ''' divides the stored metric value by one of its factors on read and multiplies by it on write.
    ''' </summary>
    Private m_Imports2 As VelteRio.UConv
    ''' <summary>
    ''' One record per zone, addressed by intLIndex; all stored values and their "was set" flags
    ''' (isTraySpacingF, isSystemFactorF, isPctMinLoadVapF and so on) live here.
    ''' </summary>
    Private mmPackingArray() As PackingVariables
    ''' <summary>
    ''' Scanned by intNoOfDHMT, where a negative entry ends the list of valid IDs.
    ''' </summary>
    Private intDH_ID() As Short

    Public ReadOnly Property AvgFeedDensityKgM3(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            'Calculate the Avg. hydrocarbon density of feed streams
            Dim tmpVapRate, tmpLiqRate As Double
            ' Both rate factors are read before the validity check, so they are fetched even when
            ' the zone is not valid and the result is 0.
            tmpVapRate = rtVapRate(intLIndex, isMinRate, isMaxRate)
            tmpLiqRate = rtLiqRate(intLIndex, isMinRate, isMaxRate)

            If Me.isValidLoad(intLIndex, pf) Then
                With Me
                    ' Mass-weighted over volume: total mass rate divided by total volumetric rate,
                    ' each phase scaled by its own rate factor. With vapor 1000 kg/h at 100 m3/h,
                    ' liquid 9000 kg/h at 10 m3/h and both factors 1, the result is 10000 / 110 =
                    ' 90.9 kg/m3.
                    Return (.VapMassRateKgHr(intLIndex, pf) * tmpVapRate + .LiqMassRateKgHr(intLIndex, pf) * tmpLiqRate) / (.VapVolRateM3Hr(intLIndex, pf) * tmpVapRate + .LiqVolRateM3Hr(intLIndex, pf) * tmpLiqRate)
                End With
            Else
                Return 0
            End If
        End Get
    End Property

#Region " Flooding and Loading Lines "
    Public ReadOnly Property FFactorMetric(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' VB And is not short-circuiting, so both TwrAreaM2 and VapDensKgM3 are evaluated here
            ' and again in the formula when the guard passes.
            If Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) > 0.0# And Me.VapDensKgM3(intLIndex, strEqType) > 0.0# Then
                ' Superficial vapor velocity (volumetric rate times rtVap over area) times the
                ' square root of vapor density. For 2 m3/s, rtVap 1, area 1 m2 and density 4 kg/m3
                ' this gives 2 * 2 = 4.
                Return Me.VapVolRateM3S(intLIndex, strEqType) * rtVap / Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) * Math.Sqrt(Me.VapDensKgM3(intLIndex, strEqType))
            Else : Return 0.0#
            End If
        End Get
    End Property

    Public ReadOnly Property FFactorEng(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' Same metric value divided by a fixed constant, independent of the unit settings in
            ' m_Imports2.
            Return Me.FFactorMetric(intLIndex, rtVap, WallDistanceM, strEqType) / 1.219909
        End Get
    End Property

    Public ReadOnly Property FFactor(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' Follows the unit currently chosen in m_Imports2, unlike FFactorEng.
            Return Me.FFactorMetric(intLIndex, rtVap, WallDistanceM, strEqType) / m_Imports2.FFactorConversionFactor
        End Get
    End Property
#End Region

#Region " Heat Requirement Properties "
    Public Property QRequiredGivenMMKcalHr(ByVal intLIndex As Short) As Double
        Get
            ' Stored in MM kcal/h; this is the raw given value, before any rate scaling by
            ' QRequiredMMKcalHr.
            Return mmPackingArray(intLIndex).QRequiredMMKcalHr
        End Get
        Set(ByVal Value As Double)
            mmPackingArray(intLIndex).QRequiredMMKcalHr = Value
        End Set
    End Property

    Public WriteOnly Property QRequiredGiven(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Inverse of the QRequired conversion, so writing a value here and reading QRequired
            ' at a rate factor of 1 in mode 0 returns the same number.
            Me.QRequiredGivenMMKcalHr(intLIndex) = Value * m_Imports2.HeatRateConversionFactor / m_Imports2.KcaltoKJCFac
        End Set
    End Property

    Public ReadOnly Property QRequired(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' Converts the rate-scaled MM kcal/h result to display units by multiplying by
            ' KcaltoKJCFac and dividing by HeatRateConversionFactor.
            Return Me.QRequiredMMKcalHr(intLIndex, isMinRate, isMaxRate) * m_Imports2.KcaltoKJCFac / m_Imports2.HeatRateConversionFactor
        End Get
    End Property

    Public Property QRequiredMMKcalHr(ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' An intQRates value other than 0, 1 or 2 matches no case and the getter returns the
            ' Double default of 0.
            Select Case Me.intQRates(intLIndex)
                Case 0    'The user selects the rate at which total heat is specified.
                    ' Mode 0 scales the given heat by the vapor rate factor of the requested case;
                    ' given 10 and a factor of 1.2 gives 12.
                    Return Me.QRequiredGivenMMKcalHr(intLIndex) * Me.rtVapRate(intLIndex, isMinRate, isMaxRate)
                Case 1    'The user selects to specify the minimum attainable heat for turndown.
                    ' Mode 1 treats the given heat as belonging to the max-rate case. With given
                    ' 10, max factor 1.2 and min factor 0.5: max returns 10, min returns 10 / 1.2
                    ' * 0.5 = 4.17 and design returns 10 / 1.2 = 8.33.
                    If isMaxRate Then : Return Me.QRequiredGivenMMKcalHr(intLIndex)
                    ElseIf isMinRate Then : Return Me.QRequiredGivenMMKcalHr(intLIndex) / Me.rtVapRate(intLIndex, False, True) * Me.rtVapRate(intLIndex, True, False)
                    Else : Return Me.QRequiredGivenMMKcalHr(intLIndex) / Me.rtVapRate(intLIndex, False, True)
                    End If
                Case 2    'The user selects to specify the maximum attainable heat for turndown.
                    ' Mode 2 treats the given heat as belonging to the min-rate case. With given
                    ' 10, min factor 0.5 and max factor 1.2: max returns 10 / 0.5 * 1.2 = 24, min
                    ' returns 10 and design returns 10 / 0.5 = 20.
                    If isMaxRate Then : Return Me.QRequiredGivenMMKcalHr(intLIndex) / Me.rtVapRate(intLIndex, True, False) * Me.rtVapRate(intLIndex, False, True)
                    ElseIf isMinRate Then : Return Me.QRequiredGivenMMKcalHr(intLIndex)
                    Else : Return Me.QRequiredGivenMMKcalHr(intLIndex) / Me.rtVapRate(intLIndex, True, False)
                    End If
            End Select
        End Get
        Set(ByVal Value As Double)
            ' Writes the same field as QRequiredGivenMMKcalHr, so the value set here is read back
            ' as the given heat and is scaled again by the mode; it is not stored as a
            ' rate-specific result.
            mmPackingArray(intLIndex).QRequiredMMKcalHr = Value
        End Set
    End Property

    Public ReadOnly Property QRequiredMMBtuHr(ByVal intLIndex As Short, ByVal intBIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' intBIndex takes no part in the result; only the zone and rate flags matter.
            Return Me.QRequiredMMKcalHr(intLIndex, isMinRate, isMaxRate) / 0.25208
        End Get
    End Property

    ''' <summary>
    ''' The code's Select uses 0, 1 and 2 for these three modes.
    ''' </summary>
    Public Property intQRates(ByVal intLIndex As Short) As Short
        'The way the user entered the Heat requirement for a given liquid rate (1) Heat Required
        '                                                                      (2) Minimum Heat Required
        '                                                                      (3) Maximum Heat Required
        Get
            Return mmPackingArray(intLIndex).intQRates
        End Get
        Set(ByVal Value As Short)
            mmPackingArray(intLIndex).intQRates = Value
        End Set
    End Property
#End Region

#Region " User Selection Code and No. of Gases "
    ''' <summary>
    ''' Backing field for intUSelectCode; it is held here and not interpreted anywhere in this
    ''' class.
    ''' </summary>
    Private m_UserSelectionCode As Short
    Public Property intUSelectCode() As Short
        Get
            Return m_UserSelectionCode
        End Get
        Set(ByVal Value As Short)
            m_UserSelectionCode = Value
        End Set
    End Property

    Public ReadOnly Property intNoOfGases() As Short
        Get
            ' 20 is returned when no entry from 0 to 19 is negative.
            Dim NoOfValidGases As Short = 20

            ' A negative first ID means no gases. Otherwise the index of the first negative ID
            ' equals the count before it; for IDs 5, 7, -1 the result is 2.
            If Me.intGasID(0) < 0 Then : NoOfValidGases = 0
            Else
                For intGas As Short = 1 To 19
                    If Me.intGasID(intGas) < 0 Then
                        NoOfValidGases = intGas
                        Exit For
                    End If
                Next
            End If

            Return NoOfValidGases
        End Get
    End Property

    Public ReadOnly Property intNoOfDHMT() As Short
        Get
            ' Index 0 is not examined, and the count is the index of the first negative ID minus
            ' one, so IDs at 1, 2 and a negative at 3 give 2. When no negative entry is found, 19
            ' is returned.
            Dim intNoOfValidDHMT As Short = 19
            For intDHMT As Short = 1 To 19
                If intDH_ID(intDHMT) < 0 Then
                    intNoOfValidDHMT = CShort(intDHMT - 1)
                    Exit For
                End If
            Next
            Return intNoOfValidDHMT
        End Get
    End Property
#End Region

#Region " Loading Factor Properties "
    Public ReadOnly Property CFactorMS(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' Three guards, so a zero liquid-vapor density difference returns 0 and avoids
            ' dividing by zero under the square root.
            If Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) > 0.0# And Me.VapDensKgM3(intLIndex, strEqType) > 0.0# And Me.DensDiffKgM3(intLIndex, strEqType) > 0.0# Then
                ' Superficial velocity times the square root of vapor density over the density
                ' difference. For velocity 2 m/s, vapor 4 kg/m3 and liquid 804 kg/m3: sqrt(4 /
                ' 800) = 0.0707, giving 0.141 m/s.
                Return Me.VapVolRateM3S(intLIndex, strEqType) * rtVap / Me.TwrAreaM2(intLIndex, WallDistanceM, strEqType) * Math.Sqrt(Me.VapDensKgM3(intLIndex, strEqType) / Me.DensDiffKgM3(intLIndex, strEqType))
            Else : Return 0.0#
            End If
        End Get
    End Property

    Public ReadOnly Property CFactorFtS(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            ' Fixed conversion to ft/s through MtoFtCFac; CFactor below follows the selected unit
            ' instead.
            Return Me.CFactorMS(intLIndex, rtVap, WallDistanceM, strEqType) / m_Imports2.MtoFtCFac
        End Get
    End Property

    Public ReadOnly Property CFactor(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal WallDistanceM As Double, ByVal strEqType As String) As Double
        Get
            Return Me.CFactorMS(intLIndex, rtVap, WallDistanceM, strEqType) / m_Imports2.CFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property DensDiffKgM3(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            ' Can be zero or negative when the liquid density is not above the vapor density;
            ' CFactorMS and VapDensFactor test for that.
            Return Me.LiqDensKgM3(intLIndex, strEqType) - Me.VapDensKgM3(intLIndex, strEqType)
        End Get
    End Property

    Public ReadOnly Property VapDensFactor(ByVal intLIndex As Short, ByVal strEqType As String) As Double
        Get
            ' The same ratio as inside CFactorMS; for 4 and 804 kg/m3 it is 4 / 800 = 0.005.
            If Me.DensDiffKgM3(intLIndex, strEqType) > 0.0# Then : Return Me.VapDensKgM3(intLIndex, strEqType) / (Me.LiqDensKgM3(intLIndex, strEqType) - Me.VapDensKgM3(intLIndex, strEqType))
            Else : Return 0.0#
            End If
        End Get
    End Property

    Public Function strTemperatureDisplay(ByVal TempF As Double) As String
        ' The numeric value comes from ValTemperatureDisplay, so the label chosen below must match
        ' that conversion.
        Dim tmTemp As Double = Me.ValTemperatureDisplay(TempF)

        Select Case m_Imports2.intCurrentTemperatureUnitID
            Case TemperatureMeasures.Centigrade : Return Format(tmTemp, pf0_0) & " " & m_Imports2.centigrade
            Case TemperatureMeasures.Kelvin : Return Format(tmTemp, pf0_0) & " Kelvin"
            ' Every unit ID other than Centigrade or Kelvin gets the Fahrenheit label.
            Case Else : Return Format(tmTemp, pf0_0) & " " & m_Imports2.fahrenheit
        End Select
    End Function

    ''' <summary>
    ''' The Fahrenheit branch passes the input through and the Centigrade branch converts to Centigrade.
    ''' For Kelvin, 212 gives (212 - 32) / 1.8 + 273.16 = 373.16. Any other unit ID returns 0.
    ''' </summary>
    Public Function ValTemperatureDisplay(ByVal TempF As Double) As Double

        Select Case m_Imports2.intCurrentTemperatureUnitID
            Case TemperatureMeasures.Fahrenheit : Return TempF
            ' For example 212 gives (212 - 32) / 1.8 = 100.
            Case TemperatureMeasures.Centigrade : Return (TempF - 32.0#) / 1.8    'to Centigrade
            Case TemperatureMeasures.Kelvin : Return ((TempF - 32.0#) / 1.8 + 273.16)
        End Select
    End Function
#End Region

#Region " Packing Properties "
    Public Property strDesignName(ByVal intLIndex As Short) As String
        Get
            Return mmPackingArray(intLIndex).StrDesignName
        End Get
        Set(ByVal Value As String)
            mmPackingArray(intLIndex).StrDesignName = Value
        End Set
    End Property

    Public Property strSavedDesignName(ByVal intLIndex As Short) As String
        Get
            Return mmPackingArray(intLIndex).strSavedDesignName
        End Get
        Set(ByVal Value As String)
            mmPackingArray(intLIndex).strSavedDesignName = Value
        End Set
    End Property

    Public Property intTrayTypeNew(ByVal intLIndex As Short) As Short
        Get
            Return mmPackingArray(intLIndex).intTrayType
        End Get
        Set(ByVal Value As Short)
            Dim intIndex As Short
            ' The zone's own value is always stored, including 0 or negative values.
            mmPackingArray(intLIndex).intTrayType = Value

            ' Only a positive type is copied to other zones, so setting 0 or less leaves zones
            ' that share the design name unchanged.
            If Value > 0 Then
                'Reset any packing. of differnt tray type
                'that belong to the same design name
                For intIndex = 0 To Me.intTotalZones
                    ' Zones 0 to intTotalZones that share this zone's design name are forced to
                    ' the same type, keeping one type per design name.
                    If Me.strDesignName(intIndex) = Me.strDesignName(intLIndex) Then
                        mmPackingArray(intIndex).intTrayType = Value
                    End If
                Next
            End If
        End Set
    End Property

    Public Property intTrayTypeOld(ByVal intLIndex As Short) As Short
        Get
            ' Translates the stored type code into the older numbering; for example a stored 20
            ' reads back as 2. Codes not listed return the Short default of 0.
            Select Case Me.intTrayTypeNew(intLIndex)
                Case 0 : Return 0
                Case 1 : Return 1
                Case 20 : Return 2
                Case 9 : Return 3
                Case 7 : Return 4
                Case 8 : Return 5
                Case 3 : Return 6
                Case 4 : Return 7
                Case 6 : Return 8
                Case 2 : Return 9
                Case 5 : Return 10
            End Select
        End Get
        Set(ByVal Value As Short)
            ' Inverse of the getter, so old 2 is stored as 20. An old code outside 0 to 10 changes
            ' nothing, and each change goes through intTrayTypeNew, which spreads positive types
            ' across zones with the same design name.
            Select Case Value
                Case 0 : Me.intTrayTypeNew(intLIndex) = 0
                Case 1 : Me.intTrayTypeNew(intLIndex) = 1
                Case 2 : Me.intTrayTypeNew(intLIndex) = 20
                Case 3 : Me.intTrayTypeNew(intLIndex) = 9
                Case 4 : Me.intTrayTypeNew(intLIndex) = 7
                Case 5 : Me.intTrayTypeNew(intLIndex) = 8
                Case 6 : Me.intTrayTypeNew(intLIndex) = 3
                Case 7 : Me.intTrayTypeNew(intLIndex) = 4
                Case 8 : Me.intTrayTypeNew(intLIndex) = 6
                Case 9 : Me.intTrayTypeNew(intLIndex) = 2
                Case 10 : Me.intTrayTypeNew(intLIndex) = 5
            End Select
        End Set
    End Property

    Public Property TraySpacingM(ByVal intLIndex As Short) As Double
        Get
            Return mmPackingArray(intLIndex).TraySpacingM
        End Get
        Set(ByVal Value As Double)
            With mmPackingArray(intLIndex)    'account for zero
                .TraySpacingM = Value
                ' The flag records whether a usable spacing was given; a zero or negative value
                ' clears it while still being stored.
                If Value > 0.0# Then : .isTraySpacingF = True
                Else : .isTraySpacingF = False
                End If
            End With
        End Set
    End Property

    Public Property TraySpacingIn(ByVal intLIndex As Short) As Double
        Get
            ' Inch view of the same stored meters; writing here sets the flag in TraySpacingM but
            ' does not raise UpdateAndCalculate.
            Return Me.TraySpacingM(intLIndex) / m_Imports2.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            Me.TraySpacingM(intLIndex) = Value * m_Imports2.MtoInCFac
        End Set
    End Property

    Public Property TraySpacing(ByVal intLIndex As Short) As Double
        Get
            Return Me.TraySpacingM(intLIndex) / m_Imports2.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Only this display-unit setter raises UpdateAndCalculate; the meter and inch setters
            ' leave recalculation to the caller.
            Me.TraySpacingM(intLIndex) = Value * m_Imports2.HeightConversionFactor
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public Property TraySpacingAboveM(ByVal intLIndex As Short) As Double
        Get
            ' A stored value of 0 means "not given", in which case the zone's own tray spacing is
            ' used.
            If mmPackingArray(intLIndex).TraySpacingAboveM > 0.0# Then
                Return mmPackingArray(intLIndex).TraySpacingAboveM
            Else
                Return mmPackingArray(intLIndex).TraySpacingM
            End If
        End Get
        Set(ByVal Value As Double)
            With mmPackingArray(intLIndex)    'account for zero
                ' Zero or negative input is stored as 0, which makes the getter fall back to
                ' TraySpacingM.
                If Value > 0.0# Then : .TraySpacingAboveM = Value
                Else : .TraySpacingAboveM = 0.0#
                End If
            End With
        End Set
    End Property

    Public Property TraySpacingAboveIn(ByVal intLIndex As Short) As Double
        Get
            Return Me.TraySpacingAboveM(intLIndex) / m_Imports2.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            Me.TraySpacingAboveM(intLIndex) = Value * m_Imports2.MtoInCFac
        End Set
    End Property

    Public Property TraySpacingAbove(ByVal intLIndex As Short) As Double
        Get
            Return Me.TraySpacingAboveM(intLIndex) / m_Imports2.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.TraySpacingAboveM(intLIndex) = Value * m_Imports2.HeightConversionFactor
        End Set
    End Property

    Public ReadOnly Property TraySpacingMinIn(ByVal intLIndex As Short) As Double
        Get
            Return Me.TraySpacingMinM(intLIndex) / m_Imports2.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property TraySpacingMinM(ByVal intLIndex As Short) As Double
        Get
            ' When the spacing above is unset it equals TraySpacingM through the fallback, so the
            ' result is simply TraySpacingM.
            If Me.TraySpacingAboveM(intLIndex) < Me.TraySpacingM(intLIndex) Then
                Return Me.TraySpacingAboveM(intLIndex)
            Else
                Return Me.TraySpacingM(intLIndex)
            End If
        End Get
    End Property

    Public ReadOnly Property isTraySpacingF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isTraySpacingF
        End Get
    End Property

    Public Property SystemFactor(ByVal intLIndex As Short) As Double
        Get
            ' Without the flag the getter returns 1.0 whatever is stored, so an unset factor
            ' leaves results unchanged when used as a multiplier.
            If mmPackingArray(intLIndex).isSystemFactorF Then
                Return mmPackingArray(intLIndex).SystemFactor
            Else
                Return 1.0#
            End If
        End Get
        Set(ByVal Value As Double)
            ' Stored through SystemFactorSet, then UpdateAndCalculate is raised for this zone.
            Me.SystemFactorSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isSystemFactorF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isSystemFactorF
        End Get
    End Property

    Public Property isDesRating(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isDesRating
        End Get
        Set(ByVal Value As Boolean)
            mmPackingArray(intLIndex).isDesRating = Value
        End Set
    End Property

    Public Property isMinRating(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isMinRating
        End Get
        Set(ByVal Value As Boolean)
            mmPackingArray(intLIndex).isMinRating = Value
        End Set
    End Property

    Public Property isMaxRating(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isMaxRating
        End Get
        Set(ByVal Value As Boolean)
            mmPackingArray(intLIndex).isMaxRating = Value
        End Set
    End Property

    Public Function isMinRateSpecified() As Boolean
        Dim intIndex As Short
        isMinRateSpecified = False
        ' Checks only zone indices 0 to 99 and stops at the first zone whose isMinRate is true.
        For intIndex = 0 To 99
            If Me.isMinRate(intIndex) Then
                isMinRateSpecified = True
                Exit For
            End If
        Next
    End Function

    Public Function isMaxRateSpecified() As Boolean
        Dim intIndex As Short
        isMaxRateSpecified = False
        ' Same fixed 0 to 99 scan as isMinRateSpecified, using isMaxRate.
        For intIndex = 0 To 99
            If Me.isMaxRate(intIndex) Then
                isMaxRateSpecified = True
                Exit For
            End If
        Next
    End Function

    Public Property pctMinLoadVap(ByVal intLIndex As Short) As Double
        Get
            With mmPackingArray(intLIndex)
                ' An unset vapor percentage takes the liquid value; if only liquid 60 was set,
                ' this returns 60.
                If .isPctMinLoadVapF Then
                    Return .pctMinLoadVap
                Else
                    ' No endless recursion: pctMinLoadLiq reads the record fields directly and
                    ' does not call back into this getter.
                    Return Me.pctMinLoadLiq(intLIndex)
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            Me.PctMinLoadVapSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isPctMinLoadVapF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isPctMinLoadVapF
        End Get
    End Property

    Public Property pctMinLoadLiq(ByVal intLIndex As Short) As Double
        Get
            With mmPackingArray(intLIndex)
                ' Liquid falls back to the stored vapor value and then to 0; if only vapor 50 was
                ' set, both getters return 50.
                If .isPctMinLoadLiqF Then
                    Return .pctMinLoadLiq
                ElseIf .isPctMinLoadVapF Then
                    Return .pctMinLoadVap
                Else
                    Return 0.0#
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            Me.PctMinLoadLiqSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isPctMinLoadLiqF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isPctMinLoadLiqF
        End Get
    End Property

    Public Property pctMaxLoadVap(ByVal intLIndex As Short) As Double
        Get
            ' Only this getter guards against a negative index, returning 0; the other percentage
            ' getters index the array directly.
            If intLIndex >= 0 Then
                With mmPackingArray(intLIndex)
                    If .isPctMaxLoadVapF Then
                        Return .pctMaxLoadVap
                    Else
                        ' Same fallback chain as the minimum loads: vapor, then liquid, then
                        ' stored vapor, then 0.
                        Return Me.pctMaxLoadLiq(intLIndex)
                    End If
                End With
            Else : Return 0
            End If
        End Get
        Set(ByVal Value As Double)
            Me.PctMaxLoadVapSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isPctMaxLoadVapF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isPctMaxLoadVapF
        End Get
    End Property

    Public Property pctMaxLoadLiq(ByVal intLIndex As Short) As Double
        Get
            With mmPackingArray(intLIndex)
                If .isPctMaxLoadLiqF Then
                    Return .pctMaxLoadLiq
                ElseIf .isPctMaxLoadVapF Then
                    Return .pctMaxLoadVap
                Else
                    Return 0.0#
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            Me.PctMaxLoadLiqSet(intLIndex) = Value
            RaiseEvent UpdateAndCalculate(intLIndex)
        End Set
    End Property

    Public ReadOnly Property isPctMaxLoadLiqF(ByVal intLIndex As Short) As Boolean
        Get
            Return mmPackingArray(intLIndex).isPctMaxLoadLiqF
        End Get
    End Property

#End Region

#Region " DP Model Code "
    Public ReadOnly Property strDPModelName(ByVal intLIndex As Short) As String
        Get
            With mmPackingArray(intLIndex)
                ' Starts at the default name; each following check that matches overwrites it, so
                ' the last matching check decides the result.
                strDPModelName = pd_sDefaulted
                If Me.isPackingTypeOK(intLIndex) Then
                    ' With is401BModelSet the RP model name is used, otherwise the KHP name; later
                    ' valve, Mellapak or CMRAmine checks can still replace it.
                    If Me.isKTDPackings(intLIndex) Or Me.isNorProPacking(intLIndex) Then
                        If is401BModelSet = True Then
                            strDPModelName = pd_sRPModel
                        Else
                            strDPModelName = pd_sKHPModel
                        End If
                    End If
                    If Me.isValve(intLIndex) Then
                        ' Only intVarType 502, 503 and 504 select the sharp-edge name; every other
                        ' valve type gets the SMGP name.
                        If .intVarType > 501 And .intVarType < 505 Then
                            strDPModelName = pd_sSharpEdge
                        Else
                            strDPModelName = pd_sSMGP
                        End If
                    End If
                    If Me.isMellapakPackings(intLIndex) Then : strDPModelName = pd_sMellapak
                    End If
                    If Me.isCMRAminePackings(intLIndex) Then : strDPModelName = pd_s0_703k
                    End If
                End If
            End With
        End Get
    End Property

    Public ReadOnly Property isPackingTypeOK(ByVal intLIndex As Short) As Boolean
        Get
            ' Any positive type or exactly -2 counts as a usable type; 0 and other negatives do
            ' not.
            If mmPackingArray(intLIndex).intVarType > 0 Or mmPackingArray(intLIndex).intVarType = -2 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property isKTDPackings(ByVal intLIndex As Short) As Boolean
        Get
            ' Includes -2 as well as 1 to 499, because the -2 case passes isPackingTypeOK and is
            ' below 500.
            If Me.isPackingTypeOK(intLIndex) And mmPackingArray(intLIndex).intVarType < 500 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property isNorProPacking(ByVal intLIndex As Short) As Boolean
        Get
            ' Accepts 800 to 899 and the single code 122; 122 also passes isKTDPackings, so both
            ' checks in strDPModelName match it.
            If (mmPackingArray(intLIndex).intVarType > 799 And mmPackingArray(intLIndex).intVarType < 900) Or mmPackingArray(intLIndex).intVarType = 122 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
#End Region

End Class
