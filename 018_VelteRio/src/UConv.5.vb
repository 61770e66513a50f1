Imports System
Imports VB = Microsoft.VisualBasic
Partial Public Class UConv

    Delegate Sub ChangeUnitsEventHandler()

    ''' <summary>
    ''' Maps a unit category to the label of the unit currently chosen for it. It picks the matching
    ''' intCurrent...UnitID field and passes it, together with a label-list category, to
    ''' GetUnitLabel. The category passed on is not always the one asked for: TWRDIAID, HEIGHTID and
    ''' SMALLDIMID all read the LENGTHID list, and several categories share another category's
    ''' current index. Any ID without a Case, such as VISCOSITYID or TIMEID, falls through and
    ''' returns the empty string.
    ''' </summary>
    Public Function strCurUnitName(ByVal intUnitTypeID As Short, Optional ByVal isShortName As Boolean = False) As String
        ' Starting from an empty string means unmatched IDs return "" rather than Nothing.
        Dim strName As String = ""
        Select Case intUnitTypeID
            Case UnitCodesEnum.MASSRATEID
                strName = GetUnitLabel(UnitCodesEnum.MASSRATEID, intCurrentMassRateUnitID, isShortName)
            Case UnitCodesEnum.VAPDENSITYID
                strName = GetUnitLabel(UnitCodesEnum.VAPDENSITYID, intCurrentVapDensityUnitID, isShortName)
            Case UnitCodesEnum.LIQDENSITYID
                strName = GetUnitLabel(UnitCodesEnum.LIQDENSITYID, intCurrentLiqDensityUnitID, isShortName)
            Case UnitCodesEnum.VAPVOLUMERATEID
                strName = GetUnitLabel(UnitCodesEnum.VAPVOLUMERATEID, intCurrentVapVolRateUnitID, isShortName)
            Case UnitCodesEnum.TOTALVOLUMERATEID
                strName = GetUnitLabel(UnitCodesEnum.TOTALVOLUMERATEID, intCurrentTotalVolRateUnitID, isShortName)
            Case UnitCodesEnum.VAPSTDRATEID
                strName = GetUnitLabel(UnitCodesEnum.VAPSTDRATEID, intCurrentVapStdRateUnitID, isShortName)
            Case UnitCodesEnum.VAPLOADPERVALVEID
                ' Vapour load per valve reads its labels from the vapour volume-rate list but
                ' indexes that list with the vapour load unit. The two lists therefore line up
                ' only if they share one order, as cboVapLoad's index is used here.
                strName = GetUnitLabel(UnitCodesEnum.VAPVOLUMERATEID, intCurrentVapLoadUnitID, isShortName)
            Case UnitCodesEnum.LIQVOLUMERATEID
                strName = GetUnitLabel(UnitCodesEnum.LIQVOLUMERATEID, intCurrentLiqVolRateUnitID, isShortName)
            Case UnitCodesEnum.LIQLOADID
                strName = GetUnitLabel(UnitCodesEnum.LIQLOADID, intCurrentLiqLoadUnitID, isShortName)
            Case UnitCodesEnum.MISTLOADID
                ' Mist load has its own label list but shares the liquid load unit index, so
                ' changing the liquid load unit also changes the mist load label.
                strName = GetUnitLabel(UnitCodesEnum.MISTLOADID, intCurrentLiqLoadUnitID, isShortName)
            Case UnitCodesEnum.MASSRATEPERAREAID
                strName = GetUnitLabel(UnitCodesEnum.MASSRATEPERAREAID, intCurrentMassRatePerAreaUnitID, isShortName)
            Case UnitCodesEnum.TEMPERATUREID
                strName = GetUnitLabel(UnitCodesEnum.TEMPERATUREID, intCurrentTemperatureUnitID, isShortName)
            Case UnitCodesEnum.PRESSUREID
                strName = GetUnitLabel(UnitCodesEnum.PRESSUREID, intCurrentPressureUnitID, isShortName)
            Case UnitCodesEnum.TWRDIAID
                ' Tower diameter, height and small dimension all draw from the LENGTHID labels,
                ' each with its own current index.
                strName = GetUnitLabel(UnitCodesEnum.LENGTHID, intCurrentTwrDiaUnitID, isShortName)
            Case UnitCodesEnum.AREASMALLID
                ' Small areas reuse the AREAID label list but skip its first two entries. Area
                ' index 0 gives label 2 and index 1 gives label 3, while indices 2 and above pass
                ' through unchanged, so index 0 and index 2 both show label 2.
                If intCurrentAreaUnitID < 2 Then
                    strName = GetUnitLabel(UnitCodesEnum.AREAID, intCurrentAreaUnitID + 2, isShortName)
                Else
                    strName = GetUnitLabel(UnitCodesEnum.AREAID, intCurrentAreaUnitID, isShortName)
                End If
            Case UnitCodesEnum.AREAID
                strName = GetUnitLabel(UnitCodesEnum.AREAID, intCurrentAreaUnitID, isShortName)
            Case UnitCodesEnum.VOLUMEID
                strName = GetUnitLabel(UnitCodesEnum.VOLUMEID, intCurrentVolumeUnitID, isShortName)
            Case UnitCodesEnum.HEIGHTID
                strName = GetUnitLabel(UnitCodesEnum.LENGTHID, intCurrentHeightUnitID, isShortName)
            Case UnitCodesEnum.LENGTHID
                strName = GetUnitLabel(UnitCodesEnum.LENGTHID, intCurrentLengthUnitID, isShortName)
            Case UnitCodesEnum.SMALLDIMID
                strName = GetUnitLabel(UnitCodesEnum.LENGTHID, intCurrentSmallDimUnitID, isShortName)
            Case UnitCodesEnum.VELOCITYID
                strName = GetUnitLabel(UnitCodesEnum.VELOCITYID, intCurrentVelocityUnitID, isShortName)
            Case UnitCodesEnum.CVFACTORID
                ' The C-factor label comes from the velocity list, indexed by the C-factor's own
                ' unit ID.
                strName = GetUnitLabel(UnitCodesEnum.VELOCITYID, intCurrentCFactorUnitID, isShortName)
            Case UnitCodesEnum.FSFACTORID
                strName = GetUnitLabel(UnitCodesEnum.FSFACTORID, intCurrentFFactorUnitID, isShortName)
            Case UnitCodesEnum.PDROPTRAYID
                strName = GetUnitLabel(UnitCodesEnum.PDROPTRAYID, intCurrentPDropTrayUnitID, isShortName)
            Case UnitCodesEnum.PDROPHOTID
                ' Hot pressure drop has its own label list but is driven by the tray pressure-drop
                ' unit, which matches how ActivateCustomUnitsForm fills cboPDropHot.
                strName = GetUnitLabel(UnitCodesEnum.PDROPHOTID, intCurrentPDropTrayUnitID, isShortName)
            Case UnitCodesEnum.PDROPABSID
                strName = GetUnitLabel(UnitCodesEnum.PDROPABSID, intCurrentPDropAbsUnitID, isShortName)
            Case UnitCodesEnum.PDROPINTID
                strName = GetUnitLabel(UnitCodesEnum.PDROPINTID, intCurrentPDropIntUnitID, isShortName)
            Case UnitCodesEnum.PDROPINTPERLGTID
                strName = GetUnitLabel(UnitCodesEnum.PDROPINTPERLGTID, intCurrentPDropIntPerLgtUnitID, isShortName)
            Case UnitCodesEnum.VELOCHEADID
                strName = GetUnitLabel(UnitCodesEnum.VELOCHEADID, intCurrentHeadUnitID, isShortName)
            Case UnitCodesEnum.PDROPPACKID
                strName = GetUnitLabel(UnitCodesEnum.PDROPPACKID, intCurrentPDropPackUnitID, isShortName)
            Case UnitCodesEnum.PDROPPACKMMHGID
                ' The mmHg packing label uses the same index as PDROPPACKID, each read from its
                ' own list.
                strName = GetUnitLabel(UnitCodesEnum.PDROPPACKMMHGID, intCurrentPDropPackUnitID, isShortName)
            Case UnitCodesEnum.WEIRLOADID
                strName = GetUnitLabel(UnitCodesEnum.WEIRLOADID, intCurrentWeirLoadUnitID, isShortName)
            Case UnitCodesEnum.HEATTRANSCOEFID
                ' The heat transfer coefficient label follows the enthalpy unit choice.
                strName = GetUnitLabel(UnitCodesEnum.HEATTRANSCOEFID, intCurrentEnthalpyUnitID, isShortName)
            Case UnitCodesEnum.ENTHALPYID
                strName = GetUnitLabel(UnitCodesEnum.ENTHALPYID, intCurrentEnthalpyUnitID, isShortName)
            Case UnitCodesEnum.WEIGHTID
                strName = GetUnitLabel(UnitCodesEnum.WEIGHTID, intCurrentWeightUnitID, isShortName)
            Case UnitCodesEnum.CURRENCYID
                strName = GetUnitLabel(UnitCodesEnum.CURRENCYID, intCurrentCurrencyUnitID, isShortName)
            Case UnitCodesEnum.CURRENCYPERMASSID
                ' The currency-per-mass list is read in blocks of three. Weight unit 0 uses the
                ' currency index as it is, and any other weight unit adds 3, so currency 1 with
                ' weight unit 1 gives label 4.
                If intCurrentWeightUnitID = 0 Then
                    strName = GetUnitLabel(UnitCodesEnum.CURRENCYPERMASSID, intCurrentCurrencyUnitID, isShortName)
                Else
                    strName = GetUnitLabel(UnitCodesEnum.CURRENCYPERMASSID, intCurrentCurrencyUnitID + 3, isShortName)
                End If
            Case UnitCodesEnum.CURRENCYPERVOLUMEID
                ' This uses the same three-step offset as currency per mass, but the block is
                ' chosen by the area unit rather than the weight unit. Currency 2 with area unit 0
                ' gives label 2, and with area unit 1 gives label 5.
                If intCurrentAreaUnitID = 0 Then
                    strName = GetUnitLabel(UnitCodesEnum.CURRENCYPERVOLUMEID, intCurrentCurrencyUnitID, isShortName)
                Else
                    strName = GetUnitLabel(UnitCodesEnum.CURRENCYPERVOLUMEID, intCurrentCurrencyUnitID + 3, isShortName)
                End If
            Case UnitCodesEnum.LIQHEIGHTID
                ' Liquid height uses the height unit index against its own LIQHEIGHTID list.
                strName = GetUnitLabel(UnitCodesEnum.LIQHEIGHTID, intCurrentHeightUnitID, isShortName)
            Case UnitCodesEnum.HEATRATEID
                strName = GetUnitLabel(UnitCodesEnum.HEATRATEID, intCurrentHeatRateUnitID, isShortName)
            Case UnitCodesEnum.HUMIDITYID
                ' Humidity, and momentum further down, both follow the mass rate unit.
                strName = GetUnitLabel(UnitCodesEnum.HUMIDITYID, intCurrentMassRateUnitID, isShortName)
            Case UnitCodesEnum.MATERIALDENSITYID
                strName = GetUnitLabel(UnitCodesEnum.MATERIALDENSITYID, intCurrentMaterialDensityUnitID, isShortName)
            Case UnitCodesEnum.UNITDENSITYID
                ' Unit density is indexed by the area unit.
                strName = GetUnitLabel(UnitCodesEnum.UNITDENSITYID, intCurrentAreaUnitID, isShortName)
            Case UnitCodesEnum.DESVELOCITYID
                strName = GetUnitLabel(UnitCodesEnum.DESVELOCITYID, intCurrentVelocityUnitID, isShortName)
            Case UnitCodesEnum.MOMENTUMID
                strName = GetUnitLabel(UnitCodesEnum.MOMENTUMID, intCurrentMassRateUnitID, isShortName)
        End Select
        Return strName
    End Function

    ''' <summary>Labels of temperature units 1 (Centigrade) and 2 (Fahrenheit), as frmUnits lists them.</summary>
    Public ReadOnly Property centigrade() As String
        Get
            Return GetUnitLabel(UnitCodesEnum.TEMPERATUREID, 1)
        End Get
    End Property
    Public ReadOnly Property fahrenheit() As String
        Get
            Return GetUnitLabel(UnitCodesEnum.TEMPERATUREID, 2)
        End Get
    End Property

    ''' <summary>
    ''' Each of these factor properties returns its backing field as stored. Nothing is computed or
    ''' checked here, so a field that was never assigned reads as 0.
    ''' </summary>
    ReadOnly Property mmHgtoInWCFac() As Double
        Get
            mmHgtoInWCFac = _auxiliaryFactorA 'get conversion factor
        End Get
    End Property
    ReadOnly Property mmHgtokPaCFac() As Double
        Get
            mmHgtokPaCFac = _mmHgToKpaFactor
        End Get
    End Property
    ReadOnly Property mmHgtoPsiaCFac() As Double
        Get
            mmHgtoPsiaCFac = _auxiliaryFactorB
        End Get
    End Property
    ''' <summary>
    ''' The factor is inversely proportional to LiqDensKgM3. At 1000 kg/m3 the denominator is 29.94
    ''' and at 500 it is 14.97, so halving the density doubles the factor. A density of 0 gives
    ''' Double infinity (or NaN if the numerator is also 0) rather than an exception.
    ''' </summary>
    ReadOnly Property PDropmmHgCfac(ByVal LiqDensKgM3 As Double) As Double
        Get
            '1 kg/m3 -> 0.02994 mmHg @ 13 celsius (1cm of water)
            PDropmmHgCfac = (MtoInCFac * KgM3toLbFt3CFac) / (0.02994 * LiqDensKgM3)
        End Get
    End Property
    ReadOnly Property KcaltoKJCFac() As Double 'conversion factor for kcal to kJ (for physical property)
        Get
            KcaltoKJCFac = _kcalToKjFactor
        End Get
    End Property

    ''' <summary>
    ''' The rate is stored as text through the VB SaveSetting store, using invariant culture so the
    ''' decimal separator is always a period. That matches Val in the getter, which only understands
    ''' a period whatever the machine's culture.
    ''' </summary>
    Property PoundToEuro() As Double
        Set(ByVal Value As Double)
            SaveSetting("TelreZo", "Units", "EuroPerPound", Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
        End Set
        Get
            Dim a As Double
            ' Val stops at the first character it cannot parse and returns 0 when it finds no
            ' number. A missing or unreadable setting therefore gives a rate of 0 rather than an
            ' error.
            a = Val(GetSetting("TelreZo", "Units", "EuroPerPound"))

            PoundToEuro = a
        End Get
    End Property
    ''' <summary>
    ''' This uses the same store-and-read scheme as PoundToEuro, under its own key.
    ''' </summary>
    Property USDToEuro() As Double
        Set(ByVal Value As Double)
            SaveSetting("TelreZo", "Units", "EuroPerUSD", Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
        End Set
        Get
            Dim a As Double
            a = Val(GetSetting("TelreZo", "Units", "EuroPerUSD"))

            USDToEuro = a
        End Get
    End Property
    ''' <summary>
    ''' Prepares and shows UnitsForm for one equipment type. Every optional row is first put back to
    ''' a fixed default, then the Select shows the rows that type needs, then every combo is set to
    ''' its current unit index, and finally the form is shown. Because of the reset, the visible
    ''' rows depend only on strEqType, and an unmatched type keeps just the defaults.
    ''' </summary>
    Sub ActivateCustomUnitsForm(ByVal strEqType As String)
        With UnitsForm
            .lblCurrency.Visible = False
            .cboCurrency.Visible = False
            .lblWeight.Visible = False
            .cboWeight.Visible = False
            .lblPDrop.Visible = False
            .cboPDropPack.Visible = False
            .lblPDrop.Visible = False
            .cboPDropTray.Visible = False
            ' The shared pressure-drop label text is reset here because two of the cases below
            ' overwrite it.
            .lblPDropAbs.Text = "Pressure Drop:"
            .cboPDropInt.Visible = False
            .cboPDropAbs.Visible = True
            .lblHead.Visible = False
            .cboHead.Visible = False
            .lblPDropHot.Visible = False
            .cboPDropHot.Visible = False
            .lblPDropPerLgt.Visible = False
            .cboPDropPerLgt.Visible = False
            .lblSpecMassRate.Visible = True
            .cboMassRatePerArea.Visible = True
            .lblMixedVolRate.Visible = False
            .cboTotalVolRate.Visible = False
            ' Each Case compares strEqType to the named constant as an exact string match, so a
            ' type with different text or case falls to the defaults.
            Select Case strEqType
                Case (SPECNAMECURRENCYCOLLECTION)
                    .lblCurrency.Visible = True
                    .cboCurrency.Visible = True
                    .lblWeight.Visible = True
                    .cboWeight.Visible = True
                Case PDROPPACKNAME
                    .lblPDrop.Visible = True
                    .cboPDropPack.Visible = True
                    .lblPDropAbs.Text = "Pressure drop (mmHg):"

                Case (TRAYCOLNAME)
                    .lblPDrop.Visible = True
                    .cboPDropTray.Visible = True
                    .lblPDropAbs.Text = "Tray Pressure drop (mmHg):"

                Case WEIRLOADNAME
                    ' The weir-load layout swaps the absolute pressure-drop combo for the internal
                    ' one. It also replaces the mass-rate-per-area row with the mixed volume rate,
                    ' head, hot and per-length pressure-drop rows.
                    .cboPDropAbs.Visible = False
                    .cboPDropInt.Visible = True
                    .lblHead.Visible = True
                    .cboHead.Visible = True
                    .lblPDropHot.Visible = True
                    .cboPDropHot.Visible = True
                    .lblPDropPerLgt.Visible = True
                    .cboPDropPerLgt.Visible = True
                    .lblSpecMassRate.Visible = False
                    .cboMassRatePerArea.Visible = False
                    .lblMixedVolRate.Visible = True
                    .cboTotalVolRate.Visible = True

            End Select

            ' Combos are filled even when hidden, so a hidden row still holds the current choice.
            ' Each stored ID must be a valid index into its combo's items, because setting
            ' SelectedIndex outside that range throws ArgumentOutOfRangeException.
            .cboMassRate.SelectedIndex = intCurrentMassRateUnitID
            .cboVapDensity.SelectedIndex = intCurrentVapDensityUnitID
            .cboLiqDensity.SelectedIndex = intCurrentLiqDensityUnitID
            .cboVapVolumeRate.SelectedIndex = intCurrentVapVolRateUnitID
            .cboTotalVolRate.SelectedIndex = intCurrentTotalVolRateUnitID
            .cboVapStdRate.SelectedIndex = intCurrentVapStdRateUnitID
            .cboVapLoad.SelectedIndex = intCurrentVapLoadUnitID
            .cboLiqVolumeRate.SelectedIndex = intCurrentLiqVolRateUnitID
            .cboLiqLoad.SelectedIndex = intCurrentLiqLoadUnitID
            .cboMassRatePerArea.SelectedIndex = intCurrentMassRatePerAreaUnitID
            .cboTemperature.SelectedIndex = intCurrentTemperatureUnitID
            .cboPressure.SelectedIndex = intCurrentPressureUnitID
            .cboTwrDia.SelectedIndex = intCurrentTwrDiaUnitID
            .cboArea.SelectedIndex = intCurrentAreaUnitID
            .cboVolume.SelectedIndex = intCurrentVolumeUnitID
            .cboHeight.SelectedIndex = intCurrentHeightUnitID
            .cboLength.SelectedIndex = intCurrentLengthUnitID
            .cboSmallDim.SelectedIndex = intCurrentSmallDimUnitID
            .cboVelocity.SelectedIndex = intCurrentVelocityUnitID
            .cboCFactor.SelectedIndex = intCurrentCFactorUnitID
            .cboFFactor.SelectedIndex = intCurrentFFactorUnitID
            .cboPDropTray.SelectedIndex = intCurrentPDropTrayUnitID
            ' cboPDropHot is driven by the tray pressure-drop unit, the same pairing
            ' strCurUnitName uses for PDROPHOTID.
            .cboPDropHot.SelectedIndex = intCurrentPDropTrayUnitID
            .cboPDropPerLgt.SelectedIndex = intCurrentPDropIntPerLgtUnitID
            .cboPDropAbs.SelectedIndex = intCurrentPDropAbsUnitID
            .cboPDropInt.SelectedIndex = intCurrentPDropIntUnitID
            .cboPDropPerLgt.SelectedIndex = intCurrentPDropIntPerLgtUnitID
            .cboHead.SelectedIndex = intCurrentHeadUnitID
            .cboPDropPack.SelectedIndex = intCurrentPDropPackUnitID
            .cboWeirLoad.SelectedIndex = intCurrentWeirLoadUnitID
            .cboEnthalpy.SelectedIndex = intCurrentEnthalpyUnitID
            .cboHeatRate.SelectedIndex = intCurrentHeatRateUnitID
            .cboWeight.SelectedIndex = intCurrentWeightUnitID
            .cboCurrency.SelectedIndex = intCurrentCurrencyUnitID

            ' Show comes last so the form appears with its rows and selections already arranged.
            .Show()
        End With
    End Sub
#Region "Unit Code Enum and Current UnitID Codes"

    ''' <summary>
    ''' These are the category codes passed to GetUnitLabel and strCurUnitName. The values are fixed
    ''' numbers that are neither contiguous nor ordered, so code must use the member names rather
    ''' than assume a range. strCurUnitName takes the code as a Short, so every value here must fit
    ''' that type.
    ''' </summary>
    Enum UnitCodesEnum
        MASSRATEID = 3
        VAPDENSITYID = 4
        LIQDENSITYID = 2
        MATERIALDENSITYID = 61
        VAPVOLUMERATEID = 5
        TOTALVOLUMERATEID = 33
        VAPSTDRATEID = 6
        VAPLOADPERVALVEID = 7
        LIQVOLUMERATEID = 8
        LIQLOADID = 9
        MISTLOADID = 66
        MASSRATEPERAREAID = 10
        TEMPERATUREID = 11
        PRESSUREID = 12
        TWRDIAID = 13
        AREAID = 14
        HEIGHTID = 15
        LENGTHID = 16
        SMALLDIMID = 17
        VELOCITYID = 18
        DESVELOCITYID = 63
        CVFACTORID = 19
        FSFACTORID = 20
        PDROPTRAYID = 21
        PDROPHOTID = 70
        PDROPABSID = 22
        PDROPINTID = 30
        PDROPPACKID = 23
        PDROPPACKMMHGID = 65
        PDROPINTPERLGTID = 32
        VELOCHEADID = 31
        WEIRLOADID = 24
        ENTHALPYID = 25
        HEATTRANSCOEFID = 58
        SURFACETENSIONID = 26
        VISCOSITYID = 27
        WEIGHTID = 28
        CURRENCYID = 29
        LIQHEIGHTID = 51
        MOLRATEID = 52
        PRESSUREPRO2ID = 53
        THERMALCONDID = 54
        TIMEID = 55
        HEATRATEID = 56
        HUMIDITYID = 59
        UNITDENSITYID = 62
        MOMENTUMID = 64
        CURRENCYPERMASSID = 68
        CURRENCYPERVOLUMEID = 69
        WEIGHTPERAREAID = 71
        AREASMALLID = 72
        VOLUMEID = 67
    End Enum

#End Region
End Class
