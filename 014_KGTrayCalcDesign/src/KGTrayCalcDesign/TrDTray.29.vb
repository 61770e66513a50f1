#Region " Imports "

Imports KGTrayObjects
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports KGTrayCalcWeepage
Imports KGTrayCalcDcm
Imports BelmeRo
Imports AlleRio
Imports VelteRio

#End Region

Namespace KGTrayCalcDesign

  Partial Public Class TrDTray

#Region " TrayHydrCalc "

    ''' <summary>
    ''' Calculates most plate hydraulic results.
    ''' </summary>
    ''' <param name="Tray">tray structure</param>
    ''' <param name="PnlARes">Panel A results</param>
    ''' <param name="PnlBRes">Panel B results</param>
    ''' <param name="PnlCRes">Panel C results</param>
    ''' <param name="PnlDRes">Panel D results</param>
    ''' <param name="PnlERes">Panel E results</param>
    ''' <param name="PnlFRes">Panel F results</param>
    ''' <param name="isVLBalanceOK">Does V/L balance?</param>
    ''' <param name="strWhyNotVLBalanceOK">explanation if not OK</param>
    ''' <remarks>Can run this with or without estimation.</remarks>
    Public Sub TrayHydrCalc(ByVal Tray As wTray, _
                            ByRef PnlARes As wPnlRes, _
                            ByRef PnlBRes As wPnlRes, _
                            ByRef PnlCRes As wPnlRes, _
                            ByRef PnlDRes As wPnlRes, _
                            ByRef PnlERes As wPnlRes, _
                            ByRef PnlFRes As wPnlRes, _
                            ByRef isVLBalanceOK As Boolean, _
                            ByRef strWhyNotVLBalanceOK As String, _
                            Optional ByVal isEstimation As Boolean = False)

      isVLBalanceOK = True                'assume V/L balance OK

      Select Case Tray.intPasses
        Case 1  'V/L balance.  VF rate results expected to match UI.
          PnlARes.rtLiqFlow = 1.0                     'panel takes 100% of flow
        Case 2  'V/L split.
          ' Kittel and disc-and-donut panels each take the whole flow rather than half.
          If Tray.isKittelTray Or Tray.isDiscAndDonutTray Then
            PnlARes.rtLiqFlow = 1.0
            PnlBRes.rtLiqFlow = 1.0
          Else
            PnlARes.rtLiqFlow = 0.5
            PnlBRes.rtLiqFlow = 0.5
          End If
        ' Fractions follow each panel's active area. For example, an active-area fraction of 0.4
        ' gives that panel 40% of the flow.
        Case 3  'A at front of tray (considered inactive)
          PnlARes.rtLiqFlow = Me.FirstPanel.rtActiveArea            'no flow to inactive area
          PnlBRes.rtLiqFlow = SecondPanel.rtActiveArea
          PnlCRes.rtLiqFlow = ThirdPanel.rtActiveArea
        Case 4
          PnlARes.rtLiqFlow = Me.FirstPanel.rtActiveArea            'no flow to inactive area
          PnlBRes.rtLiqFlow = SecondPanel.rtActiveArea
          ' C mirrors A and D mirrors B.
          PnlCRes.rtLiqFlow = PnlARes.rtLiqFlow
          PnlDRes.rtLiqFlow = PnlBRes.rtLiqFlow
        Case 6
          ' Paired panels share the average of their two areas. For example, areas 0.30 and 0.34
          ' give 0.32 to both A and D.
          PnlARes.rtLiqFlow = (FirstPanel.rtActiveArea + FourthPanel.rtActiveArea) / 2
          PnlBRes.rtLiqFlow = (SecondPanel.rtActiveArea + FifthPanel.rtActiveArea) / 2
          PnlCRes.rtLiqFlow = (ThirdPanel.rtActiveArea + SixthPanel.rtActiveArea) / 2
          PnlDRes.rtLiqFlow = PnlARes.rtLiqFlow                   'D has same flow as A
          PnlERes.rtLiqFlow = PnlBRes.rtLiqFlow                   'E has same flow as B
          PnlFRes.rtLiqFlow = PnlCRes.rtLiqFlow                   'F has same flow as C
      End Select
      ' Each panel takes the same fraction of vapour as of liquid.
      PnlARes.rtVapFlow = PnlARes.rtLiqFlow
      PnlBRes.rtVapFlow = PnlBRes.rtLiqFlow
      PnlCRes.rtVapFlow = PnlCRes.rtLiqFlow
      PnlDRes.rtVapFlow = PnlDRes.rtLiqFlow
      PnlERes.rtVapFlow = PnlERes.rtLiqFlow
      PnlFRes.rtVapFlow = PnlFRes.rtLiqFlow

      Dim PmakeupA As Double
      Dim PmakeupB As Double
      Dim PmakeupC As Double

      Dim StartRateLiqGPM As Double = PnlARes.rtLiqFlow
      Dim StartRateVapLbSec As Double = PnlARes.rtVapFlow

      PmakeupA = 0.001
      PmakeupB = 0.001
      PmakeupC = 0.001

      Dim intMode As Short = 1
      Dim intBroyden As Short = 0

      Call CalculateTrayFlows(Tray, PnlARes, PnlBRes, PnlCRes, PnlDRes, PnlERes, PnlFRes, isVLBalanceOK, strWhyNotVLBalanceOK, isEstimation)
      '
      'Hydraulic calculation complete.  Now prepare outputs.
      '
      'weeping/leaking
      With Tray
        _weepageCalculator = New KGTrayCalcWeepage.WpDMain
        Call _weepageCalculator.Leaking(FirstPanel, PnlARes, Tray)
        ' When the design is not fixed, the hole counts found by Leaking are written back to the
        ' panel.
        If .isDesignSet = False Then
          FirstPanel.SetNyeFaceHoles = PnlARes.NyeFaceHoles
          FirstPanel.SetNyeBtmHoles = PnlARes.NyeBtmHoles
        End If
        If .intPasses > 1 Then
          Call _weepageCalculator.Leaking(SecondPanel, PnlBRes, Tray)
          If .isDesignSet = False Then
            SecondPanel.SetNyeFaceHoles = PnlBRes.NyeFaceHoles
            SecondPanel.SetNyeBtmHoles = PnlBRes.NyeBtmHoles
          End If
        End If
        If .intPasses > 2 Then
          Call _weepageCalculator.Leaking(ThirdPanel, PnlCRes, Tray)
          If .isDesignSet = False Then
            ThirdPanel.SetNyeFaceHoles = PnlCRes.NyeFaceHoles
            ThirdPanel.SetNyeBtmHoles = PnlCRes.NyeBtmHoles
          End If
        End If
        If .intPasses > 3 Then
          Call _weepageCalculator.Leaking(FourthPanel, PnlDRes, Tray)
          If .isDesignSet = False Then
            FourthPanel.SetNyeFaceHoles = PnlDRes.NyeFaceHoles
            FourthPanel.SetNyeBtmHoles = PnlDRes.NyeBtmHoles
          End If
        End If
        If .intPasses > 4 Then
          Call _weepageCalculator.Leaking(FifthPanel, PnlERes, Tray)
          Call _weepageCalculator.Leaking(SixthPanel, PnlFRes, Tray)
          If .isDesignSet = False Then
            FifthPanel.SetNyeFaceHoles = PnlERes.NyeFaceHoles
            FifthPanel.SetNyeBtmHoles = PnlERes.NyeBtmHoles
            SixthPanel.SetNyeFaceHoles = PnlFRes.NyeFaceHoles
            SixthPanel.SetNyeBtmHoles = PnlFRes.NyeBtmHoles
          End If
        End If
        'flooding
        Call RunFloodCheck(Tray, FirstPanel, PnlARes)
        If .intPasses > 1 Then Call RunFloodCheck(Tray, SecondPanel, PnlBRes)
        If .intPasses > 2 Then Call RunFloodCheck(Tray, ThirdPanel, PnlCRes)
        If .intPasses > 3 Then Call RunFloodCheck(Tray, FourthPanel, PnlDRes)
        If .intPasses > 4 Then
          Call RunFloodCheck(Tray, FifthPanel, PnlERes)
          Call RunFloodCheck(Tray, SixthPanel, PnlFRes)
        End If

        ' The Kittel path works on panels A and B only.
        If .isKittelTray Then

          Call _floodKittel.PctEntrainment(.intValveTypeNum, FirstPanel.SpacingAboveIn, SecondPanel.SpacingAboveIn, FirstPanel.pctOpenArea, SecondPanel.pctOpenArea, _
                          PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / FirstPanel.GrossActiveAreaSqFt, PnlBRes.LiqRateGPM / SecondPanel.GrossActiveAreaSqFt, _
                          PmakeupA, PmakeupB)

          PnlARes.pctEntrainmentKittel = PmakeupA / .SystemFactor
          PnlBRes.pctEntrainmentKittel = PmakeupB / .SystemFactor

          Call _floodKittel.JetFloodKittel(.intValveTypeNum, FirstPanel.SpacingAboveIn, SecondPanel.SpacingAboveIn, FirstPanel.pctOpenArea, SecondPanel.pctOpenArea, _
                                                        PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / FirstPanel.GrossActiveAreaSqFt, PnlBRes.LiqRateGPM / SecondPanel.GrossActiveAreaSqFt, _
                                                        PmakeupA, PmakeupB)

          PnlARes.pctFldKittelSqr = PmakeupA / .SystemFactor
          PnlBRes.pctFldKittelSqr = PmakeupB / .SystemFactor

          'Flood:  same as Kittel flood for now, kept separate for clarity.
          PnlARes.pctJetFldFinal = PmakeupA / .SystemFactor
          ' The test uses the raw value before division by SystemFactor, so isJetFldOK can
          ' disagree with pctJetFldFinal when SystemFactor is not 1.
          If PmakeupA < 0.009 Then
            PnlARes.isJetFldOK = False
          Else
            PnlARes.isJetFldOK = True
          End If

          PnlBRes.pctJetFldFinal = PmakeupB / .SystemFactor
          If PmakeupB < 0.009 Then
            PnlBRes.isJetFldOK = False
          Else
            PnlBRes.isJetFldOK = True
          End If

          _kittelWeepageCalculator = New KGTrayCalcWeepage.clsWpDKittel
          Call _kittelWeepageCalculator.PctWeep(.intValveTypeNum, FirstPanel.SpacingAboveIn, _
             SecondPanel.SpacingAboveIn, FirstPanel.pctOpenArea, _
             SecondPanel.pctOpenArea, PnlARes.CFactorFtS, _
             PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / FirstPanel.GrossActiveAreaSqFt, _
             PnlBRes.LiqRateGPM / SecondPanel.GrossActiveAreaSqFt, _
             StartRateLiqGPM, StartRateVapLbSec)

          ' After the Kittel calls, StartRateLiqGPM and StartRateVapLbSec carry the panel A and
          ' panel B results, not liquid and vapour rates.
          PnlARes.pctVapAt10pctWeep = StartRateLiqGPM
          PnlBRes.pctVapAt10pctWeep = StartRateVapLbSec

          Call _kittelWeepageCalculator.WeepFraction(.intValveTypeNum, FirstPanel.SpacingAboveIn, _
             SecondPanel.SpacingAboveIn, FirstPanel.pctOpenArea, _
             SecondPanel.pctOpenArea, PnlARes.CFactorFtS, _
             PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / FirstPanel.GrossActiveAreaSqFt, _
             PnlBRes.LiqRateGPM / SecondPanel.GrossActiveAreaSqFt, _
             StartRateLiqGPM, StartRateVapLbSec)
          ' Weep is a percentage, so it is capped at 100.
          If StartRateLiqGPM > 100.0 Then StartRateLiqGPM = 100.0
          If StartRateVapLbSec > 100.0 Then StartRateVapLbSec = 100.0
          PnlARes.pctWeepKittel = StartRateLiqGPM
          PnlBRes.pctWeepKittel = StartRateVapLbSec
          ' MSDpctBypassW holds the Kittel weep only while the backup routines below run, and is
          ' reset to zero once they finish.
          PnlARes.MSDpctBypassW = StartRateLiqGPM             'to temporarily use this rtn
          PnlBRes.MSDpctBypassW = StartRateVapLbSec           'so would be 2nd estimate of EL

          With _pressureDropBackup                    'obtain dev of weir & downc models needed for Pdrop
            .BasicCalcNew(Tray, FirstPanel, PnlARes)
            .BasicCalcNew(Tray, SecondPanel, PnlBRes)
            ' Each backup call gets the opposite panel as its partner, and the results are
            ' crossed: A's backup, head loss and escape velocity become B's final values, and B's
            ' become A's.
            .BackupCalcNew(Tray, FirstPanel, SecondPanel, PnlARes, PnlBRes)
            .BackupCalcNew(Tray, SecondPanel, FirstPanel, PnlBRes, PnlARes)
            PnlBRes.BackupInFinal = PnlARes.BackupInBELLAVIA
            PnlBRes.HeadLossInFinal = PnlARes.HeadLossInStd
            PnlARes.BackupInFinal = PnlBRes.BackupInBELLAVIA
            PnlARes.HeadLossInFinal = PnlBRes.HeadLossInStd
            PnlBRes.DcmEscVelocFtSFinal = PnlARes.DcmEscVelocFtSStd
            PnlARes.DcmEscVelocFtSFinal = PnlBRes.DcmEscVelocFtSStd
            PnlARes.MSDpctBypassW = 0.0
            PnlBRes.MSDpctBypassW = 0.0
          End With
          _kittelWeepageCalculator = Nothing
        End If

        Call ApplyFinalWeep(Tray, PnlARes)
        If .intPasses > 1 Then Call ApplyFinalWeep(Tray, PnlBRes)
        If .intPasses > 2 Then Call ApplyFinalWeep(Tray, PnlCRes)
        If .intPasses > 3 Then Call ApplyFinalWeep(Tray, PnlDRes)
        If .intPasses > 4 Then
          Call ApplyFinalWeep(Tray, PnlERes)
          Call ApplyFinalWeep(Tray, PnlFRes)
        End If

      End With
    End Sub

    ''' <summary>
    ''' Baffle trays leave all final weep fields untouched. Leak and dump default to zero, and stay
    ''' zero for Kittel, ProValve and valve type 6.
    ''' </summary>
    Private Sub ApplyFinalWeep(ByVal Tray As wTray, ByRef PnlRes As wPnlRes)

      If Tray.isBaffleTray Then Exit Sub

      With PnlRes

        'tray eff. is not known below flood.
        .pctLeak25Final = 0.0
        .pctDumpFinal = 0.0
        .ispctWeepFinalOK = True

        If Tray.isKittelTray Then

          .pctWeepFinal = .pctWeepKittel

        Else

          If Tray.isSFrType3or4Trays Or (Tray.isSFrWithMFTraysOr3T And Not Tray.isProValve) Then

            If Tray.isSFMethod Then
              .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointSF
              .pctWeepFinal = .pctWeepSF
            Else
              .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointTR123
              .pctWeepFinal = .pctWeepTR123
              'tray eff. is not known below flood.
              .pctLeak25Final = .pctLeak25TR123
              .pctDumpFinal = .pctDumpTR123
            End If

          ElseIf (Tray.isNewSieveModel And Tray.intValveTypeNum = 11) Then

            .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointTR123
            .pctWeepFinal = .pctWeepTR123
            'tray eff. is not known below flood.
            .pctLeak25Final = .pctLeak25TR123
            .pctDumpFinal = .pctDumpTR123

          ElseIf Tray.isProValve Then

            .pctWeepFinal = .pctWeepNorPro1
            .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointNorPro

          ElseIf Tray.intValveTypeNum = 7 Or _
            Tray.intValveTypeNum = 9 Or _
            Tray.intValveTypeNum = 8 Or _
            Tray.intValveTypeNum = 36 Or _
            Tray.intValveTypeNum = 10 Or _
            Tray.intValveTypeNum = 3 Or _
            Tray.intValveTypeNum = 22 Or _
            Tray.intValveTypeNum = 5 Or _
            Tray.intValveTypeNum = 23 Or _
            Tray.intValveTypeNum = 15 Or _
            Tray.intValveTypeNum = 16 Or _
            Tray.intValveTypeNum = 17 Or _
            Tray.intValveTypeNum = 18 Or Tray.intValveTypeNum = 11 Then
            .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointGlitsch
            .pctWeepFinal = .pctWeepGlitsch
            'tray eff. is not known below flood.
            .pctLeak25Final = .pctLeak25Glitsch
            .pctDumpFinal = .pctDumpGlitsch
          ElseIf Tray.intValveTypeNum = 6 Then            'Bi-Frac in UF, with Bi-Flow formerly
            .pctWeepFinal = .pctWeepBiFrac
            .pctLoadsAtWeepPointFinal = 0.0
          Else
            ' Weep comes from FRIKER while leak and dump come from the Sellavik results.
            .pctLoadsAtWeepPointFinal = .pctLoadsAtWeepPointFRIKER
            .pctWeepFinal = .pctWeepFRIKER
            'tray eff. is not known below flood.
            .pctLeak25Final = .pctLeak25Glitsch
            .pctDumpFinal = .pctDumpGlitsch
          End If
          ' This keeps the method-specific weep before the optional override below, so
          ' pctWeepFinalCurr never holds the pctWeepSFNewX value.
          .pctWeepFinalCurr = .pctWeepFinal

          If Tray.isNewRDResult Then
            .pctLoadsAtWeepPointFinal = .PctLoadAtWeepPointSFNew
            .pctWeepFinal = .pctWeepSFNewX
          End If

        End If

      End With
    End Sub

    Private Sub RunFloodCheck(ByRef Tray As wTray, ByRef Pnl As Panel, ByRef PnlRes As wPnlRes)

      Call _floodCalculator.FloodsCalc(Tray, Pnl, PnlRes)
      ' For sieve trays with the factor switched on, jet flood is replaced by 105% of the BELLAVIA
      ' flood and always marked OK. For example, 80 becomes 84.
      If _applySieveJetFactor And isSieveTray Then
        PnlRes.pctJetFldFinal = PnlRes.pctFldBELLAVIA * 1.05
        PnlRes.isJetFldOK = True
      End If

    End Sub

    ''' <summary>
    ''' Scales vapour and liquid together, keeping their ratio, until the highest panel jet flood
    ''' reaches 85%. Pressure drops are then computed at the final rates.
    ''' </summary>
    Public Sub TrayHydrCalc85(ByVal Tray As wTray, _
                             ByVal PnlA As Panel, _
                             ByVal PnlB As Panel, _
                             ByVal PnlC As Panel, _
                             ByVal PnlD As Panel, _
                             ByVal PnlE As Panel, _
                             ByVal PnlF As Panel, _
                             ByRef PnlARes As wPnlRes, _
                             ByRef PnlBRes As wPnlRes, _
                             ByRef PnlCRes As wPnlRes, _
                             ByRef PnlDRes As wPnlRes, _
                             ByRef PnlERes As wPnlRes, _
                             ByRef PnlFRes As wPnlRes)

      'finds the vapor rate at which the jet flood load = 85%
      'typcally used in determining PRV or Valve type with VR > VF.

      Dim CapacitySeekingFraction As Double           'load fraction = 1 when PctJFLoad = 85
      Dim PctJFLoad As Double
      Dim PctJRFA As Double                   'jet flood result
      Dim PctJRFB As Double
      Dim isVLBalanceOK As Boolean
      Dim strWhyNotVLBalanceOK As String = ""
      Dim LDTrialLb As Double                         'last vapor rate (lb/hr)
      Dim Accl As Double
      Dim minJump As Double
      Dim maxJump As Double
      Dim mode As Short
      Dim DeltSave As Double
      Dim DFDVnSave As Double
      Dim rtL As Double                               'V/L rate ratio
      Dim rVapLbHr As Double
      Dim jrf As Double

      With Tray
        'initialize

        rtL = .VapRateLbHr / .LiqRateLbHr               'V/L ratio
        rVapLbHr = .VapRateLbHr                         'actual vapor rate in lb/hr
        ' The smallest step is 1% of the starting vapour rate. For example, 50000 lb/hr gives 500
        ' lb/hr.
        minJump = 0.01 * rVapLbHr                       'vapor rate max jump in lb/hr
        Accl = 0.001                                    'Broyden acceleration parameters
        maxJump = 0.1                                   'maximum jump allowed
        ' A large previous-trial value keeps the first step from using a Broyden slope.
        LDTrialLb = 1.0E+09                             'vapor rate at last trial in lb/hr; initialize to something large to prevent Broyden being used on first time through.
        mode = 1                                        'Broyden mode (1 = vapor rate unknown)

        _floodCalculator = New KGTrayCalcFlood.fldMain

        'Flood
        'iterations

        Dim iCount As Int16 = 0
        Do
          ' Liquid follows vapour through the fixed ratio, so only vapour is solved for.
          .VapRateLbHr = rVapLbHr                     'actual vapor rate in lb/hr
          .LiqRateLbHr = rVapLbHr / rtL               'adjust liq. rate so as to keep V/L constant

          'core calc (dimensions in ft)
          Call CalculateTrayFlows(Tray, PnlARes, PnlBRes, PnlCRes, PnlDRes, PnlERes, PnlFRes, isVLBalanceOK, strWhyNotVLBalanceOK, False)
          '
          PctJFLoad = Me._floodCalculator.JetFloodCalc(Tray, PnlA, PnlARes)
          If .intPasses > 1 Then      'weir loading/design approach calc.
            jrf = Me._floodCalculator.JetFloodCalc(Tray, PnlB, PnlBRes)
            If PctJFLoad < jrf Then PctJFLoad = jrf
          End If
          If .intPasses > 2 Then
            jrf = Me._floodCalculator.JetFloodCalc(Tray, PnlC, PnlCRes)
            If PctJFLoad < jrf Then PctJFLoad = jrf
          End If
          If .intPasses > 3 Then
            jrf = Me._floodCalculator.JetFloodCalc(Tray, PnlD, PnlDRes)    '4th pass tray (D SectionPanel Numbers)
            If PctJFLoad < jrf Then PctJFLoad = jrf
          End If
          If .intPasses > 4 Then
            jrf = Me._floodCalculator.JetFloodCalc(Tray, PnlE, PnlERes)
            If PctJFLoad < jrf Then PctJFLoad = jrf
            jrf = Me._floodCalculator.JetFloodCalc(Tray, PnlF, PnlFRes)
            If PctJFLoad < jrf Then PctJFLoad = jrf
          End If
          ' A zero load ends the search at the current rate.
          If PctJFLoad = 0 Then Exit Do               'no tower diameter solved.

          If .isKittelTray Then

            ' For Kittel trays, the larger of the two Kittel floods divided by SystemFactor
            ' replaces the load above.
            Call _floodKittel.JetFloodKittel(.intValveTypeNum, PnlA.SpacingAboveIn, PnlB.SpacingAboveIn, PnlA.pctOpenArea, PnlB.pctOpenArea, _
                                                            PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / PnlA.GrossActiveAreaSqFt, PnlBRes.LiqRateGPM / PnlB.GrossActiveAreaSqFt, _
                                                            PctJRFA, PctJRFB)
            PctJFLoad = PctJRFA
            If PctJFLoad < PctJRFB Then PctJFLoad = PctJRFB
            PctJFLoad /= .SystemFactor
          End If

          'find difference from target load

          'improved convergence as fraction of final load (CFS)
          CapacitySeekingFraction = PctJFLoad / 85.0 - 1.0

          'update variable
          If _trayFunc.Iterate(rVapLbHr, CapacitySeekingFraction, minJump, Accl, maxJump, LDTrialLb, mode, DeltSave, DFDVnSave) > 0 Then Exit Do

          ' The search stops after at most 31 passes even if not converged, leaving the last trial
          ' rate in place.
          iCount += 1
          If iCount > 30 Then Exit Do
        Loop

        ' 0.45359239 kg per lb. For example, 1000 lb/hr becomes 453.59 kg/hr.
        .VapRateKgHr = .VapRateLbHr * 0.45359239    'convert from lb/hr to kg/hr
        .LiqRateKgHr = .LiqRateLbHr * 0.45359239      'convert from lb/hr to kg/hr

      End With

      'core calc (dimensions in ft)
      Call CalculateTrayPressureDrops(Tray, PnlARes, PnlBRes, PnlCRes, PnlDRes, PnlERes, PnlFRes, True, False)

    End Sub

#End Region

  End Class
End Namespace
