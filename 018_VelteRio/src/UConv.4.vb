' Keeps two parallel sets of Short unit indices for UConv, one current and one default, with one
' entry per physical quantity. When UnitsForm raises SetCustomUnits, ReadUnitsFromForm fills the
' current set from the form's combo boxes, copies it into the defaults if asked, and then raises
' ChangeUnits. UpdateUnitsForCase overwrites the current set in one of two ways. For the two fixed
' unit systems it builds a pattern from a Pound or Kilogram base index, adjusted by the equipment
' type text. For Custom it restores the saved defaults, with small shifts for volume and velocity.
Option Strict On
Option Explicit On

Partial Public Class UConv


#Region "Class Event Declarations"

#End Region

#Region "Class Data Property Declarations"

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Each stored ID is the combo box's SelectedIndex taken directly, so the item order in each
    ''' combo defines what an ID means. A combo with nothing selected yields -1, which CShort stores
    ''' unchanged.
    ''' </summary>
    Private Sub ReadUnitsFromForm(ByVal blnSaveToIniFile As Boolean) Handles UnitsForm.SetCustomUnits

        With UnitsForm

            Me.intCurrentMassRateUnitID = CShort(.cboMassRate.SelectedIndex)
            Me.intCurrentVapDensityUnitID = CShort(.cboVapDensity.SelectedIndex)
            Me.intCurrentLiqDensityUnitID = CShort(.cboLiqDensity.SelectedIndex)
            Me.intCurrentVapVolRateUnitID = CShort(.cboVapVolumeRate.SelectedIndex)
            Me.intCurrentTotalVolRateUnitID = CShort(.cboTotalVolRate.SelectedIndex)
            Me.intCurrentVapStdRateUnitID = CShort(.cboVapStdRate.SelectedIndex)
            Me.intCurrentVapLoadUnitID = CShort(.cboVapLoad.SelectedIndex)
            Me.intCurrentLiqVolRateUnitID = CShort(.cboLiqVolumeRate.SelectedIndex)
            Me.intCurrentLiqLoadUnitID = CShort(.cboLiqLoad.SelectedIndex)
            Me.intCurrentMassRatePerAreaUnitID = CShort(.cboMassRatePerArea.SelectedIndex)
            Me.intCurrentTemperatureUnitID = CShort(.cboTemperature.SelectedIndex)
            Me.intCurrentPressureUnitID = CShort(.cboPressure.SelectedIndex)
            Me.intCurrentTwrDiaUnitID = CShort(.cboTwrDia.SelectedIndex)
            Me.intCurrentAreaUnitID = CShort(.cboArea.SelectedIndex)
            Me.intCurrentVolumeUnitID = CShort(.cboVolume.SelectedIndex)
            Me.intCurrentHeightUnitID = CShort(.cboHeight.SelectedIndex)
            Me.intCurrentLengthUnitID = CShort(.cboLength.SelectedIndex)
            Me.intCurrentSmallDimUnitID = CShort(.cboSmallDim.SelectedIndex)
            Me.intCurrentVelocityUnitID = CShort(.cboVelocity.SelectedIndex)
            Me.intCurrentCFactorUnitID = CShort(.cboCFactor.SelectedIndex)
            Me.intCurrentFFactorUnitID = CShort(.cboFFactor.SelectedIndex)
            Me.intCurrentPDropAbsUnitID = CShort(.cboPDropAbs.SelectedIndex)
            Me.intCurrentPDropIntUnitID = CShort(.cboPDropInt.SelectedIndex)
            Me.intCurrentHeadUnitID = CShort(.cboHead.SelectedIndex)
            ' Two combo boxes can supply the tray pressure-drop unit. cboPDropHot wins whenever it
            ' is visible, and cboPDropTray is read only otherwise.
            If .cboPDropHot.Visible Then
                Me.intCurrentPDropTrayUnitID = CShort(.cboPDropHot.SelectedIndex)
            Else
                Me.intCurrentPDropTrayUnitID = CShort(.cboPDropTray.SelectedIndex)
            End If
            Me.intCurrentPDropIntPerLgtUnitID = CShort(.cboPDropPerLgt.SelectedIndex)
            Me.intCurrentPDropPackUnitID = CShort(.cboPDropPack.SelectedIndex)
            Me.intCurrentWeirLoadUnitID = CShort(.cboWeirLoad.SelectedIndex)
            Me.intCurrentEnthalpyUnitID = CShort(.cboEnthalpy.SelectedIndex)
            Me.intCurrentHeatRateUnitID = CShort(.cboHeatRate.SelectedIndex)
            Me.intCurrentWeightUnitID = CShort(.cboWeight.SelectedIndex)
            Me.intCurrentCurrencyUnitID = CShort(.cboCurrency.SelectedIndex)

        End With

        ' Without this flag only the current set changes, so a later Custom case in
        ' UpdateUnitsForCase would restore the older defaults. No file is written in this method
        ' itself.
        If blnSaveToIniFile Then CopyCurrentToDefaults()

        ' The event is raised after both the current fields and any default copy are updated, so
        ' handlers see the final values.
        RaiseEvent ChangeUnits()

    End Sub

    ''' <summary>
    ''' Copies every current ID into its matching default field. The Custom branch of
    ''' UpdateUnitsForCase copies them back, so a field added to one list must be added to both.
    ''' </summary>
    Private Sub CopyCurrentToDefaults()

		With Me
			.intDefaultMassRateUnitID = .intCurrentMassRateUnitID
			.intDefaultVapDensityUnitID = .intCurrentVapDensityUnitID
			.intDefaultLiqDensityUnitID = .intCurrentLiqDensityUnitID
			.intDefaultVapVolRateUnitID = .intCurrentVapVolRateUnitID
			.intDefaultTotalVolRateUnitID = .intCurrentTotalVolRateUnitID
			.intDefaultVapStdRateUnitID = .intCurrentVapStdRateUnitID

			.intDefaultVapLoadUnitID = .intCurrentVapLoadUnitID

			.intDefaultLiqVolRateUnitID = .intCurrentLiqVolRateUnitID
			.intDefaultLiqLoadUnitID = .intCurrentLiqLoadUnitID
			.intDefaultMassRatePerAreaUnitID = .intCurrentMassRatePerAreaUnitID
			.intDefaultTemperatureUnitID = .intCurrentTemperatureUnitID
			.intDefaultPressureUnitID = .intCurrentPressureUnitID
			.intDefaultTwrDiaUnitID = .intCurrentTwrDiaUnitID
			.intDefaultAreaUnitID = .intCurrentAreaUnitID
			.intDefaultVolumeUnitID = .intCurrentVolumeUnitID
			.intDefaultHeightUnitID = .intCurrentHeightUnitID
			.intDefaultLengthUnitID = .intCurrentLengthUnitID
			.intDefaultSmallDimUnitID = .intCurrentSmallDimUnitID
			.intDefaultVelocityUnitID = .intCurrentVelocityUnitID
			.intDefaultCFactorUnitID = .intCurrentCFactorUnitID
			.intDefaultFFactorUnitID = .intCurrentFFactorUnitID
			.intDefaultPDropTrayUnitID = .intCurrentPDropTrayUnitID
			.intDefaultPDropAbsUnitID = .intCurrentPDropAbsUnitID
			.intDefaultPDropIntUnitID = .intCurrentPDropIntUnitID
			.intDefaultPDropIntPerLgtUnitID = .intCurrentPDropIntPerLgtUnitID
			.intDefaultHeadUnitID = .intCurrentHeadUnitID
			.intDefaultPDropPackUnitID = .intCurrentPDropPackUnitID
			.intDefaultWeirLoadUnitID = .intCurrentWeirLoadUnitID
			.intDefaultEnthalpyUnitID = .intCurrentEnthalpyUnitID
			.intDefaultHeatRateUnitID = .intCurrentHeatRateUnitID
			.intDefaultWeightUnitID = .intCurrentWeightUnitID
			.intDefaultCurrencyUnitID = .intCurrentCurrencyUnitID
		End With
    End Sub

#End Region

#Region "Public Methods"


    ''' <summary>
    ''' Only the two fixed systems and Custom change anything, and any other code leaves every
    ''' current ID as it was. Unlike ReadUnitsFromForm, this method raises no ChangeUnits event.
    ''' </summary>
    Public Sub UpdateUnitsForCase(ByVal intUnitCode As Short, ByVal strEqType As String)
        Select Case intUnitCode

            Case enumUom.InternationalSystemMks, enumUom.BritishEngineering
                ' The base index is the Pound or Kilogram value. Most quantities take it as is,
                ' and several lists instead take the entry two places after it.
                Dim intTemp As Short

                If intUnitCode = enumUom.BritishEngineering Then
                    intTemp = CShort(enumUnit.Pound)
                Else
                    intTemp = CShort(enumUnit.Kilogram)
                End If

                Me.intCurrentMassRateUnitID = intTemp
                Me.intCurrentVapDensityUnitID = intTemp
                Me.intCurrentLiqDensityUnitID = intTemp
                Me.intCurrentVapVolRateUnitID = intTemp
                ' The total volume rate uses the base offset by two. For instance, a base of 1
                ' would give 3.
                Me.intCurrentTotalVolRateUnitID = CShort(intTemp + 2)
                Me.intCurrentVapStdRateUnitID = intTemp
                ' This check decides the vapour load unit. The Pound base gets the square-root
                ' foot form and any other base gets the metre form.
                If intTemp = enumUnit.Pound Then
                    Me.intCurrentVapLoadUnitID = CShort(enumLoad.FtSquaredRootLbPerCuFt)
                Else
                    Me.intCurrentVapLoadUnitID = CShort(enumLoad.MSquaredRootKgPerCuMeter)
                End If
                Me.intCurrentLiqVolRateUnitID = intTemp
                Me.intCurrentLiqLoadUnitID = intTemp
                Me.intCurrentMassRatePerAreaUnitID = intTemp
                Me.intCurrentTemperatureUnitID = intTemp
                Me.intCurrentPressureUnitID = intTemp
                Me.intCurrentTwrDiaUnitID = CShort(intTemp + 2)
                Me.intCurrentAreaUnitID = intTemp
                ' Only the equipment type matching string-table entry 9193 keeps the plain base
                ' for volume, and every other type gets base+2. The Custom branch undoes this
                ' shift for the same type.
                If strEqType = Global.Resources.StringTable.GetString(9193) Then
                    Me.intCurrentVolumeUnitID = CShort(intTemp)
                Else
					Me.intCurrentVolumeUnitID = CShort(intTemp + 2)
				End If
                Me.intCurrentHeightUnitID = CShort(intTemp + 2)
                Me.intCurrentLengthUnitID = CShort(intTemp + 2)
                Me.intCurrentSmallDimUnitID = CShort(intTemp + 2)
				' Velocity is offset the opposite way to volume: only the type at entry 9202 gets
				' base+2. The Custom branch applies the matching upward shift for that type.
				If strEqType = Global.Resources.StringTable.GetString(9202) Then
					Me.intCurrentVelocityUnitID = CShort(intTemp + 2)
				Else
					Me.intCurrentVelocityUnitID = CShort(intTemp)
				End If

				Me.intCurrentCFactorUnitID = intTemp
                Me.intCurrentFFactorUnitID = intTemp
                Me.intCurrentPDropTrayUnitID = intTemp


                ' Five equipment types get a water-column unit for absolute pressure drop, in
                ' inches for the Pound base and millimetres otherwise. The type at entry 9238 gets
                ' Psi or bar. Any other type falls through to kPa in both systems.
                If strEqType = Global.Resources.StringTable.GetString(9211) Or strEqType = Global.Resources.StringTable.GetString(9220) Or _
                    strEqType = Global.Resources.StringTable.GetString(9229) Or strEqType = Global.Resources.StringTable.GetString(9193) Or strEqType = Global.Resources.StringTable.GetString(9202) Then
                    If intTemp = enumUnit.Pound Then
                        Me.intCurrentPDropAbsUnitID = CShort(enumUnit.InchesH2O)
                    Else
                        Me.intCurrentPDropAbsUnitID = CShort(enumUnit.mmH2O)
                    End If
                Else

                    If strEqType = Global.Resources.StringTable.GetString(9238) Then
                        If intTemp = enumUnit.Pound Then
                            Me.intCurrentPDropAbsUnitID = CShort(enumUnit.Psi)
                        Else
                            Me.intCurrentPDropAbsUnitID = CShort(enumUnit.bar)
                        End If
                    Else
                        ' This choice does not depend on intTemp, so it is the same in both unit
                        ' systems.
                        Me.intCurrentPDropAbsUnitID = CShort(enumUnit.kPa)
                    End If

                End If

                ' This one test picks the packing drop, heat rate, internal drop, per-length drop
                ' and head units together. In the metric branch the packing drop reuses the base
                ' index, while the other four take named enum values.
                If intTemp = enumUnit.Pound Then
                    Me.intCurrentPDropPackUnitID = CShort(enumUnit.InchesH2O)
                    Me.intCurrentHeatRateUnitID = CShort(enumHeatRate.Btuh)
                    Me.intCurrentPDropIntUnitID = CShort(enumHeatRate.MMBTUh)
                    Me.intCurrentPDropIntPerLgtUnitID = CShort(enumHeatRate.MMBTUh)
                    Me.intCurrentHeadUnitID = CShort(enumUnit.Ft)
                Else
                    Me.intCurrentPDropPackUnitID = CShort(intTemp)
                    Me.intCurrentHeatRateUnitID = CShort(enumHeatRate.kJh)
                    Me.intCurrentPDropIntUnitID = CShort(enumHeatRate.MWth)
                    Me.intCurrentPDropIntPerLgtUnitID = CShort(enumHeatRate.kWth)
                    Me.intCurrentHeadUnitID = CShort(enumUnit.M)
                End If
                ' The last four quantities follow the base index directly in both systems.
                Me.intCurrentWeirLoadUnitID = CShort(intTemp)
                Me.intCurrentEnthalpyUnitID = CShort(intTemp)
                Me.intCurrentWeightUnitID = CShort(intTemp)
                Me.intCurrentCurrencyUnitID = CShort(intTemp)


            ' Restores every current ID from the defaults. Only volume and velocity get an extra
            ' shift, and both depend on the equipment type.
            Case enumUom.Custom
                With Me
                    .intCurrentMassRateUnitID = .intDefaultMassRateUnitID
                    .intCurrentVapDensityUnitID = .intDefaultVapDensityUnitID
                    .intCurrentLiqDensityUnitID = .intDefaultLiqDensityUnitID
                    .intCurrentVapVolRateUnitID = .intDefaultVapVolRateUnitID
                    .intCurrentTotalVolRateUnitID = .intDefaultTotalVolRateUnitID
                    .intCurrentVapStdRateUnitID = .intDefaultVapStdRateUnitID

                    .intCurrentVapLoadUnitID = .intDefaultVapLoadUnitID

                    .intCurrentLiqVolRateUnitID = .intDefaultLiqVolRateUnitID
                    .intCurrentLiqLoadUnitID = .intDefaultLiqLoadUnitID
                    .intCurrentMassRatePerAreaUnitID = .intDefaultMassRatePerAreaUnitID
                    .intCurrentTemperatureUnitID = .intDefaultTemperatureUnitID
                    .intCurrentPressureUnitID = .intDefaultPressureUnitID
                    .intCurrentTwrDiaUnitID = .intDefaultTwrDiaUnitID
                    .intCurrentAreaUnitID = .intDefaultAreaUnitID
                    ' For the type at entry 9193, a default above inch3 is moved down two places,
                    ' matching the base versus base+2 choice in the fixed branch. For example, a
                    ' default of inch3+2 becomes inch3. A default at inch3 or below is kept as is.
                    If strEqType = Global.Resources.StringTable.GetString(9193) And .intDefaultVolumeUnitID > CShort(enumVolume.inch3) Then
                        .intCurrentVolumeUnitID = CShort(.intDefaultVolumeUnitID - 2)
                    Else
                        .intCurrentVolumeUnitID = .intDefaultVolumeUnitID
                    End If
                    .intCurrentHeightUnitID = .intDefaultHeightUnitID
                    .intCurrentLengthUnitID = .intDefaultLengthUnitID
                    .intCurrentSmallDimUnitID = .intDefaultSmallDimUnitID
                    ' For the type at entry 9202, a default below Fth is moved up two places, so
                    ' Fth-1 becomes Fth+1. The unqualified field here is the same member as the
                    ' dotted ones inside the With block.
                    If strEqType = Global.Resources.StringTable.GetString(9202) And intDefaultVelocityUnitID < CShort(enumVelocity.Fth) Then
                        .intCurrentVelocityUnitID = CShort(.intDefaultVelocityUnitID + 2)
                    Else
                        .intCurrentVelocityUnitID = .intDefaultVelocityUnitID
                    End If

                    ' All remaining quantities are copied from the defaults without adjustment.
                    .intCurrentCFactorUnitID = .intDefaultCFactorUnitID
                    .intCurrentFFactorUnitID = .intDefaultFFactorUnitID
                    .intCurrentPDropTrayUnitID = .intDefaultPDropTrayUnitID
                    .intCurrentPDropAbsUnitID = .intDefaultPDropAbsUnitID
                    .intCurrentPDropIntUnitID = .intDefaultPDropIntUnitID
                    .intCurrentPDropIntPerLgtUnitID = .intDefaultPDropIntPerLgtUnitID
                    .intCurrentHeadUnitID = .intDefaultHeadUnitID
                    .intCurrentPDropPackUnitID = .intDefaultPDropPackUnitID
                    .intCurrentWeirLoadUnitID = .intDefaultWeirLoadUnitID
                    .intCurrentEnthalpyUnitID = .intDefaultEnthalpyUnitID
                    .intCurrentHeatRateUnitID = .intDefaultHeatRateUnitID
                    .intCurrentWeightUnitID = .intDefaultWeightUnitID
                    .intCurrentCurrencyUnitID = .intDefaultCurrencyUnitID
                End With

        End Select

    End Sub

#End Region

End Class
