Imports VelteRio
Imports Xunit

Public Class UConvTests

    ' A value entered in English units is stored through the English factor and shown through the
    ' metric one, as the loadings do; each group is checked against hand-worked figures.
    <Fact>
    Public Sub EnglishValuesComeBackInMetricAndBack()
        Dim u As New UConv()
        u.UpdateUnitsForCase(7, "TRAY")
        Dim fLen As Double = u.TwrDiaConversionFactor
        Dim fRate As Double = u.MassRateConversionFactor
        Dim fDens As Double = u.LiqDensityConversionFactor
        Dim fPres As Double = u.PressureConversionFactor
        Dim tEnglish As Short = u.intCurrentTemperatureUnitID
        u.UpdateUnitsForCase(8, "TRAY")

        Assert.Equal(2540.0, 100.0 * fLen / u.TwrDiaConversionFactor, 6)          ' 100 in = 2540 mm
        Assert.Equal(453.59239, 1000.0 * fRate / u.MassRateConversionFactor, 5)   ' 1000 lb/h
        Assert.Equal(999.552, 62.4 * fDens / u.LiqDensityConversionFactor, 3)     ' 62.4 lb/ft3
        Assert.Equal(100.0, 14.503768 * fPres / u.PressureConversionFactor, 4)    ' 14.503768 psi = 100 kPa
        Assert.NotEqual(tEnglish, u.intCurrentTemperatureUnitID)

        ' and back to English
        Dim mm As Double = 2540.0 * u.TwrDiaConversionFactor
        u.UpdateUnitsForCase(7, "TRAY")
        Assert.Equal(100.0, mm / u.TwrDiaConversionFactor, 6)
    End Sub

    ' The custom units form: a changed unit reaches UConv, is kept as the default when "Default
    ' Units" is ticked, and a new UConv reads it back. Covers the two setting writers that are read
    ' back (tower diameter, pressure); UConvert.vb's save under hidden names (README).
    <Fact>
    Public Sub CustomUnitsChoiceIsReadBackAfterSaving()
        Try : DeleteSetting("KGHPCV") : Catch : End Try
        Dim u As New UConv()
        u.UpdateUnitsForCase(8, "TRAY")
        Dim changed As Boolean = False
        AddHandler u.ChangeUnits, Sub() changed = True

        u.ActivateCustomUnitsForm("TRAY")
        Dim f As frmUnits = Application.OpenForms.OfType(Of frmUnits)().Last()
        f.cboTwrDia.SelectedIndex = 3
        f.cboPressure.SelectedIndex = 1
        f.chkDefUnits.Checked = True
        f.cmdOK.PerformClick()

        Assert.True(changed)
        Assert.Equal(0.0254, u.TwrDiaConversionFactor, 10)
        u.UpdateUnitsForCase(8, "TRAY")

        Dim v As New UConv()
        Assert.Equal(3S, v.intDefaultTwrDiaUnitID)
        Assert.Equal(1S, v.intDefaultPressureUnitID)
        v.UpdateUnitsForCase(10, "TRAY")
        Assert.Equal(3S, v.intCurrentTwrDiaUnitID)
        Assert.Equal(1.0, v.PressureConversionFactor, 10)
    End Sub

End Class
