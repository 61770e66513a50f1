' Sizes downcomer widths, setbacks and tray diameters through repeated guess-and-evaluate loops.
' Each loop writes a trial value into a tray object and recomputes geometry or re-runs an inner
' estimator. It then forms a residual from the resulting areas and passes the guess and residual
' to _trayFunc.Iterate, or to Iterate2 when there are two unknowns. A loop stops when that call
' returns a positive code or when an iteration cap forces a fallback.
' EstimateCenterAndOffCenterDcm, Estimate6PassDcm and EstimateBottomDcmWidth4 each call
' EstimateOffCenterDcmNew on every pass, and all of them reset and set the shared _hasConverged
' and _isIterating flags, so an outer loop sees those flags as the inner call left them. The
' remaining functions map downcomer types and panel counts to panels and result records, round
' lengths by the current unit and check kickbacks.
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Members"
#End Region

#Region "Public methods"


    ''' <summary>
    ''' Estimate the width of the top of the Off Center Downcomer
    ''' </summary>
    ''' <param name="isNetCalc"></param>
    ''' <param name="isSlope"></param>
    ''' <param name="SlopeRatio"></param>
    ''' <remarks>
    ''' added Slope option 
    ''' when gross active area of the first panel = 0 use free area
    ''' </remarks>
    Public Sub EstimateOffCenterDcmNew(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean _
                                       , Optional ByVal SlopeRatio As Double = 1)
        Dim gg As Double
        Dim aA As Double
        Dim aB As Double
        Dim aC As Double
        Dim AccC As Double = 0.01
        Dim AccA As Double
        Dim aU As Double
        Dim aL As Double
        Dim AccW As Double = 0.0001
        Dim x1 As Double
        Dim y1 As Double
        Dim fx1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim IterCount As Short

        AccA = 0.01

        ' The search starts from the first downcomer's top width and has an upper bound of three
        ' times that width. aL is changed only through the Iterate call, so it carries the current
        ' guess from one pass to the next.
        aL = FirstDowncomer.TopWdtM
        aU = aL * 3
        _hasConverged = False
        IterCount = 0
        Do
            Me._isIterating = True
            ' Each trial width is written to the third downcomer before the geometry is
            ' recomputed, so the areas read below belong to this guess.
            ThirdDowncomer.TopWdtM = aL

            ' With a slope ratio below 1, the bottom width is set from the ratio and the geometry
            ' is recomputed here. With a ratio of 1 or more, EstimateBottomDcmWidth searches the
            ' bottom width and runs TrayGeomCalc itself, so no separate geometry call is made.
            If isSlope Then
                If SlopeRatio < 1.0 Then
                    Me.EstimateBtmDcmWidthSlope(ThirdDowncomer, SlopeRatio)
                    Me.TrayGeomCalc(2, False, False)
                Else
                    Me.EstimateBottomDcmWidth(ThirdDowncomer, FirstPanel2, ThirdPanel2)
                End If
            Else
                Me.TrayGeomCalc(2, False, False)
            End If

            ' Net mode compares net top areas directly. Gross mode uses the mean of the net area
            ' and the gross area, with the gross area capped at 1.3333 times the net area: net
            ' 0.30 and gross 0.50 give a cap of 0.39999 and an effective area of about 0.35.
            If isNetCalc Then
                aB = FirstDowncomer.TopNetAreaM2
                aA = ThirdDowncomer.TopNetAreaM2
                aC = CenterDowncomer.TopNetAreaM2
            Else
                gg = FirstDowncomer.TopGrossAreaM2
                If gg > 1.3333 * FirstDowncomer.TopNetAreaM2 Then gg = 1.3333 * FirstDowncomer.TopNetAreaM2

                aB = 0.5 * (gg + FirstDowncomer.TopNetAreaM2)

                gg = ThirdDowncomer.TopGrossAreaM2
                If gg > 1.3333 * ThirdDowncomer.TopNetAreaM2 Then gg = 1.3333 * ThirdDowncomer.TopNetAreaM2

                aA = 0.5 * (gg + ThirdDowncomer.TopNetAreaM2)

                gg = CenterDowncomer.TopGrossAreaM2
                If gg > 1.3333 * CenterDowncomer.TopNetAreaM2 Then gg = 1.3333 * CenterDowncomer.TopNetAreaM2

                aC = 0.5 * (gg + CenterDowncomer.TopNetAreaM2)
            End If

            ' The residual is zero when the downcomer areas stand in the same proportion as the
            ' panels they feed. For 3 or 6 panels: aB 0.3 with a first-panel area of 2 and a
            ' second-plus-third area of 3 needs aA 0.45. For 4 panels, 2aA must equal 2aB + aC, so
            ' aB 0.3 and aC 0.2 need aA 0.4. Any other panel count leaves fx1 unchanged, which is
            ' 0 on the first pass.
            Select Case Me._panelCount
                Case 3, 6
                    ' Free areas replace gross active areas when the first panel has no gross
                    ' active area; the free-area division then requires the first panel's free
                    ' area to be nonzero.
                    If FirstPanel2.GrossActiveAreaM2 > 0.0 Then
                        fx1 = aA - aB * (SecondPanel2.GrossActiveAreaM2 + ThirdPanel2.GrossActiveAreaM2) / FirstPanel2.GrossActiveAreaM2
                    Else
                        fx1 = aA - aB * (SecondPanel2.FreeAreaM2 + ThirdPanel2.FreeAreaM2) / FirstPanel2.FreeAreaM2
                    End If
                Case 4
                    fx1 = 2 * aA - (2 * aB + aC)

            End Select


            ' A positive return ends the search; the third downcomer keeps the width written at
            ' the start of this pass.
            i = _trayFunc.Iterate(aL, fx1, AccC, AccW, AccA, aU, iq, x1, y1)
            If i > 0 Then Exit Do
            ' On the 42nd pass without convergence, the third downcomer takes the first
            ' downcomer's width and kickback. _isIterating is cleared only while the width is
            ' assigned.
            If IterCount > 40 Then
                Me._isIterating = False
                ThirdDowncomer.TopWdtM = FirstDowncomer.TopWdtM
                Me._isIterating = True
                ThirdDowncomer.KickBackM = FirstDowncomer.KickBackM
                Exit Do
            End If
            IterCount = IterCount + 1
        Loop Until IterCount > 50

        ' On every path, the result is raised to a floor: 0.15 when _isLimitedWidth is set,
        ' otherwise six times _unitConverter.MtoInCFac.
        If _isLimitedWidth Then
            If ThirdDowncomer.TopWdtM < 0.15 Then
                ThirdDowncomer.TopWdtM = 0.15
            End If
        Else
            If ThirdDowncomer.TopWdtM < 6 * _unitConverter.MtoInCFac Then
                ThirdDowncomer.TopWdtM = 6 * _unitConverter.MtoInCFac
            End If
        End If

        ' _isIterating is cleared and then set again, so it is True on return.
        Me._isIterating = False
        Me._isIterating = True
    End Sub

    ''' <summary>
    ''' Estimate the center Downcomer top width
    ''' and off center Downcomer top width too 
    ''' </summary>
    ''' <param name="isNetCalc"></param>
    ''' <param name="isSlope"></param>
    ''' <param name="SlopeRatio"></param>
    ''' <remarks>
    ''' Slope option added 
    ''' 2013-11-16
    ''' </remarks>
    Public Sub EstimateCenterAndOffCenterDcm(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean _
                                            , Optional ByVal SlopeRatio As Double = 1)
        Dim gg As Double
        Dim ax As Double
        Dim aA As Double
        Dim aE As Double
        Dim AccC As Double = 0.01
        Dim AccA As Double
        Dim aU As Double
        Dim AccW As Double = 0.0001
        Dim x1 As Double
        Dim y1 As Double
        Dim fx1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim IterCount As Short

        AccA = 0.01
        ' The center width guess ax starts at the first downcomer's top width and has an upper
        ' bound of three times that width; it changes only through Iterate.
        ax = FirstDowncomer.TopWdtM

        aU = ax * 3

        _hasConverged = False

        IterCount = 0
        Do
            Me._isIterating = True
            CenterDowncomer.TopWdtM = ax

            ' For each trial center width, the off-center downcomer is solved again so that its
            ' areas match this guess. With a slope ratio of 1 or more, EstimateBottomDcmWidth4
            ' searches the center bottom width and calls EstimateOffCenterDcmNew inside each of
            ' its own passes.
            If isSlope Then
                If SlopeRatio < 1.0 Then
                    Me.EstimateBtmDcmWidthSlope(CenterDowncomer, SlopeRatio)
                    EstimateOffCenterDcmNew(isNetCalc, isSlope, SlopeRatio)
                Else
                    Me.EstimateBottomDcmWidth4(CenterDowncomer, SecondPanel2, FourthPanel2, isNetCalc)
                End If
            Else
                EstimateOffCenterDcmNew(isNetCalc, isSlope, SlopeRatio)
            End If

            ' The effective-area rule is the same as in EstimateOffCenterDcmNew, applied only to
            ' the first and center downcomers.
            If isNetCalc Then
                aA = FirstDowncomer.TopNetAreaM2
                aE = CenterDowncomer.TopNetAreaM2
            Else
                gg = FirstDowncomer.TopGrossAreaM2
                If gg > 1.3333 * FirstDowncomer.TopNetAreaM2 Then gg = 1.3333 * FirstDowncomer.TopNetAreaM2

                aA = 0.5 * (gg + FirstDowncomer.TopNetAreaM2)

                gg = CenterDowncomer.TopGrossAreaM2
                If gg > 1.3333 * CenterDowncomer.TopNetAreaM2 Then gg = 1.3333 * CenterDowncomer.TopNetAreaM2

                aE = 0.5 * (gg + CenterDowncomer.TopNetAreaM2)
            End If

            ' The residual is zero when the center area equals twice the first downcomer's area
            ' times the ratio of the second panel to the first: aA 0.3 with panel areas 2 and 3
            ' gives a target aE of 0.9.
            If FirstPanel2.GrossActiveAreaM2 > 0.0 Then
                fx1 = aE - 2 * aA * SecondPanel2.GrossActiveAreaM2 / FirstPanel2.GrossActiveAreaM2
            Else
                fx1 = aE - 2 * aA * SecondPanel2.FreeAreaM2 / FirstPanel2.FreeAreaM2
            End If

            i = _trayFunc.Iterate(ax, fx1, AccC, AccW, AccA, aU, iq, x1, y1)
            If i > 0 Then Exit Do
            ' On the 42nd pass without convergence, the center downcomer takes the first
            ' downcomer's width and kickback.
            If IterCount > 40 Then
                Me._isIterating = False
                CenterDowncomer.TopWdtM = FirstDowncomer.TopWdtM
                Me._isIterating = True
                CenterDowncomer.KickBackM = FirstDowncomer.KickBackM
                Exit Do
            End If
            IterCount = IterCount + 1
        Loop Until IterCount > 50

        ' The reset below runs after every exit, including the fallback, so the center width ends
        ' as ax and is then raised to the same floor as the off-center width. _isIterating is
        ' False during these writes and True on return.
        Me._isIterating = False
        CenterDowncomer.TopWdtM = ax     'set originally guessed value back

        If _isLimitedWidth Then
            If CenterDowncomer.TopWdtM < 0.15 Then
                CenterDowncomer.TopWdtM = 0.15
            End If
        Else
            If CenterDowncomer.TopWdtM < 6 * _unitConverter.MtoInCFac Then
                CenterDowncomer.TopWdtM = 6 * _unitConverter.MtoInCFac
            End If
        End If

        Me._isIterating = True
    End Sub

    ''' <summary>
    ''' Estimate the center and the second off center downcomer widths of a 6-pass tray
    ''' </summary>
    ''' <param name="isNetCalc"></param>
    ''' <param name="isSlope"></param>
    ''' <param name="SlopeRatio"></param>
    ''' <remarks>
    ''' Slope option added
    ''' 2013-11-16
    ''' </remarks>
    Public Sub Estimate6PassDcm(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean _
                                , Optional ByVal SlopeRatio As Double = 1)
        Dim ax As Double
        Dim bx As Double
        Dim gg As Double
        Dim aA As Double
        Dim aB As Double
        Dim aC As Double
        Dim aE As Double
        Dim AccC As Double = 0.01
        Dim AccH As Double = 0.01
        Dim AccA As Double
        Dim AccT As Double = 0.01
        Dim aU As Double
        Dim bU As Double
        Dim SkbLim As Double
        Dim AccW As Double = 0.0001
        Dim x1 As Double
        Dim y1 As Double
        Dim fx1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim IterCount As Short
        Dim ax1 As Double
        Dim y2 As Double
        Dim gx As Double
        Dim hx1 As Double

        AccA = 0.01
        ' There are two unknowns: ax for the center downcomer and bx for ThirdDowncomer2. Both
        ' start at the first downcomer's top width, with upper bounds of three times that width.
        ax = FirstDowncomer.TopWdtM
        bx = ax
        aU = ax * 3
        bU = ax * 3

        _hasConverged = False
        IterCount = 0
        Do
            Me._isIterating = True
            CenterDowncomer.TopWdtM = ax
            ThirdDowncomer2.TopWdtM = bx
            ' With isSlope set, both bottom widths come from the slope ratio whatever its value.
            ' The off-center downcomer is then solved again for these widths.
            If isSlope Then
                EstimateBtmDcmWidthSlope(CenterDowncomer, SlopeRatio)
                EstimateBtmDcmWidthSlope(ThirdDowncomer2, SlopeRatio)
            End If
            EstimateOffCenterDcmNew(isNetCalc, isSlope, SlopeRatio)

            ' Effective areas follow the same net or capped-gross rule as the other estimators,
            ' here applied to four downcomers.
            If isNetCalc Then
                aA = FirstDowncomer.TopNetAreaM2
                aB = CenterDowncomer.TopNetAreaM2
                aE = ThirdDowncomer2.TopNetAreaM2
                aC = ThirdDowncomer.TopNetAreaM2
            Else
                gg = FirstDowncomer.TopGrossAreaM2
                If gg > 1.3333 * FirstDowncomer.TopNetAreaM2 Then gg = 1.3333 * FirstDowncomer.TopNetAreaM2

                aA = 0.5 * (gg + FirstDowncomer.TopNetAreaM2)

                gg = CenterDowncomer.TopGrossAreaM2
                If gg > 1.3333 * CenterDowncomer.TopNetAreaM2 Then gg = 1.3333 * CenterDowncomer.TopNetAreaM2

                aB = 0.5 * (gg + CenterDowncomer.TopNetAreaM2)

                gg = ThirdDowncomer.TopGrossAreaM2
                If gg > 1.3333 * ThirdDowncomer.TopNetAreaM2 Then gg = 1.3333 * ThirdDowncomer.TopNetAreaM2

                aC = 0.5 * (gg + ThirdDowncomer.TopNetAreaM2)

                gg = ThirdDowncomer2.TopGrossAreaM2
                If gg > 1.3333 * ThirdDowncomer2.TopNetAreaM2 Then gg = 1.3333 * ThirdDowncomer2.TopNetAreaM2

                aE = 0.5 * (gg + ThirdDowncomer2.TopNetAreaM2)
            End If

            ' fx1 is zero when the center area equals twice ThirdDowncomer2's area times the sixth
            ' panel's area divided by the fourth plus fifth: aE 0.2 with a sixth-panel area of 3
            ' and fourth-plus-fifth areas of 3 gives aB 0.4. As elsewhere, the choice between
            ' gross and free areas is keyed on FirstPanel2's gross active area.
            If FirstPanel2.GrossActiveAreaM2 > 0.0 Then
                fx1 = aB - aE * 2 * SixthPanel2.GrossActiveAreaM2 / (FourthPanel2.GrossActiveAreaM2 + FifthPanel2.GrossActiveAreaM2)
            Else
                fx1 = aB - aE * 2 * SixthPanel2.FreeAreaM2 / (FourthPanel2.FreeAreaM2 + FifthPanel2.FreeAreaM2)
            End If

            ' SkbLim is the second residual passed to Iterate2: the first plus off-center area
            ' minus half the center area and ThirdDowncomer2's area. For example, 0.3 + 0.25 −
            ' (0.4/2 + 0.2) = 0.15.
            SkbLim = aA + aC - (aB / 2 + aE)

            ' Iterate2 receives both guesses, both residuals and separate upper bounds; a positive
            ' return ends the search.
            i = _trayFunc.Iterate2(ax, bx, fx1, SkbLim, AccH, AccC, AccW, AccT, AccA, aU, bU, iq, x1, y1, ax1, y2, gx, hx1)

            If i > 0 Then Exit Do
            ' On the 82nd pass without convergence, all three downcomers take the first
            ' downcomer's width and kickback. Exit Sub skips the reset below, so these fallback
            ' values are kept.
            If IterCount > 80 Then
                Me._isIterating = False
                CenterDowncomer.TopWdtM = FirstDowncomer.TopWdtM
                ThirdDowncomer2.TopWdtM = FirstDowncomer.TopWdtM
                ThirdDowncomer.TopWdtM = FirstDowncomer.TopWdtM
                ThirdDowncomer2.KickBackM = FirstDowncomer.KickBackM
                ThirdDowncomer.KickBackM = FirstDowncomer.KickBackM
                Me._isIterating = True
                CenterDowncomer.KickBackM = FirstDowncomer.KickBackM
                Exit Sub
            End If
            IterCount = IterCount + 1
        Loop Until IterCount > 99
        ' On convergence, the center and ThirdDowncomer2 widths are rewritten from ax and bx while
        ' _isIterating is False. Unlike the four-pass method, no minimum width is applied.
        Me._isIterating = False
        CenterDowncomer.TopWdtM = ax 'set originally guessed value back
        ThirdDowncomer2.TopWdtM = bx
        Me._isIterating = True
    End Sub


    ''' <summary>
    ''' Estimate the Bottom Width of the Off Center Downcomer
    ''' </summary>
    ''' <param name="Dcm"></param>
    ''' <param name="PnlUP"></param>
    ''' <param name="PnlBelow"></param>
    ''' <remarks></remarks>
    Public Sub EstimateBottomDcmWidth(ByRef Dcm As KGTrayObjects.Downcomer, ByRef PnlUP As KGTrayObjects.Panel _
                                      , ByRef PnlBelow As KGTrayObjects.Panel)
        Dim AccA As Double = 0.01
        Dim AccC As Double
        Dim fx1 As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim IterCount As Short
        Dim aU As Double
        Dim aL As Double
        Dim aA As Double
        Dim AccW As Double
        ' The bottom width is searched from half the top width upward, with the top width as the
        ' upper bound; AccW is a quarter of the top width.
        AccW = Dcm.TopWdtM / 4
        AccC = 0.001
        aL = Dcm.TopWdtM / 2
        aU = Dcm.TopWdtM

        _hasConverged = False
        IterCount = 0
        Do
            Me._isIterating = True
            Dcm.BtmWdtM = aL

            ' Each trial bottom width is placed on Dcm, and TrayGeomCalc(2, False, False)
            ' recomputes the panel areas read next.
            Me.TrayGeomCalc(2, False, False)

            aA = PnlUP.GrossActiveAreaSqFt
            ' fx1 is zero when the panels above and below have equal gross active areas: 2.0 above
            ' and 2.5 below give 0.2. The ratio has no units, so square-foot values serve here. A
            ' zero area below makes fx1 infinite or NaN.
            fx1 = 1 - aA / PnlBelow.GrossActiveAreaSqFt

            i = _trayFunc.Iterate(aL, fx1, AccA, AccC, AccW, aU, iq, x1, y1)
            If i > 0 Then Exit Do
            ' On the 22nd pass without convergence, the kickback is set. It is zero if the bottom
            ' guess is already above 95% of the top width; otherwise it is a quarter of the top
            ' width rounded by RoundOffLength, so a top width of 0.4 with unit id 0 gives 0.1. On
            ' every exit, Dcm.BtmWdtM keeps the last trial value.
            If IterCount > 20 Then
                If aL > Dcm.TopWdtM * 0.95 Then
                    Dcm.KickBackM = 0.0
                    Exit Do
                Else
                    With Dcm
                        .KickBackM = RoundOffLength(Dcm.TopWdtM / 4)
                    End With
                    Exit Do
                End If
            End If
            IterCount = IterCount + 1
        Loop Until IterCount > 50
    End Sub

    ''' <summary>
    ''' Same as EstimateBottomDcmWidth only 4th parameter determines the use of Net or Gross Area in EstimateOffCenterDcmNew
    ''' </summary>
    ''' <param name="Dcm"></param>
    ''' <param name="PnlUP"></param>
    ''' <param name="PnlBelow"></param>
    ''' <param name="misBalTopNetArea"></param>
    ''' <remarks></remarks>
    Public Sub EstimateBottomDcmWidth4(ByRef Dcm As KGTrayObjects.Downcomer, ByRef PnlUP As KGTrayObjects.Panel _
                                      , ByRef PnlBelow As KGTrayObjects.Panel, ByVal misBalTopNetArea As Boolean)
        Dim AccA As Double = 0.01
        Dim AccC As Double
        Dim fx1 As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim IterCount As Short
        Dim aU As Double
        Dim aL As Double
        Dim aA As Double
        Dim AccW As Double
        AccW = Dcm.TopWdtM / 4
        AccC = 0.001
        aL = Dcm.TopWdtM / 2
        aU = Dcm.TopWdtM

        _hasConverged = False
        IterCount = 0
        Do
            Me._isIterating = True
            ' This is the same search as EstimateBottomDcmWidth, except that each trial bottom
            ' width triggers a full non-slope run of EstimateOffCenterDcmNew. Its TrayGeomCalc
            ' call refreshes the panel areas read next, and misBalTopNetArea chooses its net or
            ' gross mode.
            Dcm.BtmWdtM = aL

            Me.EstimateOffCenterDcmNew(misBalTopNetArea, False, 1)

            aA = PnlUP.GrossActiveAreaSqFt
            fx1 = 1 - aA / PnlBelow.GrossActiveAreaSqFt

            i = _trayFunc.Iterate(aL, fx1, AccA, AccC, AccW, aU, iq, x1, y1)
            If i > 0 Then Exit Do
            ' The fallback matches EstimateBottomDcmWidth: zero kickback when the guess is near
            ' the top width, otherwise a rounded quarter of the top width.
            If IterCount > 20 Then
                If aL > Dcm.TopWdtM * 0.95 Then
                    Dcm.KickBackM = 0.0
                    Exit Do
                Else
                    With Dcm
                        .KickBackM = RoundOffLength(Dcm.TopWdtM / 4)
                    End With
                    Exit Do
                End If
            End If
            IterCount = IterCount + 1
        Loop Until IterCount > 50
    End Sub

    ''' <summary>
    ''' Round off a length number to a "nice number"
    ''' </summary>
    ''' <param name="LgtX">length to round</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RoundOffLength(ByVal LgtX As Double) As Double
        ' Rounding depends on the unit id. Id 0 rounds to the nearest 0.01 (0.1234 gives 0.12), id
        ' 2 rounds to the nearest 10 (1234 gives 1230), and ids 1 and 3 go through RNDHalf in
        ' inches. Fix truncates toward zero, so negative inputs shift: −0.1234 gives −0.11. Any
        ' other id returns 0.
        Select Case _unitConverter.intCurrentLengthUnitID
            Case 0      'in m select to show cm
                RoundOffLength = Fix(LgtX * 100 + 0.5) * 0.01

            Case 1      'in ft select to show in
                RoundOffLength = RNDHalf(LgtX * 12) / 12

            Case 2      'in mm select to show in mm
                RoundOffLength = Fix(LgtX * 0.1 + 0.5) * 10

            Case 3      'in in select to show in
                RoundOffLength = RNDHalf(LgtX)

        End Select
    End Function

    ''' <summary>
    ''' Searches for the tray area at which _trayFunc.PctSystemLimitFRITR136 for DesignLoad equals
    ''' PctSysLim, then returns the diameter that matches that area.
    ''' </summary>
    Public Function EstimateDiameterFtNew(ByVal MaxLiqRateCFS As Double _
                                          , ByVal MaxVapRateCFS As Double _
                                          , ByVal PctSysLim As Double) As Double
        Dim XRes As Double
        Dim AccW As Double = 0.25
        Dim AccC As Double = 0.01
        Dim CmdLim As Double = 0.1
        Dim x1 As Double
        Dim y1 As Double
        Dim fx1 As Double
        Dim i As Short
        Dim iq As Short = 1
        ' DmUp is the area guess. It starts at 50, has 10000 as its upper bound and changes only
        ' through Iterate.
        Dim DmUp As Double = 50
        Dim Dm As Short
        Dim xHi As Double = 10000

        ' The loop runs at most 50 passes; if Iterate never returns a positive code, the last DmUp
        ' is still used.
        For Dm = 1 To 50
            With DesignLoad
                fx1 = _trayFunc.PctSystemLimitFRITR136(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen _
                                                     , MaxVapRateCFS, MaxLiqRateCFS, DmUp) - PctSysLim
            End With
            i = _trayFunc.Iterate(DmUp, fx1, AccW, AccC, CmdLim, xHi, iq, x1, y1)
            If i > 0 Then Exit For
        Next Dm
        ' Converts area to diameter with d = sqrt(4A/Pi), so a DmUp of 50 gives about 7.98.
        XRes = System.Math.Sqrt(DmUp * 4 / _unitConverter.Pi)
        Return XRes
    End Function

    ''' <summary>
    ''' Estimate Tray Diameter in Feet for ObdeFen from the given Load Zone
    ''' </summary>
    ''' <remarks></remarks>
    Public Function EstimateDiameterFtObdeFen(ByVal mLoad As TrDZone) As Double
        Dim XRes As Double
        Dim AccW As Double = 0.25
        Dim AccC As Double = 0.01
        Dim CmdLim As Double = 0.1
        Dim x1 As Double
        Dim y1 As Double
        Dim fx1 As Double
        Dim i As Short
        Dim iq As Short = 1
        Dim DmUp As Double = 50
        Dim Dm As Short
        Dim xHi As Double = 10000

        With mLoad
            ' The liquid rate in gallons per minute is scaled by its percentage and divided by
            ' 448.8312 gallons per minute per cubic foot per second: 897.66 at 100 percent gives
            ' 2.0. The vapor rate is only scaled by its percentage.
            Dim maxLiq As Double = .LiqRateGPM * .PctMaxLiqRate * 0.01 / 448.8312
            Dim maxVap As Double = .VapRateCFS * .PctMaxVapRate * 0.01
            For Dm = 1 To 50
                ' The target percent of system limit is fixed at 80 here, whereas
                ' EstimateDiameterFtNew takes it as a parameter.
                fx1 = _trayFunc.PctSystemLimitFRITR136(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen _
                                                     , maxVap, maxLiq, DmUp) - 80
                i = _trayFunc.Iterate(DmUp, fx1, AccW, AccC, CmdLim, xHi, iq, x1, y1)
                If i > 0 Then Exit For
            Next Dm
        End With

        XRes = System.Math.Sqrt(DmUp * 4 / _unitConverter.Pi)
        Return XRes

    End Function

    ''' <summary>
    '''calculates Maximum setback 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EstimateSetBackN() As Double
        Dim XRes As Double
        Dim AccW As Double
        Dim BmUp As Double = FirstDowncomer.TopWdtM * 2
        Dim i As Short
        Dim iq As Short = 1
        Dim Bm As Short
        Dim x As Double
        Dim fx1 As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim AccA As Double
        Dim CmdLim As Double

        ' The setback guess x starts at the first downcomer's top width and has an upper bound of
        ' twice that width; AccA is 5% of the width.
        AccA = FirstDowncomer.TopWdtM * 0.05
        AccW = 0.01
        CmdLim = 0.1
        x = FirstDowncomer.TopWdtM

        For Bm = 1 To 50
            _hasConverged = False
            Me._isIterating = False

            ' The trial setback is assigned with _isIterating False before the flag is set. The
            ' residual then reads FirstDowncomer's areas, which must already reflect the new
            ' setback.
            RlvWeirSBM = x

            Me._isIterating = True

            ' The residual is zero when the gross top area is 1.33 times the net area, close to
            ' the cap the width estimators use: gross 0.5 and net 0.3 give about 0.253.
            fx1 = (FirstDowncomer.TopGrossAreaM2 / (1.33 * FirstDowncomer.TopNetAreaM2)) - 1

            i = _trayFunc.Iterate(x, fx1, AccA, AccW, CmdLim, BmUp, iq, x1, y1)
            If i > 0 Then Exit For
        Next Bm

        ' If 50 passes end without convergence, the last x is returned, and RlvWeirSBM keeps the
        ' last value assigned in the loop.
        XRes = x
        Return XRes


    End Function


    ''' <summary>
    ''' Converts an input into length measurement to the current length unit.
    ''' </summary>
    ''' <param name="LgtIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FromInToCurrentLgt(ByVal LgtIn As Double) As Double
        Dim XRes As Double
        ' Multiplies by _unitConverter.MtoInCFac and divides by the current unit's
        ' LengthConversionFactor; a zero factor gives infinity.
        XRes = LgtIn * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        Return XRes
    End Function

    ''' <summary>
    ''' Returns False if a relevant kickback is below 0.018 m
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isNyeKickbackOK() As Boolean
        Dim Dm As Boolean

        ' The result starts True and stays True when _isNyeInsertEnabled is False. Each check can
        ' only clear it, so one short kickback is enough to return False.
        Dm = True
        If _isNyeInsertEnabled Then
            ' The 0.01799 threshold lets a kickback of exactly 0.018 pass.
            If FirstDowncomer.KickBackM < 0.01799 Then Dm = False
            ' The center downcomer is checked only when isCenterDcm() is True, and the third
            ' downcomer only when there are more than two panels.
            If isCenterDcm() Then
                If CenterDowncomer.KickBackM < 0.01799 Then Dm = False
            End If
            If _panelCount > 2 Then

                If ThirdDowncomer.KickBackM < 0.01799 Then Dm = False

            End If
        End If
        Return Dm
    End Function

    ''' <summary>
    ''' Find a Downcomer according to the Type defined in KGTrayObjects
    ''' </summary>
    ''' <param name="intType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DcmByType(ByVal intType As Short) As KGTrayObjects.Downcomer

        ' Types 1 to 5 map to named downcomers; any other value, including 0 or a negative number,
        ' returns DcmSix.
        Select Case intType
            Case 1
                Return FirstDowncomer
            Case 2
                Return CenterDowncomer
            Case 3
                Return ThirdDowncomer
            Case 4
                Return FourthDowncomer
            Case 5
                Return ThirdDowncomer2
            Case Else
                Return DcmSix
        End Select
    End Function


    ''' <summary>
    ''' Find a Panel according to the type as defined in KGTrayObjects
    ''' </summary>
    ''' <param name="intType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PnlByType(ByVal intType As Short) As KGTrayObjects.Panel

        ' Any type outside 1 to 5, including 0 or a negative number, returns SixthPanel2.
        Select Case intType
            Case 1
                Return FirstPanel2
            Case 2
                Return SecondPanel2
            Case 3
                Return ThirdPanel2
            Case 4
                Return FourthPanel2
            Case 5
                Return FifthPanel2
            Case Else
                Return SixthPanel2
        End Select
    End Function

    ''' <summary>
    ''' Find the panel that is located outside of a downcomer according to the Tray Layout Type
    ''' </summary>
    ''' <param name="Dcm"></param>
    ''' <returns></returns>
    ''' <remarks>For center, offcenter and Upcomer</remarks>
    Public Function PnlOut(ByVal Dcm As KGTrayObjects.Downcomer) As KGTrayObjects.Panel

        ' The result depends on both the downcomer type and _panelCount. For example, type 1 with
        ' 4 panels gives ThirdPanel2, type 2 with 6 panels gives ThirdPanel2, and type 4 with 6
        ' panels gives FifthPanel2. Type 5 and any unlisted type give SecondPanel2.
        Select Case Dcm.intType
            Case 1
                Select Case Me._panelCount
                    Case 1
                        Return FirstPanel2
                    Case 2
                        Return SecondPanel2
                    Case 3, 4
                        Return ThirdPanel2
                    Case Else
                        Return FourthPanel2
                End Select
            Case 2
                Select Case Me._panelCount
                    Case 2
                        Return FirstPanel2
                    Case 6
                        Return ThirdPanel2
                    Case Else
                        Return FourthPanel2
                End Select
            Case 4
                Select Me._panelCount
                    Case 6
                        Return FifthPanel2
                    Case Else
                        Return FirstPanel2
                End Select
            Case 3
                Select Me._panelCount
                    Case 6
                        Return SixthPanel2
                    Case Else
                        Return SecondPanel2
                End Select
            Case 6
                Return FirstPanel2
            Case Else
                Return SecondPanel2
        End Select
    End Function

    ''' <summary>
    ''' Find the Panel Results outside the downcomer according to the tray Layout
    ''' </summary>
    ''' <param name="Dcm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PnlResOut(ByVal Dcm As KGTrayObjects.Downcomer) As KGTrayObjects.wPnlRes

        ' Mirrors PnlOut case for case, with PanelA to PanelF in the positions of the first to
        ' sixth panels, so a change to either mapping needs the same change in the other.
        Select Case Dcm.intType
            Case 1
                Select Me._panelCount
                    Case 1
                        Return ResultZone.PanelA
                    Case 2
                        Return ResultZone.PanelB
                    Case 3, 4
                        Return ResultZone.PanelC
                    Case Else
                        Return ResultZone.PanelD
                End Select
            Case 2
                Select Me._panelCount
                    Case 2
                        Return ResultZone.PanelA
                    Case 6
                        Return ResultZone.PanelC
                    Case Else
                        Return ResultZone.PanelD
                End Select
            Case 4
                Select Me._panelCount
                    Case 6
                        Return ResultZone.PanelE
                    Case Else
                        Return ResultZone.PanelA
                End Select
            Case 3
                Select Me._panelCount
                    Case 6
                        Return ResultZone.PanelF
                    Case Else
                        Return ResultZone.PanelB
                End Select
            Case 6
                Return ResultZone.PanelA
            Case Else
                Return ResultZone.PanelB
        End Select
    End Function

    ''' <summary>
    ''' Find the panel that is located inside of a downcomer
    ''' </summary>
    ''' <param name="Dcm">Type=intType </param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Found according to the Tray Layout</remarks>
    Public Function PnlIn(ByVal Dcm As KGTrayObjects.Downcomer) As KGTrayObjects.Panel

        ' Type 1 gives FirstPanel2 whatever the panel count; type 5 and any unlisted type give
        ' FifthPanel2.
        Select Case Dcm.intType
            Case 1      'Up of Center Downcomer
                Return FirstPanel2
            Case 2      'Off Center / Up-comer
                Select Case Me._panelCount
                    Case 2, 4

                        Return SecondPanel2
                    Case Else
                        Return SixthPanel2
                End Select
            Case 4      'bottom left
                Select Me._panelCount

                    Case 6
                        Return SecondPanel2
                    Case Else
                        Return ThirdPanel2


                End Select
            Case 3      'bottom right
                Select Me._panelCount


                    ' For type 3 the inner panel follows the panel count: 3 panels give
                    ' SecondPanel2, 4 give FourthPanel2, and any other count gives ThirdPanel2.
                    Case 3
                        Return SecondPanel2
                    Case 4
                        Return FourthPanel2
                    Case Else
                        Return ThirdPanel2

                End Select
            Case 6
                Return FourthPanel2
            Case Else
                Return FifthPanel2
        End Select

    End Function

#End Region


End Class
End Namespace
