' Works out downcomer bottom areas and keeps the tray geometry and the panels' outlet weir lengths
' in step with the downcomer objects. Each of the six downcomers raises a geometry event and a
' weir-length event. Every geometry event reruns TrayGeomCalc with the same arguments, and every
' weir-length event reruns ApplyWeirLengthsToPanels, so all panels are refreshed whichever
' downcomer changed.
Option Strict On
Imports AlleRio
Imports AlleRio.TrayFunc
Imports KGTrayCalcFlood.Flooding
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    Private Function ComputeBottomDowncomerArea() As Double
        'Mod#C-0253 - for MFmmOr3T, the "effective" area includes only the panel area
        'Mod#C-0440 - for 3T, the C.L. should be symmetric about the TF (but the TF can be off center for 3T, unlike MF pairs).  For this reason,
        ' subtract twice the envelope.
        Dim SgmArea As Double
        ' The first downcomer's flags pick one of three cases. MF mode uses SgmAreaCalc with the
        ' diameter reduced by two gap or envelope widths. 3T with no envelope takes the gap area
        ' off the net area. Every other tray uses the net bottom area unchanged.
        With FirstDowncomer
            If .isSFTraysWithMF Then
                SgmArea = _
                    _trayFunc.SgmAreaCalc(TwrDiaM - 2D * .GapOrEnvelopeWdtM, (.BtmWdtM - .GapOrEnvelopeWdtM), (WallDistanceActM - EnvelopeWdtM))
                Return SgmArea
            ElseIf .isSFTrays3T And (EnvelopeWdtM = 0) Then ''Mod#C-0440
                Return (.BtmNetAreaM2 - .GapAreaM2)
            Else
                Return .BtmNetAreaM2
            End If
        End With
    End Function

    Private Function ComputeDowncomerHalfArea(ByVal CalcDc As KGTrayObjects.Downcomer) As Double
        If isSFTraysWithMFOr3T Then
            ' Subtracts the SgmAreaCalc value at the near edge from the value at the far edge (the
            ' near edge plus the bottom width), both offset by the envelope width, which leaves
            ' the strip under the downcomer bottom; the receiving area is then removed and the
            ' rest halved.
            Return ((_trayFunc.SgmAreaCalc(EnvelopeDiaM, CalcDc.BtmEtoWDistM - EnvelopeWdtM + CalcDc.BtmWdtM, (WallDistanceActM - EnvelopeWdtM)) _
                     - _trayFunc.SgmAreaCalc(EnvelopeDiaM, CalcDc.BtmEtoWDistM - EnvelopeWdtM, (WallDistanceActM - EnvelopeWdtM)) - CalcDc.ReceiveAreaM2) / 2)
        Else
            ' Other trays split the net bottom area evenly, so 0.8 m2 gives 0.4 m2.
            Return CalcDc.BtmNetAreaM2 / 2
        End If
    End Function

    Private Sub OnFirstDowncomerEdited() Handles FirstDowncomer.TrayGeomUpdate

        ' The same call serves every downcomer, so which downcomer fired does not change the
        ' result.
        TrayGeomCalc(1, False, False)

    End Sub
    Private Sub OnSecondDowncomerEdited() Handles CenterDowncomer.TrayGeomUpdate

        TrayGeomCalc(1, False, False)

    End Sub
    Private Sub OnThirdDowncomerEdited() Handles ThirdDowncomer.TrayGeomUpdate

        TrayGeomCalc(1, False, False)

    End Sub
    Private Sub OnFourthDowncomerEdited() Handles FourthDowncomer.TrayGeomUpdate

        TrayGeomCalc(1, False, False)

    End Sub
    Private Sub OnFifthDowncomerEdited() Handles ThirdDowncomer2.TrayGeomUpdate

        TrayGeomCalc(1, False, False)

    End Sub
    Private Sub OnSixthDowncomerEdited() Handles DcmSix.TrayGeomUpdate

        TrayGeomCalc(1, False, False)

    End Sub

    Private Sub OnFirstWeirLayoutChanged() Handles FirstDowncomer.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub
    Private Sub OnSecondWeirLayoutChanged() Handles CenterDowncomer.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub
    Private Sub OnThirdWeirLayoutChanged() Handles ThirdDowncomer.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub
    Private Sub OnFourthWeirLayoutChanged() Handles FourthDowncomer.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub
    Private Sub OnFifthWeirLayoutChanged() Handles ThirdDowncomer2.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub
    Private Sub OnSixthWeirLayoutChanged() Handles DcmSix.WeirLgtUpdate
        ApplyWeirLengthsToPanels()
    End Sub

    Private Sub ApplyWeirLengthsToPanels()
        'Major sub to decide the outlet weir lengths for each panel.
        '   This sub is to be called when the passes are changed, or when the downcomer outlet weir
        '   lengths are changed.

        FirstPanel2.WeirLgtOutletFt = FirstDowncomer.TopWeirLgtFt
        ' The panel-to-downcomer pairing depends on the pass count; any count other than 2, 3, 4
        ' or 6 updates only the first panel.
        Select Case intPasses
            Case 2
                SecondPanel2.WeirLgtOutletFt = CenterDowncomer.TopWeirLgtFt
            Case 3
                SecondPanel2.WeirLgtOutletFt = ThirdDowncomer.TopWeirLgtFt
                ThirdPanel2.WeirLgtOutletFt = FourthDowncomer.TopWeirLgtFt
            Case 4
                SecondPanel2.WeirLgtOutletFt = CenterDowncomer.TopWeirLgtFt
                ThirdPanel2.WeirLgtOutletFt = FourthDowncomer.TopWeirLgtFt
                FourthPanel2.WeirLgtOutletFt = ThirdDowncomer.TopWeirLgtFt
            ' Only six-pass trays read DcmSix and ThirdDowncomer2, and here CenterDowncomer feeds
            ' the last panel rather than the second.
            Case 6
                SecondPanel2.WeirLgtOutletFt = FourthDowncomer.TopWeirLgtFt
                ThirdPanel2.WeirLgtOutletFt = ThirdDowncomer.TopWeirLgtFt
                FourthPanel2.WeirLgtOutletFt = DcmSix.TopWeirLgtFt
                FifthPanel2.WeirLgtOutletFt = ThirdDowncomer2.TopWeirLgtFt
                SixthPanel2.WeirLgtOutletFt = CenterDowncomer.TopWeirLgtFt
        End Select
    End Sub

End Class

End Namespace
