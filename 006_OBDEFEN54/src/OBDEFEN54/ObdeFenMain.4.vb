' Draws tower and stripper sketches on the tower form, turns the form's sketch events into edits
' of the simulation case, and drives the quote list. ShowTower maps a clicked sketch button to a
' tower or one of its strippers through intTowerIndex, then calls DisplayTower or DisplayStripper.
' Both display methods first reset and hide every pooled control, then lay the pieces out top to
' bottom in multiples of lblH1.Height. DivideSection and JoinSections change the tower's sections
' and redraw it straight away, so the sketch follows mSimCase. ModuleReturn and ScrollScreen share
' strActiveFileName, mintTopIndex and misAutomaticScrollAction to reload, show and scroll the
' quote forms.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Namespace OBDEFEN54
Partial Module ObdeFenMain

    ''' <summary>
    ''' Lays out one tower as a vertical stack. intNewTop is a running y-position, counted in
    ''' lblH1.Height units, that each section pushes down by the height of its image plus a fixed
    ''' 11-unit gap, and every arrow, pump and label is placed relative to it. Controls come from
    ''' fixed-size arrays, each with its own counter, so the sections' order decides which slot each
    ''' item gets. Items past an array's size are still counted but are not shown.
    ''' </summary>
    Private Sub DisplayTower(ByRef mTower As BrivaRix.MainTwr)
        Dim intSectionIndex, intSectType, intNewTop, intLeftTop, intRightTop As Short
        Dim intFeedNum, intPumpNum, intStripperNum, intSetupNum, intSectionQ As Short
        Dim intRefluxArrowNum, intRightArrowNum, intLeftArrowNum, intLiqFeedNum As Short
        Dim intLiqProductNum, intVapFeedNum, intVapProductNum, iTW As Short
        Dim intFeedPumpNum, intStripperArrowNum, intStripperPumpNum As Short
        Dim intIndex, intNumSections, intLProductTop As Short

        With mfrmTwr
            ' iTW is the x-position of the tower body. Every piece below is offset from it by the
            ' width of a reference label, so moving lbl12 moves the whole sketch.
            iTW = .lbl12.Left ' set initial tower left position
            'Display tower data
            intNumSections = mTower.NumberOfSections
            .fraTwr.Text = " Tower: " + mTower.TwrName + "  " + "Sections: " + Str(intNumSections)

            'Hide all tower controls
            For intIndex = 0 To 30
                ' Each pass resets one slot of every control array, including slots this tower
                ' will not use, so nothing from a previously shown tower or stripper stays
                ' visible. The bounds match each array's size: 31 tower labels and spacers, 14
                ' right arrows, 13 reflux arrows, 10 stripper arrows, 8 left arrows and product
                ' labels, 7 liquid feed labels, 6 pumps and vapor feed labels, and 5 feed
                ' sections, Q images and setup pumps.
                .lblTower(intIndex).Left = iTW
                .lblTower(intIndex).Visible = False
                .picSpace(intIndex).Left = iTW
                .picSpace(intIndex).Visible = False

                If intIndex < 10 Then
                    .picStripper(intIndex).Left = iTW + .lblStrip.Width
                    .picStripper(intIndex).Visible = False
                    .picStripperArrows(intIndex).Left = iTW + .lblTower1.Width
                    .picStripperArrows(intIndex).Visible = False
                End If
                If intIndex < 13 Then
                    .picRefluxArrow(intIndex).Left = iTW + .lblTower1.Width
                    .picRefluxArrow(intIndex).Visible = False
                End If
                If intIndex < 14 Then
                    .picRightArrow(intIndex).Left = iTW + .lblTower1.Width
                    .picRightArrow(intIndex).Visible = False
                End If
                If intIndex < 8 Then
                    .picLeftArrow(intIndex).Left = iTW + .lblTower1.Width
                    .picLeftArrow(intIndex).Visible = False
                    .lblLiqProduct(intIndex).Visible = False
                    .lblVapProduct(intIndex).Visible = False
                    .lblLiqProduct(intIndex).Left = iTW + .lblTower1.Width + .lbl48.Width
                    .lblVapProduct(intIndex).Left = iTW + .lblTower1.Width + .lbl48.Width
                End If
                If intIndex < 7 Then
                    .picPumpLProduct(intIndex).Left = iTW + .lblTower1.Width
                    .picPumpLProduct(intIndex).Visible = False
                    .lblLiqFeed(intIndex).Visible = False
                    .lblLiqFeed(intIndex).Left = iTW - .lbl29.Width
                End If
                If intIndex < 5 Then
                    .picFeedSection(intIndex).Left = iTW
                    .picFeedSection(intIndex).Visible = False
                End If
                If intIndex < 6 Then
                    .picPump(intIndex).Left = iTW + .lblTower1.Width
                    .picPump(intIndex).Visible = False
                    .picStripperPumpArrows(intIndex).Left = iTW + .lblTower1.Width
                    .picStripperPumpArrows(intIndex).Visible = False
                    .lblVapFeed(intIndex).Visible = False
                    .lblVapFeed(intIndex).Left = iTW + .lblTower1.Width + .lbl48.Width
                End If

                If intIndex < 5 Then
                    .picQ(intIndex).Left = iTW + .lblTower1.Width
                    .picQ(intIndex).Visible = False
                    .picPumpVFeedLProduct(intIndex).Left = iTW + .lblTower1.Width
                    .picPumpVFeedLProduct(intIndex).Visible = False
                End If
            Next intIndex
            'find current tower top
            intNewTop = .lblH1.Height * 24

            ' Every counter starts at -1, so the first increment gives slot 0. intRightArrowNum
            ' and intLeftArrowNum are bumped by several different section kinds below, so their
            ' slots are handed out in section order across all of those kinds. Layout starts 24
            ' units down from the frame top.
            intFeedNum = -1
            intSectionQ = -1
            intStripperArrowNum = -1
            intStripperPumpNum = -1
            intStripperNum = -1
            intRightArrowNum = -1
            intLeftArrowNum = -1
            intFeedPumpNum = -1
            intSetupNum = -1
            intPumpNum = -1
            intRefluxArrowNum = -1
            intLiqFeedNum = -1
            intVapFeedNum = -1
            intLiqProductNum = -1
            intVapProductNum = -1

            'Hide tower images
            .S3.Visible = False
            .S9.Visible = False
            .S10.Visible = False
            .S11.Visible = False
            .S37.Visible = False
            .S38.Visible = False
            .S39.Visible = False

            ' SectD is indexed from 1, hence intSectionIndex + 1 throughout, while lblTower and
            ' picSpace use the zero-based index directly.
            For intSectionIndex = 0 To intNumSections - 1

                intSectType = mTower.SectD(intSectionIndex + 1).intSectionType
                .lblTower(intSectionIndex).Left = iTW

                ' intLProductTop keeps the section's top edge before any height is added. Side
                ' arrows and the vapor product label are placed against it after intNewTop has
                ' moved on to the section bottom.
                intLProductTop = intNewTop ' save for later

                ' Decides how far the section pushes intNewTop down: 17 units for a feed section,
                ' 81 for a stripper image, 72 for the numbered-feed image and 26 for anything
                ' else. For example, with lblH1.Height of 1 and intNewTop at 24, a type 20 section
                ' moves it to 50, and the 11-unit gap at the end of the pass brings it to 61.
                Select Case intSectType
                    Case 14, 34, 40, 41, 35
                        intFeedNum = intFeedNum + 1
                        ' Only the first five feed sections are drawn, and only those move
                        ' intNewTop; a sixth or later feed section takes no vertical space and
                        ' draws no arrow or liquid feed label.
                        If intFeedNum < 5 Then
                            .picFeedSection(intFeedNum).Visible = True
                            .picFeedSection(intFeedNum).Top = intNewTop
                            intRightArrowNum = intRightArrowNum + 1
                            If intRightArrowNum < 14 Then
                                .picRightArrow(intRightArrowNum).Visible = True
                                .picRightArrow(intRightArrowNum).Top = intNewTop + 5 * .lblH1.Height
                                .picRightArrow(intRightArrowNum).Left = iTW - .picRightArrow(1).Width
                            End If
                            If mTower.SectD(intSectionIndex + 1).isLiqFeed Then
                                intLiqFeedNum = intLiqFeedNum + 1
                                If intLiqFeedNum < 7 Then
                                    .lblLiqFeed(intLiqFeedNum).Visible = True
                                    .lblLiqFeed(intLiqFeedNum).Text = mTower.SectD(intSectionIndex + 1).LiqFeedName
                                    .lblLiqFeed(intLiqFeedNum).Top = intNewTop + 3 * .lblH1.Height
                                End If
                            End If

                            intNewTop = intNewTop + 17 * .lblH1.Height
                        End If
                    Case 9 'inside stripper only
                        .S9.Visible = True
                        .S9.Top = intNewTop
                        .S9.Left = iTW
                        intNewTop = intNewTop + 81 * .lblH1.Height
                    Case 10 ' right stripper
                        .S10.Visible = True
                        .S10.Top = intNewTop
                        .S10.Left = iTW
                        ' intRightTop is where this section's liquid product label will sit. Later
                        ' Select blocks in the same pass may overwrite it, and the last assignment
                        ' wins.
                        intRightTop = intNewTop + 48 * .lblH1.Height
                        intNewTop = intNewTop + 81 * .lblH1.Height
                    Case 11 ' left stripper
                        .S11.Visible = True
                        .S11.Top = intNewTop
                        .S11.Left = iTW
                        intRightTop = intNewTop + 48 * .lblH1.Height
                        intNewTop = intNewTop + 81 * .lblH1.Height
                    Case 12 'side divided arrows (dont show)
                        intNewTop = intNewTop + 26 * .lblH1.Height
                    Case 13 'headers (dont show)
                        intNewTop = intNewTop + 26 * .lblH1.Height
                    Case 1, 2, 3, 4, 5, 6, 7, 8 'numbered feed arrows
                        .S3.Visible = True
                        .S3.Top = intNewTop
                        .S3.Left = iTW
                        intNewTop = intNewTop + 72 * .lblH1.Height
                        ' The right reference sits 8 units above the bottom of the 72-unit image,
                        ' that is, 64 units below the section top.
                        intRightTop = intNewTop - 8 * .lblH1.Height
                    Case Else
                        'calc new tower top
                        intNewTop = intNewTop + 26 * .lblH1.Height
                End Select

                'label tower only for real sections
                If intSectType <> 14 And intSectType <> 34 And intSectType <> 40 And _
                                         intSectType <> 41 And intSectType <> 35 Then
                    ' Feed-type sections (14, 34, 35, 40, 41) get no section label. Other sections
                    ' are labelled one standard 26-unit height above their bottom, which is the
                    ' top edge of a plain section.
                    .lblTower(intSectionIndex).Visible = True
                    .lblTower(intSectionIndex).Top = intNewTop - 26 * .lblH1.Height
                    .lblTower(intSectionIndex).Text = "Sec." + Str(intSectionIndex + 1) _
                              + "  Trays: " + Str(mTower.SectD(intSectionIndex + 1).intNumberOfTrays)
                End If

                ' The spacer marks the bottom edge of the section, where the next section will
                ' begin once the 11-unit gap is added.
                .picSpace(intSectionIndex).Visible = True
                .picSpace(intSectionIndex).Top = intNewTop

                'Display pump images
                Select Case intSectType
                ' Pump images go 29 units above the section bottom. Most pump kinds also reset the
                ' right and left reference positions that the product and feed labels read later
                ' in this pass.
                Case 7, 8, 25, 26 'Liquid pump arrows
                    intPumpNum = intPumpNum + 1
                    If intPumpNum < 7 Then
                        .picPumpLProduct(intPumpNum).Visible = True
                        .picPumpLProduct(intPumpNum).Top = intNewTop - 29 * .lblH1.Height
                    End If
                    ' Only types 25 and 26 pass this test. Types 7 and 8 keep the value set by the
                    ' first Select, which is 64 units below the section top.
                    If intSectType > 20 Then ' right set Reference location
                        intRightTop = intNewTop - 8 * .lblH1.Height
                    End If
                Case 5, 6, 23, 24, 42 'Feed pumps and feed presssure change arrows
                    intFeedPumpNum = intFeedPumpNum + 1
                    If intFeedPumpNum < 6 Then
                        .picPump(intFeedPumpNum).Visible = True
                        .picPump(intFeedPumpNum).Top = intNewTop - 29 * .lblH1.Height
                    End If
                Case 27, 28 'Sup or bot reflux pump arrows
                    intSetupNum = intSetupNum + 1
                    If intSetupNum < 5 Then
                        .picPumpVFeedLProduct(intSetupNum).Visible = True
                        .picPumpVFeedLProduct(intSetupNum).Top = intNewTop - 29 * .lblH1.Height
                    End If
                    intRightTop = intNewTop - 8 * .lblH1.Height ' right set Reference location
                    ' The left reference for these two types is measured from the section's top
                    ' edge (intLProductTop), not from its bottom.
                    intLeftTop = intLProductTop - 8 * .lblH1.Height ' left Reference location
                Case 13 ' headers
                    ' Header sections are 26 units tall, so a Q image 13 units above the bottom
                    ' sits at their middle.
                    intSectionQ = intSectionQ + 1
                    If intSectionQ < 5 Then
                        .picQ(intSectionQ).Visible = True
                        .picQ(intSectionQ).Top = intNewTop - 13 * .lblH1.Height
                    End If
                Case 29, 30 'stripper reflux top liquid arrows
                    intStripperArrowNum = intStripperArrowNum + 1
                    If intStripperArrowNum < 10 Then
                        .picStripperArrows(intStripperArrowNum).Visible = True
                        .picStripperArrows(intStripperArrowNum).Top = intNewTop - 29 * .lblH1.Height
                    End If
                    intRightTop = intNewTop - 8 * .lblH1.Height ' right set Reference location
                    intLeftTop = intNewTop - 26 * .lblH1.Height ' left Reference location
                Case 31, 32 'Bottom stripper pump arrows
                    intStripperPumpNum = intStripperPumpNum + 1
                    If intStripperPumpNum < 6 Then
                        .picStripperPumpArrows(intStripperPumpNum).Visible = True
                        .picStripperPumpArrows(intStripperPumpNum).Top = intNewTop - 29 * .lblH1.Height
                    End If
                    intRightTop = intNewTop - 8 * .lblH1.Height ' right set Reference location
                    intLeftTop = intNewTop - 26 * .lblH1.Height ' left Reference location

                End Select

                'Right arrows
                Select Case intSectType
                ' Types 19 to 22 also appear in the feedstream Select below, so such a section
                ' takes a second arrow slot. Types 19 and 20 take it from the right-arrow counter
                ' again; types 21 and 22 take it from the left-arrow counter.
                Case 15, 16, 19, 20, 21, 22 'top & bot Reflux arrows
                    intRightArrowNum = intRightArrowNum + 1
                    If intRightArrowNum < 14 Then
                        .picRightArrow(intRightArrowNum).Visible = True
                        .picRightArrow(intRightArrowNum).Top = intNewTop - 4 * .lblH1.Height
                    End If
                    intRightTop = intNewTop - 8 * .lblH1.Height ' right set Reference location
                Case 35, 36 ' Top and Bottom reflux returns
                    ' Type 35 is also a feed section in the first Select, where it has already
                    ' taken a right arrow. This block adds a left arrow for it.
                    intLeftArrowNum = intLeftArrowNum + 1
                    If intLeftArrowNum < 8 Then
                        .picLeftArrow(intLeftArrowNum).Visible = True
                        .picLeftArrow(intLeftArrowNum).Top = intNewTop - 4 * .lblH1.Height
                    End If
                    intLeftTop = intNewTop - 12 * .lblH1.Height ' left Reference location
                End Select

                'Feedstream arrows
                Select Case intSectType
                Case 2, 4 'Top Feed and sta
                    ' Types 2 and 4 are numbered-feed sections 72 units tall. Their arrow sits 29
                    ' units above the bottom, and their liquid feed name sits 3 units above the
                    ' arrow.
                    intRightArrowNum = intRightArrowNum + 1
                    If intRightArrowNum < 14 Then
                        .picRightArrow(intRightArrowNum).Visible = True
                        .picRightArrow(intRightArrowNum).Top = intNewTop - 29 * .lblH1.Height
                        .picRightArrow(intRightArrowNum).Left = iTW - .picRightArrow(1).Width
                    End If
                    If mTower.SectD(intSectionIndex + 1).isLiqFeed Then
                        intLiqFeedNum = intLiqFeedNum + 1
                        If intLiqFeedNum < 7 Then
                            .lblLiqFeed(intLiqFeedNum).Visible = True
                            .lblLiqFeed(intLiqFeedNum).Text = mTower.SectD(intSectionIndex + 1).LiqFeedName
                            .lblLiqFeed(intLiqFeedNum).Top = intNewTop - 32 * .lblH1.Height
                        End If
                    End If

                Case 17, 19, 20, 41 'left bot feed arrows
                    ' Side feed arrows for these types are tied to the section's top edge
                    ' (intLProductTop) rather than its bottom.
                    intRightArrowNum = intRightArrowNum + 1
                    If intRightArrowNum < 14 Then
                        .picRightArrow(intRightArrowNum).Visible = True
                        .picRightArrow(intRightArrowNum).Top = intLProductTop - 3 * .lblH1.Height
                    End If
                Case 18, 21, 22 'left upper feed arrows
                    intLeftArrowNum = intLeftArrowNum + 1
                    If intLeftArrowNum < 8 Then
                        .picLeftArrow(intLeftArrowNum).Visible = True
                        .picLeftArrow(intLeftArrowNum).Top = intLProductTop - 3 * .lblH1.Height
                    End If
                    intLeftTop = intNewTop - 29 * .lblH1.Height ' left Reference location
                Case 29, 30, 31, 32 'stripper feed arrows
                    ' After this increment, intStripperNum is the zero-based number of the
                    ' stripper attached to this section. The vapor feed label below adds 1 to it
                    ' to read that stripper's name from the one-based StripperD.
                    intStripperNum = intStripperNum + 1
                    If intStripperNum < 10 Then
                        .picStripper(intStripperNum).Visible = True
                        .picStripper(intStripperNum).Top = intLProductTop - 3 * .lblH1.Height
                    End If
                End Select

                'Multi products and feeds
                'First Line
                If mTower.SectD(intSectionIndex + 1).isVapProduct Then
                    ' A vapor product label goes 3 units above the section top. For an
                    ' inside-reflux section (type 14), a left arrow is also drawn right at the
                    ' top.
                    If intSectType = 14 Then 'Inside reflux
                        intLeftArrowNum = intLeftArrowNum + 1
                        If intLeftArrowNum < 8 Then
                            .picLeftArrow(intLeftArrowNum).Visible = True
                            .picLeftArrow(intLeftArrowNum).Top = intLProductTop
                        End If
                    End If
                    intVapProductNum = intVapProductNum + 1
                    If intVapProductNum < 8 Then
                        .lblVapProduct(intVapProductNum).Visible = True
                        .lblVapProduct(intVapProductNum).Text = mTower.SectD(intSectionIndex + 1).VapProductName
                        .lblVapProduct(intVapProductNum).Top = intLProductTop - 3 * .lblH1.Height
                    End If
                End If

                'Second lines
                Select Case intSectType
                    Case 6, 8, 16, 20, 22, 24, 26, 28, 30, 32
                        ' These types get a reflux arrow at the section bottom; the last-listed
                        ' types (30 and 32) are stripper sections.
                        intRefluxArrowNum = intRefluxArrowNum + 1 ' reflux
                        If intRefluxArrowNum < 13 Then
                            .picRefluxArrow(intRefluxArrowNum).Visible = True ' reflux
                            .picRefluxArrow(intRefluxArrowNum).Top = intNewTop
                        End If
                End Select

                ' A fixed gap follows every section. The bottom image, bottom-type references and
                ' the type 14 and second vapor feed labels below are measured from this lower
                ' value.
                intNewTop = intNewTop + 11 * .lblH1.Height

                'Bottom stripper reference lines
                Select Case intSectType
                Case 33 To 39 'bottom sections
                    ' Every section of type 33 to 39 moves the single Btm image to itself, so when
                    ' there are several only the last one keeps it. Each also sets both reference
                    ' positions from it.
                    .Btm.Visible = True
                    .Btm.Left = iTW
                    .Btm.Top = intNewTop
                    intRightTop = intNewTop + 12 * .lblH1.Height
                    intLeftTop = intNewTop - 19 * .lblH1.Height
                End Select

                Select Case intSectType
                    'Suppress bottom side products (already set reference location)
                Case 37
                    .S37.Visible = True
                    .S37.Left = iTW + .lblTower1.Width
                    .S37.Top = intNewTop - 7 * .lblH1.Height
                    ' The right reference becomes 40 units below the S37 image top, which is 33
                    ' units below intNewTop. For S38 and S39, it is instead taken from the image's
                    ' own height.
                    intRightTop = .S37.Top + 40 * .lblH1.Height ' redefine right set Reference location
                Case 38
                    .S38.Visible = True
                    .S38.Left = iTW + .lblTower1.Width
                    .S38.Top = intNewTop - 7 * .lblH1.Height
                    intRightTop = intNewTop + .S38.Height - 12 * .lblH1.Height
                Case 39
                    .S39.Visible = True
                    .S39.Left = iTW + .lblTower1.Width
                    .S39.Top = intNewTop - 14 * .lblH1.Height
                    intRightTop = intNewTop + .S39.Height - 12 * .lblH1.Height
                End Select

                If mTower.SectD(intSectionIndex + 1).isVapFeed Then 'Vapor Feed
                    intVapFeedNum = intVapFeedNum + 1
                    If intVapFeedNum < 6 Then
                        .lblVapFeed(intVapFeedNum).Visible = True
                        ' Types 29 to 32 are stripper sections: their feed and product labels show
                        ' the stripper stream names instead of the vapor or liquid stream names.
                        If intSectType > 28 And intSectType < 33 Then
                            .lblVapFeed(intVapFeedNum).Text = mTower.SectD(intSectionIndex + 1).StripFeedName
                        Else
                            .lblVapFeed(intVapFeedNum).Text = mTower.SectD(intSectionIndex + 1).VapFeedName
                        End If
                        ' A type 14 feed is drawn on the left at the section bottom. Every other
                        ' vapor feed sits at intLeftTop, which may have been set by an earlier
                        ' section if this one's type does not set it.
                        If intSectType = 14 Then
                            .lblVapFeed(intVapFeedNum).Top = intNewTop
                            .lblVapFeed(intVapFeedNum).Left = iTW - .lbl19.Width
                        Else
                            .lblVapFeed(intVapFeedNum).Top = intLeftTop
                            If (intSectType > 28 And intSectType < 33) Then
                                .lblVapFeed(intVapFeedNum).Text = .lblVapFeed(intVapFeedNum).Text _
                                     + "   Stripper: " + Trim(mTower.StripperD(intStripperNum + 1).TwrName)
                            End If
                        End If
                    End If
                End If

                If mTower.SectD(intSectionIndex + 1).isSecondFeed Then 'Vapor Feed #2
                    ' The second feed shares the vapor feed label array and counter with the first
                    ' vapor feed, so a section with both uses two consecutive labels.
                    intVapFeedNum = intVapFeedNum + 1
                    If intVapFeedNum < 6 Then
                        .lblVapFeed(intVapFeedNum).Visible = True
                        .lblVapFeed(intVapFeedNum).Text = mTower.SectD(intSectionIndex + 1).Feed2Name
                        .lblVapFeed(intVapFeedNum).Top = intNewTop
                        .lblVapFeed(intVapFeedNum).Left = iTW - .lbl19.Width
                    End If
                End If

                'Second Line
                If mTower.SectD(intSectionIndex + 1).isLiqProduct Then 'Liquid Product
                    intLiqProductNum = intLiqProductNum + 1
                    If intLiqProductNum < 8 Then
                        .lblLiqProduct(intLiqProductNum).Visible = True
                        If intSectType > 28 And intSectType < 33 Then
                            .lblLiqProduct(intLiqProductNum).Text = mTower.SectD(intSectionIndex + 1).StripProdName
                        Else
                            .lblLiqProduct(intLiqProductNum).Text = mTower.SectD(intSectionIndex + 1).LiqProductName
                        End If
                        ' intRightTop may still hold a value from an earlier section when this
                        ' section's type does not update it. Before any section sets it, it is 0.
                        .lblLiqProduct(intLiqProductNum).Top = intRightTop
                    End If
                End If
            Next intSectionIndex

            If mSimCase.intNumberOfCuts > 0 Then
                .cmdCuts.Visible = True
                ' The cut controls sit 64 and 94 units above the final intNewTop, beside the lower
                ' part of the sketch.
                .cmdCuts.Top = intNewTop - 64 * .lblH1.Height
                .cboCutNames.Top = intNewTop - 94 * .lblH1.Height
                .cboCutNames.Items.Clear()
                ' CutX is read from index 1 to intNumberOfCuts; the combo list holds the cut names
                ' in that order.
                For intSectionIndex = 1 To mSimCase.intNumberOfCuts
                    .cboCutNames.Items.Add(mSimCase.CutX(intSectionIndex).CutName)
                Next intSectionIndex
                isCutsOpen = False ' avoids scroll screen on display
                ' The intNumberOfCuts > 0 test guarantees at least one item, so index 0 exists.
                .cboCutNames.SelectedIndex = 0
                isCutsOpen = True

            Else
                .cmdCuts.Visible = False
            End If

            ' Export goes 32 units above the final top and OK goes at it. The area below is then
            ' extended by 64 units and, if needed, raised so the button after intSaveButtonNumber
            ' stays inside the form.
            .cmdExport.Top = intNewTop - 32 * .lblH1.Height
            .cmdOK.Top = intNewTop
            ' define areas
            intNewTop = intNewTop + 64 * .lblH1.Height
            'insure that form is larger than buttons
            If intNewTop < (.btnMainSelection(intSaveButtonNumber + 1).Top + 21 * .lblH1.Height) Then
                intNewTop = .btnMainSelection(intSaveButtonNumber + 1).Top + 21 * .lblH1.Height
            End If
            ' The frame gets 20 units and the form 120 units beyond the adjusted intNewTop. The
            ' width is fixed.
            .Width = 680
            .fraTwr.Height = intNewTop + 20 * .lblH1.Height
            .Height = intNewTop + 120 * .lblH1.Height
            .Text = "EVROVEL-TOWER® Software Simulation Import"
            ' The tray/packing choice shows the tower's stored flag, which is the same flag that
            ' SetTowerSave writes.
            If mTower.isTrayTower Then
                .optTray.Checked = True
            Else
                .optPack.Checked = True
            End If

            ' The click prompt is shown only for towers, since DisplayStripper hides it and the
            ' section-edit handlers act only on towers.
            .lblClick.Visible = True
            .fraTwr.Visible = True

        End With
    End Sub

    ''' <summary>
    ''' Draws a stripper as a single fixed section, using slot 0 of the control arrays at a fixed
    ''' left offset of 90 instead of the tower position. It runs the same reset loop and uses the
    ''' same lblH1.Height units as DisplayTower. The layout is the numbered-feed image followed by
    ''' the bottom image, with one liquid feed, vapor feed, vapor product and liquid product label.
    ''' </summary>
    Private Sub DisplayStripper(ByRef mStripper As BrivaRix.Stripper)
        Dim intSectionIndex, intNewTop, intLeftTop, intRightTop As Short
        Dim iSL As Short = 90 ' stripper left offset
        Dim intIndex As Short

        With mfrmTwr
            'Display tower data
            .fraTwr.Text = " Stripper: " + mStripper.TwrName

            'Hide all tower controls
            For intIndex = 0 To 30
                .lblTower(intIndex).Left = iSL
                .lblTower(intIndex).Visible = False
                .picSpace(intIndex).Left = iSL
                .picSpace(intIndex).Visible = False
                If intIndex < 10 Then
                    .picStripper(intIndex).Left = iSL + .lblStrip.Width
                    .picStripper(intIndex).Visible = False
                    .picStripperArrows(intIndex).Left = iSL + .lblTower1.Width
                    .picStripperArrows(intIndex).Visible = False
                End If
                If intIndex < 13 Then
                    .picRefluxArrow(intIndex).Left = iSL + .lblTower1.Width
                    .picRefluxArrow(intIndex).Visible = False
                End If
                If intIndex < 14 Then
                    .picRightArrow(intIndex).Left = iSL + .lblTower1.Width
                    .picRightArrow(intIndex).Visible = False
                End If
                If intIndex < 8 Then
                    .picLeftArrow(intIndex).Left = iSL + .lblTower1.Width
                    .picLeftArrow(intIndex).Visible = False
                    .lblLiqProduct(intIndex).Visible = False
                    .lblVapProduct(intIndex).Visible = False
                    .lblLiqProduct(intIndex).Left = iSL + .lblTower1.Width + .lbl48.Width
                    .lblVapProduct(intIndex).Left = iSL + .lblTower1.Width + .lbl48.Width
                End If
                If intIndex < 7 Then
                    .picPumpLProduct(intIndex).Left = iSL + .lblTower1.Width
                    .picPumpLProduct(intIndex).Visible = False
                    .lblLiqFeed(intIndex).Visible = False
                    .lblLiqFeed(intIndex).Left = iSL - .lbl29.Width
                End If
                If intIndex < 5 Then
                    .picFeedSection(intIndex).Left = iSL
                    .picFeedSection(intIndex).Visible = False
                End If
                If intIndex < 6 Then
                    .picPump(intIndex).Left = iSL + .lblTower1.Width
                    .picPump(intIndex).Visible = False
                    .picStripperPumpArrows(intIndex).Left = iSL + .lblTower1.Width
                    .picStripperPumpArrows(intIndex).Visible = False
                    .lblVapFeed(intIndex).Visible = False
                    .lblVapFeed(intIndex).Left = iSL + .lblTower1.Width + .lbl48.Width
                End If
                If intIndex < 5 Then
                    .picQ(intIndex).Left = iSL + .lblTower1.Width
                    .picQ(intIndex).Visible = False
                    .picPumpVFeedLProduct(intIndex).Left = iSL + .lblTower1.Width
                    .picPumpVFeedLProduct(intIndex).Visible = False
                End If
            Next intIndex

            ' Layout starts at 24 units, the same as DisplayTower.
            intNewTop = .lblH1.Height * 24 ' top of first image

            'Hide tower images
            .S3.Visible = False
            .S9.Visible = False
            .S10.Visible = False
            .S11.Visible = False
            .S37.Visible = False
            .S38.Visible = False
            .S39.Visible = False

            ' The image takes 72 units, as a numbered-feed section does in DisplayTower, and the
            ' right reference is 8 units above its bottom.
            .S3.Visible = True
            .S3.Top = intNewTop
            .S3.Left = iSL
            intNewTop = intNewTop + 72 * .lblH1.Height
            intRightTop = intNewTop - 8 * .lblH1.Height

            .picRightArrow(0).Visible = True
            .picRightArrow(0).Top = intNewTop - 26 * .lblH1.Height
            .picRightArrow(0).Left = iSL - .picRightArrow(1).Width

            ' intSectionIndex is never assigned in this method, so it keeps its default of 0 and
            ' the label and spacer use slot 0.
            .lblTower(intSectionIndex).Left = iSL
            .lblTower(intSectionIndex).Visible = True
            .lblTower(intSectionIndex).Top = intNewTop - 26 * .lblH1.Height
            .lblTower(intSectionIndex).Text = "Sec." + "1" _
                      + "  Trays: " + Str(mStripper.NumberOfTrays)

            .picSpace(intSectionIndex).Visible = True
            .picSpace(intSectionIndex).Top = intNewTop

            'Left and Right arrows
            .picLeftArrow(0).Visible = True
            .picLeftArrow(0).Top = intNewTop - 4 * .lblH1.Height
            intLeftTop = intNewTop - 12 * .lblH1.Height

            'Getting Liq Feed
            .lblLiqFeed(0).Visible = True
            .lblLiqFeed(0).Text = mStripper.SectD.LiqFeedName
            .lblLiqFeed(0).Top = intNewTop - 29 * .lblH1.Height

            .lblVapProduct(0).Visible = True
            .lblVapProduct(0).Text = mStripper.SectD.VapProductName
            ' The vapor product top is a fixed 18, not scaled by lblH1.Height, which puts it above
            ' the image that starts at 24 units.
            .lblVapProduct(0).Top = 18

            intNewTop = intNewTop + 11 * .lblH1.Height

            'Bottom stripper reference lines
            .Btm.Visible = True
            .Btm.Left = iSL
            .Btm.Top = intNewTop
            ' Unlike bottom sections in DisplayTower, this right reference adds the Btm image's
            ' own height, placing the liquid product label near the image's lower end.
            intRightTop = intNewTop + .Btm.Height - 12 * .lblH1.Height
            intLeftTop = intNewTop - 19 * .lblH1.Height

            'Vapor Feed
            .lblVapFeed(0).Visible = True
            .lblVapFeed(0).Text = mStripper.SectD.VapFeedName
            .lblVapFeed(0).Top = intLeftTop

            .lblLiqProduct(0).Visible = True
            .lblLiqProduct(0).Text = mStripper.SectD.LiqProductName
            .lblLiqProduct(0).Top = intRightTop

            .cmdCuts.Visible = False
            ' With no cut controls, Export sits at the bottom reference and OK 32 units below it.
            .cmdExport.Top = intNewTop
            .cmdOK.Top = intNewTop + 32 * .lblH1.Height
            intNewTop = intNewTop + 60 * .lblH1.Height
            'insure that form is larger than buttons
            If intNewTop < .btnMainSelection(intSaveButtonNumber + 1).Top - 9 * .lblH1.Height Then
                ' The minimum height here is 9 units above the button after intSaveButtonNumber, a
                ' smaller margin than the tower layout uses.
                intNewTop = .btnMainSelection(intSaveButtonNumber + 1).Top - 9 * .lblH1.Height
            End If
            .Width = 632
            .fraTwr.Height = intNewTop
            .Height = intNewTop + 75 * .lblH1.Height
            .Text = "EVROVEL-TOWER® Software Simulation Import"
            If mStripper.isTrayTower Then
                .optTray.Checked = True
            Else
                .optPack.Checked = True
            End If

            .lblClick.Visible = False
            .fraTwr.Visible = True


        End With
    End Sub

    ''' <summary>
    ''' Handles a sketch-button click. Indexes below intSaveButtonNumber show a tower or stripper.
    ''' The save button saves first, and any higher index closes without saving; both close paths
    ''' then reload the quote list with an empty file name. isSavedSimFile is passed so that, for a
    ''' saved file, towers without trays also count toward the button numbering.
    ''' </summary>
    Public Sub ShowTower(ByVal intSketchIndex As Short) Handles mfrmTwr.ShowTower
        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        If intSketchIndex < intSaveButtonNumber Then

            intTwrIndex = intTowerIndex(intSketchIndex, isSavedSimFile, intStripperIndex)
            If intTwrIndex > 0 Then
                ' A stripper index of 0 means the button is the tower itself; otherwise it selects
                ' a one-based entry in that tower's StripperD.
                If intStripperIndex = 0 Then
                    DisplayTower(mSimCase.TowerP(intTwrIndex))
                Else
                    DisplayStripper(mSimCase.TowerP(intTwrIndex).StripperD(intStripperIndex))
                End If
            End If

        Else
            If intSketchIndex = intSaveButtonNumber Then
                SaveSimData()
            End If
            mfrmTwr.Close()
            LoadAndRefreshQuotes(True, "")

        End If

    End Sub

    ''' <summary>
    ''' Tells the form which edits the clicked section allows. A join is offered only when both
    ''' neighbours agree; for example, section 3 may join up only if it allows joining up and
    ''' section 2 allows joining down. The first section never joins up, the last never joins down,
    ''' and strippers get no options. isReflux is left as the caller passed it.
    ''' </summary>
    Private Sub ModifyOptions(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short, _
                                                        ByRef isJoinUp As Boolean, ByRef isJoinDown As Boolean, _
                                                        ByRef isDivide As Boolean, ByRef isReflux As Boolean) _
                                                        Handles mfrmTwr.ModifyOptions

        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        isJoinUp = False
        isJoinDown = False
        isDivide = False

        ' Passing 0 for the saved-file flag counts only towers with trays when mapping the sketch
        ' index.
        intTwrIndex = intTowerIndex(intSketchIndex, 0, intStripperIndex)

        If intTwrIndex > 0 And intStripperIndex = 0 Then
            With mSimCase.TowerP(intTwrIndex).SectD(intSectionIndex)
                isDivide = .isSectionDividable
                If intSectionIndex > 1 Then
                    isJoinUp = .isSectionJoinUp And mSimCase.TowerP(intTwrIndex).SectD(intSectionIndex - 1).isSectionJoinDown
                End If
                If intSectionIndex < mSimCase.TowerP(intTwrIndex).NumberOfSections Then
                    isJoinDown = .isSectionJoinDown And mSimCase.TowerP(intTwrIndex).SectD(intSectionIndex + 1).isSectionJoinUp
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Passes the split request, with the number of trays for the upper part, to the tower's own
    ''' DivideSection. It then redraws so the sketch and the section numbers follow the new section
    ''' list. Stripper sketches are ignored.
    ''' </summary>
    Private Sub DivideSection(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short, _
                              ByVal intNumberOfTraysUp As Short) Handles mfrmTwr.DivideSection
        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        intTwrIndex = intTowerIndex(intSketchIndex, 0, intStripperIndex)

        If intTwrIndex > 0 And intStripperIndex = 0 Then
            mSimCase.TowerP(intTwrIndex).DivideSection(intSectionIndex, intNumberOfTraysUp)
            DisplayTower(mSimCase.TowerP(intTwrIndex))
        End If

    End Sub

    ''' <summary>
    ''' Hands the join to the tower and redraws at once, so the next click's section index refers to
    ''' the joined layout. Stripper sketches are ignored.
    ''' </summary>
    Private Sub JoinSections(ByVal intSketchIndex As Short, ByVal intUpperSectionIndex As Short) Handles mfrmTwr.JoinSections
        'intUpperSectionIndex is the upper section of the two joined sections
        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        intTwrIndex = intTowerIndex(intSketchIndex, 0, intStripperIndex)

        If intTwrIndex > 0 And intStripperIndex = 0 Then
            mSimCase.TowerP(intTwrIndex).JoinSections(intUpperSectionIndex)
            DisplayTower(mSimCase.TowerP(intTwrIndex))
        End If

    End Sub

    ''' <summary>
    ''' Stores the tray-or-packing choice on the tower or on the selected stripper. DisplayTower and
    ''' DisplayStripper read this flag back to set the option buttons.
    ''' </summary>
    Private Sub SetTowerSave(ByVal intSketchIndex As Short, ByVal isTrays As Boolean) Handles mfrmTwr.SetTowerSave
        'occurs when setup is completed
        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        intTwrIndex = intTowerIndex(intSketchIndex, 0, intStripperIndex)

        If intTwrIndex > 0 Then
            If intStripperIndex = 0 Then
                mSimCase.TowerP(intTwrIndex).isTrayTower = isTrays
            Else
                mSimCase.TowerP(intTwrIndex).StripperD(intStripperIndex).isTrayTower = isTrays
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the count through the ByRef argument for the form's event.
    ''' </summary>
    Private Sub GetTraysInSection(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short, ByRef intTrays As Short) Handles mfrmTwr.GetTraysInSection
        'occurs when tower sketch is mouse clicked for tray selection
        intTrays = intTraysInSection(intSketchIndex, intSectionIndex)
    End Sub

    ''' <summary>
    ''' Gives 0 when the sketch maps to a stripper; otherwise gives the tray count of the one-based
    ''' section of the mapped tower.
    ''' </summary>
    Private Function intTraysInSection(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short) As Short
        'occurs when tower sketch is mouse clicked for tray selection
        Dim intTwrIndex As Short
        Dim intStripperIndex As Short

        intTraysInSection = 0

        intTwrIndex = intTowerIndex(intSketchIndex, 0, intStripperIndex)

        If intTwrIndex > 0 And intStripperIndex = 0 Then
            intTraysInSection = mSimCase.TowerP(intTwrIndex).SectD(intSectionIndex).intNumberOfTrays
        End If

    End Function

    ''' <summary>
    ''' Maps a one-based sketch position to a tower number and, through intStripperIndex, a
    ''' one-based stripper number, where 0 means the tower itself. Each counted tower takes one
    ''' position, followed by one per stripper. For example, if tower 1 has two strippers and tower
    ''' 2 has none, positions 1 to 4 are tower 1, its stripper 1, its stripper 2, then tower 2. When
    ''' no position matches, the result stays 1 with stripper 0.
    ''' </summary>
    Private Function intTowerIndex(ByVal intSketchIndex As Short, ByVal isSavedSimFile As Boolean, ByRef intStripperIndex As Short) As Short

        Dim intIndex, intIndex2, intIndex3 As Short

        intIndex = 0
        intTowerIndex = 1
        intStripperIndex = 0

        For intIndex2 = 1 To mSimCase.intNumberOfTowers

            ' A tower is counted only if it has trays, unless a saved file is being shown, in
            ' which case every tower counts.
            If mSimCase.TowerP(intIndex2).intTrayNum > 0 Or isSavedSimFile Then

                intIndex = intIndex + 1

                If intIndex = intSketchIndex Then
                    intTowerIndex = intIndex2
                    Exit For
                Else
                    If mSimCase.TowerP(intIndex2).NumberOfStrippers > 0 Then
                        For intIndex3 = 1 To mSimCase.TowerP(intIndex2).NumberOfStrippers
                            intIndex = intIndex + 1
                            If intIndex = intSketchIndex Then
                                intTowerIndex = intIndex2
                                intStripperIndex = intIndex3
                                Exit Function
                            End If
                        Next intIndex3
                    End If
                End If
            End If
        Next intIndex2

    End Function

    ''' <summary>
    ''' Records a modification date for the current quote, mintQuoteIndex, through mQuotes.
    ''' </summary>
    Private Sub SaveNewDate()
        mQuotes.SaveModDate(mintQuoteIndex)
    End Sub


    ''' <summary>
    ''' Reacts to the loading module returning, by the code in intModuleActivate. 20 exits, 28
    ''' starts a new case, and 1 and 11 select the named file's quote and start a fresh loading
    ''' module. 6 shows the quote list and reloads it only when needed, while 25 always reloads
    ''' before showing it.
    ''' </summary>
    Public Sub ModuleReturn(ByVal intModuleID As Short, ByVal intModuleActivate As Short, _
                            ByVal strFileName As String) Handles mLoadings.ModuleReturn
        Select Case intModuleActivate
            Case 20 'EXIT APP
                ExitObdeFen()

            Case 28  'ENTER NEW CASE
                EnterNewCase()

            Case 1, 11
                strActiveFileName = strFileName
                Dim strPrjNum As String = ""
                Dim strEstNum As String = ""
                ' GetName fills the project and estimate numbers from the file name. The estimate
                ' number is then used to look up the quote line to select.
                GetName(strActiveFileName, strPrjNum, strEstNum)
                SelectLine(0, mQuotes.GetIndex(True, strEstNum, "", "", ""))
                ' Because this handler is bound with Handles, mLoadings is a WithEvents field, and
                ' assigning a new object moves this handler's ModuleReturn subscription to the new
                ' instance.
                mLoadings = New DalroTia.LoadingsMain
                CopyGlobalInfo(mLoadings.mGlobalInfo)
                mLoadings.InitializeMain(mTextFilesPath)
            Case 6 'Show Quotes

                ' The reload is skipped when nothing is flagged for refresh and the same file is
                ' still active.
                If isRefreshNeeded Or strActiveFileName <> strFileName Then
                    strActiveFileName = strFileName
                    LoadAndRefreshQuotes(True, strActiveFileName)
                End If

                ' isLargeFonts picks one of two quote forms; both raise ScrollScreen to the same
                ' handler below.
                If isLargeFonts Then
                    mfrmQuotesXL.Show()
                Else
                    mfrmQuotes.Show()
                End If

            Case 25
                strActiveFileName = strFileName
                LoadAndRefreshQuotes(True, strActiveFileName)
                If isLargeFonts Then
                    mfrmQuotesXL.Show()
                Else
                    mfrmQuotes.Show()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Clears misAutomaticScrollAction so that the next ScrollScreen event from a quote form is
    ''' acted on instead of ignored.
    ''' </summary>
    Public Sub ActivateScroll()
        misAutomaticScrollAction = False
    End Sub

    ''' <summary>
    ''' Moves the quote list window's first row, mintTopIndex, toward the scroll bar value and
    ''' redraws. Forward steps run only while the window ends before intMaxCases, and are capped at
    ''' intDisplayedCases + 2 with a minimum of 1; backward steps are capped at intDisplayedCases.
    ''' For example, with 10 shown, 50 in all and the top at 5, a value of 30 moves the top by 12 to
    ''' 17, and a value of 2 from there moves it back by 10 to 7.
    ''' </summary>
    Private Sub ScrollScreen(ByVal intScrollValue As Short) Handles mfrmQuotes.ScrollScreen, _
                                                                    mfrmQuotesXL.ScrollScreen


        ' No movement is made when the window is already at the top and the bar asks for the top,
        ' or when the window already ends at intMaxCases and the bar asks for its current start.
        If intScrollValue = 0 And mintTopIndex = 0 Then 'already at top
            Exit Sub
        ElseIf intScrollValue = mintTopIndex And (mintTopIndex + intDisplayedCases) = intMaxCases Then
            'already at bottom
            Exit Sub

        Else
            ' While misAutomaticScrollAction is True, scroll events are ignored; ActivateScroll is
            ' what clears it.
            If Not misAutomaticScrollAction Then
                Dim intScrollCases As Short
                'Not an automatic scroll

                If intScrollValue >= mintTopIndex Then
                    If mintTopIndex + intDisplayedCases < intMaxCases Then
                        intScrollCases = (intScrollValue - mintTopIndex)

                        If intScrollCases > intDisplayedCases + 2 Then
                            intScrollCases = intDisplayedCases + 2
                        End If

                        If intScrollCases < 1 Then
                            intScrollCases = 1
                        End If
                        mintTopIndex = mintTopIndex + intScrollCases
                    End If
                Else
                    If intScrollValue < mintTopIndex Then
                        intScrollCases = (mintTopIndex - intScrollValue)
                        If mintTopIndex - intScrollCases < 0 Then
                            mintTopIndex = 0
                            intScrollCases = mintTopIndex
                        Else
                            If intScrollCases > intDisplayedCases Then
                                intScrollCases = intDisplayedCases
                            End If
                        End If
                        mintTopIndex = mintTopIndex - intScrollCases
                    End If
                End If
                DisplayQuotes()
            End If
        End If


    End Sub

End Module
End Namespace
