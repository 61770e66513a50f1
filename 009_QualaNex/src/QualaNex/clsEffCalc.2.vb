Option Strict Off
Option Explicit On


Namespace QualaNex
Partial Public Class clsEffCalc
    ''' <summary>
    ''' Grade efficiency of one device over the droplet size table of pEffPar, slot intCalcMI, for
    ''' load intLoadIndex at the current rate (SetMinMaxRateParameters). Each row's efficiency uses
    ''' the same calls as the charts: style 13 ChevEffCalc, 14 FbedEffCalc, any other DropEffCalc3
    ''' on the mesh pad (design slot intLoadIndex + 1 as MeshSupport defines it, or slot 0 for a
    ''' chevron call). Fills CalcEff and OutletCumWt per row, Efficiency, OutletMistLoad, the
    ''' diameters at 10, 50, 90, 99 and 100% efficiency (PartDiamAtEffMic 0 to 4) and
    ''' MaxDiaAt100Mic(intCalcMI). isMP401 (PACK 401 mode) asks for no other path here.
    ''' </summary>
    Public Sub EfficiencyCalc(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intCalcMI As Short, ByVal intLoadIndex As Short, _
                              ByRef pEffPar As EfficParam, ByVal isChevronCall As Boolean, ByVal isMP401 As Boolean)
        Dim intCnt As Short
        Dim intLast As Short
        Dim intDesignIndex As Short
        Dim sngEff As Double
        Dim sngInletFrac As Double
        Dim sngOutlet As Double
        Dim sngOutletTotal As Double
        Dim sngInletTotal As Double
        Dim sngLastCum As Double
        Dim sngMistLoad As Double
        Dim EffLevels() As Double = {10, 50, 90, 99, 99.99}

        If isChevronCall Then intDesignIndex = 0 Else intDesignIndex = intLoadIndex + 1
        With pEffPar
            intLast = .intLastDia
            sngOutletTotal = 0
            sngLastCum = 0
            For intCnt = 0 To intLast
                sngEff = DeviceEffAt(mLoading, mPadCalc, intCalcMI, intLoadIndex, intDesignIndex, pEffPar, .DropDiaMic(intCnt), isChevronCall)
                .CalcEff(intCnt) = sngEff
                sngInletFrac = .InletCumWt(intCnt) - sngLastCum
                sngLastCum = .InletCumWt(intCnt)
                sngOutletTotal = sngOutletTotal + sngInletFrac * (1 - sngEff / 100)
                .OutletCumWt(intCnt) = sngOutletTotal
            Next
            sngInletTotal = sngLastCum
            ' Outlet cumulative weights are given as percent of what leaves the device.
            sngOutlet = sngOutletTotal
            For intCnt = 0 To intLast
                If sngOutlet > 0 Then .OutletCumWt(intCnt) = 100 * .OutletCumWt(intCnt) / sngOutlet Else .OutletCumWt(intCnt) = 0
            Next
            If sngInletTotal > 0 Then .Efficiency = 100 * (1 - sngOutletTotal / sngInletTotal) Else .Efficiency = 0
            If m_isMax Then
                sngMistLoad = .MistLoadMax(intCalcMI)
            ElseIf m_isMin Then
                sngMistLoad = .MistLoadMin(intCalcMI)
            Else
                sngMistLoad = .MistLoadDesign(intCalcMI)
            End If
            .OutletMistLoad = sngMistLoad * (1 - .Efficiency / 100)
            For intCnt = 0 To 4
                .PartDiamAtEffMic(intCnt) = DiamAtEff(mLoading, mPadCalc, intCalcMI, intLoadIndex, intDesignIndex, pEffPar, EffLevels(intCnt), isChevronCall)
            Next
            .MaxDiaAt100Mic(intCalcMI) = .PartDiamAtEffMic(4)
        End With
    End Sub

    Private Function DeviceEffAt(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intCalcMI As Short, ByVal intLoadIndex As Short, _
                                 ByVal intDesignIndex As Short, ByVal pEffPar As EfficParam, ByVal sngDropDia As Double, ByVal isChevronCall As Boolean) As Double
        With pEffPar
            Select Case .intBasicStyle(intCalcMI)
                Case 13
                    DeviceEffAt = ChevEffCalc(sngDropDia, .intDeviceID(intCalcMI), .intWashOption(intCalcMI), mLoading.VapVisc(intLoadIndex, ""), mLoading.LiqDensLbFt3(intLoadIndex, ""), .GasVelocityFtS(intCalcMI) * mLoading.rtVapRate(intLoadIndex, m_isMin, m_isMax))
                Case 14
                    DeviceEffAt = FbedEffCalc(sngDropDia, mLoading.VapVisc(intLoadIndex, C_STR_BED), .GasVelocityFtS(intCalcMI) * mLoading.rtVapRate(intLoadIndex, m_isMin, m_isMax), .FiberDia(intCalcMI), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / 14.697236, mLoading.VapDensLbFt3(intLoadIndex, C_STR_BED), mLoading.LiqDensLbFt3(intLoadIndex, C_STR_BED), .BedThicknessIn(intCalcMI), .BedDensity(intCalcMI), isEffD(pEffPar, intCalcMI), .intDeviceID(intCalcMI))
                Case Else
                    DeviceEffAt = DropEffCalc3(mLoading, mPadCalc, intLoadIndex, intDesignIndex, sngDropDia, .CorrFactor(intCalcMI), m_isMin, m_isMax, isChevronCall)
            End Select
        End With
    End Function

    ''' <summary>
    ''' Smallest droplet diameter (0.01 to 1000 µm, by halving) whose efficiency reaches
    ''' sngTargetEff; 0 when even 1000 µm does not reach it.
    ''' </summary>
    Private Function DiamAtEff(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intCalcMI As Short, ByVal intLoadIndex As Short, _
                               ByVal intDesignIndex As Short, ByVal pEffPar As EfficParam, ByVal sngTargetEff As Double, ByVal isChevronCall As Boolean) As Double
        Dim sngLow As Double = 0.01
        Dim sngHigh As Double = 1000
        Dim sngMid As Double
        Dim intIter As Short
        If DeviceEffAt(mLoading, mPadCalc, intCalcMI, intLoadIndex, intDesignIndex, pEffPar, sngHigh, isChevronCall) < sngTargetEff Then Return 0
        If DeviceEffAt(mLoading, mPadCalc, intCalcMI, intLoadIndex, intDesignIndex, pEffPar, sngLow, isChevronCall) >= sngTargetEff Then Return sngLow
        For intIter = 1 To 60
            sngMid = (sngLow + sngHigh) / 2
            If DeviceEffAt(mLoading, mPadCalc, intCalcMI, intLoadIndex, intDesignIndex, pEffPar, sngMid, isChevronCall) >= sngTargetEff Then
                sngHigh = sngMid
            Else
                sngLow = sngMid
            End If
            If sngHigh - sngLow < 0.0001 Then Exit For
        Next
        Return sngHigh
    End Function

    ''' <summary>
    ''' Refills the size table of the efficiency window for load intLoadIndex; outside feed graph
    ''' mode the efficiencies and outlet weights come from EfficiencyCalc.
    ''' </summary>
    Public Sub RefreshEffForm(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intLoadIndex As Short, ByVal isChevronCall As Boolean)
        Dim intCnt As Short
        Dim intLast As Short
        If Not m_isMIdownloaded Then Exit Sub
        m_intIndex = intLoadIndex
        If m_isRefreshVelocities Then EfficiencyCalc(mLoading, mPadCalc, 0, intLoadIndex, m_EffPar, isChevronCall, False)
        intLast = m_EffPar.intLastDia
        With MyMainForm
            For intCnt = 0 To 19
                DisplayLabelsAndTextBoxes(intCnt, intCnt <= intLast)
                If intCnt <= intLast Then
                    .txtDropDiameter(intCnt).Text = Format$(m_EffPar.DropDiaMic(intCnt), C_STR_MIC_FORMAT)
                    .txtCumWeight(intCnt).Text = Format$(m_EffPar.InletCumWt(intCnt), C_STR_MIC_FORMAT)
                    If m_isRefreshVelocities Then
                        .txtEfficiency(intCnt).Text = Format$(m_EffPar.CalcEff(intCnt), C_STR_MIC_FORMAT)
                        .txtOutletWeight(intCnt).Text = Format$(m_EffPar.OutletCumWt(intCnt), C_STR_MIC_FORMAT)
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Charts the inlet droplet size distribution (cumulative weight against diameter) in the
    ''' chart workbook, as DisplayChart2 does for the efficiency curves.
    ''' </summary>
    Private Sub DisplayTheFeed(ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote, ByVal strZoneName As String, ByVal strDescription As String)
        Dim wrkBk As Excel.Workbook
        Dim chtFeed As Excel.Chart
        Dim intCnt As Short
        Dim intLast As Short
        Dim strColumn As String
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ChDir(mGlobalInfo.strKGDesignPath)
        On Error Resume Next
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(C_LOCALE)
        FileCopy(CurDir() & C_STR_XL_FILE, CurDir() & C_STR_XL_CHARTS)
        wrkBk = mUtType.OpenExcelNew(CurDir() & C_STR_XL_CHARTS)
        intLast = m_EffPar.intLastDia
        strColumn = mUtType.strExcelColName(1)
        With wrkBk.Application
            .Sheets(C_STR_MAIN).Select()
            .Range(strColumn & C_STR_TWENTY_SEVEN).Value = MyMainForm.txtGraphTitle.Text
            For intCnt = 0 To intLast
                .Range(C_STR_B & Trim(Str(intCnt + 3))).Value = m_EffPar.DropDiaMic(intCnt)
                .Range(strColumn & Trim(Str(intCnt + 3))).Value = m_EffPar.InletCumWt(intCnt)
            Next
            .Sheets(C_STR_XL_EFF_SHEET).Select()
        End With
        chtFeed = wrkBk.Application.ActiveChart
        chtFeed.ChartType = Excel.XlChartType.xlXYScatterSmooth
        chtFeed.SetSourceData(wrkBk.Application.Sheets(C_STR_MAIN).Range(C_STR_GRAPH_TITLE_MIC & strColumn & Trim(Str(intLast + 3))), Excel.XlRowCol.xlColumns)
        chtFeed.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
        chtFeed.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = C_STR_DROPLET_DIAMETER_AXIS_TITLE
        mUtType.MakeChartHeader(wrkBk, MyMainForm.txtGraphTitle.Text, C_STR_EXCEL_EFF_SHEET, mGlobalInfo, pQuote, strZoneName, strDescription, False)
        wrkBk.Application.Visible = True
        wrkBk = Nothing
        mUtType.mExcel = Nothing
        mUtType.mExcel1 = Nothing
        System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
    End Sub
End Class
End Namespace
