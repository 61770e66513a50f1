' Relabels the cmnuN menu items for a chosen category and style, and turns clicks on the cmnuPSize
' items into numeric packing-style codes raised through the SetPackingStyle event. SetChevSizeList
' records the category in mChevronCategory, writes a Text and a Tag onto the first few cmnuN
' items, and shows only those items. cmnuPSize_Click reads the clicked item's Tag and picks a
' family by the form-level mPackingType. It then either raises SetPackingStyle itself or passes
' the Tag to one of the Set...Packing helpers, each a fixed table from Tag position to style code.
' mPackingType and the Tags must be set before a click, because together they alone decide which
' code is raised.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    Public Sub SetChevSizeList(ByVal intCategoryID As Short, ByVal strProductStyle As String)
        ' Stored first and unconditionally, so even an unknown category is recorded. Tags restart
        ' at 0 in each category, so the same Tag value names different entries under different
        ' categories; this field says which category the current Tags belong to.
        mChevronCategory = intCategoryID
        ' intCount starts at 0, so a category or style label matching no Case leaves every item
        ' hidden by the loop below.
        Dim intIndex, intCount As Short
        ' Categories 1, 2 and 3 are the only ones handled. Inside each, strProductStyle must match
        ' one of the listed labels; anything else rewrites nothing.
        Select Case intCategoryID
            Case 1
                Select Case strProductStyle
                    Case "Style I"
                        intCount = 4
                        cmnuN0.Text = "I 3-C-1 (M):V"
                        cmnuN1.Text = "I 3-C-2 (M):V"
                        cmnuN2.Text = "I 4-C-1 (M):V"
                        cmnuN3.Text = "I 4-C-2 (M):V"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                        cmnuN2.Tag = 2
                        cmnuN3.Tag = 3
                    Case "Style II"
                        intCount = 3
                        cmnuN0.Text = "II 2X-12 (M):V"
                        cmnuN1.Text = "II 2Y-12 (M):V"
                        cmnuN2.Text = "II 2Y-12 (P):V"
                        cmnuN0.Tag = 4
                        cmnuN1.Tag = 5
                        cmnuN2.Tag = 6
                    ' Style VIII is the longest list here at 18 entries, so the cmnuN items must
                    ' reach at least cmnuN17 by name; the loop below goes further, to index 20.
                    Case "Style VIII"
                        intCount = 18
                        cmnuN0.Text = "VIII-2-0.75 (FRP):V"
                        cmnuN1.Text = "VIII-2-1.0 (FRP):V"
                        cmnuN2.Text = "VIII-2-1.5 (FRP):V"
                        cmnuN3.Text = "VIII-2-0.75 (PP):V"
                        cmnuN4.Text = "VIII-2-1.0 (PP):V"
                        cmnuN5.Text = "VIII-2-1.5 (PP):V"
                        cmnuN6.Text = "VIII-2-0.75 (M):V"
                        cmnuN7.Text = "VIII-2-1.0 (M):V"
                        cmnuN8.Text = "VIII-2-1.5 (M):V"
                        cmnuN9.Text = "VIII-3-1.0 (PP):V"
                        cmnuN10.Text = "VIII-3-0.75 (PP):V"
                        cmnuN11.Text = "VIII-3-1.5 (PP):V"
                        cmnuN12.Text = "VIII-3-0.75 (FRP):V"
                        cmnuN13.Text = "VIII-3-1.0 (FRP):V"
                        cmnuN14.Text = "VIII-3-1.5 (FRP):V"
                        cmnuN15.Text = "VIII-3-0.75 (M):V"
                        cmnuN16.Text = "VIII-3-1.0 (M):V"
                        cmnuN17.Text = "VIII-3-1.5 (M):V"
                        ' Tags continue from Style II's last value of 6, giving 7 through 24 for
                        ' these 18 entries in text order.
                        cmnuN0.Tag = 7
                        cmnuN1.Tag = 8
                        cmnuN2.Tag = 9
                        cmnuN3.Tag = 10
                        cmnuN4.Tag = 11
                        cmnuN5.Tag = 12
                        cmnuN6.Tag = 13
                        cmnuN7.Tag = 14
                        cmnuN8.Tag = 15
                        cmnuN9.Tag = 16
                        cmnuN10.Tag = 17
                        cmnuN11.Tag = 18
                        cmnuN12.Tag = 19
                        cmnuN13.Tag = 20
                        cmnuN14.Tag = 21
                        cmnuN15.Tag = 22
                        cmnuN16.Tag = 23
                        cmnuN17.Tag = 24
                    Case "Style XII"
                        intCount = 3
                        cmnuN0.Text = "XII-2-1.0 (M):V"
                        cmnuN1.Text = "XII-2-1.5 (M):V"
                        cmnuN2.Text = "XII-2-2.0 (M):V"
                        cmnuN0.Tag = 25
                        cmnuN1.Tag = 26
                        cmnuN2.Tag = 27
                    Case "Style XXVII"
                        intCount = 3
                        cmnuN0.Text = "XXVII-7/8 (PP):V"
                        cmnuN1.Text = "XXVII-1-1/8 (PP):V"
                        cmnuN2.Text = "XXVII-1-5/8 (PP):V"
                        cmnuN0.Tag = 28
                        cmnuN1.Tag = 29
                        cmnuN2.Tag = 30
                End Select
            Case 2
                Select Case strProductStyle
                    Case "Style I"
                        intCount = 4
                        cmnuN0.Text = "I 3-C-1 (M):H"
                        cmnuN1.Text = "I 3-C-2 (M):H"
                        cmnuN2.Text = "I 4-C-1 (M):H"
                        cmnuN3.Text = "I 4-C-2 (M):H"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                        cmnuN2.Tag = 2
                        cmnuN3.Tag = 3
                    Case "Style IV"
                        intCount = 2
                        cmnuN0.Text = "IV-2-S-0.75 (M):H"
                        cmnuN1.Text = "IV-2-S-1.0 (M):H"
                        cmnuN0.Tag = 4
                        cmnuN1.Tag = 5
                    Case "Style VIII"
                        ' The twelve Style VIII entries in category 2 take Tags 6–17, following
                        ' Style IV's 4 and 5.
                        intCount = 12
                        cmnuN0.Text = "VIII-2-0.75 (PP):H"
                        cmnuN1.Text = "VIII-2-1.0 (PP):H"
                        cmnuN2.Text = "VIII-2-1.5 (PP):H"
                        cmnuN3.Text = "VIII-3-0.75 (PP):H"
                        cmnuN4.Text = "VIII-3-1.0 (PP):H"
                        cmnuN5.Text = "VIII-3-1.5 (PP):H"
                        cmnuN6.Text = "VIII-3-0.75 (FRP):H"
                        cmnuN7.Text = "VIII-3-1.0 (FRP):H"
                        cmnuN8.Text = "VIII-3-1.5 (FRP):H"
                        cmnuN9.Text = "VIII-3-0.75 (M):H"
                        cmnuN10.Text = "VIII-3-1.0 (M):H"
                        cmnuN11.Text = "VIII-3-1.5 (M):H"
                        cmnuN0.Tag = 6
                        cmnuN1.Tag = 7
                        cmnuN2.Tag = 8
                        cmnuN3.Tag = 9
                        cmnuN4.Tag = 10
                        cmnuN5.Tag = 11
                        cmnuN6.Tag = 12
                        cmnuN7.Tag = 13
                        cmnuN8.Tag = 14
                        cmnuN9.Tag = 15
                        cmnuN10.Tag = 16
                        cmnuN11.Tag = 17
                End Select
            Case 3
                Select Case strProductStyle
                    ' Category 3 holds named styles rather than numerals and numbers its Tags 0
                    ' through 16 across all five labels.
                    Case "Brentwood"
                        intCount = 2
                        cmnuN0.Text = "BRENTWOOD 12-(P):V"
                        cmnuN1.Text = "BRENTWOOD 6-(P):V"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                    Case "Ceilcote"
                        intCount = 1
                        cmnuN0.Text = "CEILCOTE 4 PASS (M):V"
                        cmnuN0.Tag = 2
                    Case "Heil Heilex"
                        intCount = 3
                        cmnuN0.Text = "HEIL HEILEX EB1.25 (FRP):V"
                        cmnuN1.Text = "HEIL HEILEX EB1.75 (FRP):V"
                        cmnuN2.Text = "HEIL GW-4 (FRP):V"
                        cmnuN0.Tag = 3
                        cmnuN1.Tag = 4
                        cmnuN2.Tag = 5
                    Case "Munters"
                        ' Munters has nine entries with Tags 6–14. The last two, T-125 variants,
                        ' end in ":H" while the rest of category 3 ends in ":V".
                        intCount = 9
                        cmnuN0.Text = "MUNTERS T-271 (M):V"
                        cmnuN1.Text = "MUNTERS T-271 (P):V"
                        cmnuN2.Text = "MUNTERS T-272 (P):V"
                        cmnuN3.Text = "MUNTERS D-31:V"
                        cmnuN4.Text = "MUNTERS 8801 (M):V"
                        cmnuN5.Text = "MUNTERS 8802 (M):V"
                        cmnuN6.Text = "MUNTERS 8800 2St (M):V"
                        cmnuN7.Text = "MUNTERS T-125 P:H"
                        cmnuN8.Text = "MUNTERS T-125-2 P:H"
                        cmnuN0.Tag = 6
                        cmnuN1.Tag = 7
                        cmnuN2.Tag = 8
                        cmnuN3.Tag = 9
                        cmnuN4.Tag = 10
                        cmnuN5.Tag = 11
                        cmnuN6.Tag = 12
                        cmnuN7.Tag = 13
                        cmnuN8.Tag = 14
                    Case "UOP"
                        intCount = 2
                        cmnuN0.Text = "UOP 3 PASS (P):V"
                        cmnuN1.Text = "UOP 4 PASS (PP):V"
                        cmnuN0.Tag = 15
                        cmnuN1.Tag = 16
                End Select
        End Select
        ' Visits 21 positions, 0 through 20, regardless of the style chosen. The indexed cmnuN
        ' access must therefore cover every position up to 20, even though no style fills more
        ' than 18.
        For intIndex = 0 To 20
            ' Worked example: SetChevSizeList(1, "Style II") sets intCount = 3, so cmnuN(0) to
            ' cmnuN(2) become visible with Tags 4, 5 and 6, and positions 3 to 20 are hidden.
            If intIndex < intCount Then
                cmnuN(intIndex).Visible = True
            Else
                ' Hidden items are not cleared. After a Style VIII call followed by a Style II
                ' call, cmnuN3 to cmnuN17 still carry Style VIII Text and Tags, but they are no
                ' longer shown.
                cmnuN(intIndex).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all twenty cmnuPSize items. The clicked item's Tag gives the position,
    ''' and mPackingType chooses which table turns that position into a style code.
    ''' </summary>
    Private Sub cmnuPSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuPSize0.Click, cmnuPSize1.Click, cmnuPSize2.Click, cmnuPSize3.Click, cmnuPSize4.Click, cmnuPSize5.Click, cmnuPSize6.Click, cmnuPSize7.Click, cmnuPSize8.Click, cmnuPSize9.Click, cmnuPSize10.Click, cmnuPSize11.Click, cmnuPSize12.Click, cmnuPSize13.Click, cmnuPSize14.Click, cmnuPSize15.Click, cmnuPSize16.Click, cmnuPSize17.Click, cmnuPSize18.Click, cmnuPSize19.Click
        ' The sender is cast to ToolStripMenuItem and its Tag converted to Short. Whatever fills
        ' the Tags must therefore store values convertible to a Short.
        Dim Index As Short = CShort(CType(sender, ToolStripMenuItem).Tag)
        ' mPackingType values 11 and 21, and any value above 23, have no Case, so a click under
        ' those types raises nothing. The order of the Cases does not matter because each value
        ' appears once.
        Select Case mPackingType
            Case 0
                SetFMPacking(Index)
            Case 10
                SetWireGauzePacking(Index)
            Case 1
                SetFPHCPacking(Index)
            Case 2
                SetFPPacking(Index)
            Case 19
                SetFPSPacking(Index)
            Case 3
                SetCMRPacking(Index)
            Case 4
                SetFRCPacking(Index)
            Case 5
                SetFGridPacking(Index)
            Case 23
                SetProfluxPacking(Index)
            Case 6
                SetFRPacking(Index)
            Case 7
                SetISPacking(Index)
            ' Types 8 and 20 both route to SetFSPacking, so the same Tag gives the same code under
            ' either type.
            Case 8
                SetFSPacking(Index)
            Case 20
                SetFSPacking(Index)
            Case 9
                SetHyPakPacking(Index)
            Case 12
                SetIMTPPacking(Index)
            Case 13
                SetISPPacking(Index)
            Case 14
                SetGPPacking(Index)
            ' Only Tags 0 and 1 have their own codes here. Any other Tag, for example 7, falls to
            ' the Else branch and raises 504.
            Case 15
                If Index = 0 Then
                    RaiseEvent SetPackingStyle(40)
                ElseIf Index = 1 Then
                    RaiseEvent SetPackingStyle(503)
                Else
                    RaiseEvent SetPackingStyle(504)
                End If
            Case 16
                SetCompPacking(Index)
            Case 17
                SetAminePacking(Index)
            Case 18
                SetBetaPacking(Index)
            ' Tags 0–4 map to 864, 861, 859, 860 and 862 in that order. Case Else sends every
            ' other Tag, including 5 and higher, to 863.
            Case 22
                Select Case Index
                    Case 0
                        RaiseEvent SetPackingStyle(864)
                    Case 1
                        RaiseEvent SetPackingStyle(861)
                    Case 2
                        RaiseEvent SetPackingStyle(859)
                    Case 3
                        RaiseEvent SetPackingStyle(860)
                    Case 4
                        RaiseEvent SetPackingStyle(862)
                    Case Else
                        RaiseEvent SetPackingStyle(863)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A fixed table from positions 0–19 to style codes, with no arithmetic relation between
    ''' position and code; for example, Tag 8 raises 193. A Tag outside 0–19 matches no Case and
    ''' raises nothing.
    ''' </summary>
    Private Sub SetFPHCPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(101)
            Case 1
                RaiseEvent SetPackingStyle(100)
            Case 2
                RaiseEvent SetPackingStyle(109)
            Case 3
                RaiseEvent SetPackingStyle(91)
            Case 4
                RaiseEvent SetPackingStyle(92)
            Case 5
                RaiseEvent SetPackingStyle(94)
            Case 6
                RaiseEvent SetPackingStyle(95)
            Case 7
                RaiseEvent SetPackingStyle(93)
            Case 8
                RaiseEvent SetPackingStyle(193)
            Case 9
                RaiseEvent SetPackingStyle(115)
            Case 10
                RaiseEvent SetPackingStyle(114)
            Case 11
                RaiseEvent SetPackingStyle(111)
            Case 12
                RaiseEvent SetPackingStyle(108)
            Case 13
                RaiseEvent SetPackingStyle(112)
            Case 14
                RaiseEvent SetPackingStyle(110)
            Case 15
                RaiseEvent SetPackingStyle(113)
            Case 16
                RaiseEvent SetPackingStyle(48)
            Case 17
                RaiseEvent SetPackingStyle(148)
            Case 18
                RaiseEvent SetPackingStyle(116)
            Case 19
                RaiseEvent SetPackingStyle(117)
        End Select
    End Sub

    ''' <summary>
    ''' Covers positions 0–23, more than the twenty cmnuPSize items wired to the click handler.
    ''' Worked example: mPackingType = 2 with Tag 9 reaches here and raises 603.
    ''' </summary>
    Private Sub SetFPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(39)
            Case 1
                RaiseEvent SetPackingStyle(106)
            Case 2
                RaiseEvent SetPackingStyle(24)
            Case 3
                RaiseEvent SetPackingStyle(25)
            Case 4
                RaiseEvent SetPackingStyle(26)
            Case 5
                RaiseEvent SetPackingStyle(90)
            Case 6
                RaiseEvent SetPackingStyle(27)
            Case 7
                RaiseEvent SetPackingStyle(49)
            Case 8
                RaiseEvent SetPackingStyle(28)
            Case 9
                RaiseEvent SetPackingStyle(603)
            Case 10
                RaiseEvent SetPackingStyle(29)
            Case 11
                RaiseEvent SetPackingStyle(30)
            Case 12
                RaiseEvent SetPackingStyle(102)
            Case 13
                RaiseEvent SetPackingStyle(103)
            Case 14
                RaiseEvent SetPackingStyle(104)
            Case 15
                RaiseEvent SetPackingStyle(31)
            Case 16
                RaiseEvent SetPackingStyle(105)
            Case 17
                RaiseEvent SetPackingStyle(32)
            Case 18
                RaiseEvent SetPackingStyle(47)
            Case 19
                RaiseEvent SetPackingStyle(50)
            Case 20
                RaiseEvent SetPackingStyle(42)
            Case 21
                RaiseEvent SetPackingStyle(33)
            Case 22
                RaiseEvent SetPackingStyle(43)
            Case 23
                RaiseEvent SetPackingStyle(251)
        End Select
    End Sub

    ''' <summary>
    ''' Eight positions, 0–7. Any other Tag under mPackingType 19 is ignored.
    ''' </summary>
    Private Sub SetFPSPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(249)
            Case 1
                RaiseEvent SetPackingStyle(228)
            Case 2
                RaiseEvent SetPackingStyle(613)
            Case 3
                RaiseEvent SetPackingStyle(229)
            Case 4
                RaiseEvent SetPackingStyle(205)
            Case 5
                RaiseEvent SetPackingStyle(232)
            Case 6
                RaiseEvent SetPackingStyle(247)
            Case 7
                RaiseEvent SetPackingStyle(250)
        End Select
    End Sub

    ''' <summary>
    ''' Sixteen positions, 0–15. The codes interleave two ranges, the 60s–90s and the 500s, so order
    ''' must be preserved when entries are added.
    ''' </summary>
    Private Sub SetCMRPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(65)
            Case 1
                RaiseEvent SetPackingStyle(98)
            Case 2
                RaiseEvent SetPackingStyle(66)
            Case 3
                RaiseEvent SetPackingStyle(99)
            Case 4
                RaiseEvent SetPackingStyle(67)
            Case 5
                RaiseEvent SetPackingStyle(68)
            Case 6
                RaiseEvent SetPackingStyle(96)
            Case 7
                RaiseEvent SetPackingStyle(526)
            Case 8
                RaiseEvent SetPackingStyle(97)
            Case 9
                RaiseEvent SetPackingStyle(540)
            Case 10
                RaiseEvent SetPackingStyle(72)
            Case 11
                RaiseEvent SetPackingStyle(541)
            Case 12
                RaiseEvent SetPackingStyle(542)
            Case 13
                RaiseEvent SetPackingStyle(539)
            Case 14
                RaiseEvent SetPackingStyle(519)
            Case 15
                RaiseEvent SetPackingStyle(521)
        End Select
    End Sub

    ''' <summary>
    ''' Three positions map to consecutive codes 34, 35 and 36. A Tag of 3 or more raises nothing.
    ''' </summary>
    Private Sub SetFRCPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(34)
            Case 1
                RaiseEvent SetPackingStyle(35)
            Case 2
                RaiseEvent SetPackingStyle(36)
        End Select
    End Sub

    ''' <summary>
    ''' Six positions, 0–5. The codes are not in ascending order; for example, Tag 1 raises 22 while
    ''' Tag 0 raises 55.
    ''' </summary>
    Private Sub SetFGridPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(55)
            Case 1
                RaiseEvent SetPackingStyle(22)
            Case 2
                RaiseEvent SetPackingStyle(56)
            Case 3
                RaiseEvent SetPackingStyle(57)
            Case 4
                RaiseEvent SetPackingStyle(23)
            Case 5
                RaiseEvent SetPackingStyle(58)
        End Select
    End Sub

    ''' <summary>
    ''' Three positions, 0–2, reached when mPackingType is 23.
    ''' </summary>
    Private Sub SetProfluxPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(59)
            Case 1
                RaiseEvent SetPackingStyle(54)
            Case 2
                RaiseEvent SetPackingStyle(52)
        End Select
    End Sub

    ''' <summary>
    ''' Twelve positions, 0–11. Codes 1–5 are followed by 9–13, then 8 and 6 at the end, so position
    ''' and code are not offset by a constant.
    ''' </summary>
    Private Sub SetFRPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(1)
            Case 1
                RaiseEvent SetPackingStyle(2)
            Case 2
                RaiseEvent SetPackingStyle(3)
            Case 3
                RaiseEvent SetPackingStyle(4)
            Case 4
                RaiseEvent SetPackingStyle(5)
            Case 5
                RaiseEvent SetPackingStyle(9)
            Case 6
                RaiseEvent SetPackingStyle(10)
            Case 7
                RaiseEvent SetPackingStyle(11)
            Case 8
                RaiseEvent SetPackingStyle(12)
            Case 9
                RaiseEvent SetPackingStyle(13)
            Case 10
                RaiseEvent SetPackingStyle(8)
            Case 11
                RaiseEvent SetPackingStyle(6)
        End Select
    End Sub

    ''' <summary>
    ''' Three positions mapping to codes 14, 15 and 16. Any other Tag is ignored.
    ''' </summary>
    Private Sub SetISPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(14)
            Case 1
                RaiseEvent SetPackingStyle(15)
            Case 2
                RaiseEvent SetPackingStyle(16)
        End Select
    End Sub

    ''' <summary>
    ''' Eight positions, 0–7, shared by mPackingType 8 and 20. Codes 17–21 and 44–46 are interleaved
    ''' rather than sequential.
    ''' </summary>
    Private Sub SetFSPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(17)
            Case 1
                RaiseEvent SetPackingStyle(45)
            Case 2
                RaiseEvent SetPackingStyle(19)
            Case 3
                RaiseEvent SetPackingStyle(44)
            Case 4
                RaiseEvent SetPackingStyle(21)
            Case 5
                RaiseEvent SetPackingStyle(18)
            Case 6
                RaiseEvent SetPackingStyle(20)
            Case 7
                RaiseEvent SetPackingStyle(46)
        End Select
    End Sub

    ''' <summary>
    ''' Four positions, 0–3. Tag 0 raises 77, ahead of 75 and 76.
    ''' </summary>
    Private Sub SetHyPakPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(77)
            Case 1
                RaiseEvent SetPackingStyle(75)
            Case 2
                RaiseEvent SetPackingStyle(76)
            Case 3
                RaiseEvent SetPackingStyle(78)
        End Select
    End Sub

    ''' <summary>
    ''' Six positions, 0–5, map directly to 801 + Tag. A Tag of 6 or more raises nothing.
    ''' </summary>
    Private Sub SetIMTPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(801)
            Case 1
                RaiseEvent SetPackingStyle(802)
            Case 2
                RaiseEvent SetPackingStyle(803)
            Case 3
                RaiseEvent SetPackingStyle(804)
            Case 4
                RaiseEvent SetPackingStyle(805)
            Case 5
                RaiseEvent SetPackingStyle(806)
        End Select
    End Sub

    ''' <summary>
    ''' Positions 0–5 give 851 + Tag, but position 6 jumps to 858, so the pattern breaks at the last
    ''' entry.
    ''' </summary>
    Private Sub SetISPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(851)
            Case 1
                RaiseEvent SetPackingStyle(852)
            Case 2
                RaiseEvent SetPackingStyle(853)
            Case 3
                RaiseEvent SetPackingStyle(854)
            Case 4
                RaiseEvent SetPackingStyle(855)
            Case 5
                RaiseEvent SetPackingStyle(856)
            Case 6
                RaiseEvent SetPackingStyle(858)
        End Select
    End Sub

    ''' <summary>
    ''' Ten positions, 0–9. The codes are scattered; for example, Tag 9 raises 81 while the others
    ''' fall between 126 and 190.
    ''' </summary>
    Private Sub SetGPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(129)
            Case 1
                RaiseEvent SetPackingStyle(133)
            Case 2
                RaiseEvent SetPackingStyle(128)
            Case 3
                RaiseEvent SetPackingStyle(132)
            Case 4
                RaiseEvent SetPackingStyle(149)
            Case 5
                RaiseEvent SetPackingStyle(127)
            Case 6
                RaiseEvent SetPackingStyle(131)
            Case 7
                RaiseEvent SetPackingStyle(190)
            Case 8
                RaiseEvent SetPackingStyle(126)
            Case 9
                RaiseEvent SetPackingStyle(81)
        End Select
    End Sub

End Class
