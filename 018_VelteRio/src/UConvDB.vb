' Maps a pair of strings, a group key t1 and an item key q1, to a small Short index by matching
' both against fixed StringTable entries, which are reached through the Resources import.
' ResolveUnitIndex first picks a group by comparing t1 with each group's key, then compares q1
' with that group's own list, where several strings may share one index. An item key not listed in
' a matched group yields -1. In that case, if showMsg is True and the group is not one of four
' exempt groups, a modal message built from StringTable text, q1 and t1 is shown before returning.
' Every case label is a GetString call evaluated at match time, so the keys are whatever text the
' table holds for those ids.
Imports Resources

Partial Public Class UConv
    ''' <summary>
    ''' Returns the position of q1 within the group chosen by t1. showMsg only decides whether a
    ''' miss is reported to the user; it never changes the returned value. When the message is
    ''' shown, MsgBox is modal, so the call does not return until the user presses OK.
    ''' </summary>
    Private Function ResolveUnitIndex(ByVal t1 As String, ByVal q1 As String, _
                         ByVal showMsg As Boolean) As Short
        ' A VB Short starts at 0 and nothing sets it before the outer Select. A t1 that matches no
        ' group therefore returns 0, and it never triggers the message, because the message check
        ' needs -1.
        Dim unitIndex As Short
        ' Select Case tests its labels top to bottom and stops at the first match. It calls
        ' GetString for each label it tests, so a group key near the end of this list costs more
        ' lookups than one near the top.
        Select Case t1
            ' Eleven items, indices 0 through 10, with one accepted string each. A miss here is
            ' reported when showMsg is True.
            Case StringTable.GetString(4628)
                Select Case q1
                    Case StringTable.GetString(4637) : unitIndex = 0
                    Case StringTable.GetString(4642) : unitIndex = 1
                    Case StringTable.GetString(4649) : unitIndex = 2
                    Case StringTable.GetString(4656) : unitIndex = 3
                    Case StringTable.GetString(4663) : unitIndex = 4
                    Case StringTable.GetString(4670) : unitIndex = 5
                    Case StringTable.GetString(4677) : unitIndex = 6
                    Case StringTable.GetString(4684) : unitIndex = 7
                    Case StringTable.GetString(4693) : unitIndex = 8
                    Case StringTable.GetString(4702) : unitIndex = 9
                    Case StringTable.GetString(4709) : unitIndex = 10
                    ' Every inner Select ends this way. Within a matched group the result is
                    ' therefore either one of the listed indices or -1.
                    Case Else
                        unitIndex = -1
                End Select
            ' Eight items, indices 0 to 7. A miss in this group returns -1 silently, because this
            ' key is one of the four excluded by the message check at the end.
            Case StringTable.GetString(4716)
                Select Case q1
                    Case StringTable.GetString(4725) : unitIndex = 0
                    Case StringTable.GetString(4748) : unitIndex = 1
                    Case StringTable.GetString(4771) : unitIndex = 2
                    Case StringTable.GetString(4782) : unitIndex = 3
                    Case StringTable.GetString(4801) : unitIndex = 4
                    ' A case line with several labels matches when q1 equals any one of them, so
                    ' both strings here resolve to 5. Aliases like this recur in most groups.
                    Case StringTable.GetString(4810), StringTable.GetString(4821) : unitIndex = 5
                    Case StringTable.GetString(4832) : unitIndex = 6
                    Case StringTable.GetString(4853) : unitIndex = 7
                    Case Else
                        unitIndex = -1
                End Select
            ' Here indices run from 0 up to 12, and several items accept two or three different
            ' strings. Because the first matching line wins, the position of a label within this
            ' list decides which index it yields.
            Case StringTable.GetString(4874)
                Select Case q1
                    ' Three distinct strings all produce 0, so the index identifies the item, not
                    ' the exact text the caller passed.
                    Case StringTable.GetString(4883), StringTable.GetString(4894), StringTable.GetString(4901) : unitIndex = 0
                    Case StringTable.GetString(4914), StringTable.GetString(4927) : unitIndex = 1
                    Case StringTable.GetString(4942), StringTable.GetString(4953) : unitIndex = 2
                    Case StringTable.GetString(4964) : unitIndex = 4
                    Case StringTable.GetString(4977) : unitIndex = 5
                    Case StringTable.GetString(4990) : unitIndex = 6
                    Case StringTable.GetString(5003) : unitIndex = 7
                    Case StringTable.GetString(5016), StringTable.GetString(5031) : unitIndex = 8
                    Case StringTable.GetString(5040) : unitIndex = 9
                    Case StringTable.GetString(5057) : unitIndex = 10
                    Case StringTable.GetString(5070) : unitIndex = 11
                    Case StringTable.GetString(5016) : unitIndex = 12
                    Case Else
                        unitIndex = -1
                End Select
            ' Twelve items, indices 0 to 11, one string each. A miss is reported when showMsg is
            ' True.
            Case StringTable.GetString(5085)
                Select Case q1
                    Case StringTable.GetString(5094) : unitIndex = 0
                    Case StringTable.GetString(5097) : unitIndex = 1
                    Case StringTable.GetString(5102) : unitIndex = 2
                    Case StringTable.GetString(5107) : unitIndex = 3
                    Case StringTable.GetString(5112) : unitIndex = 4
                    Case StringTable.GetString(5119) : unitIndex = 5
                    Case StringTable.GetString(5128) : unitIndex = 6
                    Case StringTable.GetString(5135) : unitIndex = 7
                    Case StringTable.GetString(5140) : unitIndex = 8
                    Case StringTable.GetString(5145) : unitIndex = 9
                    Case StringTable.GetString(5150) : unitIndex = 10
                    Case StringTable.GetString(5155) : unitIndex = 11
                    Case Else
                        unitIndex = -1
                End Select
            ' Indices 0 to 10. Only index 1 has aliases, four accepted strings in all.
            Case StringTable.GetString(5160)
                Select Case q1
                    Case StringTable.GetString(5169) : unitIndex = 0
                    Case StringTable.GetString(5174), StringTable.GetString(5187), StringTable.GetString(5194), StringTable.GetString(5203) : unitIndex = 1
                    Case StringTable.GetString(5222) : unitIndex = 2
                    Case StringTable.GetString(5233) : unitIndex = 3
                    Case StringTable.GetString(5242) : unitIndex = 4
                    Case StringTable.GetString(5251) : unitIndex = 5
                    Case StringTable.GetString(5260) : unitIndex = 6
                    Case StringTable.GetString(5271) : unitIndex = 7
                    Case StringTable.GetString(5282) : unitIndex = 8
                    Case StringTable.GetString(5293) : unitIndex = 9
                    Case StringTable.GetString(5304) : unitIndex = 10
                    Case Else
                        unitIndex = -1
                End Select
            ' Indices 0 to 10. Items 2, 4, 5, 7 and 9 each accept more than one string.
            Case StringTable.GetString(5315)
                Select Case q1
                    Case StringTable.GetString(5324) : unitIndex = 0
                    Case StringTable.GetString(5331) : unitIndex = 1
                    Case StringTable.GetString(5338), StringTable.GetString(5347) : unitIndex = 2
                    Case StringTable.GetString(5356) : unitIndex = 3
                    Case StringTable.GetString(5369), StringTable.GetString(5376) : unitIndex = 4
                    Case StringTable.GetString(5385), StringTable.GetString(5394) : unitIndex = 5
                    Case StringTable.GetString(5405) : unitIndex = 6
                    Case StringTable.GetString(5416), StringTable.GetString(5421) : unitIndex = 7
                    Case StringTable.GetString(5432) : unitIndex = 8
                    Case StringTable.GetString(5441), StringTable.GetString(5448), StringTable.GetString(5455) : unitIndex = 9
                    Case StringTable.GetString(5462) : unitIndex = 10
                    Case Else
                        unitIndex = -1
                End Select
            ' Indices 0 to 9. This key is exempt from the message, so a miss returns -1 without
            ' telling the user.
            Case StringTable.GetString(5469)
                Select Case q1
                    Case StringTable.GetString(5478), StringTable.GetString(5489) : unitIndex = 0
                    Case StringTable.GetString(5496) : unitIndex = 1
                    Case StringTable.GetString(5509), StringTable.GetString(5524), StringTable.GetString(5535) : unitIndex = 2
                    Case StringTable.GetString(5546) : unitIndex = 3
                    Case StringTable.GetString(5555) : unitIndex = 4
                    Case StringTable.GetString(5564) : unitIndex = 5
                    Case StringTable.GetString(5573) : unitIndex = 6
                    Case StringTable.GetString(5582) : unitIndex = 7
                    Case StringTable.GetString(5593) : unitIndex = 8
                    ' Six different strings all collapse to index 9, the most aliases of any
                    ' single item in the file.
                    Case StringTable.GetString(5606), StringTable.GetString(5619), StringTable.GetString(5630), StringTable.GetString(5643), StringTable.GetString(5654), StringTable.GetString(5667) : unitIndex = 9
                    Case Else
                        unitIndex = -1
                End Select
            ' Indices 0 to 8, exempt from the message. Label ids 5708, 5802 and 5866 here, plus
            ' 5881, also appear in the GetString(6107) group with other indices.
            Case StringTable.GetString(5680)
                Select Case q1
                    Case StringTable.GetString(5689), StringTable.GetString(5708), StringTable.GetString(5721) : unitIndex = 0
                    Case StringTable.GetString(5736), StringTable.GetString(5755) : unitIndex = 1
                    ' Six strings map to index 2. One of them, GetString(5802), gives 23 when the
                    ' same q1 is looked up under GetString(6107).
                    Case StringTable.GetString(5772), StringTable.GetString(5789), StringTable.GetString(5802), StringTable.GetString(5813), StringTable.GetString(5834), StringTable.GetString(5851) : unitIndex = 2
                    Case StringTable.GetString(5866) : unitIndex = 3
                    Case StringTable.GetString(5881) : unitIndex = 4
                    Case StringTable.GetString(5896) : unitIndex = 5
                    Case StringTable.GetString(5907) : unitIndex = 6
                    Case StringTable.GetString(5922) : unitIndex = 7
                    Case StringTable.GetString(5935) : unitIndex = 8
                    Case Else
                        unitIndex = -1
                End Select
            ' One of the two smallest groups, indices 0 to 3, one string each.
            Case StringTable.GetString(5950)
                Select Case q1
                    Case StringTable.GetString(5959) : unitIndex = 0
                    Case StringTable.GetString(5974) : unitIndex = 1
                    Case StringTable.GetString(5981) : unitIndex = 2
                    Case StringTable.GetString(5990) : unitIndex = 3
                    Case Else
                        unitIndex = -1
                End Select
            ' Also indices 0 to 3. Items 0, 1 and 2 each accept two strings, while item 3 accepts
            ' one.
            Case StringTable.GetString(6001)
                Select Case q1
                    Case StringTable.GetString(6010), StringTable.GetString(6021) : unitIndex = 0
                    Case StringTable.GetString(6024), StringTable.GetString(6035) : unitIndex = 1
                    Case StringTable.GetString(6038), StringTable.GetString(6049) : unitIndex = 2
                    Case StringTable.GetString(6052) : unitIndex = 3
                    Case Else
                        unitIndex = -1
                End Select
            ' Indices 0 to 6, one string each. A miss is reported when showMsg is True.
            Case StringTable.GetString(6055)
                Select Case q1
                    Case StringTable.GetString(6064) : unitIndex = 0
                    Case StringTable.GetString(6069) : unitIndex = 1
                    Case StringTable.GetString(6076) : unitIndex = 2
                    Case StringTable.GetString(6083) : unitIndex = 3
                    Case StringTable.GetString(6090) : unitIndex = 4
                    Case StringTable.GetString(6095) : unitIndex = 5
                    Case StringTable.GetString(6102) : unitIndex = 6
                    Case Else
                        unitIndex = -1
                End Select
            ' The largest group, indices 0 to 35. It is exempt from the message, so any unlisted
            ' q1 returns -1 silently.
            Case StringTable.GetString(6107)
                Select Case q1
                    Case StringTable.GetString(6116) : unitIndex = 0
                    Case StringTable.GetString(6131), StringTable.GetString(6150) : unitIndex = 1
                    Case StringTable.GetString(6167) : unitIndex = 2
                    Case StringTable.GetString(6186), StringTable.GetString(6199), StringTable.GetString(6204) : unitIndex = 3
                    Case StringTable.GetString(6213), StringTable.GetString(6222) : unitIndex = 4
                    Case StringTable.GetString(6229) : unitIndex = 5
                    Case StringTable.GetString(6240) : unitIndex = 6
                    Case StringTable.GetString(6249) : unitIndex = 7
                    Case StringTable.GetString(6260) : unitIndex = 8
                    Case StringTable.GetString(6273) : unitIndex = 9
                    Case StringTable.GetString(6284) : unitIndex = 10
                    Case StringTable.GetString(6297) : unitIndex = 11
                    Case StringTable.GetString(6308) : unitIndex = 12
                    Case StringTable.GetString(6323) : unitIndex = 13
                    Case StringTable.GetString(6336) : unitIndex = 14
                    Case StringTable.GetString(6351) : unitIndex = 15
                    Case StringTable.GetString(6360) : unitIndex = 16
                    Case StringTable.GetString(6373) : unitIndex = 17
                    Case StringTable.GetString(6384) : unitIndex = 18
                    Case StringTable.GetString(6397) : unitIndex = 19
                    Case StringTable.GetString(6408) : unitIndex = 20
                    Case StringTable.GetString(6423) : unitIndex = 21
                    Case StringTable.GetString(6436) : unitIndex = 22
                    ' These labels reuse ids from the GetString(5680) group, so the same q1 can
                    ' resolve differently depending on t1. For example, q1 equal to
                    ' GetString(5866) yields 3 under t1 = GetString(5680) but 24 under t1 =
                    ' GetString(6107).
                    Case StringTable.GetString(5802) : unitIndex = 23
                    Case StringTable.GetString(5866) : unitIndex = 24
                    Case StringTable.GetString(5708) : unitIndex = 25
                    Case StringTable.GetString(5881) : unitIndex = 26
                    Case StringTable.GetString(6451) : unitIndex = 27
                    Case StringTable.GetString(6464) : unitIndex = 28
                    Case StringTable.GetString(6481) : unitIndex = 29
                    Case StringTable.GetString(6496) : unitIndex = 30
                    Case StringTable.GetString(6513) : unitIndex = 31
                    Case StringTable.GetString(6524) : unitIndex = 32
                    Case StringTable.GetString(6539) : unitIndex = 33
                    Case StringTable.GetString(6552) : unitIndex = 34
                    Case StringTable.GetString(6567) : unitIndex = 35
                    Case Else
                        unitIndex = -1
                End Select
            ' Either of two group keys reaches this one item table, so both share indices 0 to 25
            ' and both take part in the message check.
            Case StringTable.GetString(6572), StringTable.GetString(6581)
                Select Case q1
                    Case StringTable.GetString(6590) : unitIndex = 0
                    Case StringTable.GetString(6601), StringTable.GetString(6608) : unitIndex = 1
                    Case StringTable.GetString(6623) : unitIndex = 2
                    Case StringTable.GetString(6636) : unitIndex = 3
                    Case StringTable.GetString(6649) : unitIndex = 4
                    Case StringTable.GetString(6664) : unitIndex = 5
                    Case StringTable.GetString(6677) : unitIndex = 6
                    Case StringTable.GetString(6688) : unitIndex = 7
                    Case StringTable.GetString(6701) : unitIndex = 8
                    Case StringTable.GetString(6714) : unitIndex = 9
                    Case StringTable.GetString(6729) : unitIndex = 10
                    ' Items 11 and 12 each accept two strings. Whichever of the pair q1 equals,
                    ' the returned index is the same.
                    Case StringTable.GetString(6746), StringTable.GetString(6755) : unitIndex = 11
                    Case StringTable.GetString(6768), StringTable.GetString(6775) : unitIndex = 12
                    Case StringTable.GetString(6786) : unitIndex = 13
                    Case StringTable.GetString(6795) : unitIndex = 14
                    Case StringTable.GetString(6806), StringTable.GetString(6817) : unitIndex = 15
                    Case StringTable.GetString(6832) : unitIndex = 16
                    Case StringTable.GetString(6847) : unitIndex = 17
                    Case StringTable.GetString(6862), StringTable.GetString(6873) : unitIndex = 18
                    Case StringTable.GetString(6888) : unitIndex = 19
                    Case StringTable.GetString(6903), StringTable.GetString(6912) : unitIndex = 20
                    Case StringTable.GetString(6925) : unitIndex = 21
                    Case StringTable.GetString(6938) : unitIndex = 22
                    Case StringTable.GetString(6949) : unitIndex = 23
                    Case StringTable.GetString(6962), StringTable.GetString(6973) : unitIndex = 24
                    Case StringTable.GetString(6988) : unitIndex = 25
                    Case Else
                        unitIndex = -1
                End Select
            ' The last group, indices 0 to 20. Index 4 accepts four strings, and items 5, 6, 8, 11
            ' and 15 accept two each.
            Case StringTable.GetString(7003)
                Select Case q1
                    Case StringTable.GetString(7012) : unitIndex = 0
                    Case StringTable.GetString(7023) : unitIndex = 1
                    Case StringTable.GetString(7034) : unitIndex = 2
                    Case StringTable.GetString(7047) : unitIndex = 3
                    Case StringTable.GetString(7060), StringTable.GetString(7075), StringTable.GetString(7086), StringTable.GetString(7101) : unitIndex = 4
                    Case StringTable.GetString(7116), StringTable.GetString(7131) : unitIndex = 5
                    Case StringTable.GetString(7146), StringTable.GetString(7155) : unitIndex = 6
                    Case StringTable.GetString(7168) : unitIndex = 7
                    Case StringTable.GetString(7181), StringTable.GetString(7190) : unitIndex = 8
                    Case StringTable.GetString(7203) : unitIndex = 9
                    Case StringTable.GetString(7216) : unitIndex = 10
                    Case StringTable.GetString(7229), StringTable.GetString(7238) : unitIndex = 11
                    Case StringTable.GetString(7251) : unitIndex = 12
                    Case StringTable.GetString(7264) : unitIndex = 13
                    Case StringTable.GetString(7275) : unitIndex = 14
                    Case StringTable.GetString(7288), StringTable.GetString(7297) : unitIndex = 15
                    Case StringTable.GetString(7310) : unitIndex = 16
                    Case StringTable.GetString(7323) : unitIndex = 17
                    Case StringTable.GetString(7332) : unitIndex = 18
                    Case StringTable.GetString(7345) : unitIndex = 19
                    Case StringTable.GetString(7356) : unitIndex = 20
                    Case Else
                        unitIndex = -1
                End Select
        End Select
        ' VB's And does not short-circuit, so all four GetString comparisons run on every call,
        ' even when unitIndex is not -1. Not binds looser than = but tighter than And, so each Not
        ' negates a single equality. The box appears only for a miss, with showMsg True, outside
        ' the 5680, 6107, 5469 and 4716 groups. Example: an unlisted q1 under t1 = GetString(5085)
        ' shows the box, but the same q1 under GetString(4716) returns -1 silently.
        If unitIndex = -1 And showMsg And Not t1 = StringTable.GetString(5680) And Not t1 = StringTable.GetString(6107) And Not t1 = StringTable.GetString(5469) And Not t1 = StringTable.GetString(4716) Then
            Dim wb As MsgBoxResult
            ' The text is three StringTable pieces with q1 and then t1 spliced between them.
            ' OkOnly gives one button, so the user can only acknowledge the message.
            wb = MsgBox(StringTable.GetString(7369) & q1 & StringTable.GetString(7424) & t1 & StringTable.GetString(7451), MsgBoxStyle.OkOnly)
        End If
        ' There are three outcomes: a listed index for a hit, -1 for a miss inside a matched
        ' group, and 0 when t1 matched no group. A negative result is never anything but -1.
        Return unitIndex
    End Function
End Class
