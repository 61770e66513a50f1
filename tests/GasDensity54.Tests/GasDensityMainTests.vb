Imports GasDensity54
Imports QuanoTro
Imports System.Linq
Imports Xunit

Public Class GasDensityMainTests

    Private Shared Function AirLoad() As clsLoadings
        Dim L As New clsLoadings
        L.VapTemperatureC(0) = 26.85
        L.PressurePsia(0) = 14.6959
        L.CompressibilityFactor(0) = 0.98
        L.strGasName(0) = "AIR"
        L.GasMW(0) = 28.97
        L.GasFraction(0, 0) = 1
        Return L
    End Function

    Private Shared Sub Leave(ByVal Box As System.Windows.Forms.Control)
        GetType(System.Windows.Forms.Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box, New Object() {EventArgs.Empty})
    End Sub

    ' As the loadings window calls it: ideal gas with the load's compressibility,
    ' 101325 Pa * 28.97 / (0.98 * 8314.46 * 300 K) = 1.2008 kg/m3, handed back on close and applied.
    <Fact>
    Public Sub DensityOfALoadAsTheLoadingsWindowCallsIt()
        Dim L As clsLoadings = AirLoad()
        Dim G As New GasDensityMain
        Dim dClosed As Double = -1
        AddHandler G.CloseGasDensity, Sub(isApply As Boolean, d As Double) dClosed = d
        G.ActivateGasDensity(New AlleRio.Quote, False, "", True)
        G.CalculateGasDensity(0, L)
        Try
            Assert.Equal(1.2008, G.GasDensityKgM3, 3)
            Assert.Equal(28.97, G.TotalMolWt, 6)
            G.Form.Close()
            Assert.Equal(G.GasDensityKgM3, dClosed)
            G.LoadGasDensityParameters(0, L)
            Assert.Equal(1.2008, L.VapDensKgM3(0, "PACK"), 3)
            Assert.True(L.isVapDensF(0))
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    ' An empty or non-numeric pressure is not taken; an entered number is taken and the density follows it.
    <Fact>
    Public Sub EmptyOrInvalidPressureIsNotTaken()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, AirLoad())
        Try
            Dim dBefore As Double = G.GasDensityKgM3
            Dim strShown As String = G.Form.txtPressure.Text
            G.Form.txtPressure.Text = ""
            Leave(G.Form.txtPressure)
            Assert.Equal(dBefore, G.GasDensityKgM3)
            Assert.Equal(strShown, G.Form.txtPressure.Text)
            G.Form.txtPressure.Text = "abc"
            Leave(G.Form.txtPressure)
            Assert.Equal(dBefore, G.GasDensityKgM3)
            ' Half the compressibility (0.98 to 0.49) doubles the density.
            G.Form.txtCompressFact.Text = "0.49"
            Leave(G.Form.txtCompressFact)
            Assert.Equal(2 * dBefore, G.GasDensityKgM3, 3)
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    ' Without a molecular weight for the gas there is no density.
    <Fact>
    Public Sub NoMolecularWeightGivesNoDensity()
        Dim L As clsLoadings = AirLoad()
        L.GasMW(0) = 0
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, L)
        Try
            Assert.Equal(0, G.GasDensityKgM3)
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    Private Shared Sub Click(ByVal G As GasDensityMain, ByVal strMenu As String)
        CType(G.Form.GetType().GetField("_" & strMenu, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(G.Form), System.Windows.Forms.MenuItem).PerformClick()
    End Sub

    ' Units > Metric shows the load's 14.6959 psia as 101.325 kPa (1 kPa = 0.1450377 psi), and a
    ' typed 202.65 kPa doubles the density.
    <Fact>
    Public Sub PressureShownAndTakenInMetricUnits()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, AirLoad())
        Try
            Click(G, "mnuUnitsMetric")
            Assert.Equal("101.325", G.Form.txtPressure.Text)
            Dim dBefore As Double = G.GasDensityKgM3
            G.Form.txtPressure.Text = "202.65"
            Leave(G.Form.txtPressure)
            Assert.Equal(2 * dBefore, G.GasDensityKgM3, 3)
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    ' Units > Custom opens the custom units form.
    <Fact>
    Public Sub CustomUnitsMenuOpensTheUnitsForm()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", True)
        Try
            Click(G, "mnuUnitsCustom")
            Dim f As VelteRio.frmUnits = Enumerable.OfType(Of VelteRio.frmUnits)(System.Windows.Forms.Application.OpenForms).FirstOrDefault(Function(u) u.Visible)
            Assert.NotNull(f)
            f.Hide()
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    ' A click on a gas row brings the user gas frame in front of the grid; a gas entered there with
    ' its molecular weight goes into the row and the list is put away.
    <Fact>
    Public Sub UserGasEnteredInItsFrame()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", True)
        G.CalculateGasDensity(0, AirLoad())
        Try
            With G.Form
                GetType(System.Windows.Forms.Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(.lblGasName1, New Object() {New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 1, 1, 0)})
                Assert.True(.Controls.GetChildIndex(.fraUGas) < .Controls.GetChildIndex(.txtMoleFrac1))
                .txtUserGasName.Text = "N2"
                .mskUserGasMW.Text = "28.013"
                .btnUserGasOK.PerformClick()
                Assert.Equal("28.013", .lblMolWeight1.Text)
                Assert.False(.lstGasNames.Visible)
            End With
        Finally
            G.Form.Dispose()
        End Try
    End Sub

    ' The load's model choice 2, the steam table: steam at 200 C and 10 bar (145.0377 psia) is
    ' 4.856 kg/m3 (steam tables: 1 / 0.2060 m3/kg = 4.854), and the window shows that model.
    <Fact>
    Public Sub SteamTableModelOfTheLoad()
        Dim L As clsLoadings = AirLoad()
        L.VapTemperatureC(0) = 200
        L.PressurePsia(0) = 145.0377
        L.intGasDensMethod = 2
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, L)
        Try
            Assert.Equal(2, G.Form.cboCalcModel.SelectedIndex)
            Assert.Equal(4.856, G.GasDensityKgM3, 3)
        Finally
            G.Form.Dispose()
        End Try
    End Sub

End Class
