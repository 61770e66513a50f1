Imports EvviVio
Imports AlleVan
Imports BraveLix
Partial Public Class LoadingsMain

    ''' <summary>
    ''' Returns the efficiency button for column 0 to 4 on whichever packing form matches the font
    ''' mode. Any index outside 1 to 4 returns btnEfficiency0, so callers never receive Nothing from
    ''' a bad index. They can, however, receive a button for the wrong column.
    ''' </summary>
    Private Function btnEfficiency(ByVal intIndex As Short) As System.Windows.Forms.Button
        ' Select Case on a Boolean covers both values, so the function result is always assigned.
        ' The form for the current mode must already be created, or member access inside the With
        ' block throws.
        Select Case mGlobalInfo.isLargeFonts
            ' In large-font mode the button comes from mfrmPackingXL, so any property set on the
            ' returned reference changes the large-font packing screen and leaves mfrmPacking as
            ' it was.
            Case True
                With mfrmPackingXL
                    ' The Short index is compared with each literal in turn and the first match
                    ' wins. The values are distinct, so the descending order has no effect on the
                    ' result. For example, intIndex = 3 yields .btnEfficiency3.
                    Select Case intIndex
                        Case 4
                            btnEfficiency = .btnEfficiency4
                        Case 3
                            btnEfficiency = .btnEfficiency3
                        Case 2
                            btnEfficiency = .btnEfficiency2
                        Case 1
                            btnEfficiency = .btnEfficiency1
                        ' Case Else catches 0 and every other Short value. An index of 5 or -1
                        ' therefore yields btnEfficiency0, so a loop over 0 to 5 would reach
                        ' column 0 twice.
                        Case Else
                            btnEfficiency = .btnEfficiency0
                    End Select
                End With
            ' The normal-font branch repeats the large-font mapping against mfrmPacking. A column
            ' button added to one form needs the same name on the other form and a matching case
            ' in both branches.
            Case False
                With mfrmPacking
                    Select Case intIndex
                        Case 4
                            btnEfficiency = .btnEfficiency4
                        Case 3
                            btnEfficiency = .btnEfficiency3
                        Case 2
                            btnEfficiency = .btnEfficiency2
                        Case 1
                            btnEfficiency = .btnEfficiency1
                        Case Else
                            ' Worked case: with isLargeFonts False and intIndex = 9, no listed
                            ' case matches, and the result is mfrmPacking.btnEfficiency0.
                            btnEfficiency = .btnEfficiency0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Warning button per column on the ordinary tray results form. The HPT results form below has
    ''' buttons with the same names, so the caller decides which tray results screen is in play by
    ''' calling this or btnWarningTrayHPT.
    ''' </summary>
    Private Function btnWarningTray(ByVal intIndex As Short) As System.Windows.Forms.Button
        ' The font flag is read on every call and never cached. If it changes between two calls,
        ' the same index can return buttons that sit on different forms.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' The With block evaluates mfrmTrayResultsXL once and resolves each dotted member
                ' against it. If that variable holds Nothing, the first member access throws a
                ' NullReferenceException before the function result is set.
                With mfrmTrayResultsXL
                    Select Case intIndex
                        Case 4
                            btnWarningTray = .btnWarning4
                        Case 3
                            btnWarningTray = .btnWarning3
                        Case 2
                            btnWarningTray = .btnWarning2
                        Case 1
                            btnWarningTray = .btnWarning1
                        Case Else
                            ' Indices outside 1 to 4, including 0, map to btnWarning0 of the
                            ' large-font tray results form. For example, intIndex = -2 gives
                            ' mfrmTrayResultsXL.btnWarning0.
                            btnWarningTray = .btnWarning0
                    End Select
                End With
            Case False
                ' In the normal-font branch the same five names are resolved on mfrmTrayResults. A
                ' caller in normal-font mode never receives a button from the XL form.
                With mfrmTrayResults
                    Select Case intIndex
                        Case 4
                            btnWarningTray = .btnWarning4
                        Case 3
                            btnWarningTray = .btnWarning3
                        Case 2
                            btnWarningTray = .btnWarning2
                        Case 1
                            btnWarningTray = .btnWarning1
                        Case Else
                            btnWarningTray = .btnWarning0
                    End Select
                End With
        End Select
    End Function
    ''' <summary>
    ''' Same index rule as btnWarningTray: 1 to 4 map directly, and anything else maps to
    ''' btnWarning0. It reads the HPT results forms instead, which must be the ones created for this
    ''' to return a live control.
    ''' </summary>
    Private Function btnWarningTrayHPT(ByVal intIndex As Short) As System.Windows.Forms.Button
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' The HPT forms are separate objects from the ordinary tray results forms.
                ' btnWarningTrayHPT(2) and btnWarningTray(2) return different buttons even though
                ' both are named btnWarning2, and changing one leaves the other as it was.
                With mfrmTrayHPTResultsXL
                    Select Case intIndex
                        Case 4
                            btnWarningTrayHPT = .btnWarning4
                        Case 3
                            btnWarningTrayHPT = .btnWarning3
                        Case 2
                            btnWarningTrayHPT = .btnWarning2
                        Case 1
                            btnWarningTrayHPT = .btnWarning1
                        Case Else
                            ' Case Else gives btnWarning0 for 0 and for every unlisted value, so
                            ' an out-of-range index raises no error here.
                            btnWarningTrayHPT = .btnWarning0
                    End Select
                End With
            Case False
                ' This branch depends on mfrmTrayHPTResults. Calling it while only the ordinary
                ' tray results forms exist reaches a null form.
                With mfrmTrayHPTResults
                    Select Case intIndex
                        Case 4
                            btnWarningTrayHPT = .btnWarning4
                        Case 3
                            btnWarningTrayHPT = .btnWarning3
                        Case 2
                            btnWarningTrayHPT = .btnWarning2
                        Case 1
                            btnWarningTrayHPT = .btnWarning1
                        Case Else
                            btnWarningTrayHPT = .btnWarning0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Picks one of 110 picture buttons on the packing screen: five columns (0 to 4) times
    ''' twenty-two pictures (0 to 21). For example, btnPicture(2, 7) gives btnC2Picture7.
    ''' btnPicture(9, 30) gives btnC0Picture0, because both indices fall through to their Case Else.
    ''' </summary>
    Private Function btnPicture(ByVal intColumnIndex As Short, ByVal intPictureIndex As Short) As System.Windows.Forms.Button
        ' The lookup runs on three levels: the font flag picks the form, the column picks a group
        ' of 22 cases, and the picture index picks the button. For example, btnPicture(3, 21) in
        ' normal-font mode resolves to mfrmPacking.btnC3Picture21.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                With mfrmPackingXL
                    ' The column is chosen first and the picture second. The same picture index in
                    ' two columns therefore gives two different buttons, and an out-of-range
                    ' column still honours the picture index within column 0.
                    Select Case intColumnIndex
                        Case 4
                            ' Each column repeats the same 22-way picture switch. Only the btnC
                            ' prefix digit differs between columns, so a picture button added to
                            ' one column must be added to all five to keep the grid rectangular.
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC4Picture21
                                Case 20
                                    btnPicture = .btnC4Picture20
                                Case 19
                                    btnPicture = .btnC4Picture19
                                Case 18
                                    btnPicture = .btnC4Picture18
                                Case 17
                                    btnPicture = .btnC4Picture17
                                Case 16
                                    btnPicture = .btnC4Picture16
                                Case 15
                                    btnPicture = .btnC4Picture15
                                Case 14
                                    btnPicture = .btnC4Picture14
                                Case 13
                                    btnPicture = .btnC4Picture13
                                Case 12
                                    btnPicture = .btnC4Picture12
                                Case 11
                                    btnPicture = .btnC4Picture11
                                Case 10
                                    btnPicture = .btnC4Picture10
                                Case 9
                                    btnPicture = .btnC4Picture9
                                Case 8
                                    btnPicture = .btnC4Picture8
                                Case 7
                                    btnPicture = .btnC4Picture7
                                Case 6
                                    btnPicture = .btnC4Picture6
                                ' Picture indices are not range-checked before this switch. A
                                ' value such as 5 maps straight to a button name, and the lookup
                                ' never converts it to an offset or an array position.
                                Case 5
                                    btnPicture = .btnC4Picture5
                                Case 4
                                    btnPicture = .btnC4Picture4
                                Case 3
                                    btnPicture = .btnC4Picture3
                                Case 2
                                    btnPicture = .btnC4Picture2
                                Case 1
                                    btnPicture = .btnC4Picture1
                                ' Picture 0 and any unlisted picture index, such as 22 or -1,
                                ' resolve to the picture-0 button of the chosen column.
                                Case Else
                                    btnPicture = .btnC4Picture0
                            End Select
                        ' Column 3 follows the same picture mapping. btnPicture(3, 0) and
                        ' btnPicture(3, 40) both reach .btnC3Picture0.
                        Case 3
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC3Picture21
                                Case 20
                                    btnPicture = .btnC3Picture20
                                Case 19
                                    btnPicture = .btnC3Picture19
                                Case 18
                                    btnPicture = .btnC3Picture18
                                Case 17
                                    btnPicture = .btnC3Picture17
                                Case 16
                                    btnPicture = .btnC3Picture16
                                Case 15
                                    btnPicture = .btnC3Picture15
                                Case 14
                                    btnPicture = .btnC3Picture14
                                Case 13
                                    btnPicture = .btnC3Picture13
                                Case 12
                                    btnPicture = .btnC3Picture12
                                Case 11
                                    btnPicture = .btnC3Picture11
                                Case 10
                                    btnPicture = .btnC3Picture10
                                Case 9
                                    btnPicture = .btnC3Picture9
                                Case 8
                                    btnPicture = .btnC3Picture8
                                Case 7
                                    btnPicture = .btnC3Picture7
                                Case 6
                                    btnPicture = .btnC3Picture6
                                Case 5
                                    btnPicture = .btnC3Picture5
                                Case 4
                                    btnPicture = .btnC3Picture4
                                Case 3
                                    btnPicture = .btnC3Picture3
                                Case 2
                                    btnPicture = .btnC3Picture2
                                Case 1
                                    btnPicture = .btnC3Picture1
                                ' Worked case: btnPicture(3, -7) matches none of 1 to 21 and
                                ' resolves to btnC3Picture0 on the large-font form.
                                Case Else
                                    btnPicture = .btnC3Picture0
                            End Select
                        ' Column 2 branch. Trace btnPicture(2, 14): the outer Case 2 matches, then
                        ' the inner Case 14 gives .btnC2Picture14.
                        Case 2
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC2Picture21
                                Case 20
                                    btnPicture = .btnC2Picture20
                                Case 19
                                    btnPicture = .btnC2Picture19
                                Case 18
                                    btnPicture = .btnC2Picture18
                                Case 17
                                    btnPicture = .btnC2Picture17
                                Case 16
                                    btnPicture = .btnC2Picture16
                                Case 15
                                    btnPicture = .btnC2Picture15
                                Case 14
                                    btnPicture = .btnC2Picture14
                                Case 13
                                    btnPicture = .btnC2Picture13
                                Case 12
                                    btnPicture = .btnC2Picture12
                                Case 11
                                    btnPicture = .btnC2Picture11
                                Case 10
                                    btnPicture = .btnC2Picture10
                                Case 9
                                    btnPicture = .btnC2Picture9
                                Case 8
                                    btnPicture = .btnC2Picture8
                                Case 7
                                    btnPicture = .btnC2Picture7
                                Case 6
                                    btnPicture = .btnC2Picture6
                                Case 5
                                    btnPicture = .btnC2Picture5
                                Case 4
                                    btnPicture = .btnC2Picture4
                                Case 3
                                    btnPicture = .btnC2Picture3
                                Case 2
                                    btnPicture = .btnC2Picture2
                                Case 1
                                    btnPicture = .btnC2Picture1
                                Case Else
                                    btnPicture = .btnC2Picture0
                            End Select
                        ' Column 1 branch. Its fallback for an unlisted picture index is
                        ' btnC1Picture0, not a button in column 0.
                        Case 1
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC1Picture21
                                Case 20
                                    btnPicture = .btnC1Picture20
                                Case 19
                                    btnPicture = .btnC1Picture19
                                Case 18
                                    btnPicture = .btnC1Picture18
                                Case 17
                                    btnPicture = .btnC1Picture17
                                Case 16
                                    btnPicture = .btnC1Picture16
                                Case 15
                                    btnPicture = .btnC1Picture15
                                Case 14
                                    btnPicture = .btnC1Picture14
                                Case 13
                                    btnPicture = .btnC1Picture13
                                Case 12
                                    btnPicture = .btnC1Picture12
                                Case 11
                                    btnPicture = .btnC1Picture11
                                Case 10
                                    btnPicture = .btnC1Picture10
                                Case 9
                                    btnPicture = .btnC1Picture9
                                Case 8
                                    btnPicture = .btnC1Picture8
                                Case 7
                                    btnPicture = .btnC1Picture7
                                Case 6
                                    btnPicture = .btnC1Picture6
                                Case 5
                                    btnPicture = .btnC1Picture5
                                Case 4
                                    btnPicture = .btnC1Picture4
                                Case 3
                                    btnPicture = .btnC1Picture3
                                Case 2
                                    btnPicture = .btnC1Picture2
                                Case 1
                                    btnPicture = .btnC1Picture1
                                Case Else
                                    btnPicture = .btnC1Picture0
                            End Select
                        ' Column 0 and every column index not listed, such as negative values or 5
                        ' and above, share this branch. A bad column is not reported and silently
                        ' lands on the first column.
                        Case Else
                            ' Trace btnPicture(-1, 5): -1 matches no outer case and lands here,
                            ' and the inner Case 5 then gives .btnC0Picture5. The picture index is
                            ' still honoured while the column is not.
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC0Picture21
                                Case 20
                                    btnPicture = .btnC0Picture20
                                Case 19
                                    btnPicture = .btnC0Picture19
                                Case 18
                                    btnPicture = .btnC0Picture18
                                Case 17
                                    btnPicture = .btnC0Picture17
                                Case 16
                                    btnPicture = .btnC0Picture16
                                Case 15
                                    btnPicture = .btnC0Picture15
                                Case 14
                                    btnPicture = .btnC0Picture14
                                Case 13
                                    btnPicture = .btnC0Picture13
                                Case 12
                                    btnPicture = .btnC0Picture12
                                Case 11
                                    btnPicture = .btnC0Picture11
                                Case 10
                                    btnPicture = .btnC0Picture10
                                Case 9
                                    btnPicture = .btnC0Picture9
                                Case 8
                                    btnPicture = .btnC0Picture8
                                Case 7
                                    btnPicture = .btnC0Picture7
                                Case 6
                                    btnPicture = .btnC0Picture6
                                Case 5
                                    btnPicture = .btnC0Picture5
                                Case 4
                                    btnPicture = .btnC0Picture4
                                Case 3
                                    btnPicture = .btnC0Picture3
                                Case 2
                                    btnPicture = .btnC0Picture2
                                Case 1
                                    btnPicture = .btnC0Picture1
                                ' This is the target of a double fallback. Both an unknown column
                                ' and an unknown picture end on btnC0Picture0, the same button a
                                ' valid call of (0, 0) returns.
                                Case Else
                                    btnPicture = .btnC0Picture0
                            End Select
                    End Select
                End With

            ' This branch repeats the large-font branch control for control. Any picture button
            ' added to one form needs the same name on the other and a matching case here.
            Case False
                ' The normal-font form must expose the same 110 button names as the large-font
                ' form. A missing name on either form stops this method from compiling, so the two
                ' designs cannot drift apart silently.
                With mfrmPacking
                    Select Case intColumnIndex
                        Case 4
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC4Picture21
                                Case 20
                                    btnPicture = .btnC4Picture20
                                Case 19
                                    btnPicture = .btnC4Picture19
                                Case 18
                                    btnPicture = .btnC4Picture18
                                Case 17
                                    btnPicture = .btnC4Picture17
                                Case 16
                                    btnPicture = .btnC4Picture16
                                Case 15
                                    btnPicture = .btnC4Picture15
                                Case 14
                                    btnPicture = .btnC4Picture14
                                Case 13
                                    btnPicture = .btnC4Picture13
                                Case 12
                                    btnPicture = .btnC4Picture12
                                Case 11
                                    btnPicture = .btnC4Picture11
                                Case 10
                                    btnPicture = .btnC4Picture10
                                Case 9
                                    btnPicture = .btnC4Picture9
                                Case 8
                                    btnPicture = .btnC4Picture8
                                Case 7
                                    btnPicture = .btnC4Picture7
                                Case 6
                                    btnPicture = .btnC4Picture6
                                Case 5
                                    btnPicture = .btnC4Picture5
                                Case 4
                                    btnPicture = .btnC4Picture4
                                Case 3
                                    btnPicture = .btnC4Picture3
                                Case 2
                                    btnPicture = .btnC4Picture2
                                Case 1
                                    btnPicture = .btnC4Picture1
                                Case Else
                                    btnPicture = .btnC4Picture0
                            End Select
                        ' Column 3 on the normal-font form. For example, btnPicture(3, 8) with
                        ' isLargeFonts False returns mfrmPacking.btnC3Picture8.
                        Case 3
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC3Picture21
                                Case 20
                                    btnPicture = .btnC3Picture20
                                Case 19
                                    btnPicture = .btnC3Picture19
                                Case 18
                                    btnPicture = .btnC3Picture18
                                Case 17
                                    btnPicture = .btnC3Picture17
                                Case 16
                                    btnPicture = .btnC3Picture16
                                Case 15
                                    btnPicture = .btnC3Picture15
                                Case 14
                                    btnPicture = .btnC3Picture14
                                Case 13
                                    btnPicture = .btnC3Picture13
                                Case 12
                                    btnPicture = .btnC3Picture12
                                Case 11
                                    btnPicture = .btnC3Picture11
                                Case 10
                                    btnPicture = .btnC3Picture10
                                Case 9
                                    btnPicture = .btnC3Picture9
                                Case 8
                                    btnPicture = .btnC3Picture8
                                Case 7
                                    btnPicture = .btnC3Picture7
                                Case 6
                                    btnPicture = .btnC3Picture6
                                Case 5
                                    btnPicture = .btnC3Picture5
                                Case 4
                                    btnPicture = .btnC3Picture4
                                Case 3
                                    btnPicture = .btnC3Picture3
                                Case 2
                                    btnPicture = .btnC3Picture2
                                Case 1
                                    btnPicture = .btnC3Picture1
                                Case Else
                                    btnPicture = .btnC3Picture0
                            End Select
                        ' Column 2 on the normal-font form follows the same inner mapping as its
                        ' large-font twin.
                        Case 2
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC2Picture21
                                Case 20
                                    btnPicture = .btnC2Picture20
                                Case 19
                                    btnPicture = .btnC2Picture19
                                Case 18
                                    btnPicture = .btnC2Picture18
                                Case 17
                                    btnPicture = .btnC2Picture17
                                Case 16
                                    btnPicture = .btnC2Picture16
                                Case 15
                                    btnPicture = .btnC2Picture15
                                Case 14
                                    btnPicture = .btnC2Picture14
                                Case 13
                                    btnPicture = .btnC2Picture13
                                Case 12
                                    btnPicture = .btnC2Picture12
                                Case 11
                                    btnPicture = .btnC2Picture11
                                Case 10
                                    btnPicture = .btnC2Picture10
                                Case 9
                                    btnPicture = .btnC2Picture9
                                Case 8
                                    btnPicture = .btnC2Picture8
                                Case 7
                                    btnPicture = .btnC2Picture7
                                Case 6
                                    btnPicture = .btnC2Picture6
                                Case 5
                                    btnPicture = .btnC2Picture5
                                Case 4
                                    btnPicture = .btnC2Picture4
                                Case 3
                                    btnPicture = .btnC2Picture3
                                Case 2
                                    btnPicture = .btnC2Picture2
                                Case 1
                                    btnPicture = .btnC2Picture1
                                Case Else
                                    btnPicture = .btnC2Picture0
                            End Select
                        ' Column 1 on the normal-font form. Picture index 0 and any unlisted
                        ' picture index end on btnC1Picture0 through the Case Else below.
                        Case 1
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC1Picture21
                                Case 20
                                    btnPicture = .btnC1Picture20
                                Case 19
                                    btnPicture = .btnC1Picture19
                                Case 18
                                    btnPicture = .btnC1Picture18
                                Case 17
                                    btnPicture = .btnC1Picture17
                                Case 16
                                    btnPicture = .btnC1Picture16
                                Case 15
                                    btnPicture = .btnC1Picture15
                                Case 14
                                    btnPicture = .btnC1Picture14
                                Case 13
                                    btnPicture = .btnC1Picture13
                                Case 12
                                    btnPicture = .btnC1Picture12
                                Case 11
                                    btnPicture = .btnC1Picture11
                                Case 10
                                    btnPicture = .btnC1Picture10
                                Case 9
                                    btnPicture = .btnC1Picture9
                                Case 8
                                    btnPicture = .btnC1Picture8
                                Case 7
                                    btnPicture = .btnC1Picture7
                                Case 6
                                    btnPicture = .btnC1Picture6
                                Case 5
                                    btnPicture = .btnC1Picture5
                                Case 4
                                    btnPicture = .btnC1Picture4
                                Case 3
                                    btnPicture = .btnC1Picture3
                                Case 2
                                    btnPicture = .btnC1Picture2
                                Case 1
                                    btnPicture = .btnC1Picture1
                                Case Else
                                    btnPicture = .btnC1Picture0
                            End Select
                        ' Column 0 and every unlisted column share this branch on the normal-font
                        ' form, just as they do in the large-font branch.
                        Case Else
                            Select Case intPictureIndex
                                Case 21
                                    btnPicture = .btnC0Picture21
                                Case 20
                                    btnPicture = .btnC0Picture20
                                Case 19
                                    btnPicture = .btnC0Picture19
                                Case 18
                                    btnPicture = .btnC0Picture18
                                Case 17
                                    btnPicture = .btnC0Picture17
                                Case 16
                                    btnPicture = .btnC0Picture16
                                Case 15
                                    btnPicture = .btnC0Picture15
                                Case 14
                                    btnPicture = .btnC0Picture14
                                Case 13
                                    btnPicture = .btnC0Picture13
                                Case 12
                                    btnPicture = .btnC0Picture12
                                Case 11
                                    btnPicture = .btnC0Picture11
                                Case 10
                                    btnPicture = .btnC0Picture10
                                Case 9
                                    btnPicture = .btnC0Picture9
                                Case 8
                                    btnPicture = .btnC0Picture8
                                Case 7
                                    btnPicture = .btnC0Picture7
                                Case 6
                                    btnPicture = .btnC0Picture6
                                Case 5
                                    btnPicture = .btnC0Picture5
                                Case 4
                                    btnPicture = .btnC0Picture4
                                Case 3
                                    btnPicture = .btnC0Picture3
                                Case 2
                                    btnPicture = .btnC0Picture2
                                Case 1
                                    btnPicture = .btnC0Picture1
                                ' Worked case: btnPicture(6, 25) with normal fonts falls through
                                ' both levels and returns mfrmPacking.btnC0Picture0.
                                Case Else
                                    btnPicture = .btnC0Picture0
                            End Select
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Load panel per column on the packing screen. Indices outside 1 to 4 return pnlLoad0. The
    ''' three sibling methods apply the same rule to the mesh, tray and HPT tray screens, whose
    ''' panels share the names pnlLoad0 to pnlLoad4.
    ''' </summary>
    Private Function pnlLoadPack(ByVal intColumnIndex As Short) As System.Windows.Forms.Panel
        ' A Panel is returned rather than a single button. Changes to it, such as visibility,
        ' affect every control placed inside it on the form chosen here.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                With mfrmPackingXL
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadPack = .pnlLoad4
                        Case 3
                            pnlLoadPack = .pnlLoad3
                        Case 2
                            pnlLoadPack = .pnlLoad2
                        Case 1
                            pnlLoadPack = .pnlLoad1
                        ' Worked case: pnlLoadPack(5) matches no listed value and returns pnlLoad0
                        ' of mfrmPackingXL in large-font mode.
                        Case Else
                            pnlLoadPack = .pnlLoad0
                    End Select
                End With
            Case False
                ' The normal-font branch reads mfrmPacking, the same form that btnEfficiency,
                ' btnPicture, lblCategory and lblSize read in this mode. Packing lookups made with
                ' one setting of the flag therefore land on a single form.
                With mfrmPacking
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadPack = .pnlLoad4
                        Case 3
                            pnlLoadPack = .pnlLoad3
                        Case 2
                            pnlLoadPack = .pnlLoad2
                        Case 1
                            pnlLoadPack = .pnlLoad1
                        Case Else
                            pnlLoadPack = .pnlLoad0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Mesh counterpart of pnlLoadPack. It uses the same five-column mapping and reads the mesh
    ''' forms, so it depends on the mesh screen for the current font mode being created.
    ''' </summary>
    Private Function pnlLoadMesh(ByVal intColumnIndex As Short) As System.Windows.Forms.Panel
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' This reads mfrmMeshXL. If only the packing screen has been created, the member
                ' access below fails even for a valid column index.
                With mfrmMeshXL
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadMesh = .pnlLoad4
                        Case 3
                            pnlLoadMesh = .pnlLoad3
                        Case 2
                            pnlLoadMesh = .pnlLoad2
                        Case 1
                            pnlLoadMesh = .pnlLoad1
                        Case Else
                            ' Columns 0 and every unlisted index share pnlLoad0 of the mesh form,
                            ' for example pnlLoadMesh(-1).
                            pnlLoadMesh = .pnlLoad0
                    End Select
                End With
            Case False
                ' The normal-font mesh form must carry panels pnlLoad0 to pnlLoad4 with these
                ' exact names for this branch to compile.
                With mfrmMesh
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadMesh = .pnlLoad4
                        Case 3
                            pnlLoadMesh = .pnlLoad3
                        Case 2
                            pnlLoadMesh = .pnlLoad2
                        Case 1
                            pnlLoadMesh = .pnlLoad1
                        Case Else
                            pnlLoadMesh = .pnlLoad0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Tray counterpart of pnlLoadPack. It reads the ordinary tray results forms, not the tray
    ''' design forms.
    ''' </summary>
    Private Function pnlLoadTray(ByVal intColumnIndex As Short) As System.Windows.Forms.Panel
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' The large-font tray results form is the same object that btnWarningTray reads in
                ' this mode. A panel and a warning button fetched with the same column index
                ' therefore sit on one form.
                With mfrmTrayResultsXL
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadTray = .pnlLoad4
                        Case 3
                            pnlLoadTray = .pnlLoad3
                        Case 2
                            pnlLoadTray = .pnlLoad2
                        Case 1
                            pnlLoadTray = .pnlLoad1
                        Case Else
                            ' Worked case: pnlLoadTray(4) returns pnlLoad4, while pnlLoadTray(10)
                            ' returns pnlLoad0.
                            pnlLoadTray = .pnlLoad0
                    End Select
                End With
            Case False
                ' In normal-font mode the panels come from mfrmTrayResults, never from the HPT or
                ' tray design forms.
                With mfrmTrayResults
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadTray = .pnlLoad4
                        Case 3
                            pnlLoadTray = .pnlLoad3
                        Case 2
                            pnlLoadTray = .pnlLoad2
                        Case 1
                            pnlLoadTray = .pnlLoad1
                        Case Else
                            pnlLoadTray = .pnlLoad0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' HPT tray counterpart of pnlLoadPack. It reads the HPT results forms, so it returns a panel
    ''' only when that screen was created for the current font mode.
    ''' </summary>
    Private Function pnlLoadTrayHPT(ByVal intColumnIndex As Short) As System.Windows.Forms.Panel
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' This uses the same form as btnWarningTrayHPT in large-font mode, so panel and
                ' warning lookups for HPT columns stay on one screen.
                With mfrmTrayHPTResultsXL
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadTrayHPT = .pnlLoad4
                        Case 3
                            pnlLoadTrayHPT = .pnlLoad3
                        Case 2
                            pnlLoadTrayHPT = .pnlLoad2
                        Case 1
                            pnlLoadTrayHPT = .pnlLoad1
                        Case Else
                            pnlLoadTrayHPT = .pnlLoad0
                    End Select
                End With
            Case False
                ' The normal-font HPT form is read here. Its panels are separate from the ordinary
                ' tray panels of the same name.
                With mfrmTrayHPTResults
                    Select Case intColumnIndex
                        Case 4
                            pnlLoadTrayHPT = .pnlLoad4
                        Case 3
                            pnlLoadTrayHPT = .pnlLoad3
                        Case 2
                            pnlLoadTrayHPT = .pnlLoad2
                        Case 1
                            pnlLoadTrayHPT = .pnlLoad1
                        Case Else
                            ' Every index outside 1 to 4 returns pnlLoad0 of the normal-font HPT
                            ' form.
                            pnlLoadTrayHPT = .pnlLoad0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Picture frame lookup for the packing pictures screen, covering frames 0 to 21. Only one
    ''' pictures form exists, so isLargeFonts is not consulted and the same frame comes back in both
    ''' font modes.
    ''' </summary>
    Private Function fraPicPacking(ByVal intPictureIndex As Short) As System.Windows.Forms.GroupBox
        ' mfrmPictures is read without consulting the font flag, so it must exist whichever mode
        ' is active. The With block fails on member access if it holds Nothing.
        With mfrmPictures
            Select Case intPictureIndex
                Case 21
                    ' Matching runs from 21 down to 1, and each index yields the frame carrying
                    ' that number. For example, fraPicPacking(12) returns fraPicPacking12.
                    fraPicPacking = .fraPicPacking21
                Case 20
                    fraPicPacking = .fraPicPacking20
                Case 19
                    fraPicPacking = .fraPicPacking19
                Case 18
                    fraPicPacking = .fraPicPacking18
                Case 17
                    fraPicPacking = .fraPicPacking17
                Case 16
                    fraPicPacking = .fraPicPacking16
                Case 15
                    fraPicPacking = .fraPicPacking15
                Case 14
                    fraPicPacking = .fraPicPacking14
                Case 13
                    fraPicPacking = .fraPicPacking13
                Case 12
                    fraPicPacking = .fraPicPacking12
                Case 11
                    fraPicPacking = .fraPicPacking11
                Case 10
                    fraPicPacking = .fraPicPacking10
                Case 9
                    fraPicPacking = .fraPicPacking9
                Case 8
                    fraPicPacking = .fraPicPacking8
                Case 7
                    fraPicPacking = .fraPicPacking7
                Case 6
                    fraPicPacking = .fraPicPacking6
                Case 5
                    fraPicPacking = .fraPicPacking5
                Case 4
                    fraPicPacking = .fraPicPacking4
                Case 3
                    fraPicPacking = .fraPicPacking3
                Case 2
                    fraPicPacking = .fraPicPacking2
                Case 1
                    fraPicPacking = .fraPicPacking1
                ' Frame 0 also receives every index outside 1 to 21, including negatives.
                Case Else
                    ' Worked case: fraPicPacking(22) and fraPicPacking(-3) both reach this branch
                    ' and return fraPicPacking0.
                    fraPicPacking = .fraPicPacking0
            End Select
        End With
    End Function

    ''' <summary>
    ''' Picture frame lookup on the tray sketch screen. Like fraPicPacking it ignores isLargeFonts,
    ''' because only one sketch form is held. Indices above 19 or below 1 return fraPicTray0.
    ''' </summary>
    Private Function fraPicTray(ByVal intPictureIndex As Short) As System.Windows.Forms.GroupBox
        ' mfrmSketch is used in both font modes, so a tray frame fetched here is the same object
        ' whatever isLargeFonts holds.
        With mfrmSketch
            Select Case intPictureIndex
                ' Nineteen is the highest index listed. fraPicTray(20) matches nothing and returns
                ' fraPicTray0.
                Case 19
                    fraPicTray = .fraPicTray19
                Case 18
                    fraPicTray = .fraPicTray19
                Case 17
                    fraPicTray = .fraPicTray18
                Case 16
                    fraPicTray = .fraPicTray17
                Case 15
                    fraPicTray = .fraPicTray15
                Case 14
                    fraPicTray = .fraPicTray14
                Case 13
                    fraPicTray = .fraPicTray13
                Case 12
                    fraPicTray = .fraPicTray12
                Case 11
                    fraPicTray = .fraPicTray11
                Case 10
                    fraPicTray = .fraPicTray10
                Case 9
                    ' For index 9 the case gives fraPicTray9, so the frame number equals the
                    ' requested index on this path.
                    fraPicTray = .fraPicTray9
                Case 8
                    fraPicTray = .fraPicTray8
                Case 7
                    fraPicTray = .fraPicTray7
                Case 6
                    fraPicTray = .fraPicTray6
                Case 5
                    fraPicTray = .fraPicTray5
                Case 4
                    fraPicTray = .fraPicTray4
                Case 3
                    fraPicTray = .fraPicTray3
                Case 2
                    fraPicTray = .fraPicTray2
                Case 1
                    fraPicTray = .fraPicTray1
                ' Index 0, negative values and values above 19 all end here. For example,
                ' fraPicTray(25) returns fraPicTray0.
                Case Else
                    fraPicTray = .fraPicTray0
            End Select
        End With
    End Function

    ''' <summary>
    ''' Warning label on the loadings screen. This screen has only four labels, 0 to 3, unlike the
    ''' five-column screens. An index of 4 therefore falls into Case Else and returns lblWarning0
    ''' rather than a fifth label.
    ''' </summary>
    Private Function lblWarningLoad(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' This reads the loadings forms themselves, not the packing or tray forms used by the
        ' other per-column lookups.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                With mfrmLoadingsXL
                    Select Case intIndex
                        ' Three is the highest label listed. A caller looping over five columns
                        ' would get lblWarning0 for both index 0 and index 4.
                        Case 3
                            lblWarningLoad = .lblWarning3
                        Case 2
                            lblWarningLoad = .lblWarning2
                        Case 1
                            lblWarningLoad = .lblWarning1
                        ' Worked case: lblWarningLoad(4) and lblWarningLoad(-1) both return
                        ' lblWarning0 of mfrmLoadingsXL in large-font mode.
                        Case Else
                            lblWarningLoad = .lblWarning0
                    End Select
                End With
            Case False
                ' The normal-font loadings form must expose lblWarning0 to lblWarning3 under the
                ' same names as the large-font form.
                With mfrmLoadings
                    Select Case intIndex
                        Case 3
                            lblWarningLoad = .lblWarning3
                        Case 2
                            lblWarningLoad = .lblWarning2
                        Case 1
                            lblWarningLoad = .lblWarning1
                        Case Else
                            lblWarningLoad = .lblWarning0
                    End Select
                End With
        End Select
    End Function
    ''' <summary>
    ''' Returns the system-factor text box of the loadings form for the current font mode. Text
    ''' written through the returned reference lands on the visible form, because a control is a
    ''' reference type.
    ''' </summary>
    Private Function txtSystemFactor() As System.Windows.Forms.TextBox
        ' Without an index there is nothing to fall back on. The only choice is the form, and both
        ' values of the flag assign the result.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' The text box read in large-font mode lives on mfrmLoadingsXL, so text written to
                ' it appears only on the large-font loadings screen.
                txtSystemFactor = mfrmLoadingsXL.txtSystemFactor
            Case False
                txtSystemFactor = mfrmLoadings.txtSystemFactor
        End Select
    End Function
    ''' <summary>
    ''' Date label of the loadings screen. The three methods below return the same-named label from
    ''' the packing, mesh and tray design screens.
    ''' </summary>
    Private Function lblDate() As System.Windows.Forms.Label
        ' The font flag decides which loadings form owns the returned label, as it does in
        ' txtSystemFactor.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                lblDate = mfrmLoadingsXL.lblDate
            Case False
                lblDate = mfrmLoadings.lblDate
        End Select
    End Function

    ''' <summary>
    ''' Date label on the packing form for the current font mode.
    ''' </summary>
    Private Function lblDatePack() As System.Windows.Forms.Label
        ' This reads the packing forms, the same ones that btnPicture and lblSize read under the
        ' same flag value.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                lblDatePack = mfrmPackingXL.lblDate
            Case False
                lblDatePack = mfrmPacking.lblDate
        End Select
    End Function

    ''' <summary>
    ''' Date label on the mesh form for the current font mode.
    ''' </summary>
    Private Function lblDateMesh() As System.Windows.Forms.Label
        ' The mesh form for the current font mode must exist, because its lblDate is read directly
        ' without a null check.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                lblDateMesh = mfrmMeshXL.lblDate
            Case False
                lblDateMesh = mfrmMesh.lblDate
        End Select
    End Function
    ''' <summary>
    ''' Takes the date label from the tray design forms, not from the tray results forms that the
    ''' tray warning and panel lookups use.
    ''' </summary>
    Private Function lblDateTray() As System.Windows.Forms.Label
        ' A caller that has created only the tray results forms reaches a null form here in either
        ' mode.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                lblDateTray = mfrmTrayDesignXL.lblDate
            Case False
                lblDateTray = mfrmTrayDesign.lblDate
        End Select
    End Function

    ''' <summary>
    ''' Category label per column on the packing screen. Indices outside 1 to 4 return lblCategory0.
    ''' </summary>
    Private Function lblCategory(ByVal intColumnIndex As Short) As System.Windows.Forms.Label
        ' This selects from the same packing form as lblSize. For a given column index, the
        ' category and size labels belong to one column of one screen.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                With mfrmPackingXL
                    Select Case intColumnIndex
                        Case 4
                            lblCategory = .lblCategory4
                        Case 3
                            lblCategory = .lblCategory3
                        Case 2
                            lblCategory = .lblCategory2
                        Case 1
                            lblCategory = .lblCategory1
                        ' Worked case: lblCategory(7) gives lblCategory0 of mfrmPackingXL in
                        ' large-font mode.
                        Case Else
                            lblCategory = .lblCategory0
                    End Select
                End With
            Case False
                With mfrmPacking
                    Select Case intColumnIndex
                        Case 4
                            lblCategory = .lblCategory4
                        Case 3
                            lblCategory = .lblCategory3
                        Case 2
                            lblCategory = .lblCategory2
                        Case 1
                            lblCategory = .lblCategory1
                        Case Else
                            lblCategory = .lblCategory0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' The mesh screen names its per-column labels lblCategory0 to lblCategory4. This method
    ''' returns those labels under the name lblMeshStyles, with the same fall-through to column 0.
    ''' </summary>
    Private Function lblMeshStyles(ByVal intColumnIndex As Short) As System.Windows.Forms.Label
        Select Case mGlobalInfo.isLargeFonts
            Case True
                ' The mesh forms are read here, not the packing forms. lblMeshStyles(2) and
                ' lblCategory(2) therefore return different labels even though both are named
                ' lblCategory2.
                With mfrmMeshXL
                    Select Case intColumnIndex
                        Case 4
                            lblMeshStyles = .lblCategory4
                        Case 3
                            lblMeshStyles = .lblCategory3
                        Case 2
                            lblMeshStyles = .lblCategory2
                        Case 1
                            lblMeshStyles = .lblCategory1
                        Case Else
                            ' Indices outside 1 to 4 give lblCategory0 of the large-font mesh
                            ' form, for example lblMeshStyles(5).
                            lblMeshStyles = .lblCategory0
                    End Select
                End With
            Case False
                With mfrmMesh
                    Select Case intColumnIndex
                        Case 4
                            lblMeshStyles = .lblCategory4
                        Case 3
                            lblMeshStyles = .lblCategory3
                        Case 2
                            lblMeshStyles = .lblCategory2
                        Case 1
                            lblMeshStyles = .lblCategory1
                        Case Else
                            lblMeshStyles = .lblCategory0
                    End Select
                End With
        End Select
    End Function

    ''' <summary>
    ''' Size label per column on the packing screen. It uses the same mapping as lblCategory: 1 to 4
    ''' map directly, and everything else maps to lblSize0.
    ''' </summary>
    Private Function lblSize(ByVal intColumnIndex As Short) As System.Windows.Forms.Label
        ' This follows the same pattern as lblCategory. The font flag picks mfrmPackingXL or
        ' mfrmPacking, then the column picks the label.
        Select Case mGlobalInfo.isLargeFonts
            Case True
                With mfrmPackingXL
                    Select Case intColumnIndex
                        Case 4
                            lblSize = .lblSize4
                        Case 3
                            lblSize = .lblSize3
                        Case 2
                            lblSize = .lblSize2
                        Case 1
                            lblSize = .lblSize1
                        ' Worked case: lblSize(0) and lblSize(-4) both reach this branch and
                        ' return lblSize0.
                        Case Else
                            lblSize = .lblSize0
                    End Select
                End With
            ' In normal-font mode the labels come from mfrmPacking. Both branches assign a value,
            ' so the function never ends with its result unset.
            Case False
                With mfrmPacking
                    Select Case intColumnIndex
                        Case 4
                            lblSize = .lblSize4
                        Case 3
                            lblSize = .lblSize3
                        Case 2
                            lblSize = .lblSize2
                        Case 1
                            lblSize = .lblSize1
                        Case Else
                            lblSize = .lblSize0
                    End Select
                End With
        End Select
    End Function

End Class
