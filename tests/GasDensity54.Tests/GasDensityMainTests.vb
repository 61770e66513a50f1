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

    ' The window the last call opened.
    Private Shared Function Win() As frmGasDensity
        Return Enumerable.OfType(Of frmGasDensity)(System.Windows.Forms.Application.OpenForms).Last()
    End Function

    ' The density the window hands on, as the loadings window takes it (kg/m3; 0 when none is taken).
    Private Shared Function Density(ByVal G As GasDensityMain) As Double
        Dim L As New clsLoadings
        G.LoadGasDensityParameters(0, L)
        If Not L.isVapDensF(0) Then Return 0
        Return L.VapDensKgM3(0, "PACK")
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
        Dim F As frmGasDensity = Win()
        Try
            Assert.Equal(1.2008, Density(G), 3)
            F.Close()
            Assert.Equal(1.2008, dClosed, 3)
            G.LoadGasDensityParameters(0, L)
            Assert.Equal(1.2008, L.VapDensKgM3(0, "PACK"), 3)
            Assert.True(L.isVapDensF(0))
        Finally
            F.Dispose()
        End Try
    End Sub

    ' An empty or non-numeric pressure is not taken; an entered number is taken and the density follows it.
    <Fact>
    Public Sub EmptyOrInvalidPressureIsNotTaken()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, AirLoad())
        Dim F As frmGasDensity = Win()
        Try
            Dim dBefore As Double = Density(G)
            Dim strShown As String = F.txtPressure.Text
            F.txtPressure.Text = ""
            Leave(F.txtPressure)
            Assert.Equal(dBefore, Density(G))
            Assert.Equal(strShown, F.txtPressure.Text)
            F.txtPressure.Text = "abc"
            Leave(F.txtPressure)
            Assert.Equal(dBefore, Density(G))
            ' Half the compressibility (0.98 to 0.49) doubles the density.
            F.txtCompressFact.Text = "0.49"
            Leave(F.txtCompressFact)
            Assert.Equal(2 * dBefore, Density(G), 3)
        Finally
            F.Dispose()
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
        Dim F As frmGasDensity = Win()
        Try
            Assert.Equal(0, Density(G))
        Finally
            F.Dispose()
        End Try
    End Sub

    Private Shared Sub Click(ByVal F As frmGasDensity, ByVal strMenu As String)
        CType(F.GetType().GetField("_" & strMenu, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), System.Windows.Forms.MenuItem).PerformClick()
    End Sub

    ' Units > Metric shows the load's 14.6959 psia as 101.325 kPa (1 kPa = 0.1450377 psi), and a
    ' typed 202.65 kPa doubles the density.
    <Fact>
    Public Sub PressureShownAndTakenInMetricUnits()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", False)
        G.CalculateGasDensity(0, AirLoad())
        Dim F As frmGasDensity = Win()
        Try
            Click(F, "mnuUnitsMetric")
            Assert.Equal("101.325", F.txtPressure.Text)
            Dim dBefore As Double = Density(G)
            F.txtPressure.Text = "202.65"
            Leave(F.txtPressure)
            Assert.Equal(2 * dBefore, Density(G), 3)
        Finally
            F.Dispose()
        End Try
    End Sub

    ' Units > Custom opens the custom units form.
    <Fact>
    Public Sub CustomUnitsMenuOpensTheUnitsForm()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", True)
        Dim F As frmGasDensity = Win()
        Try
            Click(F, "mnuUnitsCustom")
            Dim fu As VelteRio.frmUnits = Enumerable.OfType(Of VelteRio.frmUnits)(System.Windows.Forms.Application.OpenForms).FirstOrDefault(Function(u) u.Visible)
            Assert.NotNull(fu)
            fu.Hide()
        Finally
            F.Dispose()
        End Try
    End Sub

    ' A click on a gas row brings the user gas frame in front of the grid; a gas entered there with
    ' its molecular weight goes into the row and the list is put away.
    <Fact>
    Public Sub UserGasEnteredInItsFrame()
        Dim G As New GasDensityMain
        G.ActivateGasDensity(New AlleRio.Quote, False, "", True)
        G.CalculateGasDensity(0, AirLoad())
        Dim F As frmGasDensity = Win()
        Try
            With F
                GetType(System.Windows.Forms.Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(.lblGasName1, New Object() {New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 1, 1, 0)})
                Assert.True(.Controls.GetChildIndex(.fraUGas) < .Controls.GetChildIndex(.txtMoleFrac1))
                .txtUserGasName.Text = "N2"
                .mskUserGasMW.Text = "28.013"
                .btnUserGasOK.PerformClick()
                Assert.Equal("28.013", .lblMolWeight1.Text)
                Assert.False(.lstGasNames.Visible)
            End With
        Finally
            F.Dispose()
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
        Dim F As frmGasDensity = Win()
        Try
            Assert.Equal(2, F.cboCalcModel.SelectedIndex)
            Assert.Equal(4.856, Density(G), 3)
        Finally
            F.Dispose()
        End Try
    End Sub

End Class
