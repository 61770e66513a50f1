' Turns menu choices into events: Select Case tables map a menu position, or a category and style
' pair, to a PACKING or DEVICES value, and the result is sent out through RaiseEvent rather than
' applied here. Each Set…Packing helper takes a zero-based index and raises SetPackingStyle. The
' chevron-style menus go through intChevDeviceID and raise SetChevronDevice with a device and a
' washing-option index. Two click handlers instead record a category and style in mChevronCategory
' and mStyleFGD, then raise ShowWashingOption with the style number rather than a device.
' cmnuPackSize and cmnuN go the other way, turning a number into the menu item at that position.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are the signatures of the events this form raises; the handlers of those events do the
    ''' actual work. SetChevronDevice carries a DEVICES value plus a washing-option index, and
    ''' SetPackingStyle carries a PACKING value.
    ''' </summary>
    Public Delegate Sub SetChevronDeviceEventHandler(ByVal intDeviceID As Short, ByVal intWashingOptionIndex As Short)
    Public Delegate Sub SetPackingFactorEventHandler()
    Public Delegate Sub SetPackingStyleEventHandler(ByVal intPackingStyle As Short)
    Public Delegate Sub SetWashingOptionEventHandler(ByVal intOptionIndex As Short)
    Public Delegate Sub ShowWashingOptionEventHandler(ByVal intSelectedItem As Short)

    ''' <summary>
    ''' Maps a zero-based position among twelve entries to its PACKING value and raises
    ''' SetPackingStyle once. The order of the Case labels is the contract with the caller, so
    ''' reordering them changes which packing a given index selects. An index outside 0 to 11
    ''' matches no Case, and no event fires.
    ''' </summary>
    Private Sub SetCompPacking(ByVal Index As Short)

        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.Flexirings)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.Koflo_Rings)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.PolyPak_2)
            Case 3
                RaiseEvent SetPackingStyle(PACKING.PolyPak_3)
            Case 4
                RaiseEvent SetPackingStyle(PACKING.Pall_Rings)
            Case 5
                RaiseEvent SetPackingStyle(PACKING.HC_High_Capacity)
            Case 6
                RaiseEvent SetPackingStyle(PACKING.HC_200)
            Case 7
                RaiseEvent SetPackingStyle(PACKING.HC_350)
            Case 8
                RaiseEvent SetPackingStyle(PACKING.HC_Super_X)
            Case 9
                RaiseEvent SetPackingStyle(PACKING.HC_Hyperfil)
            Case 10
                RaiseEvent SetPackingStyle(PACKING.IMTP)
            Case 11
                RaiseEvent SetPackingStyle(PACKING.HITAF)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same index-to-PACKING pattern over seventeen positions, 0 to 16. For example, Index
    ''' 7 raises SetPackingStyle with PACKING.Raschig_Super_Ring. Any other index raises nothing.
    ''' </summary>
    Private Sub SetAminePacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.Intalox_1T)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.Intalox_2T)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.Intalox_BX)
            Case 3
                RaiseEvent SetPackingStyle(PACKING.IMTP_GNS)
            Case 4
                RaiseEvent SetPackingStyle(PACKING.Intalox_N)
            Case 5
                RaiseEvent SetPackingStyle(PACKING.Hetex)
            Case 6
                RaiseEvent SetPackingStyle(PACKING.HiOakMinVari)
            Case 7
                RaiseEvent SetPackingStyle(PACKING.Raschig_Super_Ring)
            Case 8
                RaiseEvent SetPackingStyle(PACKING.Nor_Pac)
            Case 9
                RaiseEvent SetPackingStyle(PACKING.NOR_PAC_125)
            Case 10
                RaiseEvent SetPackingStyle(PACKING.CMR_Mellapak_Plus_752)
            Case 11
                RaiseEvent SetPackingStyle(PACKING.Raschig_Ring_Ceramic)
            Case 12
                RaiseEvent SetPackingStyle(PACKING.Raschig_Ring_Metallic)
            Case 13
                RaiseEvent SetPackingStyle(PACKING.Wire_Loop)
            Case 14
                RaiseEvent SetPackingStyle(PACKING.Saddle_Plastic)
            Case 15
                RaiseEvent SetPackingStyle(PACKING.Saddle_Ceramic)
            Case 16
                RaiseEvent SetPackingStyle(PACKING.Interlox_Saddle_Plastic)
        End Select
    End Sub

    ''' <summary>
    ''' Covers seven positions, 0 to 6, with the same pattern. An index outside that range raises no
    ''' event.
    ''' </summary>
    Private Sub SetBetaPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.HC_Varipak_B)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.Koflo_BPSF_T_316)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.HC_HYPER_B)
            Case 3
                RaiseEvent SetPackingStyle(PACKING.HC_Koflo_B)
            Case 4
                RaiseEvent SetPackingStyle(PACKING.Ultres_Type_B)
            Case 5
                RaiseEvent SetPackingStyle(PACKING.VSP_Hybrid_2)
            Case 6
                RaiseEvent SetPackingStyle(PACKING.VSP_Hybrid_3)
        End Select
    End Sub
    ''' <summary>
    ''' Covers four positions, 0 to 3. Any other index raises nothing.
    ''' </summary>
    Private Sub SetFMPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.FLEXIPAC_HC)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.FLEXIPAC_HT)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.FLEXIPAC_HEY)
            Case 3
                RaiseEvent SetPackingStyle(PACKING.Flexipac_HE)
        End Select
    End Sub

    ''' <summary>
    ''' Covers three positions, 0 to 2. Index 1 gives PACKING.WoodPak_5, the same value
    ''' cmnuWireGauzeBXHC_Click raises directly, so both paths select one packing style.
    ''' </summary>
    Private Sub SetWireGauzePacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.Wire_Gauze)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.WoodPak_5)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.WoodPak_8)
        End Select
    End Sub

    ''' <summary>
    ''' Covers four positions, 0 to 3. Each position raises one Chevron_ PACKING value, and any
    ''' other index raises nothing.
    ''' </summary>
    Private Sub SetCMRCPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(PACKING.Chevron_CMR)
            Case 1
                RaiseEvent SetPackingStyle(PACKING.Chevron_CMM)
            Case 2
                RaiseEvent SetPackingStyle(PACKING.Chevron_CRP)
            Case 3
                RaiseEvent SetPackingStyle(PACKING.Chevron_CRM)
        End Select
    End Sub

    ''' <summary>
    ''' Returns the packing-size menu item for a position. Only 1 to 19 have their own Case. Zero
    ''' and every other value, including negatives and 20 or more, fall to Case Else and return
    ''' cmnuPSize0, so an out-of-range index yields the first item rather than Nothing or an error.
    ''' </summary>
    Private Function cmnuPackSize(ByVal intIndex As Short) As ToolStripMenuItem
        Select Case intIndex
            Case 19 : Return cmnuPSize19
            Case 18 : Return cmnuPSize18
            Case 17 : Return cmnuPSize17
            Case 16 : Return cmnuPSize16
            Case 15 : Return cmnuPSize15
            Case 14 : Return cmnuPSize14
            Case 13 : Return cmnuPSize13
            Case 12 : Return cmnuPSize12
            Case 11 : Return cmnuPSize11
            Case 10 : Return cmnuPSize10
            Case 9 : Return cmnuPSize9
            Case 8 : Return cmnuPSize8
            Case 7 : Return cmnuPSize7
            Case 6 : Return cmnuPSize6
            Case 5 : Return cmnuPSize5
            Case 4 : Return cmnuPSize4
            Case 3 : Return cmnuPSize3
            Case 2 : Return cmnuPSize2
            Case 1 : Return cmnuPSize1
            Case Else : Return cmnuPSize0
        End Select
    End Function

    ''' <summary>
    ''' Does the same lookup for the cmnuN items, but over 1 to 20 and returning a MenuItem rather
    ''' than a ToolStripMenuItem, so results of the two helpers are not interchangeable. Anything
    ''' outside 1 to 20 returns cmnuN0.
    ''' </summary>
    Private Function cmnuN(ByVal intIndex As Short) As MenuItem
        Select Case intIndex
            Case 20 : Return cmnuN20
            Case 19 : Return cmnuN19
            Case 18 : Return cmnuN18
            Case 17 : Return cmnuN17
            Case 16 : Return cmnuN16
            Case 15 : Return cmnuN15
            Case 14 : Return cmnuN14
            Case 13 : Return cmnuN13
            Case 12 : Return cmnuN12
            Case 11 : Return cmnuN11
            Case 10 : Return cmnuN10
            Case 9 : Return cmnuN9
            Case 8 : Return cmnuN8
            Case 7 : Return cmnuN7
            Case 6 : Return cmnuN6
            Case 5 : Return cmnuN5
            Case 4 : Return cmnuN4
            Case 3 : Return cmnuN3
            Case 2 : Return cmnuN2
            Case 1 : Return cmnuN1
            Case Else : Return cmnuN0
        End Select
    End Function

    ''' <summary>
    ''' Uses a two-level table to map a category (1 to 6) and a zero-based style within that
    ''' category to a DEVICES value. The function name doubles as the return variable and is only
    ''' assigned inside a matching Case. An unknown category, or a style past the end of its list,
    ''' therefore returns the Short default, 0. List lengths differ: 31 styles for category 1, 18
    ''' for 2, 17 for 3, 13 for 4, 8 for 5 and 2 for 6. For example, (6, 1) takes the Vane Pack
    ''' branch and returns DEVICES.VNF_3_70.
    ''' </summary>
    Public Function intChevDeviceID(ByVal intCategoryID As Short, ByVal intStyleID As Short) As Short

        Select Case intCategoryID
            ' Style positions here do not follow the DEVICES names. For example, 17 is DD_30_1
            ' while 23 is DD_30_2, so a style number can only be resolved through this table.
            Case 1 'Chevron
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.FQB
                    Case 1
                        intChevDeviceID = DEVICES.DP20_30_40
                    Case 2
                        intChevDeviceID = DEVICES.CMWB
                    Case 3
                        intChevDeviceID = DEVICES.DP14_40_FC
                    Case 4
                        intChevDeviceID = DEVICES.HCL_10C
                    Case 5
                        intChevDeviceID = DEVICES.HCL_13
                    Case 6
                        intChevDeviceID = DEVICES.HCL_14
                    Case 7
                        intChevDeviceID = DEVICES.CP_16N75
                    Case 8
                        intChevDeviceID = DEVICES.CP_16N90
                    Case 9
                        intChevDeviceID = DEVICES.CT_4
                    Case 10
                        intChevDeviceID = DEVICES.CT_10
                    Case 11
                        intChevDeviceID = DEVICES.CMS_3
                    Case 12
                        intChevDeviceID = DEVICES.CNB_4N
                    Case 13
                        intChevDeviceID = DEVICES.MC_3_31
                    Case 14
                        intChevDeviceID = DEVICES.MC_3_32
                    Case 15
                        intChevDeviceID = DEVICES.MC_3_33
                    Case 16
                        intChevDeviceID = DEVICES.CPC_1
                    Case 17
                        intChevDeviceID = DEVICES.DD_30_1
                    Case 18
                        intChevDeviceID = DEVICES.FQB_C
                    Case 19
                        intChevDeviceID = DEVICES.VNF_1
                    Case 20
                        intChevDeviceID = DEVICES.DD_20
                    Case 21
                        intChevDeviceID = DEVICES.DD_50
                    Case 22
                        intChevDeviceID = DEVICES.DD_29
                    Case 23
                        intChevDeviceID = DEVICES.DD_30_2
                    Case 24
                        intChevDeviceID = DEVICES.DD_49
                    Case 25
                        intChevDeviceID = DEVICES.HCL_35
                    Case 26
                        intChevDeviceID = DEVICES.HCL_36
                    Case 27
                        intChevDeviceID = DEVICES.HCL_37
                    Case 28
                        intChevDeviceID = DEVICES.HCL_56
                    Case 29
                        intChevDeviceID = DEVICES.HCL_57
                    Case 30
                        intChevDeviceID = DEVICES.HCL_58
                End Select
            Case 2 'Fractionation Grid
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.FG_1
                    Case 1
                        intChevDeviceID = DEVICES.FG_2
                    Case 2
                        intChevDeviceID = DEVICES.FG_3
                    Case 3
                        intChevDeviceID = DEVICES.FG_4
                    Case 4
                        intChevDeviceID = DEVICES.FG_5
                    Case 5
                        intChevDeviceID = DEVICES.FG_6
                    Case 6
                        intChevDeviceID = DEVICES.FG_7
                    Case 7
                        intChevDeviceID = DEVICES.FG_8
                    Case 8
                        intChevDeviceID = DEVICES.FG_9
                    Case 9
                        intChevDeviceID = DEVICES.FG_10
                    Case 10
                        intChevDeviceID = DEVICES.FG_17
                    Case 11
                        intChevDeviceID = DEVICES.FG_19
                    Case 12
                        intChevDeviceID = DEVICES.FG_21
                    Case 13
                        intChevDeviceID = DEVICES.FG_24
                    Case 14
                        intChevDeviceID = DEVICES.FG_25
                    Case 15
                        intChevDeviceID = DEVICES.FG_30
                    Case 16
                        intChevDeviceID = DEVICES.FG_31
                    ' Position 17 returns FG_11, breaking the ascending FG order before it.
                    ' Appending at the end leaves every earlier position unchanged.
                    Case 17
                        intChevDeviceID = DEVICES.FG_11
                End Select
            Case 3 '2x
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.FGD_25
                    Case 1
                        intChevDeviceID = DEVICES.FGD_30
                    Case 2
                        intChevDeviceID = DEVICES.FGD_31
                    Case 3
                        intChevDeviceID = DEVICES.FGD_35
                    Case 4
                        intChevDeviceID = DEVICES.FGD_36
                    Case 5
                        intChevDeviceID = DEVICES.FGD_37
                    Case 6
                        intChevDeviceID = DEVICES.FGD_40
                    Case 7
                        intChevDeviceID = DEVICES.FGD_41
                    Case 8
                        intChevDeviceID = DEVICES.FGD_42
                    Case 9
                        intChevDeviceID = DEVICES.FGD_43
                    Case 10
                        intChevDeviceID = DEVICES.FGD_44
                    Case 11
                        intChevDeviceID = DEVICES.FGD_45
                    Case 12
                        intChevDeviceID = DEVICES.FGD_48
                    Case 13
                        intChevDeviceID = DEVICES.FGD_49
                    ' Positions 14 and 15 return HCL_38 and FG_16, so this category's list is not
                    ' limited to FGD members.
                    Case 14
                        intChevDeviceID = DEVICES.HCL_38
                    Case 15
                        intChevDeviceID = DEVICES.FG_16
                    Case 16
                        intChevDeviceID = DEVICES.FGD_50
                End Select
            Case 4 'CMRC
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.CMRC_45_30_4
                    Case 1
                        intChevDeviceID = DEVICES.CMMC_45_30_5
                    Case 2
                        intChevDeviceID = DEVICES.CRPC_45_30_6
                    Case 3
                        intChevDeviceID = DEVICES.CRMC_45_30_7
                    Case 4
                        intChevDeviceID = DEVICES.CMMC_45_30_9
                    Case 5
                        intChevDeviceID = DEVICES.CMMC_45_30_11
                    Case 6
                        intChevDeviceID = DEVICES.CMMC_45_30_12
                    Case 7
                        intChevDeviceID = DEVICES.CMMC_45_30_13
                    Case 8
                        intChevDeviceID = DEVICES.CMMC_45_30_14
                    Case 9
                        intChevDeviceID = DEVICES.CMMC_45_30_15
                    Case 10
                        intChevDeviceID = DEVICES.CMMC_45_30_17
                    Case 11
                        intChevDeviceID = DEVICES.CMMC_45_30_18
                    Case 12
                        intChevDeviceID = DEVICES.V_AF_CMRC
                End Select
            Case 5 'CDZ
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.CZ7_45
                    Case 1
                        intChevDeviceID = DEVICES.CZ7_60
                    Case 2
                        intChevDeviceID = DEVICES.CZ8_45
                    Case 3
                        intChevDeviceID = DEVICES.CZ8_60
                    Case 4
                        intChevDeviceID = DEVICES.C_AF_CDZ
                    Case 5
                        intChevDeviceID = DEVICES.A_2000
                    Case 6
                        intChevDeviceID = DEVICES.PNA_1
                    Case 7
                        intChevDeviceID = DEVICES.CMMC_66M_1_9
                End Select
            Case 6 'Vane Pack
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = DEVICES.VNF_3_50
                    Case 1
                        intChevDeviceID = DEVICES.VNF_3_70
                End Select
        End Select

    End Function

    ''' <summary>
    ''' Shared by eight menu items, each of which carries its style number in Tag. CShort converts
    ''' the Tag: a Tag of Nothing gives 0, and a non-numeric Tag throws InvalidCastException;
    ''' DirectCast also throws if sender is not a MenuItem. The category is fixed at 5 and the style
    ''' stored before ShowWashingOption is raised. Because RaiseEvent runs its handlers
    ''' synchronously, both fields are already set when any handler reads them.
    ''' </summary>
    Private Sub cmnuFG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFG1.Click, cmnuFG8.Click, cmnuFG2.Click, cmnuFG3.Click, cmnuFG4.Click, cmnuFG5.Click, cmnuFG6.Click, cmnuFG7.Click
        mChevronCategory = 5
        mStyleFGD = CShort(DirectCast(sender, MenuItem).Tag)
        RaiseEvent ShowWashingOption(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    ''' <summary>
    ''' Has the same body as cmnuFG_Click: the FGD items also store category 5 and their Tag in
    ''' mStyleFGD. After either handler runs, the two fields hold the same kind of data whichever
    ''' menu was used.
    ''' </summary>
    Private Sub cmnuFGD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFGD1.Click, cmnuFGD8.Click, cmnuFGD2.Click, cmnuFGD3.Click, cmnuFGD4.Click, cmnuFGD5.Click, cmnuFGD6.Click, cmnuFGD7.Click
        mChevronCategory = 5
        mStyleFGD = CShort(DirectCast(sender, MenuItem).Tag)
        RaiseEvent ShowWashingOption(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    ''' <summary>
    ''' Handles two menu items with one meaning. Both pick style 0 of category 6, which is
    ''' DEVICES.VNF_3_50 by way of intChevDeviceID, and pass washing-option index 0, so the device
    ''' is set directly without a ShowWashingOption step.
    ''' </summary>
    Private Sub cmnuVane250_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuVane250.Click, cmnuDPV0.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(6, 0), 0)
    End Sub

    ''' <summary>
    ''' Matches the handler above but uses style 1 of category 6, which gives DEVICES.VNF_3_70,
    ''' again with washing-option index 0.
    ''' </summary>
    Private Sub cmnuVane350_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuVane350.Click, cmnuDPV1.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(6, 1), 0)
    End Sub

    ''' <summary>
    ''' Raises PACKING.WoodPak_5 directly. SetWireGauzePacking(1) yields the same value.
    ''' </summary>
    Private Sub cmnuWireGauzeBXHC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuWireGauzeBXHC.Click
        RaiseEvent SetPackingStyle(PACKING.WoodPak_5)
    End Sub

    ''' <summary>
    ''' Intalox_UltraN appears in none of the index tables above, so in this form only this handler
    ''' selects it.
    ''' </summary>
    Private Sub cmnuIntaloxUltraN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraN.Click
        RaiseEvent SetPackingStyle(PACKING.Intalox_UltraN)
    End Sub

End Class
