Imports Xunit
Imports KGTrayObjects

' Geometry of a 2 m tower (radius 1 m, no wall gap). A segment of height h has the area
' acos(1 - h) - (1 - h) * sqrt(h * (2 - h)) and the chord 2 * sqrt(h * (2 - h)):
' h 0.3 -> 0.295499, 0.4 -> 0.447295, 0.7 -> 0.979922, 0.8 -> 1.173479, 1.2 -> 1.968113.
Public Class TrayGeometryTests

    <Fact>
    Public Sub OnePassTray_FromGeometry_GivesDerivedAreasAndLengths()
        Dim tray As New wTray
        tray.LiqDensLbFt3 = 40
        tray.VapDensLbFt3 = 2
        Dim dcm As New Downcomer
        dcm.intType = eTRDownCmr.Side
        dcm.TwrDiaM = 2.0
        dcm.TopWdtM = 0.3
        Dim pnl As New Panel
        pnl.intType = enumPanels.PnA
        pnl.TwrDia = 2.0
        pnl.EtoWDistM = 0.3
        pnl.WidthM = 1.4

        ' Panel between two 0.3 m side downcomers: pi - 2 * 0.295499 = 2.550595 m2 = 27.4544 ft2.
        Assert.Equal(2.550595, pnl.GrossActiveAreaM2, 6)
        Assert.Equal(27.4544, pnl.CorrectedActiveAreaSqFt, 4)
        ' Both weir chords at 0.3 m from the wall: 2 * sqrt(0.3 * 1.7) = 1.428286 m; the outlet of
        ' panel type 1 is the wall-side chord.
        Assert.Equal(1.428286, pnl.Chord1Lgt, 6)
        Assert.Equal(1.428286, pnl.ChordLgtOutletM, 6)
        ' Flow path defaults to the panel width: 1.4 m / 0.3048 = 4.593176 ft.
        Assert.Equal(4.593176, pnl.FlowPathLgtFt, 6)
        ' Its downcomer: 0.295499 m2, chord 1.428286 m.
        Assert.Equal(0.295499, dcm.TopGrossAreaM2, 6)
        Assert.Equal(1.428286, dcm.TopChordLgtM, 6)
        ' Fluid factors: 2 / 38, 40 / 38, spacing factor (12 / 24) ^ 0.615, spacing limit 30 in.
        Assert.Equal(0.0526316, tray.VapDensFact, 7)
        Assert.Equal(1.0526316, tray.LiqDensFact, 7)
        Assert.Equal(0.65293, tray.SpacingFactor(12, 2), 5)
        Assert.Equal(30.0, tray.TsLimIn(36), 9)
    End Sub

    <Fact>
    Public Sub DowncomerTypes_PlaceTheStripBySideCentreOrOffCentre()
        Dim side As Downcomer = NewDcm(Downcomer.DcmType.Side)
        ' Side: segment from the wall, 0.447295 m2, chord 2 * sqrt(0.4 * 1.6) = 1.6 m.
        Assert.Equal(0.0, side.TopEtoWDistM, 9)
        Assert.Equal(0.447295, side.TopGrossAreaM2, 6)
        Assert.Equal(1.6, side.TopChordLgtM, 6)

        Dim centre As Downcomer = NewDcm(Downcomer.DcmType.Center)
        ' Centre: edges at 0.8 and 1.2 m, 1.968113 - 1.173479 = 0.794634 m2, far chord 1.959592 m.
        Assert.Equal(0.8, centre.TopEtoWDistM, 9)
        Assert.Equal(0.794634, centre.TopGrossAreaM2, 6)
        Assert.Equal(1.959592, centre.TopChordLgtM, 6)

        Dim offCentre As Downcomer = NewDcm(Downcomer.DcmType.OffCtr_to_Side)
        offCentre.TopOffcCtoCDistM = 0.5
        ' Off-centre 0.5 m from the axis: centre 0.5 m from the wall, edges at 0.3 and 0.7 m,
        ' 0.979922 - 0.295499 = 0.684423 m2, far chord 2 * sqrt(0.7 * 1.3) = 1.907878 m.
        Assert.Equal(0.5, offCentre.TopCtoWDistM, 9)
        Assert.Equal(0.684423, offCentre.TopGrossAreaM2, 6)
        Assert.Equal(1.907878, offCentre.TopChordLgtM, 6)
        ' Its partner type takes the near-edge chord 1.428286 m.
        Dim partner As Downcomer = NewDcm(Downcomer.DcmType.OffCtr_ToExternalStructure)
        partner.TopOffcCtoCDistM = 0.5
        Assert.Equal(1.428286, partner.TopChordLgtM, 6)
    End Sub

    <Fact>
    Public Sub Kickback_NarrowsSideOnceAndOthersTwice()
        Dim side As Downcomer = NewDcm(Downcomer.DcmType.Side)
        Dim centre As Downcomer = NewDcm(Downcomer.DcmType.Center)
        side.KickBackM = 0.1
        centre.KickBackM = 0.1
        Assert.Equal(0.3, side.BtmWdtM, 9)
        Assert.Equal(0.2, centre.BtmWdtM, 9)
    End Sub

    <Fact>
    Public Sub BubblePromoters_OfKindTwo_TakeTheSieveHolesAndLength()
        ' Kind 2 with no explicit type resolves to type 5: 13 holes over 0.046 m = 1.811024 in.
        Dim pnl As New Panel
        pnl.intBubblePromotersType = 2
        Assert.Equal(5S, pnl.intBubblePromType)
        Assert.Equal(13.0, pnl.BPromHoles, 9)
        Assert.Equal(1.811024, pnl.BPromLgtIn, 6)
    End Sub

    Private Function NewDcm(ByVal intType As Short) As Downcomer
        Dim dcm As New Downcomer
        dcm.intType = intType
        dcm.TwrDiaM = 2.0
        dcm.TopWdtM = 0.4
        Return dcm
    End Function

End Class
