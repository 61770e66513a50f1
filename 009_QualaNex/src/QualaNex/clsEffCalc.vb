' Computes droplet-removal efficiency for separation devices and drives the efficiency form and
' its Excel charts. InitializeEfficiencyForm fills the form from m_EffPar and the quote, then
' picks the design, minimum or maximum rate, which ends in RefreshEffForm. Form events return
' through the Handles methods; these edit m_EffPar and raise this class's events so the host can
' recalculate, save or chart. Three models give efficiency versus diameter: ChevEffCalc uses a
' fitted table per device, FbedEffCalc a fiber-bed formula, and DropEffCalc/DropEffCalc3 a mesh
' pad of up to three zones. DisplayEfficiencyGraph sends chart requests to DisplayChart2 or
' DisplayFGDGraph, which write points into a copied workbook. The rate flags m_isMin/m_isMax and
' the axis limits are state shared by these paths.
Imports System.Drawing
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports KGKOYSupport.Constants
Imports QualaNex.Constants
Imports VelteRio

Namespace QualaNex
Partial Public Class clsEffCalc
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to it. InitializeEfficiencyForm
    ''' creates it only while m_isMIdownloaded is False, so the same form instance is reused across
    ''' calls until the exit handler clears that flag.
    ''' </summary>
    Private WithEvents MyMainForm As KGKOYSupport.frmEfficME
    ''' <summary>
    ''' Per-zone efficiency inputs and results. Array slots are offsets from the first load index,
    ''' so slot 0 is the first zone. The form handlers edit it, the chart builders read it, and
    ''' EffPar lets the host replace it.
    ''' </summary>
    Private m_EffPar As New EfficParam
    ''' <summary>
    ''' mQuoteGlobal is this class's own quote object, created once with the form and refilled by
    ''' CopyQuoteInfo on every initialisation. The other three are helper instances used for unit
    ''' names, iteration, Excel access and washing-style checks.
    ''' </summary>
    Private mQuoteGlobal As AlleRio.Quote, mTrayFunc As New AlleRio.TrayFunc, mUtType As New AlleRio.UtType, mUConv As New UConv
    ''' <summary>
    ''' True once the form and quote copy exist. RefreshUnitText checks it so that it never touches
    ''' a form that has not been created.
    ''' </summary>
    Private m_isMIdownloaded As Boolean = False
    Private m_strKGDesignPath As String
    Private m_isA4Paper As Boolean
    Private m_isCalledFromChevron As Boolean
    ''' <summary>
    ''' Rate mode read by the chart builders through rtVapRate. Set*Rate sets at most one of the
    ''' pair; InitializeEfficiencyForm tests m_isMax before m_isMin, so max wins if both were set
    ''' through SetMinMaxRateParameters.
    ''' </summary>
    Private m_isMin As Boolean
    Private m_isMax As Boolean
    ''' <summary>
    ''' Upper limit of the droplet-diameter axis in microns. DisplayChart2 recomputes it unless
    ''' m_isMaxDiaDefined is True. DisplayFGDGraph uses whatever value is left here.
    ''' </summary>
    Private m_sngMaxDiaAt100Mic As Double
    ''' <summary>
    ''' Lower limit of the efficiency axis. Both chart builders reset it to 0 unless
    ''' m_isMinEffDefined shows that the user typed a value.
    ''' </summary>
    Private m_sngMinEff As Double
    ''' <summary>
    ''' Diameter steps per curve in DisplayChart2. It is reset to 25 on each initialisation and then
    ''' overridden from txtGraphPoints.
    ''' </summary>
    Private m_intNoPtsPerZone As Short
    Private m_isMaxDiaDefined As Boolean
    Private m_isMinEffDefined As Boolean
    ''' <summary>
    ''' False only in feed-graph mode. It then hides the efficiency and outlet columns, and
    ''' DisplayEfficiencyGraph sends graph type 130 to DisplayTheFeed instead of DisplayChart2.
    ''' </summary>
    Private m_isRefreshVelocities As Boolean
    ''' <summary>
    ''' Any edit that should trigger the save prompt on exit sets this flag; only a confirmed save
    ''' or a fresh initialisation clears it.
    ''' </summary>
    Private m_isParameterChanged As Boolean
    ''' <summary>
    ''' Gate for the combo handlers in MyMainForm_OptChange. While it is False, the 128 and 129
    ''' branches do nothing, which CheckEffParGV relies on when it sets the curve combo from code.
    ''' </summary>
    Private m_isSavedEffCalc As Boolean
    Private m_isFeedGraph As Boolean
    ''' <summary>
    ''' Backing field for the m_isControlChanged property; vbKeyPrs receives it ByRef from the
    ''' key-press branch of LoadFieldAction.
    ''' </summary>
    Private m_isValueChanged As Boolean
    ''' <summary>
    ''' Number of parametric velocity curves, from 1 to 10. CheckEffParGV derives it from GVeloc,
    ''' and DisplayFGDGraph draws this many series.
    ''' </summary>
    Private m_intSelectedGraphCurve As Short
    ''' <summary>
    ''' Load index saved by InitializeEfficiencyForm and used by SetDesignRate, SetMinRate and
    ''' SetMaxRate when they refresh the form.
    ''' </summary>
    Private m_intIndex As Short
    ''' <summary>
    ''' Raised with -1 by the exit handler once the user agrees to save changed parameters.
    ''' </summary>
    Public Event SaveEffData(ByVal intLIndex As Short)
    Public Event RefreshEfficiency()
    Public Event PrintEffReport(ByVal isPreview As Boolean)
    Public Event DisplayGraph(ByVal intGraphType As Short, ByVal strGraphTitle As String)
    ''' <summary>
    ''' Raised from MyMainForm_OptChange: (False, False) asks for the design rate, (True, False) for
    ''' the minimum and (False, True) for the maximum.
    ''' </summary>
    Public Event SetNewRates(ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean)
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Builds or reuses the form, copies the quote, resets the graph limits and fills header and
    ''' zone labels. It switches between normal and feed-grind layouts and ends by applying the
    ''' current rate mode. Call SetMinMaxRateParameters first if a non-design rate should be shown,
    ''' because the final branch reads m_isMax and m_isMin.
    ''' </summary>
    Public Overloads Sub InitializeEfficiencyForm(ByVal strKGDesignPath As String, ByVal pQuote As AlleRio.Quote, ByVal strDate As String, _
                                        ByVal isA4Paper As Boolean, ByVal isPLMMode As Boolean, ByVal strFolderID As String, ByVal strDocumentID As String, _
                                        ByRef mLoading As QuanoTro.clsLoadings, _
                                        ByRef mPadCalc As MeshPad, _
                                        ByVal intLoadIndex As Short, _
                                        ByVal isFeedGraph As Boolean, _
                                        Optional ByVal isChevronCall As Boolean = False)
        Dim intCnt As Short
        ' The form and quote copy are created only once. Later calls refill the same objects until
        ' the exit handler resets m_isMIdownloaded.
        If m_isMIdownloaded = False Then
            MyMainForm = New KGKOYSupport.frmEfficME
            mQuoteGlobal = New AlleRio.Quote
            m_isMIdownloaded = True
        End If
        mUtType.CopyQuoteInfo(pQuote, mQuoteGlobal)
        m_isA4Paper = isA4Paper
        m_strKGDesignPath = strKGDesignPath
        m_intIndex = intLoadIndex
        m_isFeedGraph = isFeedGraph
        With MyMainForm
            .Top = 0
            .Left = 0
            ' Limits are reset on every open, so a maximum diameter or minimum efficiency typed in
            ' an earlier session does not carry over; DisplayChart2 recomputes the diameter limit
            ' while m_isMaxDiaDefined is False.
            m_sngMinEff = 0
            m_intNoPtsPerZone = 25
            m_isMaxDiaDefined = False
            m_isMinEffDefined = False
            m_isCalledFromChevron = False
            m_isParameterChanged = False
            ' PLM mode shows the panel header with folder, document and the Windows user name;
            ' otherwise the frame header shows the quote fields.
            If isPLMMode = True Then
                .fraHeader.Visible = False
                .pnlHeader.Visible = True
                .lblFolder.Text = strFolderID
                .lblDocument.Text = strDocumentID
                .lblUserIDP.Text = Environment.UserName.ToLower
                .lblCustomerP.Text = mQuoteGlobal.Customer
                .lblVesselName.Text = mQuoteGlobal.TwrName
                .lblCaseNameP.Text = mQuoteGlobal.CaseName
            Else
                .fraHeader.Visible = True
                .pnlHeader.Visible = False
                .txtQuote.Text = mQuoteGlobal.strQuoteNumber
                .txtCustomer.Text = mQuoteGlobal.Customer
                .txtDate.Text = strDate
                .txtRevision.Text = mQuoteGlobal.strRevision
                .txtUserID.Text = mQuoteGlobal.strCaseUserInitials
                .txtTower.Text = mQuoteGlobal.TwrName
                .txtCase.Text = mQuoteGlobal.CaseName
            End If
            .lblZone.Text = mLoading.strOptionName(intLoadIndex)
            ' A blank zone name selects the C_STR_NAMES caption for the option label; any other
            ' name selects the case-name caption.
            If Trim$(mLoading.ZoneName(intLoadIndex)) = "" Then
                .lblOptName.Text = C_STR_NAMES & C_STR_STR
            Else
                .lblOptName.Text = C_STR_CASE_NAME & C_STR_STR
            End If
            .lblStyle.Text = m_EffPar.strStyleName
            .lblPrintName.Text = m_EffPar.strPrintName
            .txtCurVel0.Text = m_EffPar.strCurrentVelocity
            .txtGraphTitle.Text = m_EffPar.strGraphTitle

            If m_EffPar.isParametric = True Then
                .optParametric.Visible = True
            Else
                .optParametric.Visible = False
            End If
            ' Default layout: the efficiency columns and result labels are shown, and the feed
            ' branch below hides them again.
            m_isRefreshVelocities = True
            .fraParametric.Visible = False
            .fraEffResults.Visible = True
            .lblProcess.Visible = True
            .cboProcessStyle.Visible = True
            .lblCalcEff.Visible = True
            .lblOutletWt.Visible = True
            .lblPct3.Visible = True
            .lblPct4.Visible = True
            .lblElimType.Visible = True
            .lblStyle.Visible = True
            .cmdPrint.Visible = True
            ' Feed-grind layout: graph choices, limits and result labels are hidden, and the 20
            ' rows become read-only grey displays of the inlet distribution.
            If isFeedGraph = True Then
                .optParametric.Visible = False
                .optEfficiency.Visible = False
                .optCombinedMinMax.Visible = False
                .optCombinedZones.Visible = False
                .txtGraphTitle.Text = "Feed Grind"
                .lblGraphType.Visible = False
                .fraEffResults.Visible = False
                .fraGraphLimits.Visible = False
                .lblProcess.Visible = False
                .cboProcessStyle.Visible = False
                .lblCalcEff.Visible = False
                .lblOutletWt.Visible = False
                .lblPct3.Visible = False
                .lblPct4.Visible = False
                .lblElimType.Visible = False
                .lblStyle.Visible = False
                .cmdPrint.Visible = False
                ' Must be set before the loop, because DisplayLabelsAndTextBoxes reads this flag
                ' to hide the efficiency and outlet boxes of each row.
                m_isRefreshVelocities = False
                ' Rows 0 to 19 match the 20 slots of DropDiaMic and InletCumWt.
                For intCnt = 0 To 19
                    DisplayLabelsAndTextBoxes(intCnt)
                    .txtDropDiameter(intCnt).Text = Format$(m_EffPar.DropDiaMic(intCnt), C_STR_MIC_FORMAT)
                    .txtDropDiameter(intCnt).ForeColor = Color.Black
                    .txtDropDiameter(intCnt).BackColor = Color.Silver
                    .txtCumWeight(intCnt).Text = Format$(m_EffPar.InletCumWt(intCnt), C_STR_MIC_FORMAT)
                    .txtCumWeight(intCnt).ForeColor = Color.Black
                    .txtCumWeight(intCnt).BackColor = Color.Silver
                Next
            Else
                ' A blank stored title falls back to a title built from the print name; a stored
                ' title is shown unchanged.
                If Trim$(m_EffPar.strGraphTitle) = "" Then
                    .txtGraphTitle.Text = "Efficiency Graph for " & m_EffPar.strPrintName
                Else
                    .txtGraphTitle.Text = m_EffPar.strGraphTitle
                End If
            End If
            ' The form is shown before the rate routine runs, so RefreshEffForm fills controls
            ' that are already visible.
            .Show()
            .BringToFront()
            RefreshUnitText()
            ' Only one rate routine runs, and each of them calls RefreshRateButtons and
            ' RefreshEffForm with m_intIndex.
            If m_isMax = True Then
                SetMaxRate(mLoading, mPadCalc, isChevronCall)
            ElseIf m_isMin = True Then
                SetMinRate(mLoading, mPadCalc, isChevronCall)
            Else
                SetDesignRate(mLoading, mPadCalc, isChevronCall)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Copies the mist-loading and velocity unit names into both label pairs; it does nothing until
    ''' the form has been created.
    ''' </summary>
    Private Sub RefreshUnitText()
        If m_isMIdownloaded Then
            With MyMainForm
                .lblMistLoadUnit.Text = MistLoadingUnitName()
                .lblMistLoadUnit2.Text = .lblMistLoadUnit.Text
                .lblVelocUnit.Text = mUConv.strCurUnitName(18, False)
                .lblVelocUnit2.Text = .lblVelocUnit.Text
            End With
        End If
    End Sub
    ''' <summary>
    ''' Style 14 takes its mist-loading unit name from a different unit entry than all other styles;
    ''' only slot 0 of intBasicStyle decides.
    ''' </summary>
    Private Function MistLoadingUnitName() As String
        If m_EffPar.intBasicStyle(0) = 14 Then
            MistLoadingUnitName = mUConv.strCurUnitName(66, False)
        Else
            MistLoadingUnitName = mUConv.strCurUnitName(9, False)
        End If
    End Function
    ''' <summary>
    ''' After a unit-system change, relabels the units and then recalculates the form, always with
    ''' the chevron-call option off.
    ''' </summary>
    Public Overloads Sub ResetUnits(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intLoadIndex As Short)
        RefreshUnitText()
        RefreshEffForm(mLoading, mPadCalc, intLoadIndex, False)
    End Sub
    ''' <summary>
    ''' Empirical fractional efficiency in percent (0 to 100) for one droplet diameter in microns on
    ''' device intDeviceID at GasVelocity. It returns 0 for an unknown device, a zero diameter, or a
    ''' washing-style device with wash option 0. The result comes from ETA = 1 - PHI*(1 -
    ''' e^(-1/PHI2)) and efficiency = (1 - ETA^n)*100, followed by device multipliers, a small boost
    ''' above 90 and clamping.
    ''' </summary>
    Public Function ChevEffCalc(ByVal PartDiamMic As Double, _
                         ByVal intDeviceID As Short, _
                         ByVal mintWashOption As Short, _
                         ByVal VapVisc As Double, _
                         ByVal LiqDensLbFt3 As Double, _
                         ByVal GasVelocity As Double, _
                         Optional ByVal isTest As Boolean = False) As Double
        'the mintWashOption is a number starting  at 0 indicating the selected column in frmCalcEff
        Dim Param(3) As Object
        Dim n As Double
        Dim c As Double
        Dim m As Double
        Dim PHI As Double
        Dim PHI2 As Double
        Dim NT As Double
        Dim Na As Double
        Dim ETA As Double
        Dim AmulF As Double
        Dim MultF As Object

        ' Each case loads four fitted values: Param(0) is the velocity exponent NT, Param(1) and
        ' Param(2) are the divisors Na and m of the two PHI terms, and Param(3) is the exponent n
        ' applied to ETA. IDs listed together share one fit.
        Select Case intDeviceID
            Case 1, 76  'B-1
                Param(0) = 1.058
                Param(1) = 0.00688
                Param(2) = 0.00619
                Param(3) = 3
            Case 2   'Monsanto
                Param(0) = 1.572
                Param(1) = 0.08297
                Param(2) = 0.07733
                Param(3) = 3
            Case 3   'Sanitech
                Param(0) = 1.697
                Param(1) = 0.05233
                Param(2) = 0.04841
                Param(3) = 3
            Case 4, 55 'Patterson Tower Pack
                Param(0) = 1.132
                Param(1) = 0.006311
                Param(2) = 0.006379
                Param(3) = 3
            Case 5  'Tray Pack
                Param(0) = 1.227
                Param(1) = 0.02215
                Param(2) = 0.0197
                Param(3) = 3
            Case 6  'B-2
                Param(0) = 1.058
                Param(1) = 0.00688
                Param(2) = 0.00619
                Param(3) = 3
            Case 7  'Pall Rings
                Param(0) = 2.603
                Param(1) = 0.132
                Param(2) = 0.1085
                Param(3) = 3
            Case 8   'Floxpac III
                Param(0) = 1.839
                Param(1) = 0.01381
                Param(2) = 0.01407
                Param(3) = 3
            Case 9   'Monarch Demister
                Param(0) = 0.6523
                Param(1) = 0.0009294
                Param(2) = 0.0009536
                Param(3) = 3
            Case 10 'General Demister
                Param(0) = 1.98
                Param(1) = 0.015
                Param(2) = 0.017
                Param(3) = 3
            Case 11  'Peerless
                Param(0) = 2.775
                Param(1) = 0.009055
                Param(2) = 0.009077
                Param(3) = 1
                'assumes K1=K2 for B Type Peerless Mist eliminators based on observations
            Case 12
                Param(0) = 6.409  'KTC
                Param(1) = 34.22
                Param(2) = 29.79
                Param(3) = 3
            Case 13 '0.5" AISI Pad
                Param(0) = 1.634
                Param(1) = 0.01084
                Param(2) = 0.01093
                Param(3) = 0.8
            Case 14  'Entek SS
                Param(0) = 2.137
                Param(1) = 0.04424
                Param(2) = 0.03664
                Param(3) = 3
            Case 15  'Stainless Knitmesh
                Param(0) = 1.453
                Param(1) = 0.01111
                Param(2) = 0.009427
                Param(3) = 3
            Case 16  'Fiberglass Pad
                Param(0) = 1.735
                Param(1) = 0.009666
                Param(2) = 0.009679
                Param(3) = 0.8
            Case -1  'Packing
                Param(0) = 1.623
                Param(1) = 0.06152
                Param(2) = 0.04422
                Param(3) = 3
            Case 18  'Metal Demister Pad 8.1cm dia
                Param(0) = 1.98
                Param(1) = 0.01222
                Param(2) = 0.01223
                Param(3) = 0.6
            Case 19  'Honeycomb AS-3
                Param(0) = 1.185
                Param(1) = 0.1132
                Param(2) = 0.146
                Param(3) = 3
            Case 20  'Honeycomb AS-4
                Param(0) = 1.216
                Param(1) = 0.1041
                Param(2) = 0.164
                Param(3) = 3
            Case 21, 78   'Sintered Stainless Tubes 0.25 in.
                Param(0) = 1.419
                Param(1) = 0.01443
                Param(2) = 0.01359
                Param(3) = 3
            Case 22, 23   'Vane pack
                Param(0) = 1.273
                Param(1) = 0.08676
                Param(2) = 0.08314
                Param(3) = 3
            Case 24, 40   'PTFE 4"
                Param(0) = 1.041
                Param(1) = 0.04054
                Param(2) = 0.04109
                Param(3) = 3
            Case 25, 77   'Sintered Tubes 1.5"
                Param(0) = 1.118
                Param(1) = 0.0115
                Param(2) = 0.01128
                Param(3) = 3
            Case 26, 41   'Teflon 6.7 cm
                Param(0) = 1.413
                Param(1) = 0.06757
                Param(2) = 0.06363
                Param(3) = 3
            Case 27  'Sintered Polyethylene Curved Latices ml81 1.5 micron pore
                Param(0) = 0.7059
                Param(1) = 0.004225
                Param(2) = 0.00568
                Param(3) = 3
            Case 28
                '"Delbag filter tubes, p-82"
                Param(0) = 1.179  'p-82   Delbag
                Param(1) = 0.009074
                Param(2) = 0.007751
                Param(3) = 3
            Case 29  'B-3
                Param(0) = 1.776
                Param(1) = 0.1745
                Param(2) = 0.1353
                Param(3) = 3
            Case 30  'A  stainless steel 36%
                Param(0) = 2.15
                Param(1) = 0.08843
                Param(2) = 0.08235
                Param(3) = 3
            Case 31  'B  stainless steel 28%
                Param(0) = 1.769
                Param(1) = 0.04227
                Param(2) = 0.03818
                Param(3) = 3
            Case 32  'C  stainless steel 10%
                Param(0) = 1.132
                Param(1) = 0.02421
                Param(2) = 0.02246
                Param(3) = 3
            Case 33  'VBW
                Param(0) = 1.358
                Param(1) = 0.08948
                Param(2) = 0.08899
                Param(3) = 3
            Case 34  'Komec
                Param(0) = 1.281
                Param(1) = 0.031
                Param(2) = 0.02899
                Param(3) = 3
            Case 35  'Monsanto Penta
                Param(0) = 1.251
                Param(1) = 0.01148
                Param(2) = 0.01064
                Param(3) = 3
            Case 36  'KTC2B loaded with Mist eliminator Pad
                Param(0) = 1.378
                Param(1) = 0.04548
                Param(2) = 0.0409
                Param(3) = 3
            Case 37  'SUS-UNIT-D
                Param(0) = 0.9932
                Param(1) = 0.05885
                Param(2) = 0.08228
                Param(3) = 3
            Case 38  'NS-6
                Param(0) = 1.369
                Param(1) = 0.08495
                Param(2) = 0.09941
                Param(3) = 3
            Case 39  'NS-20
                Param(0) = 1.287
                Param(1) = 0.04491
                Param(2) = 0.04235
                Param(3) = 3

            Case 90  'PTFE 8"
                Param(0) = 1.016
                Param(1) = 0.01306
                Param(2) = 0.01389
                Param(3) = 3

            Case 91  'PTFE 12"
                Param(0) = 1.273
                Param(1) = 0.04676
                Param(2) = 0.04314
                Param(3) = 3

            Case 79  'Sintered Aluminum Tubes 0.25 in.
                Param(0) = 1.419
                Param(1) = 0.01443
                Param(2) = 0.01359
                Param(3) = 3

            Case 43, 92  'PVC Mist Eliminator
                Param(0) = 1.378
                Param(1) = 0.04548
                Param(2) = 0.0409
                Param(3) = 3

            Case 44  'Sintered Polyethylene Straight Latices ml146 1.5 micron pore
                Param(0) = 0.7059
                Param(1) = 0.004225
                Param(2) = 0.00568
                Param(3) = 3

            Case 42, 50 'Teflon 6.4 cm
                Param(0) = 1.014
                Param(1) = 0.01304
                Param(2) = 0.01391
                Param(3) = 3

            Case 51 'Vane Pack - Entek
                Param(0) = 1.273
                Param(1) = 0.08676
                Param(2) = 0.08314
                Param(3) = 3

            Case 56, 57  '"Floway Stainless Steel Mist Eliminator"
                Param(0) = 1.29
                Param(1) = 0.021
                Param(2) = 0.02
                Param(3) = 3

            Case 58  '"Torit HBC-7 (Mechanically interlocking hair pins of 7mm) 1.5-2.0 mm gap
                Param(0) = 1.706
                Param(1) = 0.12
                Param(2) = 0.1
                Param(3) = 3

            ' These devices start with a small n; the diameter term added further down makes their
            ' exponent grow with droplet size.
            Case 63, 80 To 82, 84 To 87
                Param(0) = 5.188
                Param(1) = 3.2083
                Param(2) = 3.2083
                Param(3) = 0.1277

            Case 64 'Index Float
                Param(0) = 6.71
                Param(1) = 7.81
                Param(2) = 7.81
                Param(3) = 0.1635

            Case 100, 120
                Param(0) = 0.9
                Param(1) = 0.00562
                Param(2) = 0.00529
                Param(3) = 3

            Case 101
                Param(0) = 0.827
                Param(1) = 0.00642
                Param(2) = 0.00527
                Param(3) = 3

            Case 102
                Param(0) = 1.219
                Param(1) = 0.006631
                Param(2) = 0.00614
                Param(3) = 3

            Case 103
                Param(0) = 1.145
                Param(1) = 0.002535
                Param(2) = 0.002562
                Param(3) = 3

            Case 104
                Param(0) = 0.942
                Param(1) = 0.02065
                Param(2) = 0.02244
                Param(3) = 3

            Case 105
                Param(0) = 1.044
                Param(1) = 0.014728
                Param(2) = 0.01661
                Param(3) = 3

            Case 106
                Param(0) = 1.145
                Param(1) = 0.008807
                Param(2) = 0.01078
                Param(3) = 3

            Case 107
                Param(0) = 0.8289
                Param(1) = 0.008237
                Param(2) = 0.009686
                Param(3) = 3

            Case 108
                Param(0) = 0.83
                Param(1) = 0.00551
                Param(2) = 0.006482
                Param(3) = 3

            Case 109
                Param(0) = 0.8311
                Param(1) = 0.002782
                Param(2) = 0.003277
                Param(3) = 3

            Case 110
                Param(0) = 1.374
                Param(1) = 0.02661
                Param(2) = 0.03362
                Param(3) = 3

            Case 111
                Param(0) = 1
                Param(1) = 0.03933
                Param(2) = 0.04103
                Param(3) = 3

            Case 119
                Param(0) = 0.9107
                Param(1) = 0.01986
                Param(2) = 0.0198
                Param(3) = 3

            Case 112
                Param(0) = 0.515
                Param(1) = 0.007871
                Param(2) = 0.01065
                Param(3) = 3

            Case 113
                Param(0) = 0.925
                Param(1) = 0.008417
                Param(2) = 0.009246
                Param(3) = 3

            Case 115 To 117, 121 To 126
                Param(0) = 1.203
                Param(1) = 0.177
                Param(2) = 0.218
                Param(3) = 3

            Case 118 'Gas Dryer For Potash
                Param(0) = 1.131
                Param(1) = 0.0013
                Param(2) = 0.0013
                Param(3) = 3

            ' Leaves the function with 0 before any arithmetic, so an unlisted device plots as
            ' zero efficiency.
            Case Else
                ChevEffCalc = 0
                Exit Function
        End Select
        NT = Param(0)
        Na = Param(1)
        m = Param(2)
        n = Param(3)

        ' Adds a diameter term to n. For example, device 63 with a 10 micron droplet gives n =
        ' 0.1277 + 10*0.00732 = 0.2009.
        If intDeviceID = 63 Or mTrayFunc.isWashingOptionStyle(intDeviceID) Then
            n = n + PartDiamMic * 0.00732
        End If
        If intDeviceID = 64 Then
            n = n + PartDiamMic * 0.0142
        End If
        ' A zero diameter returns 0, the default result, because no result is assigned before Exit
        ' Function.
        If PartDiamMic = 0 Then Exit Function

        ' Both terms share velocity^NT times the squared diameter (converted with the
        ' micron-to-foot factor used in FbedEffCalc) times liquid density over a viscosity term.
        ' They differ only in the divisor: Na for PHI and m for PHI2.
        PHI = Math.Pow(GasVelocity, NT) * (Math.Pow(PartDiamMic * 0.00000328, 2)) / (18 * VapVisc / 1481) / Na * LiqDensLbFt3
        PHI2 = Math.Pow(GasVelocity, NT) * (Math.Pow(PartDiamMic * 0.00000328, 2)) / (18 * VapVisc / 1481) / m * LiqDensLbFt3
        Dim b1 As Double
        ' b1 is the amount subtracted from 1 to get ETA; computing it first lets the next test
        ' keep ETA from going negative.
        b1 = PHI * (1 - Math.Exp(-1 / PHI2))

        ' When b1 reaches 1 or more, ETA is 0, so c becomes 100 before the multipliers and
        ' clamping.
        If b1 >= 1 Then
            ETA = 0
        Else
            ETA = 1 - (PHI * (1 - Math.Exp(-1 / PHI2)))
        End If

        ' Washing styles scale ETA twice: first by a per-option factor common to all these
        ' devices, then by a per-device factor. Both are indexed by mintWashOption - 1, so options
        ' 1 to 5 map to slots 0 to 4.
        If mTrayFunc.isWashingOptionStyle(intDeviceID) Then
            ' Option 0 means no washing column is selected. The function returns the default 0
            ' instead of indexing slot -1.
            If mintWashOption = 0 Then
                Exit Function
            End If
            ' First factor table, applied to ETA through AmulF. When the device matches none of
            ' the cases below, MultF keeps this table and the same factor is applied a second
            ' time.
            MultF = New Object() {1.136363636, 1.142857143, 2, 2.166666667, 1.833333333}
            AmulF = ETA * MultF(mintWashOption - 1)
            Select Case intDeviceID
                Case 80
                    MultF = New Object() {0.523809524, 0.166666667, 0.095238095, 0.142857143, 0.142857143}
                Case 81
                    MultF = New Object() {0.595238095, 0.19047619, 0.19047619, 0.30952381, 0.261904762}
                Case 82
                    MultF = New Object() {0.142857143, 0.047619048, 0.095238095, 0.119047619, 0.119047619}
                Case 83
                    MultF = New Object() {0.119047619, 0.047619048, 0.071428571, 0.071428571, 0.047619048}
                Case 84
                    MultF = New Object() {0.357142857, 0.119047619, 0.095238095, 0.19047619, 0.142857143}
                Case 85
                    MultF = New Object() {1, 0.380952381, 0.261904762, 0.333333333, 0.166666667}
                Case 86
                    MultF = New Object() {0.095238095, 0.095238095, 0.047619048, 0.047619048, 0.023809524}
                Case 87
                    MultF = New Object() {0.166666667, 0.047619048, 0.038095238, 0.095238095, 0.047619048}
            End Select
            ETA = AmulF * MultF(mintWashOption - 1)
        End If
        ' Efficiency from ETA. For example, ETA = 0.8 with n = 3 gives (1 - 0.512)*100 = 48.8.
        c = (1 - (ETA ^ n)) * 100
        ' Per-device correction factors applied to the percentage. Any result pushed past 100 is
        ' cut back by the clamp below.
        Select Case intDeviceID
            'the following multipliers (X) modify the efficiency table based on higher quality tower pack being used now
            Case 26
                c = c * 1.77
            Case 50 'Teflon 6.4 cm
                c = c * 1.18
            Case 41
                c = c * 1.007
            Case 76
                c = c * 1.05
            Case 55  'Patterson Tower Pack
                c = c * 1.05
            Case 24  'PVC Q-4 packing 4" dia 4' diameter column
                c = c * 1.15
            Case 77  'PVC Q-4 packing 4" dia 6' diameter column
                c = c * 1.007
            Case 78   'Sintered Stainless Tubes 0.25 in.
                c = c * 1.18
            Case 92   'PVC Mist Eliminator
                c = c * 1.05
            Case 120, 122, 123  '"Demister 9213 suda"
                c = c * 1.05
            Case 115  'Glass Pad
                c = c * 1.15
            Case 125  '"polyamide mesh mistplate 2715651002 MPV-Verwaring GmB"
                c = c * 1.14
            Case 126  '"pacplate 2797702000 MPV-Verwaring GmB"
                c = c * 1.12
            Case 121
                c = c * 1.1
            Case 124  '"Demister Knitmesh 2733918000"
                c = c * 1.007
            Case 117  '"waterguard from element materials and exclusive high density antistatic polypro"
                c = c * 1.02
            Case 23 'Vane pack
                c = c * 1.11
            Case 79 '11.875"od 1m triangle sintered al tube .25 id
                c = c * 1.05
            Case 90 ' 7.96"od, 1.25"id, 2.5"scar, 39.5 lpi 4m wide mist pad type PTFE
                c = c * 1.05
            Case 91 ' 11.875"od, 1.31"id, 3"scar, 25 lpi, 2m wide mist pad type PTFE
                c = c * 1.05
            Case 56  '"Floway Stainless Steel Mist Eliminator"
                c = c * 1.05
            Case 21   'Sintered Stainless Tubes 0.25 in.
                c = c * 1.03
            Case 25   'Sintered Tubes 1.5"
                c = c * 1.12
        End Select
        ' Above 90 the value is raised by a small amount in proportion to the excess. For example,
        ' c = 95 gives 95 + 0.005*5/10 = 95.0025.
        If c > 90 Then
            c = c + 0.005 * (c - 90) / 10
        End If
        ' Final range is 0 to 100, so multipliers and the boost above 90 can never report more
        ' than 100 percent.
        If c > 100 Then c = 100
        If c < 0 Then c = 0
        ChevEffCalc = c
    End Function
    ''' <summary>
    ''' Fiber-bed efficiency in percent for one droplet diameter. It combines three single-fiber
    ''' capture terms into one, treats the bed as layers of fibers and returns 100*(1 -
    ''' penetration^layers). isEffD switches the diffusional term on or off, and intFBedType 19
    ''' raises the solidity fraction.
    ''' </summary>
    Public Function FbedEffCalc(ByVal PartDiamMic As Double, _
                                ByVal VapVisc As Double, _
                                ByVal VapVelocity As Double, _
                                ByVal FiberDiaMic As Double, _
                                ByVal TempF As Double, _
                                ByVal PressureATM As Double, _
                                ByVal VapDensLbFt3 As Double, _
                                ByVal LiqDensLbFt3 As Double, _
                                ByVal FBedThicknessIn As Double, _
                                ByVal FBedDens As Double, _
                                ByVal isEffD As Boolean, _
                                ByVal intFBedType As Short) As Double
        Dim D_part As Double                                'Part Diam in ft
        Dim D_fiber As Double                               ' Fiber Diameter
        Dim VEL As Double                                   ' VapVelocity  in FT/s
        Dim ind6 As Double
        Dim beta As Double                                  ' beta
        Dim vapore As Double
        Dim alfaf As Double                                 'solidity frac
        Dim inertiaef As Double
        Dim wnd As Double
        Dim K1_beta As Double
        Dim phe_prime As Double
        Dim phe1 As Double
        Dim Kn As Double
        Dim T_Deg As Double
        Dim T_K As Double                                   ' receive temperature as Kelvin deg.
        Dim args As Double
        Dim thickm As Double
        Dim p_pa As Double
        Dim sPerpFiberD As Double
        Dim intRedist2 As Double
        Dim intFromZone1 As Double
        Dim sngFibersT3 As Double
        Dim fbedeffCalc1 As Double
        Dim fbedeffCalc2 As Double
        Dim dblEff As Double

        ' Diameters are converted from microns to feet with the same factor for particle and
        ' fiber; beta stays in microns as their plain ratio.
        D_part = PartDiamMic * 0.000003281
        D_fiber = FiberDiaMic * 0.000003281
        ' The supplied velocity is divided by 60 before any use; callers pass GasVelocityFtS times
        ' a rate ratio.
        VEL = VapVelocity / 60.0
        ' T_K is the Fahrenheit input plus 460. T_Deg and p_pa are both scaled by 530 and feed
        ' only the K1_beta correction.
        T_K = TempF + 460
        T_Deg = T_K / 530
        p_pa = 530 * PressureATM / 14.696
        ind6 = VapVisc * 0.000672
        beta = PartDiamMic / FiberDiaMic
        thickm = FBedThicknessIn / 12
        ' The solidity fraction is bed density divided by the two constants; type 19 multiplies it
        ' by 1.84, for example 0.05 becomes 0.092.
        alfaf = FBedDens / 2.52 / 62.4

        If intFBedType = 19 Then
            alfaf = alfaf * 1.84
        End If

        ' Correction factor that grows as PartDiamMic shrinks and tends to 1 for large droplets.
        ' PartDiamMic appears in the denominators, so a zero diameter gives an infinite value.
        K1_beta = 1 + (0.162 * T_Deg) / p_pa / PartDiamMic + ((0.0546 * T_Deg) / p_pa) * Math.Exp(-6.692 * PartDiamMic * p_pa / T_Deg) / PartDiamMic
        ' Kn feeds only the first use of wnd, the dimensionless group for the diffusional capture
        ' term.
        Kn = 1.931E-23 * T_K * K1_beta / D_part / ind6
        wnd = VEL * D_fiber / (1 - alfaf) / Kn
        args = Math.Log(alfaf)
        ' phe_prime is a function of solidity alone; it divides both the diffusional term and the
        ' zone-1 term below.
        phe_prime = -0.5 * args - 0.75 + alfaf - Math.Pow(alfaf, 2) / 4
        ' isEffD is False for device IDs 14, 15, 16, 17 and 20, so those devices get a diffusional
        ' capture of exactly 0.
        If isEffD = True Then
            inertiaef = 2.6 * Math.Pow((1 - alfaf) / phe_prime, 0.333) * Math.Pow(wnd, -0.667) 'diffusional
        Else
            inertiaef = 0
        End If
        ' wnd is reassigned to fiber diameter times velocity times vapour density over viscosity
        ' and solidity; the diffusional term has already used the old value.
        wnd = D_fiber * VEL * VapDensLbFt3 / (1 - alfaf) / ind6 ' lbm/ft s
        ' vapore is the inertial group: density ratio, the K1_beta correction, the new wnd and
        ' beta squared.
        vapore = LiqDensLbFt3 / VapDensLbFt3 / 18 * K1_beta * wnd * Math.Pow(beta, 2)
        args = Math.Log(wnd)

        ' Rational fit in vapore with coefficients that depend on Log(wnd). As vapore grows, the
        ' cubic term dominates and phe1 tends to 1.
        phe1 = Math.Pow(vapore, 3) / (Math.Pow(vapore, 3) + (-0.0133 * args + 0.931) * Math.Pow(vapore, 2) + (0.0353 * args - 0.36) * vapore + (-0.0537 * args + 0.398))

        '''''''''''''''''''''''''''''''''''''''''
        'redistribution as zone 2 rather than Zone 1 with Phi = .5
        '''''''''''''''''''''''''''''''''''''''''

        intFromZone1 = (1 - alfaf) * (beta ^ 2) / phe_prime / (1 + beta)
        ' The three capture terms combine as if independent: 1 - (1 - phe1)(1 - interception)(1 -
        ' diffusion). For example, 0.5, 0.2 and 0 give 0.6.
        sngFibersT3 = (1 - (1 - phe1) * (1 - intFromZone1) * (1 - inertiaef))
        ' Penetration of one layer is 1 minus a solidity-scaled share of the combined capture, and
        ' intRedist2 counts layers as bed thickness over fiber diameter times the same solidity
        ' factor. Raising one to the power of the other gives total penetration.
        sPerpFiberD = 1 - (((1.273 * alfaf) ^ 0.5) * 0.667 * (sngFibersT3))
        intRedist2 = ((1.273 * alfaf) ^ 0.5) * (thickm) / (D_fiber)
        fbedeffCalc1 = (sPerpFiberD ^ intRedist2)
        '''''''''''''''''''''''''''''''''''''''''
        fbedeffCalc2 = 1 - fbedeffCalc1
        ' Efficiency is 1 minus total penetration, scaled to percent.
        dblEff = fbedeffCalc2 * 100.0
        FbedEffCalc = dblEff
    End Function
    ''' <summary>
    ''' Passes the form's print request straight on to the host.
    ''' </summary>
    Public Sub PrintReport(ByVal isPreview As Boolean) Handles MyMainForm.PrintEffReport
        RaiseEvent PrintEffReport(isPreview)
    End Sub
    ''' <summary>
    ''' Caption for the rate basis, chosen by slot 0's basic style: 13 and 14 have their own
    ''' captions, and all other styles use the tower-flow caption.
    ''' </summary>
    Private ReadOnly Property RateOption() As String
        Get
            Select Case m_EffPar.intBasicStyle(0)
                Case 13
                    RateOption = "Pad Design Gas Velocity"
                Case 14
                    RateOption = "Fixed Bed Design Velocity"
                Case Else
                    RateOption = "Tower design flow"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Dispatches the form's option and combo changes. intIndex names the control and intIndex2
    ''' carries its new selection.
    ''' </summary>
    Private Sub MyMainForm_OptChange(ByVal intIndex As Short, ByVal intIndex2 As Short) Handles MyMainForm.OptChange
        Dim intCount As Short
        Select Case intIndex
            Case 128
                ' A new process style clears all 20 diameter and cumulative-weight rows, records
                ' the selection and asks the host to recalculate. Nothing happens while the gate
                ' is closed or when the style is unchanged.
                If Not (m_EffPar.OldStyleIndex(m_EffPar.intProcessID) = intIndex2) And (m_isSavedEffCalc) Then
                    For intCount = 0 To 19
                        m_EffPar.DropDiaMic(intCount) = 0
                        m_EffPar.InletCumWt(intCount) = 0
                    Next
                    m_EffPar.intProcessIDFromSelection = intIndex2
                    m_isParameterChanged = True
                    RaiseEvent RefreshEfficiency()
                End If
            Case 129
                ' A new curve count copies the first curve's velocity into the new last curve and
                ' zeros every slot above it up to 10. CheckEffParGV then recounts and redraws the
                ' parametric rows.
                If (Not m_intSelectedGraphCurve = intIndex2) And (m_isSavedEffCalc) Then
                    m_EffPar.GVeloc(intIndex2) = m_EffPar.GVeloc(0)
                    For intCount = intIndex2 + 1 To 10
                        m_EffPar.GVeloc(intCount) = 0
                    Next
                    CheckEffParGV()
                End If
            Case 104
                RaiseEvent SetNewRates(False, False)
            Case 105
                RaiseEvent SetNewRates(True, False)
            Case 106
                RaiseEvent SetNewRates(False, True)
            ' Graph-type options: 130 and 174 restore the stored title and show the axis limits,
            ' 175 switches to the feed-grind title without limits, and 131 uses a fixed title.
            Case 130, 174
                MyMainForm.txtGraphTitle.Text = m_EffPar.strGraphTitle
                MyMainForm.fraGraphLimits.Visible = True
            Case 175
                MyMainForm.txtGraphTitle.Text = "Feed Grind"
                MyMainForm.fraGraphLimits.Visible = False
            Case 131
                MyMainForm.txtGraphTitle.Text = "Efficiency vs. Droplet Diameter "
                MyMainForm.fraGraphLimits.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Sets m_intSelectedGraphCurve to the highest GVeloc index from 10 down to 1 that holds a
    ''' positive velocity, or to 1 if none does. It then shows the parametric frame with velocity
    ''' rows 0 to that count and makes the last shown row repeat row 0.
    ''' </summary>
    Private Sub CheckEffParGV() Handles MyMainForm.RefreshParamFrame
        Dim intCount As Short
        m_intSelectedGraphCurve = 1
        ' Scans from index 10 downward. For example, GVeloc = 2, 3, 4, 0, ... stops at index 2, so
        ' two curves are selected; index 0 is never checked.
        For intCount = 0 To 9
            If m_EffPar.GVeloc(10 - intCount) > 0 Then
                m_intSelectedGraphCurve = 10 - intCount
                Exit For
            End If
        Next
        ' here we have to convert the Curve() array to the Combo selection index
        With MyMainForm.fraParametric
            .BringToFront()
            .Visible = True
        End With
        ' Closing the gate around the SelectedIndex change means the 129 branch of
        ' MyMainForm_OptChange ignores any OptChange this raises, so the combo does not re-enter
        ' this routine.
        m_isSavedEffCalc = False
        MyMainForm.cboCurves.SelectedIndex = m_intSelectedGraphCurve - 1
        m_isSavedEffCalc = True
        For intCount = 0 To 10
            If intCount <= m_intSelectedGraphCurve Then
                MyMainForm.lblCurveNo(intCount).Visible = True
                MyMainForm.txtCurVel(intCount).Visible = True
                MyMainForm.txtCurVel(intCount).Text = Format$(m_EffPar.GVeloc(intCount), C_STR_MIC_FORMAT)
                ' When more than one curve is selected, the last velocity box repeats the first,
                ' so the last curve plots at the same velocity as curve 0.
                If intCount = m_intSelectedGraphCurve And m_intSelectedGraphCurve > 0 Then  'first curve is uniform
                    MyMainForm.txtCurVel(intCount).Text = MyMainForm.txtCurVel(0).Text  'make this like the first and disable it
                End If
            Else
                MyMainForm.lblCurveNo(intCount).Visible = False
                MyMainForm.txtCurVel(intCount).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the edited process style, graph title, model flag and table back into the loading at
    ''' intLoadIndex. Only rows whose isDropDiaF or isInletCumWtF flag is set keep their values; all
    ''' other rows are stored as 0.
    ''' </summary>
    Public Sub SaveEffPar(ByRef Loading As QuanoTro.clsLoadings, ByVal intLoadIndex As Short)
        Dim intcount As Short
        With Loading
            ' Process styles are stored on the loading 1 higher than in OldStyleIndex.
            .intEffProcessType(intLoadIndex) = m_EffPar.OldStyleIndex(m_EffPar.intProcessID) + 1 ' Add 1 to convert to old style index
            .strGraphTitle(intLoadIndex, CNST_CONVERT_WT) = m_EffPar.strGraphTitle
            .isEffModel(intLoadIndex) = m_EffPar.isEffModel
            For intcount = 0 To 19
                If m_EffPar.isDropDiaF(intcount) Then
                    .DropDiaMic(intLoadIndex, intcount) = m_EffPar.DropDiaMic(intcount)
                Else
                    .DropDiaMic(intLoadIndex, intcount) = 0
                End If
                If m_EffPar.isInletCumWtF(intcount) Then
                    .InletCumWt(intLoadIndex, intcount) = m_EffPar.InletCumWt(intcount)
                Else
                    .InletCumWt(intLoadIndex, intcount) = 0
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Shows or hides one table row. The efficiency and outlet boxes also need
    ''' m_isRefreshVelocities, so in feed mode only the diameter and weight boxes appear.
    ''' </summary>
    Private Sub DisplayLabelsAndTextBoxes(ByVal intIndex As Short, Optional ByRef isVisible As Boolean = True)
        With MyMainForm
            .lblTable(intIndex).Visible = isVisible
            .txtDropDiameter(intIndex).Visible = isVisible
            .txtCumWeight(intIndex).Visible = isVisible
            .txtEfficiency(intIndex).Visible = isVisible And m_isRefreshVelocities
            .txtOutletWeight(intIndex).Visible = isVisible And m_isRefreshVelocities
        End With
    End Sub
    ''' <summary>
    ''' Fills a copy of the chart workbook with efficiency-versus-diameter points and formats its
    ''' scatter chart. Graph type 174 draws feed curves of one zone at design, minimum and maximum
    ''' rate. Type 131 draws one curve for each consecutive valid zone, up to five. Any other type
    ''' draws only the first zone. The basic style picks the model: 13 uses ChevEffCalc, 14 uses
    ''' FbedEffCalc, and the rest use DropEffCalc3.
    ''' </summary>
    Public Overloads Sub DisplayChart2(ByVal mLoading As QuanoTro.clsLoadings, ByVal mPadCalc As MeshPad, ByVal intFirstIndex As Short, ByVal intGraphType As Short, ByVal strGraphTitle As String, ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote, Optional ByVal isChevronCall As Boolean = False)

        Dim intOptCnt As Short
        Dim intPtsCnt As Short
        Dim intPtsCnt2 As Short
        Dim sngDropDia As Double
        Dim sngPerStep As Double
        Dim sngOutLetWt As Double
        Dim sngOutLetTemp As Double
        Dim sngCurVelFt As Double
        Dim sngVelocityValue As Double
        Dim sngEffParVar2(10) As Double
        Dim intIndexCnt As Short
        Dim intCalcMI As Short
        Dim intCurveCnt As Short
        Dim intDesignIndex As Short
        Dim isModCalc As Boolean
        Dim isFeedGraph As Boolean
        Dim ispoint1percent As Boolean
        Dim isParametric As Boolean
        Dim chtEfficiency As Excel.Chart
        Dim strSeriesRange As String
        Dim wrkBk As Excel.Workbook
        Dim strRange As String
        Dim strRange2 As String
        Dim intReport3 As Short
        Dim strExcelColumnLast As String
        Dim sngStrPinch As Double

        ' The culture is switched to C_LOCALE while cells are written and restored at the end. On
        ' Error Resume Next means the restore still runs when an Excel call fails.
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ChDir(mGlobalInfo.strKGDesignPath)
        ' From here on every failing statement is skipped, so a missing template or Excel error
        ' yields a partial chart rather than an exception.
        On Error Resume Next

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(C_LOCALE)
        If intGraphType = 174 Then
            isFeedGraph = True
        Else
            isFeedGraph = False
        End If
        intIndexCnt = intFirstIndex
        sngStrPinch = 0
        ' For the combined-zones graph, extends intIndexCnt over following zones while each is
        ' valid for its style and has a real design name; the first failing zone ends the scan.
        ' Styles other than 13, 14 and 15 neither extend nor stop it. Each style also sets a cap
        ' on the diameter axis: 100 for 13 (set only once), 5 for 14 and 20 for 15.
        If intGraphType = 131 Then
            For intOptCnt = intFirstIndex To intFirstIndex + 4
                Select Case m_EffPar.intBasicStyle(intOptCnt)
                    Case 13
                        If (mLoading.isValidLoad(intOptCnt, "") And (Not mLoading.strDesignName(intOptCnt) = C_STR_NAMES)) Then
                            intIndexCnt = intOptCnt
                            If sngStrPinch = 0 Then sngStrPinch = 100.0#
                        Else
                            Exit For
                        End If
                    Case 14
                        If (mLoading.isValidLoad(intOptCnt, C_STR_BED) And (Not mLoading.strDesignName(intOptCnt) = C_STR_NAMES)) Then
                            intIndexCnt = intOptCnt
                            sngStrPinch = 100.0# / 20
                        Else
                            Exit For
                        End If
                    Case 15
                        ' For style 15, a chevron call also accepts a zone that is valid under the
                        ' blank style name.
                        If ((mLoading.isValidLoad(intOptCnt, C_STR_SCRUBBER) Or (isChevronCall And (mLoading.isValidLoad(intOptCnt, "")))) And (Not mLoading.strDesignName(intOptCnt) = C_STR_NAMES)) Then
                            intIndexCnt = intOptCnt
                            sngStrPinch = 100.0# / 5.0
                        Else
                            Exit For
                        End If
                End Select
            Next
        End If
        ' Unless the user set the limit, the axis maximum is 1.2 times the largest MaxDiaAt100Mic
        ' among the plotted zones (slot 0 only for a feed graph). For example, 40 and 60 give 72,
        ' which a style 14 cap then cuts to 5.
        If m_isMaxDiaDefined = False Then
            If isFeedGraph = True Then
                m_sngMaxDiaAt100Mic = m_EffPar.MaxDiaAt100Mic(0) * 1.2
            Else
                m_sngMaxDiaAt100Mic = 0
                For intOptCnt = intFirstIndex To intIndexCnt
                    If m_sngMaxDiaAt100Mic < m_EffPar.MaxDiaAt100Mic(intOptCnt - intFirstIndex) * 1.2 Then
                        m_sngMaxDiaAt100Mic = m_EffPar.MaxDiaAt100Mic(intOptCnt - intFirstIndex) * 1.2
                    End If
                Next
            End If
            If sngStrPinch > 0 And m_sngMaxDiaAt100Mic > sngStrPinch Then
                m_sngMaxDiaAt100Mic = sngStrPinch
            End If
        End If
        ' The template is copied and only the copy is opened, so chart edits never change the
        ' template file.
        FileCopy(CurDir() & C_STR_XL_FILE, CurDir() & C_STR_XL_CHARTS)
        wrkBk = mUtType.OpenExcelNew(CurDir() & C_STR_XL_CHARTS)
        With wrkBk.Application
            .Sheets(C_STR_MAIN).Select()
            '  this is to not override the header info from Main by C_STR_XL_Chart sheet on user selected PLM print
            .Rows(C_INT_NUM_18).Select()
            .Selection.Font.Name = C_STR_ARIAL
            .Range(C_STR_R6).Value = C_INT_LIQUID_RATES_I_UG
            ' Slot 0's style decides whether this diameter cell is cleared; the style-specific
            ' branches below write their own values into it.
            If m_EffPar.intBasicStyle(0) <> 14 Then .Range(C_CELL_DIAMETER).Value = 0
            ' Feed graph: there is always a design curve. A minimum curve is added when the vapour
            ' or liquid minimum is strictly between 0 and 100 percent, and a maximum curve when
            ' either maximum exceeds 100 percent.
            If isFeedGraph = True Then
                ispoint1percent = False
                isParametric = False
                intCurveCnt = 1
                If (mLoading.pctMinLoadVap(intFirstIndex) > 0 And mLoading.pctMinLoadVap(intFirstIndex) < 100) Or (mLoading.pctMinLoadLiq(intFirstIndex) > 0 And mLoading.pctMinLoadLiq(intFirstIndex) < 100) Then
                    ispoint1percent = True
                    intCurveCnt = intCurveCnt + 1
                End If
                If (mLoading.pctMaxLoadVap(intFirstIndex) > 0 And mLoading.pctMaxLoadVap(intFirstIndex) > 100) Or (mLoading.pctMaxLoadLiq(intFirstIndex) > 0 And mLoading.pctMaxLoadLiq(intFirstIndex) > 100) Then
                    isParametric = True
                    intCurveCnt = intCurveCnt + 1
                End If
                strExcelColumnLast = C_STR_R_COMMA_SPACE_U & mLoading.strOptionName(intFirstIndex)
                .Range(C_CELL_B25).Value = strExcelColumnLast
                intPtsCnt = 0
                ' Each extra curve gets its own column header and a zero in the first data row, in
                ' the columns right after the first.
                If ispoint1percent = True Then
                    intPtsCnt = intPtsCnt + 1
                    strRange = mUtType.strExcelColName(intPtsCnt + 1) + C_STR_TWENTY_SEVEN
                    .Range(strRange).Value = C_STR_FIVE_PER
                    strRange = mUtType.strExcelColName(intPtsCnt + 1) + C_STR_TWENTY_EIGHT
                    .Range(strRange).Value = 0
                End If
                If isParametric = True Then
                    intPtsCnt = intPtsCnt + 1
                    strRange = mUtType.strExcelColName(intPtsCnt + 1) + C_STR_TWENTY_SEVEN
                    .Range(strRange).Value = C_STR_TEN_PER
                    strRange = mUtType.strExcelColName(intPtsCnt + 1) + C_STR_TWENTY_EIGHT
                    .Range(strRange).Value = 0
                End If
            Else
                ' Zone graph: one column per zone, headed with its option name. Style 14 leaves
                ' the starting cell empty because its branch writes the 0.01 micron efficiency
                ' there later.
                intCurveCnt = intIndexCnt - intFirstIndex + 1
                For intOptCnt = intFirstIndex To intIndexCnt
                    intPtsCnt = intOptCnt - intFirstIndex + 1
                    strExcelColumnLast = C_STR_R_COMMA_SPACE_U & mLoading.strOptionName(intOptCnt)
                    strRange = mUtType.strExcelColName(intPtsCnt) + C_STR_TWENTY_SEVEN
                    .Range(strRange).Value = strExcelColumnLast
                    If m_EffPar.intBasicStyle(0) <> 14 Then
                        strRange = mUtType.strExcelColName(intPtsCnt) + C_STR_TWENTY_EIGHT
                        .Range(strRange).Value = 0
                    End If
                Next
            End If
            ' Feed graph points. The design, minimum and maximum curves use the same device
            ' parameters of slot 0 and differ only in the rate ratio from rtVapRate.
            If isFeedGraph = True Then
                Select Case m_EffPar.intBasicStyle(0)
                    Case 13
                        .Range(C_CELL_DIAMETER).Value = 0.01
                        .Range(C_CELL_GAS_VELOCITY_FT_MIN_MAIN).Value = 0
                        If ispoint1percent Or isParametric Then
                            .Range(C_CELL_GAS_VELOCITY_FT_MIN_1).Value = 0
                        End If
                        If ispoint1percent And isParametric Then
                            .Range(C_STR_VELOCITY_FT_MIN_2).Value = 0
                        End If
                        ' Writes m_intNoPtsPerZone + 1 diameters starting at one step. For
                        ' example, a 50 micron limit and 25 points give steps of 2 and diameters 2
                        ' to 52 in rows 4 to 29.
                        For intReport3 = 2 To m_intNoPtsPerZone + 2
                            sngPerStep = m_sngMaxDiaAt100Mic / m_intNoPtsPerZone
                            sngDropDia = (intReport3 - 1) * sngPerStep
                            intPtsCnt2 = 0
                            For intPtsCnt = 0 To 2
                                ' Curves that are off are skipped, and intPtsCnt2 counts only
                                ' active ones, so the result columns stay next to each other. With
                                ' design and maximum active, the maximum curve lands in the second
                                ' column.
                                If intPtsCnt = 0 Or (intPtsCnt = 1 And ispoint1percent) Or (intPtsCnt = 2 And isParametric) Then
                                    Select Case intPtsCnt
                                        Case 0
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, False)
                                        Case 1
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, True, False)
                                        Case 2
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, True)
                                    End Select
                                    sngOutLetWt = ChevEffCalc(sngDropDia, m_EffPar.intDeviceID(0), m_EffPar.intWashOption(0), mLoading.VapVisc(intFirstIndex, ""), mLoading.LiqDensLbFt3(intFirstIndex, ""), m_EffPar.GasVelocityFtS(0) * sngVelocityValue)

                                    strRange = C_STR_B & Trim(Str(intReport3 + 2))
                                    intPtsCnt2 = intPtsCnt2 + 1
                                    strRange2 = mUtType.strExcelColName(intPtsCnt2) & Trim(Str(intReport3 + 2))
                                    .Range(strRange).Value = sngDropDia
                                    .Range(strRange2).Value = sngOutLetWt
                                End If
                            Next
                        Next
                    ' Style 14 first writes each active curve's efficiency at 0.01 micron into the
                    ' starting row, then one more diameter than the other styles, starting one row
                    ' higher.
                    Case 14
                        .Range(C_CELL_GAS_VELOCITY_FT_MIN_MAIN).Value = 0.01
                        intPtsCnt2 = 0
                        intCalcMI = 0
                        For intPtsCnt = 0 To 2
                            If intPtsCnt = 0 Or (intPtsCnt = 1 And ispoint1percent) Or (intPtsCnt = 2 And isParametric) Then
                                Select Case intPtsCnt
                                    Case 0
                                        sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, False)
                                    Case 1
                                        sngVelocityValue = mLoading.rtVapRate(intFirstIndex, True, False)
                                    Case 2
                                        sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, True)
                                End Select

                                ' All fiber-bed inputs come from slot 0; only the velocity changes
                                ' with the rate ratio.
                                sngOutLetWt = FbedEffCalc(0.01, mLoading.VapVisc(intFirstIndex, C_STR_BED), m_EffPar.GasVelocityFtS(intCalcMI) * sngVelocityValue, m_EffPar.FiberDia(intCalcMI), mLoading.VapTemperatureF(intFirstIndex), mLoading.PressurePsia(intFirstIndex) / 14.697236, mLoading.VapDensLbFt3(intFirstIndex, C_STR_BED), mLoading.LiqDensLbFt3(intFirstIndex, C_STR_BED), m_EffPar.BedThicknessIn(intCalcMI), m_EffPar.BedDensity(intCalcMI), isEffD(EffPar, intCalcMI), m_EffPar.intDeviceID(intCalcMI))
                                intPtsCnt2 = intPtsCnt2 + 1

                                strRange2 = mUtType.strExcelColName(intPtsCnt2) & C_STR_TWENTY_EIGHT

                                .Range(strRange2).Value = sngOutLetWt
                            End If
                        Next
                        ' Runs to m_intNoPtsPerZone + 3 and writes to row intReport3 + 1. With 25
                        ' points this also ends at row 29, the last row of the series range.
                        For intReport3 = 2 To m_intNoPtsPerZone + 3

                            sngPerStep = m_sngMaxDiaAt100Mic / m_intNoPtsPerZone
                            sngDropDia = (intReport3 - 1) * sngPerStep

                            intPtsCnt2 = 0
                            For intPtsCnt = 0 To 2
                                If intPtsCnt = 0 Or (intPtsCnt = 1 And ispoint1percent) Or (intPtsCnt = 2 And isParametric) Then
                                    Select Case intPtsCnt
                                        Case 0
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, False)
                                        Case 1
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, True, False)
                                        Case 2
                                            sngVelocityValue = mLoading.rtVapRate(intFirstIndex, False, True)
                                    End Select
                                    sngOutLetWt = FbedEffCalc(sngDropDia, mLoading.VapVisc(intFirstIndex, C_STR_BED), m_EffPar.GasVelocityFtS(intCalcMI) * sngVelocityValue, m_EffPar.FiberDia(intCalcMI), mLoading.VapTemperatureF(intFirstIndex), mLoading.PressurePsia(intFirstIndex) / 14.697236, mLoading.VapDensLbFt3(intFirstIndex, C_STR_BED), mLoading.LiqDensLbFt3(intFirstIndex, C_STR_BED), m_EffPar.BedThicknessIn(intCalcMI), m_EffPar.BedDensity(intCalcMI), isEffD(EffPar, intCalcMI), m_EffPar.intDeviceID(intCalcMI))
                                    strRange = C_STR_B & Trim(Str(intReport3 + 1))
                                    intPtsCnt2 = intPtsCnt2 + 1
                                    strRange2 = mUtType.strExcelColName(intPtsCnt2) & Trim(Str(intReport3 + 1))
                                    .Range(strRange).Value = sngDropDia
                                    .Range(strRange2).Value = sngOutLetWt
                                End If
                            Next
                        Next
                    ' Style 15 uses the mesh-pad model. For a chevron call, slot 0 of mPadCalc is
                    ' loaded from m_EffPar and used as the design; otherwise the design is looked
                    ' up by the zone's design name.
                    Case 15
                        .Range(C_CELL_DIAMETER).Value = 0.01
                        'the following code sets the Mesh Design to be used instead of the one set in the event that we are recalculating
                        ' from a print of existing pads that do not have a design but have custom values.

                        If isChevronCall Then
                            intDesignIndex = 0
                            mPadCalc.intDeviceIDx(0) = m_EffPar.intDeviceID(0)
                            mPadCalc.MeshThicknessIn(0) = m_EffPar.MeshThicknessIn(0)
                            sngCurVelFt = m_EffPar.GasVelocityFtS(0)
                        Else
                            intDesignIndex = mPadCalc.GetDesignIndex(mLoading.strDesignName(intFirstIndex))
                        End If
                        intPtsCnt2 = 0
                        intCalcMI = 0
                        ' isModCalc makes DropEffCalc take the pad's design velocity instead of
                        ' deriving one from the loading's flow and tower area. This happens for
                        ' chevron calls and for zones without a set area.
                        isModCalc = (isChevronCall) Or (Not (mLoading.isAreaSet(intFirstIndex)))
                        For intPtsCnt = 0 To 2
                            ' sngEffParVar2 keeps the last plotted value of each curve for the
                            ' smoothing below; it is reset here and the 0.01 micron result is not
                            ' stored in it.
                            sngEffParVar2(intPtsCnt) = 0
                            If intPtsCnt = 0 Or (intPtsCnt = 1 And ispoint1percent) Or (intPtsCnt = 2 And isParametric) Then
                                If isChevronCall Then
                                    ' For chevron calls, the pad design velocity is set to the
                                    ' base velocity times this curve's rate ratio before each
                                    ' calculation.
                                    mPadCalc.DesignVelocityFtS(0) = sngCurVelFt * mLoading.rtVapRate(intFirstIndex, intPtsCnt = 1, intPtsCnt = 2)
                                End If
                                intCalcMI = 0
                                sngOutLetWt = DropEffCalc3(mLoading, mPadCalc, intFirstIndex, intDesignIndex, 0.01, m_EffPar.CorrFactor(intCalcMI), intPtsCnt = 1, intPtsCnt = 2, isModCalc)
                                intPtsCnt2 = intPtsCnt2 + 1
                                strRange2 = mUtType.strExcelColName(intPtsCnt2) & C_STR_PAR_VAR_2_MAIN
                                .Range(strRange2).Value = sngOutLetWt
                            End If
                        Next
                        For intReport3 = 2 To m_intNoPtsPerZone + 2
                            sngPerStep = m_sngMaxDiaAt100Mic / m_intNoPtsPerZone
                            sngDropDia = (intReport3 - 1) * sngPerStep
                            intPtsCnt2 = 0
                            For intPtsCnt = 0 To 2
                                If isChevronCall Then
                                    mPadCalc.DesignVelocityFtS(0) = sngCurVelFt * mLoading.rtVapRate(intFirstIndex, intPtsCnt = 1, intPtsCnt = 2)
                                End If
                                If intPtsCnt = 0 Or (intPtsCnt = 1 And ispoint1percent) Or (intPtsCnt = 2 And isParametric) Then
                                    sngOutLetWt = DropEffCalc3(mLoading, mPadCalc, intFirstIndex, intDesignIndex, sngDropDia, m_EffPar.CorrFactor(intCalcMI), intPtsCnt = 1, intPtsCnt = 2, isModCalc)
                                    ' For devices 12 and 36, a point may not exceed (current +
                                    ' 2*previous)/3. For example, a previous 60 and a current 90
                                    ' plot as 70. On the first diameter the stored value is 0, so
                                    ' the point is cut to a third of itself.
                                    If m_EffPar.intDeviceID(intCalcMI) = 12 Or m_EffPar.intDeviceID(intCalcMI) = 36 Then
                                        sngOutLetTemp = (sngOutLetWt + sngEffParVar2(intPtsCnt) * 2) / 3
                                        If sngOutLetWt > sngOutLetTemp Then sngOutLetWt = sngOutLetTemp
                                    End If
                                    sngEffParVar2(intPtsCnt) = sngOutLetWt
                                    strRange = C_STR_B & Trim(Str(intReport3 + 2))
                                    intPtsCnt2 = intPtsCnt2 + 1
                                    strRange2 = mUtType.strExcelColName(intPtsCnt2) & Trim(Str(intReport3 + 2))
                                    .Range(strRange).Value = sngDropDia
                                    .Range(strRange2).Value = sngOutLetWt
                                End If
                            Next
                        Next
                End Select
            Else
                ' Zone graph with fiber beds: each zone uses its own slot of m_EffPar and the rate
                ' mode from m_isMin/m_isMax. It writes the 0.01 micron value first and then the
                ' same extra row as the feed case.
                If m_EffPar.intBasicStyle(0) = 14 Then
                    .Range(C_CELL_GAS_VELOCITY_FT_MIN_MAIN).Value = 0.01
                    For intOptCnt = intFirstIndex To intIndexCnt
                        intCalcMI = intOptCnt - intFirstIndex
                        sngOutLetWt = FbedEffCalc(0.01, mLoading.VapVisc(intOptCnt, C_STR_BED), m_EffPar.GasVelocityFtS(intCalcMI) * mLoading.rtVapRate(intOptCnt, m_isMin, m_isMax), m_EffPar.FiberDia(intCalcMI), mLoading.VapTemperatureF(intOptCnt), mLoading.PressurePsia(intOptCnt) / 14.697236, mLoading.VapDensLbFt3(intOptCnt, C_STR_BED), mLoading.LiqDensLbFt3(intOptCnt, C_STR_BED), m_EffPar.BedThicknessIn(intCalcMI), m_EffPar.BedDensity(intCalcMI), isEffD(EffPar, intCalcMI), m_EffPar.intDeviceID(intCalcMI))
                        strRange2 = mUtType.strExcelColName(intCalcMI + 1) & C_STR_TWENTY_EIGHT

                        .Range(strRange2).Value = sngOutLetWt
                    Next

                    For intReport3 = 2 To m_intNoPtsPerZone + 3

                        sngPerStep = m_sngMaxDiaAt100Mic / m_intNoPtsPerZone
                        sngDropDia = (intReport3 - 1) * sngPerStep

                        For intOptCnt = intFirstIndex To intIndexCnt
                            intCalcMI = intOptCnt - intFirstIndex
                            sngOutLetWt = FbedEffCalc(sngDropDia, mLoading.VapVisc(intOptCnt, C_STR_BED), m_EffPar.GasVelocityFtS(intCalcMI) * mLoading.rtVapRate(intOptCnt, m_isMin, m_isMax), m_EffPar.FiberDia(intCalcMI), mLoading.VapTemperatureF(intOptCnt), mLoading.PressurePsia(intOptCnt) / 14.697236, mLoading.VapDensLbFt3(intOptCnt, C_STR_BED), mLoading.LiqDensLbFt3(intOptCnt, C_STR_BED), m_EffPar.BedThicknessIn(intCalcMI), m_EffPar.BedDensity(intCalcMI), isEffD(EffPar, intCalcMI), m_EffPar.intDeviceID(intCalcMI))
                            strRange = C_STR_B & Trim(Str(intReport3 + 1))
                            strRange2 = mUtType.strExcelColName(intCalcMI + 1) & Trim(Str(intReport3 + 1))

                            .Range(strRange).Value = sngDropDia
                            .Range(strRange2).Value = sngOutLetWt

                        Next

                    Next
                Else

                    ' Zone graph for all other styles: style 13 zones start at 0 and use
                    ' ChevEffCalc, the rest use DropEffCalc3 from 0.01 micron.
                    .Range(C_CELL_DIAMETER).Value = 0.01
                    .Range(C_CELL_GAS_VELOCITY_FT_MIN_MAIN).Value = 0

                    For intOptCnt = intFirstIndex To intIndexCnt
                        intCalcMI = intOptCnt - intFirstIndex
                        sngEffParVar2(intCalcMI) = 0
                        strRange2 = mUtType.strExcelColName(intCalcMI + 1) & C_STR_PAR_VAR_2_MAIN
                        If m_EffPar.intBasicStyle(intCalcMI) = 13 Then
                            .Range(strRange2).Value = 0
                        Else
                            ' In chevron mode every zone reuses pad slot 0, so the zone's device,
                            ' thickness and velocity must be copied in right before its
                            ' calculation.
                            If isChevronCall Then
                                intDesignIndex = 0
                                mPadCalc.intDeviceIDx(0) = m_EffPar.intDeviceID(intCalcMI)
                                mPadCalc.MeshThicknessIn(0) = m_EffPar.MeshThicknessIn(intCalcMI)
                                mPadCalc.DesignVelocityFtS(0) = m_EffPar.GasVelocityFtS(intCalcMI)
                                sngCurVelFt = mPadCalc.DesignVelocityFtS(0)
                            Else
                                intDesignIndex = mPadCalc.GetDesignIndex(mLoading.strDesignName(intOptCnt))
                            End If
                            If isChevronCall Then
                                isModCalc = isChevronCall
                            Else
                                isModCalc = (Not (mLoading.isAreaSet(intOptCnt)))
                            End If
                            sngOutLetWt = DropEffCalc3(mLoading, mPadCalc, intOptCnt, intDesignIndex, 0.01, m_EffPar.CorrFactor(intCalcMI), m_isMin, m_isMax, isModCalc)
                            .Range(strRange2).Value = sngOutLetWt
                        End If
                    Next
                    ' The same diameter grid as the feed case, rows intReport3 + 2, with one
                    ' column per zone.
                    For intReport3 = 2 To m_intNoPtsPerZone + 2

                        sngPerStep = m_sngMaxDiaAt100Mic / m_intNoPtsPerZone
                        sngDropDia = (intReport3 - 1) * sngPerStep

                        For intOptCnt = intFirstIndex To intIndexCnt
                            intCalcMI = intOptCnt - intFirstIndex
                            If m_EffPar.intBasicStyle(intCalcMI) = 13 Then
                                sngOutLetWt = ChevEffCalc(sngDropDia, m_EffPar.intDeviceID(intCalcMI), m_EffPar.intWashOption(intCalcMI), mLoading.VapVisc(intOptCnt, ""), mLoading.LiqDensLbFt3(intOptCnt, ""), m_EffPar.GasVelocityFtS(intCalcMI) * mLoading.rtVapRate(intOptCnt, m_isMin, m_isMax))

                                strRange = C_STR_B & Trim(Str(intReport3 + 2))
                                strRange2 = mUtType.strExcelColName(intCalcMI + 1) & Trim(Str(intReport3 + 2))

                                .Range(strRange).Value = sngDropDia
                                .Range(strRange2).Value = sngOutLetWt

                            Else
                                If isChevronCall Then
                                    intDesignIndex = 0
                                    mPadCalc.intDeviceIDx(0) = m_EffPar.intDeviceID(intCalcMI)
                                    mPadCalc.MeshThicknessIn(0) = m_EffPar.MeshThicknessIn(intCalcMI)
                                    mPadCalc.DesignVelocityFtS(0) = m_EffPar.GasVelocityFtS(intCalcMI)
                                    sngCurVelFt = mPadCalc.DesignVelocityFtS(0)
                                Else
                                    intDesignIndex = mPadCalc.GetDesignIndex(mLoading.strDesignName(intOptCnt))
                                End If
                                If isChevronCall Then
                                    isModCalc = isChevronCall
                                Else
                                    isModCalc = (Not (mLoading.isAreaSet(intOptCnt)))
                                End If
                                sngOutLetWt = DropEffCalc3(mLoading, mPadCalc, intOptCnt, intDesignIndex, sngDropDia, m_EffPar.CorrFactor(intCalcMI), m_isMin, m_isMax, isModCalc)
                                ' Same two-thirds smoothing as in the feed branch, tracked per
                                ' zone in sngEffParVar2.
                                If m_EffPar.intDeviceID(intCalcMI) = 12 Or m_EffPar.intDeviceID(intCalcMI) = 36 Then
                                    sngOutLetTemp = (sngOutLetWt + sngEffParVar2(intCalcMI) * 2) / 3
                                    If sngOutLetWt > sngOutLetTemp Then sngOutLetWt = sngOutLetTemp
                                End If
                                sngEffParVar2(intCalcMI) = sngOutLetWt
                                strRange = C_STR_B & Trim(Str(intReport3 + 2))
                                strRange2 = mUtType.strExcelColName(intCalcMI + 1) & Trim(Str(intReport3 + 2))

                                .Range(strRange).Value = sngDropDia
                                .Range(strRange2).Value = sngOutLetWt

                            End If
                        Next

                    Next
                End If
            End If
            .Sheets(C_STR_XL_EFF_SHEET).Select()

        End With
        ' The template's efficiency sheet holds the active chart. It is turned into a smoothed
        ' scatter over the Main sheet range from C_STR_A25 to the last curve column.
        chtEfficiency = wrkBk.Application.ActiveChart
        chtEfficiency.ChartType = Excel.XlChartType.xlXYScatterSmooth
        ' The range ends at row m_intNoPtsPerZone + 4, which is 29 for 25 points, the last row the
        ' loops write.
        strSeriesRange = C_STR_A25 & mUtType.strExcelColName(intCurveCnt) & Trim(Str(m_intNoPtsPerZone + 4))
        chtEfficiency.SetSourceData(wrkBk.Application.Sheets(C_STR_MAIN).Range(strSeriesRange), Excel.XlRowCol.xlColumns)
        chtEfficiency.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
        chtEfficiency.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = C_STR_DROPLET_DIAMETER_AXIS_TITLE
        chtEfficiency.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
        chtEfficiency.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = C_STR_EFFICIENCY_PERCENTS
        chtEfficiency = Nothing

        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary)
            .HasMajorGridlines = True
            .HasMinorGridlines = False
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary)
            .HasMajorGridlines = True
            .HasMinorGridlines = False
        End With
        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Select()

        With wrkBk.Application.Selection.Font
            .Name = C_STR_ARIAL
            .Size = 12
        End With
        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Select()
        With wrkBk.Application.Selection.Font
            .Name = C_STR_ARIAL
            .Size = 12
        End With

        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).Select()

        With wrkBk.Application.Selection.Border
            .Weight = Excel.XlBorderWeight.xlHairline
            .LineStyle = Excel.Constants.xlAutomatic
        End With
        With wrkBk.Application.Selection
            .MajorTickMark = Excel.Constants.xlOutside
            .MinorTickMark = Excel.Constants.xlNone
            .TickLabelPosition = Excel.Constants.xlNextToAxis
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary)
            ' The X axis runs from 0 to the computed or user-set diameter limit, so points written
            ' past it, such as 52 on a 50 limit, fall outside the plot.
            .MinimumScale = 0
            .MaximumScale = m_sngMaxDiaAt100Mic
            .MinorUnitIsAuto = True
            .MajorUnitIsAuto = True
            .Crosses = Excel.Constants.xlAutomatic
            .ReversePlotOrder = False
            .ScaleType = Excel.XlScaleType.xlScaleLinear
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary)

            ' The Y axis runs from the minimum efficiency to 100, and the X axis crosses at that
            ' minimum so it sits at the bottom edge.
            If m_isMinEffDefined = False Then m_sngMinEff = 0

            .MinimumScale = m_sngMinEff
            .MaximumScale = 100.0
            .MinorUnitIsAuto = True
            .MajorUnitIsAuto = True
            .Crosses = Excel.Constants.xlCustom
            .CrossesAt = .MinimumScale
            .ReversePlotOrder = False
            .ScaleType = Excel.XlScaleType.xlScaleLinear
        End With
        ' Each series gets a medium line with no markers. Series 1 to 5 get fixed colours; any
        ' later series keeps Excel's colour.
        For intOptCnt = 1 To intCurveCnt
            wrkBk.Application.ActiveChart.SeriesCollection(intOptCnt).Select()
            With wrkBk.Application.Selection.Border
                .Weight = Excel.XlBorderWeight.xlMedium
                .LineStyle = Excel.XlLineStyle.xlContinuous

                Select Case intOptCnt
                    Case 1
                        .ColorIndex = 1
                    Case 2
                        .ColorIndex = 5
                    Case 3
                        .ColorIndex = 3
                    Case 4
                        .ColorIndex = 10
                    Case 5
                        .ColorIndex = 30
                End Select
            End With
            With wrkBk.Application.Selection
                .MarkerBackgroundColorIndex = Excel.Constants.xlAutomatic
                .MarkerForegroundColorIndex = Excel.Constants.xlAutomatic
                .MarkerStyle = Excel.Constants.xlNone
                .Smooth = True
                .MarkerSize = 5
                .Shadow = False
            End With
        Next
        mUtType.MakeChartHeader(wrkBk, strGraphTitle, C_STR_EXCEL_EFF_SHEET, mGlobalInfo, pQuote, mLoading.ZoneName(intFirstIndex), mLoading.Description(intFirstIndex), False)
        With wrkBk.Application
            .ActiveChart.ChartArea.Select()
            ' Several curves put the legend on the right; a single curve puts it at the bottom
            ' with a heavier border.
            If intCurveCnt > 1 Then
                .ActiveChart.Legend.Select()
                .Selection.Position = Excel.Constants.xlRight

            Else
                .ActiveChart.Legend.Select()
                .Selection.Position = Excel.Constants.xlBottom
                .Selection.Border.Weight = 5.0
            End If
            .ActiveChart.ChartArea.Select()
            ' Toggles full screen, then maximises and shows Excel, so the finished chart opens in
            ' front of the user.
            .DisplayFullScreen = True
            .DisplayFullScreen = False
            .ActiveWindow.WindowState = Excel.XlWindowState.xlMaximized
            .Visible = True
        End With
        ' Drops this routine's and the helper's Excel references once the workbook is shown.
        wrkBk = Nothing
        mUtType.mExcel = Nothing
        mUtType.mExcel1 = Nothing
        System.Threading.Thread.CurrentThread.CurrentCulture = oldCI

    End Sub
    ''' <summary>
    ''' The wait cursor covers the whole chart build, because the host handles DisplayGraph before
    ''' RaiseEvent returns.
    ''' </summary>
    Private Sub MyMainForm_DisplayGraph(ByVal intGraphType As Short) Handles MyMainForm.DisplayGraph
        MyMainForm.Cursor = Cursors.WaitCursor
        RaiseEvent DisplayGraph(intGraphType, MyMainForm.txtGraphTitle.Text)
        MyMainForm.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Chooses the chart builder: type 130 goes to DisplayChart2 unless the form is in feed mode,
    ''' where the feed display is used. Type 132 draws the parametric velocity curves, and all other
    ''' types go to DisplayChart2.
    ''' </summary>
    Public Overloads Sub DisplayEfficiencyGraph(ByVal mLoading As QuanoTro.clsLoadings, ByVal mPadCalc As MeshPad, ByVal intFirstIndex As Short, ByVal intGraphType As Short, ByVal strGraphTitle As String, ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote, Optional ByVal isChevronCall As Boolean = False)
        Select Case intGraphType
            Case 130
                If m_isRefreshVelocities Then
                    DisplayChart2(mLoading, mPadCalc, intFirstIndex, intGraphType, strGraphTitle, mGlobalInfo, pQuote, isChevronCall)
                Else
                    DisplayTheFeed(mGlobalInfo, pQuote, mLoading.ZoneName(intFirstIndex), mLoading.Description(intFirstIndex))
                End If
            Case 132
                DisplayFGDGraph(m_strKGDesignPath, mLoading, intFirstIndex, mGlobalInfo, pQuote)
            Case Else
                DisplayChart2(mLoading, mPadCalc, intFirstIndex, intGraphType, strGraphTitle, mGlobalInfo, pQuote, isChevronCall)
        End Select
    End Sub

    ''' <summary>
    ''' Offers to save when parameters changed outside feed mode, then either marks the form for
    ''' re-creation or only hides it for reuse.
    ''' </summary>
    Private Sub MyMainForm_ExitEfficiency(ByVal isSaveChanges As Boolean) Handles MyMainForm.ExitEfficiency
        If (m_isParameterChanged = True) And (Not m_isFeedGraph) Then
            If MsgBox(C_STR_SAVE_EFF_CALC_MSG, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                RaiseEvent SaveEffData(-1)
                m_isParameterChanged = False
            End If
        End If
        ' Clearing m_isMIdownloaded makes the next InitializeEfficiencyForm build a new form and
        ' quote; the hide path keeps the existing ones.
        If isSaveChanges Then
            m_isMIdownloaded = False
        Else
            MyMainForm.Hide()
        End If
    End Sub
    ''' <summary>
    ''' The host reads and replaces the whole parameter set through this property. The chart
    ''' builders pass it to isEffD.
    ''' </summary>
    Public Property EffPar() As EfficParam
        Get
            EffPar = m_EffPar
        End Get
        Set(ByVal Value As EfficParam)
            m_EffPar = Value
        End Set
    End Property

    ''' <summary>
    ''' Plots one ChevEffCalc curve per parametric velocity, 1 to m_intSelectedGraphCurve, for slot
    ''' 0's device and wash option. Velocities are read as text from the form, and points go into a
    ''' copy of the chart workbook. The diameter limit comes from m_sngMaxDiaAt100Mic as left by
    ''' earlier calls or user input.
    ''' </summary>
    Public Overloads Sub DisplayFGDGraph(ByVal strKGDesignPath As String, ByVal mLoading As QuanoTro.clsLoadings, ByVal intLoadIndex As Short, ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote)
        Dim sngCurVelFt As Double
        Dim intOptCnt As Short
        Dim intPtsCnt As Short
        Dim sngPerStep As Double
        Dim sngDropDia As Double
        Dim sngOutLetWt As Double
        Dim strExcelColumn As String = ""
        Dim chtFg As Excel.Chart
        Dim strSeriesRange As String
        Dim wrkBk As Excel.Workbook
        Dim strRange As String
        Dim strSampleEffYTitle As String

        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(C_LOCALE)

        ChDir(strKGDesignPath)
        On Error Resume Next
        FileCopy(CurDir() & C_STR_XL_FILE, CurDir() & C_STR_XL_CHARTS)
        wrkBk = mUtType.OpenExcelNew(CurDir() & C_STR_XL_CHARTS)

        Dim objApp As Excel.Application
        objApp = wrkBk.Application
        objApp.Sheets(C_STR_MAIN).Select()
        objApp.Range(C_STR_R6).Value = C_INT_LIQUID_RATES_I_UG
        objApp.Range(C_CELL_DIAMETER).Value = 0

        ' Each curve's header joins the velocity text with the unit label, so the legend shows
        ' what the user typed.
        For intOptCnt = 1 To m_intSelectedGraphCurve
            strExcelColumn = mUtType.strExcelColName(intOptCnt)
            strSeriesRange = strExcelColumn & C_STR_TWENTY_SEVEN
            strRange = strExcelColumn & C_STR_TWENTY_EIGHT
            objApp.Range(strSeriesRange).Value = MyMainForm.txtCurVel(intOptCnt).Text & C_STR_SPACE_U & MyMainForm.lblVelocUnit.Text
            objApp.Range(strRange).Value = 0
            sngCurVelFt = Val(MyMainForm.txtCurVel(intOptCnt).Text)
            ' When the label shows the metric velocity unit, the value is divided by 0.3048 so
            ' ChevEffCalc receives feet per second. For example, 2 gives about 6.56.
            If MyMainForm.lblVelocUnit.Text = C_STR_M_PER_SEC Then
                sngCurVelFt = sngCurVelFt / 0.3048
            End If

            ' A fixed 101 points per curve. A 50 micron limit gives steps of 0.5 and diameters 0.5
            ' to 50.5 in rows 3 to 103.
            For intPtsCnt = 2 To 102
                sngPerStep = m_sngMaxDiaAt100Mic / 100
                sngDropDia = (intPtsCnt - 1) * sngPerStep
                ' The diameter column is written only during the first curve; later curves share
                ' it.
                If intOptCnt = 1 Then
                    strRange = C_STR_B & Trim$(Str$(intPtsCnt + 1))
                    objApp.Range(strRange).Value = Format$(sngDropDia, C_STR_EXCEL_DROP_DIA_FORMAT)
                End If
                ' Values are written as formatted text with C_STR_EXCEL_DROP_DIA_FORMAT, not as
                ' raw numbers.
                sngOutLetWt = ChevEffCalc(sngDropDia, m_EffPar.intDeviceID(0), m_EffPar.intWashOption(0), mLoading.VapVisc(intLoadIndex, ""), mLoading.LiqDensLbFt3(intLoadIndex, ""), sngCurVelFt)

                strRange = strExcelColumn & Trim$(Str$(intPtsCnt + 1))
                objApp.Range(strRange).Value = Format$(sngOutLetWt, C_STR_EXCEL_DROP_DIA_FORMAT)
            Next
        Next

        objApp.Sheets(C_STR_XL_EFF_SHEET).Select()
        objApp = Nothing
        ' The series range runs from the fixed start in C_STR_GRAPH_TITLE_MIC to the last curve
        ' column.
        strSeriesRange = C_STR_GRAPH_TITLE_MIC + strExcelColumn + C_STR_GRAPH_TITLE_MIC_EFF
        chtFg = wrkBk.Application.ActiveChart
        chtFg.ChartType = Excel.XlChartType.xlXYScatterSmooth
        chtFg.SetSourceData(wrkBk.Application.Sheets(C_STR_MAIN).Range(strSeriesRange), Excel.XlRowCol.xlColumns)
        chtFg.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
        chtFg.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = C_STR_DROPLET_DIAMETER_AXIS_TITLE
        chtFg.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
        strSampleEffYTitle = MyMainForm.lblElimType.Text & " Efficiency [%]"
        chtFg.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strSampleEffYTitle
        chtFg = Nothing
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary)
            .HasMajorGridlines = True
            .HasMinorGridlines = False
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary)
            .HasMajorGridlines = True
            .HasMinorGridlines = False
        End With
        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Select()

        With wrkBk.Application.Selection.Font
            .Name = C_STR_ARIAL
            .Size = 12
        End With
        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Select()
        With wrkBk.Application.Selection.Font
            .Name = C_STR_ARIAL
            .Size = 12
        End With

        wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).Select()

        With wrkBk.Application.Selection.Border
            .Weight = Excel.XlBorderWeight.xlHairline
            .LineStyle = Excel.Constants.xlAutomatic
        End With
        With wrkBk.Application.Selection
            .MajorTickMark = Excel.Constants.xlOutside
            .MinorTickMark = Excel.Constants.xlNone
            .TickLabelPosition = Excel.Constants.xlNextToAxis
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary)
            .MinimumScale = 0
            .MaximumScale = m_sngMaxDiaAt100Mic
            .MinorUnitIsAuto = True
            .MajorUnitIsAuto = True
            .Crosses = Excel.Constants.xlAutomatic
            .ReversePlotOrder = False
            .ScaleType = Excel.XlScaleType.xlScaleLinear
        End With
        With wrkBk.Application.ActiveChart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary)

            If m_isMinEffDefined = False Then m_sngMinEff = 0

            .MinimumScale = m_sngMinEff
            .MaximumScale = 100.0
            .MinorUnitIsAuto = True
            .MajorUnitIsAuto = True
            .Crosses = Excel.Constants.xlCustom
            .CrossesAt = .MinimumScale
            .ReversePlotOrder = False
            .ScaleType = Excel.XlScaleType.xlScaleLinear
        End With
        For intOptCnt = 1 To m_intSelectedGraphCurve
            wrkBk.Application.ActiveChart.SeriesCollection(intOptCnt).Select()
            With wrkBk.Application.Selection.Border
                .Weight = Excel.XlBorderWeight.xlMedium
                .LineStyle = Excel.XlLineStyle.xlContinuous

                Select Case intOptCnt
                    Case 1
                        .ColorIndex = 1
                    Case 2
                        .ColorIndex = 5
                    Case 3
                        .ColorIndex = 3
                    Case 4
                        .ColorIndex = 10
                    Case 5
                        .ColorIndex = 30
                End Select
            End With
            With wrkBk.Application.Selection
                .MarkerBackgroundColorIndex = Excel.Constants.xlAutomatic
                .MarkerForegroundColorIndex = Excel.Constants.xlAutomatic
                .MarkerStyle = Excel.Constants.xlNone
                .Smooth = True
                .MarkerSize = 5
                .Shadow = False
            End With
        Next
        mUtType.MakeChartHeader(wrkBk, C_STR_GRAPH_TITLE, C_STR_EXCEL_EFF_SHEET, mGlobalInfo, pQuote, mLoading.ZoneName(intLoadIndex), mLoading.Description(intLoadIndex), False)
        With wrkBk.Application
            .ActiveChart.ChartArea.Select()
            .ActiveChart.Legend.Select()
            .Selection.Position = Excel.Constants.xlRight
            .ActiveChart.ChartArea.Select()
            .DisplayFullScreen = True
            .DisplayFullScreen = False
            .ActiveWindow.WindowState = Excel.XlWindowState.xlMaximized
            .Visible = True
        End With
        wrkBk = Nothing
        mUtType.mExcel = Nothing
        mUtType.mExcel1 = Nothing
        System.Threading.Thread.CurrentThread.CurrentCulture = oldCI

    End Sub

    ''' <summary>
    ''' Handles the form's field events. Field 71 applies edited values, field 72 passes key presses
    ''' to vbKeyPrs, and field 73 moves focus between the table, graph-limit and velocity boxes.
    ''' intValueIndex names the box and intGridIndex its row.
    ''' </summary>
    Private Sub MyMainForm_LoadFieldAction(ByVal intFieldIndex As Short, ByVal intValueIndex As Short, ByVal intGridIndex As Short, ByVal intGrid2ndIndex As Short) Handles MyMainForm.LoadFieldAction
        With MyMainForm
            Select Case intFieldIndex
                Case 71
                    Select Case intValueIndex
                        ' A diameter edit is applied only after m_isControlChanged is set and the
                        ' value really differs; the host is then asked to recalculate.
                        Case 13  'drop-size when changed, needs to be relocated to the appropriate spot
                            If (m_isControlChanged) Then
                                If (Not m_EffPar.DropDiaMic(intGridIndex) = Val(.txtDropDiameter(intGridIndex).Text)) Then
                                    m_EffPar.DropDiaMic(intGridIndex) = Val(.txtDropDiameter(intGridIndex).Text)
                                    m_isParameterChanged = True
                                    RaiseEvent RefreshEfficiency()
                                End If
                            End If
                        Case 79 'cumulative weight%
                            If (m_isControlChanged) Then
                                If (Not m_EffPar.InletCumWt(intGridIndex) = Val(.txtCumWeight(intGridIndex).Text)) Then
                                    m_EffPar.InletCumWt(intGridIndex) = Val(.txtCumWeight(intGridIndex).Text)
                                    m_isParameterChanged = True
                                    RaiseEvent RefreshEfficiency()
                                End If
                            End If
                        ' A typed axis limit is marked as user-defined, so DisplayChart2 keeps it
                        ' instead of recomputing it.
                        Case 80
                            m_sngMaxDiaAt100Mic = Val(.txtMaxX.Text)
                            m_isMaxDiaDefined = True
                        Case 81
                            m_sngMinEff = Val(.txtMinY.Text)
                            m_isMinEffDefined = True
                        ' Sets the diameter steps per curve. A zero here would make the step size
                        ' in DisplayChart2 divide by zero.
                        Case 94
                            m_intNoPtsPerZone = CShort(Val(.txtGraphPoints.Text))
                        ' A changed velocity marks the parameters dirty and recounts the curves,
                        ' so zeroing the top velocity reduces the curve count.
                        Case 82
                            If (Not m_EffPar.GVeloc(intGridIndex) = Val(.txtCurVel(intGridIndex).Text)) Then
                                m_EffPar.GVeloc(intGridIndex) = Val(.txtCurVel(intGridIndex).Text)
                                m_isParameterChanged = True
                                CheckEffParGV()
                            End If
                        ' The title is stored only outside feed mode and only with the efficiency
                        ' or combined min/max graph selected, so feed and other titles are not
                        ' saved.
                        Case 120
                            If (Not m_isFeedGraph) And (.optEfficiency.Checked Or .optCombinedMinMax.Checked) Then
                                If (Not m_EffPar.strGraphTitle = .txtGraphTitle.Text) Then
                                    m_EffPar.strGraphTitle = .txtGraphTitle.Text
                                    m_isParameterChanged = True
                                End If
                            End If
                    End Select
                Case 72
                    Select Case intValueIndex
                        Case 13  'drop-size when changed, needs to be relocated to the appropriate spot
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtDropDiameter(intGridIndex))
                        Case 79 'cumulative weight%
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtCumWeight(intGridIndex))
                        Case 80
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtMaxX)
                        Case 81
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtMinY)
                        Case 94
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtGraphPoints)
                        Case 82
                            mUtType.vbKeyPrs(m_isValueChanged, intGrid2ndIndex, .txtCurVel(intGridIndex))
                    End Select
                Case 73
                    ' here we will treat key presses of arrows along with Tab, Enter and mouse Click
                    Select Case intGrid2ndIndex
                        Case 116  'Tab
                        ' Key 113 counts as an edit only when no value change is already pending.
                        Case 113
                            If (Not m_isValueChanged) Then m_isControlChanged = True
                        Case 46, 8   'Delete, backspace
                            m_isControlChanged = True
                            ' here we will process Enter and all 4 arrows
                        Case 40, 13
                            ' Down and Enter go to the next visible row. After row 19 or a hidden
                            ' row they jump to row 0 of the other column. The graph-limit boxes
                            ' cycle max X, min Y, points, and the last velocity row goes to the OK
                            ' button.
                            Select Case intValueIndex
                                Case 13
                                    If intGridIndex = 19 Then
                                        .txtCumWeight0.Focus()
                                    ElseIf .txtDropDiameter(intGridIndex + 1).Visible = True Then
                                        .txtDropDiameter(intGridIndex + 1).Focus()
                                    Else
                                        .txtCumWeight0.Focus()
                                    End If
                                Case 79
                                    If intGridIndex = 19 Then
                                        .txtDropDiameter0.Focus()
                                    ElseIf .txtCumWeight(intGridIndex + 1).Visible = True Then
                                        .txtCumWeight(intGridIndex + 1).Focus()
                                    Else
                                        .txtDropDiameter0.Focus()
                                    End If
                                Case 80
                                    .txtMinY.Focus()
                                Case 81
                                    .txtGraphPoints.Focus()
                                Case 94
                                    .txtMaxX.Focus()
                                Case 82
                                    If intGridIndex = m_intSelectedGraphCurve Then
                                        .btnOKGraph.Focus()
                                    Else
                                        .txtCurVel(intGridIndex + 1).Focus()
                                    End If
                            End Select
                        ' Up moves to the previous row; row 0 jumps to row 0 of the other column,
                        ' the limit boxes cycle the other way, and velocity row 1 goes to the OK
                        ' button.
                        Case 38
                            Select Case intValueIndex
                                Case 13
                                    If intGridIndex = 0 Then
                                        .txtCumWeight0.Focus()
                                    Else
                                        .txtDropDiameter(intGridIndex - 1).Focus()
                                    End If
                                Case 79
                                    If intGridIndex = 0 Then
                                        .txtDropDiameter0.Focus()
                                    Else
                                        .txtCumWeight(intGridIndex - 1).Focus()
                                    End If
                                Case 94
                                    .txtMinY.Focus()
                                Case 80
                                    .txtGraphPoints.Focus()
                                Case 81
                                    .txtMaxX.Focus()
                                Case 82
                                    If intGridIndex = 1 Then
                                        .btnOKGraph.Focus()
                                    Else
                                        .txtCurVel(intGridIndex - 1).Focus()
                                    End If
                            End Select
                        ' Left and right switch between the diameter and cumulative-weight boxes
                        ' of the same row.
                        Case 39, 37
                            Select Case intValueIndex
                                Case 13
                                    .txtCumWeight(intGridIndex).Focus()
                                Case 79
                                    .txtDropDiameter(intGridIndex).Focus()
                            End Select
                    End Select
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Reads and writes m_isValueChanged. Setting it True also sets m_isParameterChanged, so any
    ''' committed edit leads to the save prompt on exit.
    ''' </summary>
    Private Property m_isControlChanged() As Boolean
        ' make sure name for ValueChanged property is not the same as the one for the procedure
        ' or it will cause an infinte lockup
        Get
            m_isControlChanged = m_isValueChanged
        End Get
        Set(ByVal Value As Boolean)
            m_isValueChanged = Value
            If m_isValueChanged Then
                m_isParameterChanged = True

            End If
        End Set
    End Property
    ''' <summary>
    ''' Efficiency in percent for devices 12, 13 and 36 when the direct result at ThisDiaMic is
    ''' above 50. It finds d50, the diameter that gives 50 percent, and returns 100 minus the
    ''' efficiency at 2*d50 - ThisDiaMic, or 100 beyond 2*d50. All other cases return DropEffCalc's
    ''' result unchanged.
    ''' </summary>
    Private Function DropEffCalc3(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intLoadIndex As Short, _
                                  ByVal intDesignIndex As Short, ByVal ThisDiaMic As Double, ByVal CorrFac As Double, _
                                  ByVal isMin As Boolean, ByVal isMax As Boolean, _
                                  ByVal isModCalc As Boolean) As Double
        Dim sngStep As Double
        Dim sngTolerance As Double
        Dim sngLastDia As Double
        Dim sngLastErr As Double
        Dim sngError As Double
        Dim intIterFlag As Short
        Dim intIter As Short
        Dim sngD50 As Double
        Dim sngEff As Double
        Dim sngDia As Double
        Dim sngMaxDia As Double
        Dim sngMinDia As Double
        With mPadCalc
            sngEff = DropEffCalc(mLoading, mPadCalc, intLoadIndex, intDesignIndex, ThisDiaMic, CorrFac, isMin, isMax, isModCalc)
            If .intDeviceIDx(intDesignIndex) = 12 Or .intDeviceIDx(intDesignIndex) = 13 Or .intDeviceIDx(intDesignIndex) = 36 Then
                If sngEff > 50 Then
                    intIterFlag = 1
                    sngStep = 0.02
                    sngTolerance = 0.0001
                    sngDia = 0.5
                    sngMinDia = 0.01
                    sngMaxDia = 50
                    ' Searches d50 from 0.5 micron with step 0.02 and tolerance 0.0001, within
                    ' 0.01 to 50 micron, for at most 50 passes. Iterate adjusts sngDia, and a
                    ' positive return ends the search early.
                    For intIter = 1 To 50
                        sngEff = DropEffCalc(mLoading, mPadCalc, intLoadIndex, intDesignIndex, sngDia, CorrFac, isMin, isMax, isModCalc)
                        sngError = sngEff - 50
                        If mTrayFunc.Iterate(sngDia, sngError, sngStep, sngTolerance, sngMinDia, sngMaxDia, intIterFlag, sngLastDia, sngLastErr) > 0 Then
                            Exit For
                        End If
                    Next
                    sngD50 = sngDia
                    ' The curve is mirrored about d50. For example, d50 = 3 gives 100 - eff(2) at
                    ' 4 microns and 100 at 7 microns; at exactly d50 the result is 50.
                    If ThisDiaMic > 2 * sngD50 Then
                        sngEff = 100
                    Else
                        sngEff = 100 - DropEffCalc(mLoading, mPadCalc, intLoadIndex, intDesignIndex, 2 * sngD50 - ThisDiaMic, CorrFac, isMin, isMax, isModCalc)
                    End If
                End If
            End If
        End With
        DropEffCalc3 = sngEff
    End Function
    ''' <summary>
    ''' Mesh-pad efficiency in percent. Penetration (1 - fractional efficiency) is multiplied over
    ''' zones 1 to 3 of design intDIndex, and 100*(1 - product) is returned. For example, zones at
    ''' 0.9 and 0.5 give penetration 0.05 and 95 percent.
    ''' </summary>
    Public Function DropEffCalc(ByRef Loading As QuanoTro.clsLoadings, ByRef MPadCalc As MeshPad, ByVal intLoadIndex As Short, _
              ByVal intDIndex As Short, ByVal PartDiamMic As Double, ByVal CorrFac As Double, _
             ByVal isMin As Boolean, ByVal isMax As Boolean, _
             ByVal isVelocityF As Boolean) As Double
        Dim Dpart As Double
        Dim vg As Double
        Dim mEff As Double
        Dim eff As Double
        Dim isDeviceChanged As Boolean
        With MPadCalc
            Dpart = PartDiamMic

            ' isVelocityF takes the pad's design velocity from slot 0. Otherwise velocity is the
            ' loading's volumetric flow times the rate ratio divided by the tower area.
            If isVelocityF Then
                vg = .DesignVelocityMS(0)
            Else
                vg = (Loading.VapVolRateM3S(intLoadIndex, C_STR_CHEVRON) * Loading.rtVapRate(intLoadIndex, isMin, isMax)) / Loading.TwrAreaM2(intLoadIndex, 0, C_STR_CHEVRON)
            End If
            isDeviceChanged = False
            ' Device 13 has its zone device IDs set to 16 and 10 for this calculation only;
            ' afterwards they are set to 5 and 30.
            If .intDeviceIDx(intDIndex) = 13 Then
                isDeviceChanged = True
                .MeshZone1x(intDIndex).intDeviceID = 16
                .MeshZone2x(intDIndex).intDeviceID = 10
            End If
            ' Each zone's FractionalEfficiency is taken as a fraction of 1, since the combined
            ' value is scaled by 100 below; zones 2 and 3 count only when intNoOfZonesx says they
            ' exist.
            mEff = 1 - .MeshZone1x(intDIndex).FractionalEfficiency(Loading.LiqDensKgM3(intLoadIndex, C_STR_CHEVRON), Loading.VapVisc(intLoadIndex, C_STR_CHEVRON), vg, Dpart, CorrFac)
            If .intNoOfZonesx(intDIndex) > 1 Then
                mEff = mEff * (1 - .MeshZone2x(intDIndex).FractionalEfficiency(Loading.LiqDensKgM3(intLoadIndex, C_STR_CHEVRON), Loading.VapVisc(intLoadIndex, C_STR_CHEVRON), vg, Dpart, CorrFac))
            End If

            If .intNoOfZonesx(intDIndex) > 2 Then
                mEff = mEff * (1 - .MeshZone3x(intDIndex).FractionalEfficiency(Loading.LiqDensKgM3(intLoadIndex, C_STR_CHEVRON), Loading.VapVisc(intLoadIndex, C_STR_CHEVRON), vg, Dpart, CorrFac))
            End If
            eff = 100 * (1 - mEff)
            If isDeviceChanged Then
                .MeshZone1x(intDIndex).intDeviceID = 5
                .MeshZone2x(intDIndex).intDeviceID = 30
            End If

        End With
        DropEffCalc = eff
    End Function
    ''' <summary>
    ''' Enables the minimum and maximum buttons when any of the first five loads has a positive
    ''' minimum or maximum share, shows the rate frame only in that case, and bolds the button of
    ''' the current mode. Feed mode leaves everything disabled and hidden.
    ''' </summary>
    Private Sub RefreshRateButtons(ByRef mLoading As QuanoTro.clsLoadings)
        Dim intCnt As Short
        Dim isMinMax As Boolean
        Dim strRate As String
        With MyMainForm
            .fraMinMax.Visible = False
            .btnMin.Enabled = False
            .btnMax.Enabled = False
            isMinMax = False
            If m_isFeedGraph Then Exit Sub
            ' Only loads 0 to 4 are checked; the first match enables the button and ends the loop.
            For intCnt = 0 To 4
                If mLoading.pctMinLoadVap(intCnt) > 0 Or mLoading.pctMinLoadLiq(intCnt) > 0 Then
                    .btnMin.Enabled = True
                    isMinMax = True
                    Exit For
                End If
            Next
            For intCnt = 0 To 4
                If mLoading.pctMaxLoadVap(intCnt) > 0 Or mLoading.pctMaxLoadLiq(intCnt) > 0 Then
                    .btnMax.Enabled = True
                    isMinMax = True
                    Exit For
                End If
            Next
            strRate = ""
            If m_isMax Then
                If mLoading.pctMaxLoadVap(intCnt) > 0 Then
                    strRate = Format(mLoading.pctMaxLoadVap(intCnt), "")
                End If
                If mLoading.pctMaxLoadLiq(intCnt) > 0 And Not (mLoading.pctMaxLoadLiq(intCnt) = mLoading.pctMaxLoadVap(intCnt)) Then
                    strRate = Format(mLoading.pctMaxLoadVap(intCnt), "") & "" & Format(mLoading.pctMaxLoadLiq(intCnt), "")
                End If
            End If
            If m_isMin Then
                If mLoading.pctMinLoadVap(intCnt) > 0 Then
                    strRate = Format(mLoading.pctMinLoadVap(intCnt), "")
                End If
                If mLoading.pctMinLoadLiq(intCnt) > 0 And Not (mLoading.pctMinLoadLiq(intCnt) = mLoading.pctMinLoadVap(intCnt)) Then
                    strRate = Format(mLoading.pctMinLoadVap(intCnt), "") & "" & Format(mLoading.pctMinLoadLiq(intCnt), "")
                End If
            End If
            If isMinMax Then
                .fraMinMax.Visible = True
            End If
            ' Exactly one of the three buttons is shown bold for each flag combination set by the
            ' Set*Rate routines.
            mUtType.SetButtonFont(.btnDes, Not m_isMin And Not m_isMax)
            mUtType.SetButtonFont(.btnMin, m_isMin)
            mUtType.SetButtonFont(.btnMax, m_isMax)
        End With
    End Sub
    ''' <summary>
    ''' The flags must be set before RefreshRateButtons and RefreshEffForm run, because both read
    ''' them. The same pattern holds for the minimum and maximum routines.
    ''' </summary>
    Public Sub SetDesignRate(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        m_isMax = False
        m_isMin = False
        RefreshRateButtons(mLoading)
        RefreshEffForm(mLoading, mPadCalc, m_intIndex, isChevronCall)
    End Sub
    Public Sub SetMinRate(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        m_isMax = False
        m_isMin = True
        RefreshRateButtons(mLoading)
        RefreshEffForm(mLoading, mPadCalc, m_intIndex, isChevronCall)
    End Sub
    Public Sub SetMaxRate(ByRef mLoading As QuanoTro.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        m_isMax = True
        m_isMin = False
        RefreshRateButtons(mLoading)
        RefreshEffForm(mLoading, mPadCalc, m_intIndex, isChevronCall)
    End Sub
    ''' <summary>
    ''' Sets the rate mode without refreshing anything; InitializeEfficiencyForm reads these flags
    ''' to pick which rate routine to run.
    ''' </summary>
    Public Sub SetMinMaxRateParameters(ByVal isMin As Boolean, ByVal isMax As Boolean)
        m_isMax = isMax
        m_isMin = isMin
    End Sub
    ''' <summary>
    ''' Returns False for device IDs 14, 15, 16, 17 and 20, which makes FbedEffCalc drop its
    ''' diffusional capture term; every other ID keeps it.
    ''' </summary>
    Public Function isEffD(ByVal pEffPar As EfficParam, ByVal intEffIndex As Short) As Boolean
        With pEffPar
            If .intDeviceID(intEffIndex) = 14 Or .intDeviceID(intEffIndex) = 15 Or .intDeviceID(intEffIndex) = 16 Or .intDeviceID(intEffIndex) = 17 Or .intDeviceID(intEffIndex) = 20 Then
                isEffD = False
            Else
                isEffD = True
            End If
        End With
    End Function

End Class
End Namespace
