' Draws a main tower or one of its side strippers on the shared TowerView form as a column of
' positioned pictures and labels. It also maps a flat selection number back to a tower and an
' optional stripper so that section edits reach the case data. OnTowerSelected and the divide,
' join, tray-count and tray-flag helpers all resolve that number through FindTowerByNumber.
' FindTowerByNumber counts towers, and each tower's strippers, in order. The two layout routines
' first hide and re-anchor every reusable control, then walk downward with a running top position
' measured in multiples of lblH1.Height, showing one control per feature until each control array
' runs out. Dividing or joining sections redraws the tower at once so the diagram matches the new
' section list.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports BrivaRix
Imports AlleRio
Imports StringTable

Namespace App.Shell
Partial Module AppGlobals

	''' <summary>
	''' Rebuilds the whole diagram for one main tower from its SectD list, which is 1-based with
	''' NumberOfSections entries. lebPB is a downward cursor: each section moves it down by a
	''' type-dependent number of lblH1.Height units plus a fixed 11-unit gap. Arrows and labels are
	''' placed relative to lebPB or to LH, the section's starting top. y and lTop are set only by
	''' some section types, so a later liquid product or vapor feed label can inherit a position
	''' from an earlier section.
	''' </summary>
	Private Sub LayoutTowerDiagram(ByRef o As MainTwr)
    'show this tower on screen
    Dim lTop As Short
    Dim s, i As Short
    Dim y As Short
    Dim intFType As Short
    Dim lLeftSpace As Short
    Dim NumSections As Short
    Dim LH As Short
    Dim lebPB As Short
    Dim PumpCount, FeedSecCount, refArrowCnt, StpFeedCount, StpPumCount, lefarrowcnt As Short
    Dim rightarrowcnt, PumpFeedProdCount, StpArrowcount, pumparrowcount, qCount As Short
    Dim vapProductCount, LiqFeedCount, VapFeedCount, LiqProductCount As Short
    Dim f As TowerView
        NumSections = o.NumberOfSections
        f = GetTowerView()
        lLeftSpace = f.lbl12.Left
        f.fraTwr.Text = ResourceStrings.GetString(31972) & o.TwrName & ResourceStrings.GetString(31992) & Str(NumSections) 'tower #
        ' Resets every reusable control. All 31 tower labels and spacers are hidden, and the s < n
        ' tests cover the smaller arrays: 10 stripper pictures, 13 reflux arrows, 14 right arrows,
        ' 8 left arrows and product labels, 7 pump-to-product pictures and liquid feed labels, 6
        ' pumps and vapor feed labels, and 5 feed sections, Q pictures and pump-to-vapor-feed
        ' pictures. Without this reset, controls shown for a tower displayed earlier would stay
        ' visible.
        For s = 0 To 30
            'Set labels Left
            f.lblTower(s).Left = lLeftSpace
            f.lblTower(s).Visible = False
            f.picSpace(s).Left = lLeftSpace
            f.picSpace(s).Visible = False
            If (s < 10) Then
                f.picStripper(s).Left = lLeftSpace + ((f.lblStrip.Width))
                f.picStripper(s).Visible = False
                f.picStripperArrows(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picStripperArrows(s).Visible = False
            End If
            If (s < 13) Then
                f.picRefluxArrow(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picRefluxArrow(s).Visible = False
            End If
            If (s < 14) Then
                f.picRightArrow(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picRightArrow(s).Visible = False
            End If
            If (s < 8) Then
                f.picLeftArrow(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picLeftArrow(s).Visible = False
                f.lblLiqProduct(s).Visible = False
                f.lblVapProduct(s).Visible = False
                f.lblLiqProduct(s).Left = lLeftSpace + ((f.lblTower1.Width + f.lbl48.Width))
                f.lblVapProduct(s).Left = lLeftSpace + ((f.lblTower1.Width + f.lbl48.Width))
            End If
            If (s < 7) Then
                f.picPumpLProduct(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picPumpLProduct(s).Visible = False
                f.lblLiqFeed(s).Visible = False
                f.lblLiqFeed(s).Left = lLeftSpace - ((f.lbl29.Width))
            End If
            If (s < 5) Then
                f.picFeedSection(s).Left = lLeftSpace
                f.picFeedSection(s).Visible = False
            End If
            If (s < 6) Then
                f.picPump(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picPump(s).Visible = False
                f.picStripperPumpArrows(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picStripperPumpArrows(s).Visible = False
                f.lblVapFeed(s).Visible = False
                f.lblVapFeed(s).Left = lLeftSpace + ((f.lblTower1.Width + f.lbl48.Width))
            End If
            If (s < 5) Then
                f.picQ(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picQ(s).Visible = False
                f.picPumpVFeedLProduct(s).Left = lLeftSpace + ((f.lblTower1.Width))
                f.picPumpVFeedLProduct(s).Visible = False
            End If
        Next s
        ' Drawing starts 24 label heights down inside the frame.
        lebPB = f.lblH1.Height * 24
        ' Each feature counter starts at -1 and is incremented before use, so the first feature of
        ' a kind uses control index 0. The caps tested later (< 5, < 6, < 7, < 8, < 10, < 13, <
        ' 14) match the array sizes hidden above. Features past a cap are still counted but not
        ' drawn.
        FeedSecCount = -1
        qCount = -1
        StpArrowcount = -1
        pumparrowcount = -1
        StpPumCount = -1
        rightarrowcnt = -1
        lefarrowcnt = -1
        PumpCount = -1
        StpFeedCount = -1
        PumpFeedProdCount = -1
        refArrowCnt = -1
        LiqFeedCount = -1
        VapFeedCount = -1
        LiqProductCount = -1
        vapProductCount = -1
        ' The section pictures S3 to S39 are hidden here and shown again only by a matching
        ' section type below.
        f.S3.Visible = False
        f.S9.Visible = False
        f.S10.Visible = False
        f.S11.Visible = False
        f.S37.Visible = False
        f.S38.Visible = False
        f.S39.Visible = False
        For i = 0 To NumSections - 1
            ' SectD is 1-based while the display controls are 0-based, hence i + 1 throughout.
            intFType = o.SectD(i + 1).intSectionType
            f.lblTower(i).Left = lLeftSpace
            ' LH keeps this section's starting top; several arrows and labels below are hung a few
            ' units above it (LH - 3) so they line up with the section's top edge.
            LH = lebPB   'save last top
            ' Types 1 to 11 draw a fixed-height picture and jump to next_oo, skipping both the
            ' 26-unit advance and the feed-section handling. Types 14, 34, 35, 40 and 41 jump to
            ' next_ff, skipping only the 26-unit advance. Every other type, including 12 and 13,
            ' advances 26 units after this Select.
            Select Case intFType
                Case 1, 2, 3, 4, 5, 6, 7, 8
                    f.S3.Visible = True
                    f.S3.Top = lebPB
                    f.S3.Left = lLeftSpace
                    ' Worked example with lblH1.Height = 1 and lebPB = 24: the picture sits at 24,
                    ' lebPB becomes 96, and a liquid product label would go at y = 88.
                    lebPB = lebPB + (72 * f.lblH1.Height)
                    y = lebPB - (8 * f.lblH1.Height)
                    GoTo next_oo 'no more processing on packing section
                Case 9
                    f.S9.Visible = True
                    f.S9.Top = lebPB
                    f.S9.Left = lLeftSpace
                    lebPB = lebPB + (81 * f.lblH1.Height)
                    GoTo next_oo
                Case 10
                    f.S10.Visible = True
                    f.S10.Top = lebPB
                    f.S10.Left = lLeftSpace
                    ' For types 10 and 11, y is set 48 units below the picture's top; type 9
                    ' leaves y as it was.
                    y = lebPB + (48 * f.lblH1.Height)
                    lebPB = lebPB + (81 * f.lblH1.Height)
                    GoTo next_oo
                Case 11
                    f.S11.Visible = True
                    f.S11.Top = lebPB
                    f.S11.Left = lLeftSpace
                    y = lebPB + (48 * f.lblH1.Height)
                    lebPB = lebPB + (81 * f.lblH1.Height)
                    GoTo next_oo
                Case 12, 13 'condensor or reboiler
                Case 14, 34, 35, 40, 41 'special sect
                    GoTo next_ff
            End Select
            ' Example with height 1: a type 15 section starting at 24 ends at 50, so its tower
            ' label (lebPB - 26) lands back at 24, the section's top.
            lebPB = lebPB + (26 * f.lblH1.Height)
next_ff:
            'first setup Feed Section(s)
            If (intFType = 14 Or intFType = 34 Or intFType = 40 Or intFType = 41 Or intFType = 35) Then
                FeedSecCount = FeedSecCount + 1 'inc feed section count
                If (FeedSecCount < 5) Then
                    f.picFeedSection(FeedSecCount).Visible = True
                    f.picFeedSection(FeedSecCount).Top = lebPB
                    rightarrowcnt = rightarrowcnt + 1 'right arrow
                    If (rightarrowcnt < 14) Then
                        f.picRightArrow(rightarrowcnt).Visible = True
                        f.picRightArrow(rightarrowcnt).Top = lebPB + (5 * f.lblH1.Height)
                        f.picRightArrow(rightarrowcnt).Left = lLeftSpace - f.picRightArrow(1).Width
                    End If
                    'do liquid feeds
                    If (o.SectD(i + 1).isLiqFeed) Then
                        LiqFeedCount = LiqFeedCount + 1
                        If (LiqFeedCount < 7) Then
                            f.lblLiqFeed(LiqFeedCount).Visible = True
                            f.lblLiqFeed(LiqFeedCount).Text = o.SectD(i + 1).LiqFeedName
                            f.lblLiqFeed(LiqFeedCount).Top = lebPB + (3 * f.lblH1.Height)
                        End If
                    End If
                    lebPB = lebPB + (17 * f.lblH1.Height)
                End If
            End If
next_oo:
            ' Feed-type sections show no numbered tower label. All other types get one whose text
            ' joins two resource strings with the 1-based section number and its tray count.
            If intFType <> 14 And intFType <> 34 And intFType <> 40 And intFType <> 41 And intFType <> 35 Then
                f.lblTower(i).Visible = True
                ' For a packed type 1 section starting at 24 with height 1, lebPB is 96 here, so
                ' the label sits at 70, inside the 72-unit picture.
                f.lblTower(i).Top = lebPB - (26 * f.lblH1.Height)
                f.lblTower(i).Text = ResourceStrings.GetString(32020) & Str(i + 1) & ResourceStrings.GetString(32032) & Str(o.SectD(i + 1).intNumberOfTrays)
            End If
            ' picSpace(i) is shown at the current bottom for every section, feed types included.
            f.picSpace(i).Visible = True
            f.picSpace(i).Top = lebPB
            'After setting specialized features, position lines/arrows/rules
            Select Case intFType
                Case 13 'vapor Products down first
                    qCount = qCount + 1
                    If qCount < 5 Then
                        f.picQ(qCount).Visible = True
                        f.picQ(qCount).Top = lebPB - (13 * f.lblH1.Height)
                    End If
                Case 15, 16, 19, 20, 21, 22 'condenser or reboiler
                    'Go down
                    rightarrowcnt = rightarrowcnt + 1 'right arrow
                    If (rightarrowcnt < 14) Then
                        f.picRightArrow(rightarrowcnt).Visible = True
                        f.picRightArrow(rightarrowcnt).Top = lebPB - (4 * f.lblH1.Height)
                    End If
                    ' Example with height 1: a type 15 section ending at 50 puts its right arrow
                    ' at 46 and a liquid product label at 42.
                    y = lebPB - (8 * f.lblH1.Height)
                Case 7, 8, 25, 26 'pump with tray or feed pump
                    PumpFeedProdCount = PumpFeedProdCount + 1 'pump to liquid product counter
                    If (PumpFeedProdCount < 7) Then
                        f.picPumpLProduct(PumpFeedProdCount).Visible = True
                        f.picPumpLProduct(PumpFeedProdCount).Top = lebPB - (29 * f.lblH1.Height)
                    End If
                    ' Only types 25 and 26 set y here; types 7 and 8 keep the y from the
                    ' packed-section branch, which is also the bottom minus 8.
                    If intFType > 20 Then
                        y = lebPB - (8 * f.lblH1.Height)
                    End If
                Case 27, 28 'liquid product pump to vap feed of strp
                    StpFeedCount = StpFeedCount + 1 'vapor feed counter
                    If StpFeedCount < 5 Then
                        f.picPumpVFeedLProduct(StpFeedCount).Visible = True
                        f.picPumpVFeedLProduct(StpFeedCount).Top = lebPB - (29 * f.lblH1.Height)
                    End If
                    y = lebPB - (8 * f.lblH1.Height)
                    ' For types 27 and 28, lTop is measured from LH, the section's start, rather
                    ' than from its bottom.
                    lTop = LH - (8 * f.lblH1.Height)
                Case 29, 30 'stripper
                    StpArrowcount = StpArrowcount + 1
                    If (StpArrowcount < 10) Then
                        f.picStripperArrows(StpArrowcount).Visible = True
                        f.picStripperArrows(StpArrowcount).Top = lebPB - (29 * f.lblH1.Height)
                    End If
                    y = lebPB - (8 * f.lblH1.Height)
                    ' Types 29 to 32 advance 26 units, so lebPB - 26 here equals LH.
                    lTop = lebPB - (26 * f.lblH1.Height) 'label top is 26 lines above lebPB
                Case 31, 32 'stripper pump to vap feed of strp
                    pumparrowcount = pumparrowcount + 1
                    If (pumparrowcount < 6) Then
                        'Show Stripper Liquid Product to Pump for feed to Strppr
                        f.picStripperPumpArrows(pumparrowcount).Visible = True
                        f.picStripperPumpArrows(pumparrowcount).Top = lebPB - (29 * f.lblH1.Height)
                    End If
                    y = lebPB - (8 * f.lblH1.Height)
                    lTop = lebPB - (26 * f.lblH1.Height)
                Case 35, 36 'liquid product from condensor
                    lefarrowcnt = lefarrowcnt + 1 'left arrow
                    If (lefarrowcnt < 8) Then
                        f.picLeftArrow(lefarrowcnt).Visible = True
                        f.picLeftArrow(lefarrowcnt).Top = lebPB - (4 * f.lblH1.Height)
                    End If
                    ' Type 35 is also a feed type, so lebPB here already includes the 17-unit feed
                    ' advance if the feed picture was drawn.
                    lTop = lebPB - (12 * f.lblH1.Height)
                Case 5, 6, 23, 24, 42 'pumparround pump
                    PumpCount = PumpCount + 1 'pump counter
                    If (PumpCount < 6) Then
                        f.picPump(PumpCount).Visible = True
                        f.picPump(PumpCount).Top = lebPB - (29 * f.lblH1.Height)
                    End If
            End Select

            ' Second placement pass. Types 19 to 22, already given a right arrow above, get a
            ' further arrow here. Types 29 to 32 get a stripper picture in addition to the arrow
            ' placed above.
            Select Case intFType
                Case 2, 4
                    'go down
                    rightarrowcnt = rightarrowcnt + 1 'right arrow
                    If (rightarrowcnt < 14) Then
                        f.picRightArrow(rightarrowcnt).Visible = True
                        f.picRightArrow(rightarrowcnt).Top = lebPB - (29 * f.lblH1.Height)
                        ' Left is reset so this arrow hangs outside the column on the left, like a
                        ' feed arrow, instead of at the right-hand edge set by the reset loop.
                        f.picRightArrow(rightarrowcnt).Left = lLeftSpace - f.picRightArrow(1).Width
                    End If
                    'show intervening liquid feeds
                    If (o.SectD(i + 1).isLiqFeed) Then
                        LiqFeedCount = LiqFeedCount + 1
                        If (LiqFeedCount < 7) Then
                            f.lblLiqFeed(LiqFeedCount).Visible = True
                            f.lblLiqFeed(LiqFeedCount).Text = o.SectD(i + 1).LiqFeedName
                            ' The feed label is raised 32 units from the bottom, three above the
                            ' arrow at 29.
                            f.lblLiqFeed(LiqFeedCount).Top = lebPB - (32 * f.lblH1.Height)
                        End If
                    End If
                Case 17, 19, 20, 41 'Distill Left
                    rightarrowcnt = rightarrowcnt + 1 'right arrow
                    If (rightarrowcnt < 14) Then
                        f.picRightArrow(rightarrowcnt).Visible = True
                        f.picRightArrow(rightarrowcnt).Top = LH - (3 * f.lblH1.Height)
                    End If
                Case 18, 21, 22 'Reboil Left
                    lefarrowcnt = lefarrowcnt + 1 'left arrow
                    If (lefarrowcnt < 8) Then
                        f.picLeftArrow(lefarrowcnt).Visible = True
                        f.picLeftArrow(lefarrowcnt).Top = LH - (3 * f.lblH1.Height)
                    End If
                    lTop = lebPB - (29 * f.lblH1.Height)
                Case 29, 30, 31, 32 'product stripper sections
                    ' StpPumCount counts sections of types 29 to 32 in tower order, even past the
                    ' 10-picture cap. The vapor feed text below uses StpPumCount + 1 to pick a
                    ' StripperD entry, so the nth such section pairs with the nth stripper.
                    StpPumCount = StpPumCount + 1 'stripper counter
                    If (StpPumCount < 10) Then
                        f.picStripper(StpPumCount).Visible = True
                        f.picStripper(StpPumCount).Top = LH - (3 * f.lblH1.Height)
                    End If
                Case 23, 24, 25, 26, 27, 28
            End Select

            'check for vapor product for stripping tower here
            If (o.SectD(i + 1).isVapProduct) Then
                If (intFType = 14) Then
                    lefarrowcnt = lefarrowcnt + 1 'left arrow
                    If (lefarrowcnt < 8) Then
                        f.picLeftArrow(lefarrowcnt).Visible = True
                        f.picLeftArrow(lefarrowcnt).Top = LH
                    End If
                End If
                vapProductCount = vapProductCount + 1     'inc vapor product index
                If (vapProductCount < 8) Then
                    f.lblVapProduct(vapProductCount).Visible = True
                    f.lblVapProduct(vapProductCount).Text = o.SectD(i + 1).VapProductName
                    f.lblVapProduct(vapProductCount).Top = LH - (3 * f.lblH1.Height)
                End If
            End If
            Select Case intFType
                ' Reflux arrows go at the section bottom, before the 11-unit gap.
                Case 6, 8, 16, 20, 22, 24, 26, 28, 30, 32 'reflux line positions; looks up
                    refArrowCnt = refArrowCnt + 1 'reflux arrow counter
                    If (refArrowCnt < 13) Then
                        f.picRefluxArrow(refArrowCnt).Visible = True
                        f.picRefluxArrow(refArrowCnt).Top = lebPB
                    End If
            End Select
            ' Every section, whatever its type, ends with this 11-unit gap.
            lebPB = lebPB + (11 * f.lblH1.Height)
            ' Types 33 to 39 place the single Btm picture at the new bottom. y then points 12
            ' units below it and lTop 19 units above it, for the product and feed labels that
            ' follow.
            If (intFType >= 33 And intFType <= 39) Then
                'next equipment starts below bottom
                f.Btm.Visible = True
                f.Btm.Left = lLeftSpace
                f.Btm.Top = lebPB
                y = lebPB + (12 * f.lblH1.Height)  'features start below bottom
                lTop = lebPB - (19 * f.lblH1.Height)  'labels start up and above bottom
            End If
            ' Types 37, 38 and 39 add an extra picture beside the column and move y relative to
            ' it, overriding the value set just above.
            Select Case intFType
                Case 37
                    f.S37.Visible = True
                    f.S37.Left = lLeftSpace + f.lblTower1.Width
                    f.S37.Top = lebPB - (7 * f.lblH1.Height)
                    y = f.S37.Top + (40 * f.lblH1.Height)
                Case 38
                    f.S38.Visible = True
                    f.S38.Left = lLeftSpace + f.lblTower1.Width
                    f.S38.Top = lebPB - (7 * f.lblH1.Height)
                    y = lebPB + f.S38.Height - (12 * f.lblH1.Height)
                Case 39
                    f.S39.Visible = True
                    f.S39.Left = lLeftSpace + f.lblTower1.Width
                    f.S39.Top = lebPB - (14 * f.lblH1.Height)
                    y = lebPB + f.S39.Height - (12 * f.lblH1.Height)
            End Select
            ' Stripper types 29 to 32 take the feed name from StripFeedName, others from
            ' VapFeedName. A type 14 feed puts the label at the bottom and out to the left of the
            ' column. All other types use lTop, which may still hold a value from an earlier
            ' section if this type set none.
            If o.SectD(i + 1).isVapFeed Then
                VapFeedCount = VapFeedCount + 1       'inc vapor feed
                If (VapFeedCount < 6) Then
                    f.lblVapFeed(VapFeedCount).Visible = True
                    If intFType > 28 And intFType < 33 Then
                        f.lblVapFeed(VapFeedCount).Text = o.SectD(i + 1).StripFeedName
                    Else
                        f.lblVapFeed(VapFeedCount).Text = o.SectD(i + 1).VapFeedName
                    End If
                    If intFType = 14 Then
                        'put above tower
                        f.lblVapFeed(VapFeedCount).Top = lebPB
                        f.lblVapFeed(VapFeedCount).Left = lLeftSpace - f.lbl19.Width
                    Else
                        f.lblVapFeed(VapFeedCount).Top = lTop
                        ' Appends a resource-string separator and the trimmed name of the stripper
                        ' paired with this section through StpPumCount.
                        If intFType > 28 And intFType < 33 Then f.lblVapFeed(VapFeedCount).Text = f.lblVapFeed(VapFeedCount).Text & ResourceStrings.GetString(32054) & Trim(o.StripperD(StpPumCount + 1).TwrName)
                    End If
                End If
            End If
            ' A second feed shares the lblVapFeed counter and cap with vapor feeds, so together
            ' they are limited to six.
            If o.SectD(i + 1).isSecondFeed Then
                VapFeedCount = VapFeedCount + 1       'inc vapor feed
                If (VapFeedCount < 6) Then
                    f.lblVapFeed(VapFeedCount).Visible = True
                    f.lblVapFeed(VapFeedCount).Text = o.SectD(i + 1).Feed2Name
                    f.lblVapFeed(VapFeedCount).Top = lebPB
                    f.lblVapFeed(VapFeedCount).Left = lLeftSpace - f.lbl19.Width
                End If
            End If
            ' Liquid product labels use y, which, like lTop, starts at 0 and carries over from
            ' earlier sections when this type does not set it.
            If o.SectD(i + 1).isLiqProduct Then 'Liq Product
                LiqProductCount = LiqProductCount + 1    'inc liqproduct
                If (LiqProductCount < 8) Then
                    f.lblLiqProduct(LiqProductCount).Visible = True
                    If intFType > 28 And intFType < 33 Then
                        f.lblLiqProduct(LiqProductCount).Text = o.SectD(i + 1).StripProdName
                    Else
                        f.lblLiqProduct(LiqProductCount).Text = o.SectD(i + 1).LiqProductName
                    End If
                    f.lblLiqProduct(LiqProductCount).Top = y
                End If
            End If
        Next i
    ' With cuts defined, the cut button and list are placed relative to the final bottom and
    ' filled from CutX(1) onward, so list index k corresponds to CutX(k + 1).
    If (_simCase.intNumberOfCuts > 0) Then
        f.cmdCuts.Visible = True
        f.cmdCuts.Top = lebPB - (64 * f.lblH1.Height)
        f.cboCutNames.Top = lebPB - (94 * f.lblH1.Height)
        f.cboCutNames.Items.Clear()
        For s = 1 To _simCase.intNumberOfCuts
            f.cboCutNames.Items.Add((_simCase.CutX(s).CutName))
        Next s
        ' Setting SelectedIndex raises the list's selection-changed event; CutEventsEnabled is
        ' held False only across that assignment.
        CutEventsEnabled = False
        f.cboCutNames.SelectedIndex = 0
        CutEventsEnabled = True
    Else
        f.cmdCuts.Visible = False
    End If
    ' The Export and OK buttons are anchored to the final bottom; lebPB then grows by 64 units for
    ' the frame.
    f.cmdExport.Top = lebPB - (32 * f.lblH1.Height)
    f.cmdOK.Top = lebPB
    lebPB = lebPB + (64 * f.lblH1.Height)
    ' The frame is stretched to at least 21 units below the main selection button after
    ' _lastButtonIndex, so for a short tower the frame still reaches past that button.
    If lebPB < (f.btnMainSelection(_lastButtonIndex + 1).Top + (21 * f.lblH1.Height)) Then lebPB = f.btnMainSelection(_lastButtonIndex + 1).Top + (21 * f.lblH1.Height)
    f.Width = 680
    f.fraTwr.Height = lebPB + (20 * f.lblH1.Height)
    ' Form height adds 120 units to the frame bottom, while the width is fixed.
    f.Height = lebPB + (120 * f.lblH1.Height)
    f.Text = "Tower Feeds and Products"

    If (o.isTrayTower) Then
        f.optTray.Checked = True
    Else
        f.optPack.Checked = True
    End If

    ' The click hint label is shown for main towers; the stripper layout hides it.
    f.lblClick.Visible = True
    f.fraTwr.Visible = True
    ' Only this local reference is released; the view stays displayed.
    f = Nothing

    End Sub
    ''' <summary>
    ''' Draws a stripper as a single fixed-layout section at left 90, using the same TowerView
    ''' controls as the tower layout. It shows one packed-section picture, one incoming feed arrow
    ''' and a Btm picture. It also shows one each of the liquid feed, vapor product, vapor feed and
    ''' liquid product labels, all taken from the stripper's SectD.
    ''' </summary>
    Private Sub LayoutStripperDiagram(ByRef o As Stripper)
        'show this stripper on screen
        Dim lTop As Short
        Dim lLeft As Short = 90
        Dim s As Short
        Dim y As Short
        Dim lebPB, lebPBe As Short
        Dim f As TowerView
        f = GetTowerView()
        f.fraTwr.Text = ResourceStrings.GetString(32160) & o.TwrName
        ' Same reset as in the tower layout, here keyed on y, so nothing left from a tower
        ' displayed earlier remains visible.
        For y = 0 To 30
            'Set labels Left
            f.lblTower(y).Left = lLeft
            f.lblTower(y).Visible = False
            f.picSpace(y).Left = lLeft
            f.picSpace(y).Visible = False
            If (y < 10) Then
                f.picStripper(y).Left = lLeft + ((f.lblStrip.Width))
                f.picStripper(y).Visible = False
                f.picStripperArrows(y).Left = lLeft + ((f.lblTower1.Width))
                f.picStripperArrows(y).Visible = False
            End If
            If (y < 13) Then
                f.picRefluxArrow(y).Left = lLeft + ((f.lblTower1.Width))
                f.picRefluxArrow(y).Visible = False
            End If
            If (y < 14) Then
                f.picRightArrow(y).Left = lLeft + ((f.lblTower1.Width))
                f.picRightArrow(y).Visible = False
            End If
            If (y < 8) Then
                f.picLeftArrow(y).Left = lLeft + ((f.lblTower1.Width))
                f.picLeftArrow(y).Visible = False
                f.lblLiqProduct(y).Visible = False
                f.lblVapProduct(y).Visible = False
                f.lblLiqProduct(y).Left = lLeft + ((f.lblTower1.Width + f.lbl48.Width))
                f.lblVapProduct(y).Left = lLeft + ((f.lblTower1.Width + f.lbl48.Width))
            End If
            If (y < 7) Then
                f.picPumpLProduct(y).Left = lLeft + ((f.lblTower1.Width))
                f.picPumpLProduct(y).Visible = False
                f.lblLiqFeed(y).Visible = False
                f.lblLiqFeed(y).Left = lLeft - ((f.lbl29.Width))
            End If
            If (y < 5) Then
                f.picFeedSection(y).Left = lLeft
                f.picFeedSection(y).Visible = False
            End If
            If (y < 6) Then
                f.picPump(y).Left = lLeft + ((f.lblTower1.Width))
                f.picPump(y).Visible = False
                f.picStripperPumpArrows(y).Left = lLeft + ((f.lblTower1.Width))
                f.picStripperPumpArrows(y).Visible = False
                f.lblVapFeed(y).Visible = False
                f.lblVapFeed(y).Left = lLeft + ((f.lblTower1.Width + f.lbl48.Width))
            End If
            If (y < 5) Then
                f.picQ(y).Left = lLeft + ((f.lblTower1.Width))
                f.picQ(y).Visible = False
                f.picPumpVFeedLProduct(y).Left = lLeft + ((f.lblTower1.Width))
                f.picPumpVFeedLProduct(y).Visible = False
            End If
        Next y
        lebPB = 24 * f.lblH1.Height
        f.S3.Visible = False
        f.S9.Visible = False
        f.S10.Visible = False
        f.S11.Visible = False
        f.S37.Visible = False
        f.S38.Visible = False
        f.S39.Visible = False
        ' Only S3 is shown again; the other section pictures stay hidden.
        f.S3.Visible = True
        f.S3.Top = lebPB
        f.S3.Left = lLeft
        ' With height 1, S3 starts at 24 and lebPB becomes 96, so the arrow and tower label below
        ' sit at 70.
        lebPB = lebPB + (72 * f.lblH1.Height)
        lebPBe = lebPB - (8 * f.lblH1.Height)
        f.picRightArrow(0).Visible = True
        f.picRightArrow(0).Top = lebPB - (26 * f.lblH1.Height)
        f.picRightArrow(0).Left = lLeft - f.picRightArrow(1).Width
        ' s is never assigned in this routine, so it is still 0 and the first tower label and
        ' spacer are used.
        f.lblTower(s).Left = lLeft
        f.lblTower(s).Visible = True
        f.lblTower(s).Top = lebPB - (26 * f.lblH1.Height)
        f.lblTower(s).Text = ResourceStrings.GetString(32186) & Str(o.NumberOfTrays)
        f.picSpace(s).Visible = True
        f.picSpace(s).Top = lebPB
        f.picLeftArrow(0).Visible = True
        f.picLeftArrow(0).Top = lebPB - (4 * f.lblH1.Height)
        lTop = lebPB - (12 * f.lblH1.Height)
        f.lblLiqFeed(0).Visible = True
        ' SectD is a single object here, not an indexed list as in the main tower.
        f.lblLiqFeed(0).Text = o.SectD.LiqFeedName
        f.lblLiqFeed(0).Top = lebPB - (29 * f.lblH1.Height)
        f.lblVapProduct(0).Visible = True
        f.lblVapProduct(0).Text = o.SectD.VapProductName
        ' The vapor product label uses a fixed top of 18 rather than a multiple of the label
        ' height.
        f.lblVapProduct(0).Top = 18
        lebPB = lebPB + (11 * f.lblH1.Height)
        'next equipment starts below bottom
        f.Btm.Visible = True
        f.Btm.Left = lLeft
        f.Btm.Top = lebPB
        ' With height 1, lebPB is 107 after the gap. The vapor feed label goes at 88, and the
        ' liquid product label goes Btm.Height - 12 below the Btm top.
        lebPBe = lebPB + f.Btm.Height - (12 * f.lblH1.Height)  'features start below bottom
        lTop = lebPB - (19 * f.lblH1.Height)  'labels start up and above bottom
        f.lblVapFeed(0).Visible = True
        f.lblVapFeed(0).Text = o.SectD.VapFeedName
        f.lblVapFeed(0).Top = lTop
        f.lblLiqProduct(0).Visible = True
        f.lblLiqProduct(0).Text = o.SectD.LiqProductName
        f.lblLiqProduct(0).Top = lebPBe
        'Show command buttons
        f.cmdCuts.Visible = False
        f.cmdExport.Top = lebPB
        f.cmdOK.Top = lebPB + (32 * f.lblH1.Height)
        lebPB = lebPB + (60 * f.lblH1.Height)
        ' Mirrors the tower layout's minimum frame height, but measured 9 units above the button
        ' instead of 21 below.
        If lebPB < (f.btnMainSelection(_lastButtonIndex + 1).Top - (9 * f.lblH1.Height)) Then lebPB = f.btnMainSelection(_lastButtonIndex + 1).Top - (9 * f.lblH1.Height)
        f.Width = 632
        f.fraTwr.Height = lebPB
        f.Height = lebPB + (75 * f.lblH1.Height)
        f.Text = "Tower Feeds and Products"
        If (o.isTrayTower) Then
            f.optTray.Checked = True
        Else
            f.optPack.Checked = True
        End If
        ' The click hint is hidden for strippers.
        f.lblClick.Visible = False
        f.fraTwr.Visible = True
        f = Nothing
    End Sub
    ''' <summary>
    ''' Handles a click on the selection buttons. Any index at or above _lastButtonIndex hides the
    ''' view and calls LoadQuoteFile, and exactly _lastButtonIndex first exports the tower report.
    ''' Lower values are looked up with FindTowerByNumber, counting untrayed towers as
    ''' IncludeUntrayedTowers allows, and drawn as a tower or a stripper.
    ''' </summary>
    Public Sub OnTowerSelected(ByVal index As Short)
        'process toolbar selection
        Dim towerIndex, stripperIndex As Short
        If Not (index < _lastButtonIndex) Then
            If index = _lastButtonIndex Then ExportTowerReport()
            GetTowerView().Hide()
            LoadQuoteFile(True, "")
        Else
            towerIndex = FindTowerByNumber(index, IncludeUntrayedTowers, stripperIndex)
            If towerIndex > 0 Then
                If stripperIndex = 0 Then
                    LayoutTowerDiagram(_simCase.TowerP(towerIndex))
                Else
                    LayoutStripperDiagram(_simCase.TowerP(towerIndex).StripperD(stripperIndex))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reports whether a main-tower section can be merged with the one above or below, or split.
    ''' Joining up needs this section to allow joining up and the section above to allow joining
    ''' down; joining down needs the reverse. The first and last sections cannot join past the ends.
    ''' For strippers all three flags stay False.
    ''' </summary>
    Private Sub GetSectionJoinState(ByVal index As Short, ByVal section As Short, ByRef canJoinUp As Boolean, ByRef canJoinDown As Boolean, ByRef canDivide As Boolean, ByRef reserved As Boolean)
        'whether the section can be joined with its neighbours or divided
        Dim towerIndex, stripperIndex As Short
        Dim sect As TwrSection
        canJoinUp = False
        canJoinDown = False
        canDivide = False
        towerIndex = FindTowerByNumber(index, False, stripperIndex)
        If towerIndex > 0 And stripperIndex = 0 Then
            sect = _simCase.TowerP(towerIndex).SectD(section)
            canDivide = sect.isSectionDividable()
            If section > 1 Then canJoinUp = sect.isSectionJoinUp() And _simCase.TowerP(towerIndex).SectD(section - 1).isSectionJoinDown()
            If section < _simCase.TowerP(towerIndex).NumberOfSections Then canJoinDown = sect.isSectionJoinDown() And _simCase.TowerP(towerIndex).SectD(section + 1).isSectionJoinUp()
            sect = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Divides a main-tower section through DivideSection, then redraws so the diagram shows the
    ''' new section list; strippers are left alone.
    ''' </summary>
    Private Sub DivideTowerSection(ByVal index As Short, ByVal section As Short, ByVal trays As Short)
        'divide a section of the selected tower
        Dim towerIndex, stripperIndex As Short
        towerIndex = FindTowerByNumber(index, False, stripperIndex)
        If towerIndex > 0 And stripperIndex = 0 Then
            _simCase.TowerP(towerIndex).DivideSection(section, trays)
            LayoutTowerDiagram(_simCase.TowerP(towerIndex))
        End If
    End Sub
    ''' <summary>
    ''' Joins through JoinSections and redraws, as DivideTowerSection does; strippers are left
    ''' alone.
    ''' </summary>
    Private Sub JoinTowerSections(ByVal index As Short, ByVal section As Short)
        'join a section of the selected tower with its neighbour
        Dim towerIndex, stripperIndex As Short
        towerIndex = FindTowerByNumber(index, False, stripperIndex)
        If towerIndex > 0 And stripperIndex = 0 Then
            _simCase.TowerP(towerIndex).JoinSections(section)
            LayoutTowerDiagram(_simCase.TowerP(towerIndex))
        End If
    End Sub
    ''' <summary>
    ''' Sets the tray flag on whichever of the tower or stripper the number resolves to, without
    ''' redrawing.
    ''' </summary>
    Private Sub SetTrayTowerFlag(ByVal index As Short, ByVal isTray As Boolean)
        'set whether the selected tower or stripper is a tray tower
        Dim towerIndex, stripperIndex As Short
        towerIndex = FindTowerByNumber(index, False, stripperIndex)
        If towerIndex > 0 Then
            If stripperIndex = 0 Then
                _simCase.TowerP(towerIndex).isTrayTower = isTray
            Else
                _simCase.TowerP(towerIndex).StripperD(stripperIndex).isTrayTower = isTray
            End If
        End If
    End Sub
    ''' <summary>
    ''' ByRef wrapper around CountSectionTrays, so strippers also give 0 here.
    ''' </summary>
    Private Sub GetSectionTrayCount(ByVal index As Short, ByVal section As Short, ByRef trayCount As Short)
        'return the number of trays in a section
        trayCount = CountSectionTrays(index, section)
    End Sub
    ''' <summary>
    ''' Gives the tray count of a main-tower section, and 0 when the number resolves to a stripper.
    ''' </summary>
    Private Function CountSectionTrays(ByVal index As Short, ByVal section As Short) As Short
        'return the number of trays in a section
        Dim towerIndex, stripperIndex As Short
        CountSectionTrays = 0 'default
        towerIndex = FindTowerByNumber(index, False, stripperIndex)
        If towerIndex > 0 And stripperIndex = 0 Then
            CountSectionTrays = _simCase.TowerP(towerIndex).SectD(section).intNumberOfTrays
        End If

    End Function
    ''' <summary>
    ''' Converts a 1-based selection number into a TowerP index and a StripperD index. Numbers run
    ''' through the towers in order, each counted tower followed at once by its strippers. Towers
    ''' with intTrayNum 0, and their strippers, are skipped unless includeAll is True. Example:
    ''' tower 1 with two strippers, untrayed tower 2 and trayed tower 3. Numbers 1, 2 and 3 give
    ''' tower 1 with stripper 0, 1 and 2, and 4 gives tower 3, or tower 2 when includeAll is True.
    ''' </summary>
    Private Function FindTowerByNumber(ByVal index As Short, ByVal includeAll As Boolean, ByRef stripperIndex As Short) As Short
        'get the selected tower index and stripper index given selected option index
        Dim counter As Short
        'Jump through flaming hoops because of strippers
        Dim t, s As Short
        counter = 0 'initialize to the selected number
        ' Unmatched numbers, including 0 or negative ones, return tower 1 with stripperIndex 0.
        FindTowerByNumber = 1 'return default
        stripperIndex = 0 'default not a stripper
        For t = 1 To _simCase.intNumberOfTowers
            'The main tower
            If _simCase.TowerP(t).intTrayNum > 0 Or includeAll Then
                counter = counter + 1
                ' GoTo leaves both loops with t and s still holding the matching indices, which
                ' the labels below return.
                If (counter = index) Then GoTo main_tower
                'go thru strippers
                If _simCase.TowerP(t).NumberOfStrippers > 0 Then
                    For s = 1 To _simCase.TowerP(t).NumberOfStrippers
                        counter = counter + 1
                        If counter = index Then GoTo stripper
                    Next s
                End If
            End If
        Next t
        Exit Function

        'get the main tower index
main_tower:
        FindTowerByNumber = t
        Exit Function

        'get the main tower index and the stripper index
stripper:
        FindTowerByNumber = t
        stripperIndex = s
    End Function
    Private Sub SaveModificationDate()
        'save the modification date
        _quoteInfo.SaveModDate(GetScrollOffset())
    End Sub
End Module
End Namespace
