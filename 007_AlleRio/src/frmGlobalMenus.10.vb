Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    ' Click handlers for the type, product, size and washing menus. Like the size items and the FG/FGD
    ' items, each reports its pick from the item's Tag: packing items through their family's Set...Packing
    ' list, product items as a chevron device of their category (see intChevDeviceID).

    Private Sub cmnuFM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFM0.Click, cmnuFM1.Click, cmnuFM2.Click, cmnuFM3.Click
        SetFMPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFPHC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFPHC0.Click, cmnuFPHC1.Click, cmnuFPHC2.Click, cmnuFPHC3.Click, cmnuFPHC4.Click, _
            cmnuFPHC5.Click, cmnuFPHC6.Click, cmnuFPHC7.Click, cmnuFPHC8.Click, cmnuFPHC9.Click, _
            cmnuFPHC10.Click, cmnuFPHC11.Click, cmnuFPHC12.Click, cmnuFPHC13.Click, cmnuFPHC14.Click, _
            cmnuFPHC15.Click, cmnuFPHC16.Click, cmnuFPHC17.Click, cmnuFPHC18.Click, cmnuFPHC19.Click
        SetFPHCPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFP0.Click, cmnuFP1.Click, cmnuFP2.Click, cmnuFP3.Click, cmnuFP4.Click, cmnuFP5.Click, _
            cmnuFP6.Click, cmnuFP7.Click, cmnuFP8.Click, cmnuFP9.Click, cmnuFP10.Click, cmnuFP11.Click, _
            cmnuFP12.Click, cmnuFP13.Click, cmnuFP14.Click, cmnuFP15.Click, cmnuFP16.Click, cmnuFP17.Click, _
            cmnuFP18.Click, cmnuFP19.Click, cmnuFP20.Click, cmnuFP21.Click, cmnuFP22.Click, cmnuFP23.Click
        SetFPPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFPS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFPS0.Click, cmnuFPS1.Click, cmnuFPS2.Click, cmnuFPS3.Click, cmnuFPS4.Click, cmnuFPS5.Click, _
            cmnuFPS6.Click, cmnuFPS7.Click
        SetFPSPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuCMR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuCMR0.Click, cmnuCMR1.Click, cmnuCMR2.Click, cmnuCMR3.Click, cmnuCMR4.Click, cmnuCMR5.Click, _
            cmnuCMR6.Click, cmnuCMR7.Click, cmnuCMR8.Click, cmnuCMR9.Click, cmnuCMR10.Click, _
            cmnuCMR11.Click, cmnuCMR12.Click, cmnuCMR13.Click, cmnuCMR14.Click, cmnuCMR15.Click
        SetCMRPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuCMRC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuCMRC0.Click, cmnuCMRC1.Click, cmnuCMRC2.Click, cmnuCMRC3.Click
        SetCMRCPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFRC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFRC0.Click, cmnuFRC1.Click, cmnuFRC2.Click
        SetFRCPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFGrid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFGrid0.Click, cmnuFGrid1.Click, cmnuFGrid2.Click, cmnuFGrid3.Click, cmnuFGrid4.Click, _
            cmnuFGrid5.Click
        SetFGridPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuProflux_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuProflux0.Click, cmnuProflux1.Click, cmnuProflux2.Click
        SetProfluxPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFR0.Click, cmnuFR1.Click, cmnuFR2.Click, cmnuFR3.Click, cmnuFR4.Click, cmnuFR5.Click, _
            cmnuFR6.Click, cmnuFR7.Click, cmnuFR8.Click, cmnuFR9.Click, cmnuFr10.Click, cmnuFr11.Click
        SetFRPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuIS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIS0.Click, cmnuIS1.Click, cmnuIS2.Click
        SetISPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuFS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuFS0.Click, cmnuFS1.Click, cmnuFS2.Click, cmnuFS3.Click, cmnuFS4.Click, cmnuFS5.Click, _
            cmnuFS6.Click, cmnuFS7.Click
        SetFSPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuHyPak_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuHyPak0.Click, cmnuHyPak1.Click, cmnuHyPak2.Click, cmnuHyPak3.Click
        SetHyPakPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuIMTP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIMTP0.Click, cmnuIMTP1.Click, cmnuIMTP2.Click, cmnuIMTP3.Click, cmnuIMTP4.Click, _
            cmnuIMTP5.Click
        SetIMTPPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuISP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuISP0.Click, cmnuISP1.Click, cmnuISP2.Click, cmnuISP3.Click, cmnuISP4.Click, cmnuISP5.Click, _
            cmnuISP6.Click
        SetISPPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuGP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuGP0.Click, cmnuGP1.Click, cmnuGP2.Click, cmnuGP3.Click, cmnuGP4.Click, cmnuGP5.Click, _
            cmnuGP6.Click, cmnuGP7.Click, cmnuGP8.Click, cmnuGP9.Click
        SetGPPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuComp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuComp0.Click, cmnuComp1.Click, cmnuComp2.Click, cmnuComp3.Click, cmnuComp4.Click, _
            cmnuComp5.Click, cmnuComp6.Click, cmnuComp7.Click, cmnuComp8.Click, cmnuComp9.Click, _
            cmnuComp10.Click, cmnuComp11.Click
        SetCompPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuAmine_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuAmine0.Click, cmnuAmine1.Click, cmnuAmine2.Click, cmnuAmine3.Click, cmnuAmine4.Click, _
            cmnuAmine5.Click, cmnuAmine6.Click, cmnuAmine7.Click, cmnuAmine8.Click, cmnuAmine9.Click, _
            cmnuAmine10.Click, cmnuAmine11.Click, cmnuAmine12.Click, cmnuAmine13.Click, cmnuAmine14.Click, _
            cmnuAmine15.Click, cmnuAmine16.Click
        SetAminePacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    Private Sub cmnuBetaRings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuBetaRings0.Click, cmnuBetaRings1.Click, cmnuBetaRings2.Click, cmnuBetaRings3.Click, _
            cmnuBetaRings4.Click, cmnuBetaRings5.Click, cmnuBetaRings6.Click
        SetBetaPacking(CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    ' EVROVEL Vertical (both product menus): category 1 of intChevDeviceID, no washing option.
    Private Sub cmnuV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuV0.Click, cmnuV1.Click, cmnuV2.Click, cmnuV3.Click, cmnuV4.Click, cmnuV5.Click, _
            cmnuV6.Click, cmnuV7.Click, cmnuV8.Click, cmnuV9.Click, cmnuV10.Click, cmnuV11.Click, _
            cmnuV12.Click, cmnuV13.Click, cmnuV14.Click, cmnuV15.Click, cmnuV16.Click, cmnuV17.Click, _
            cmnuV18.Click, cmnuV19.Click, cmnuV20.Click, cmnuV21.Click, cmnuV22.Click, cmnuV23.Click, _
            cmnuV24.Click, cmnuV25.Click, cmnuV26.Click, cmnuV27.Click, cmnuV28.Click, cmnuV29.Click, _
            cmnuV30.Click, cmnuVA0.Click, cmnuVA1.Click, cmnuVA2.Click, cmnuVA3.Click, cmnuVA4.Click, _
            cmnuVA5.Click, cmnuVA6.Click, cmnuVA7.Click, cmnuVA8.Click, cmnuVA9.Click, cmnuVA10.Click, _
            cmnuVA11.Click, cmnuVA12.Click, cmnuVA13.Click, cmnuVA14.Click, cmnuVA15.Click, cmnuVA16.Click, _
            cmnuVA17.Click, cmnuVA18.Click, cmnuVA19.Click, cmnuVA20.Click, cmnuVA21.Click, cmnuVA22.Click, _
            cmnuVA23.Click, cmnuVA24.Click, cmnuVA25.Click, cmnuVA26.Click, cmnuVA27.Click, cmnuVA28.Click, _
            cmnuVA29.Click, cmnuVA30.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(1, CShort(DirectCast(sender, MenuItem).Tag)), 0)
    End Sub

    ' EVROVEL Horizontal (both product menus): category 2 of intChevDeviceID, no washing option.
    Private Sub cmnuH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuH0.Click, cmnuH1.Click, cmnuH2.Click, cmnuH3.Click, cmnuH4.Click, cmnuH5.Click, _
            cmnuH6.Click, cmnuH7.Click, cmnuH8.Click, cmnuH9.Click, cmnuH10.Click, cmnuH11.Click, _
            cmnuH12.Click, cmnuH13.Click, cmnuH14.Click, cmnuH15.Click, cmnuH16.Click, cmnuH17.Click, _
            cmnuHA0.Click, cmnuHA1.Click, cmnuHA2.Click, cmnuHA3.Click, cmnuHA4.Click, cmnuHA5.Click, _
            cmnuHA6.Click, cmnuHA7.Click, cmnuHA8.Click, cmnuHA9.Click, cmnuHA10.Click, cmnuHA11.Click, _
            cmnuHA12.Click, cmnuHA13.Click, cmnuHA14.Click, cmnuHA15.Click, cmnuHA16.Click, cmnuHA17.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(2, CShort(DirectCast(sender, MenuItem).Tag)), 0)
    End Sub

    ' Competitor (both product menus): category 3 of intChevDeviceID, no washing option.
    Private Sub cmnuC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuC0.Click, cmnuC1.Click, cmnuC2.Click, cmnuC3.Click, cmnuC4.Click, cmnuC5.Click, _
            cmnuC6.Click, cmnuC7.Click, cmnuC8.Click, cmnuC9.Click, cmnuC10.Click, cmnuC11.Click, _
            cmnuC12.Click, cmnuC13.Click, cmnuC14.Click, cmnuC15.Click, cmnuC16.Click, cmnuCA0.Click, _
            cmnuCA1.Click, cmnuCA2.Click, cmnuCA3.Click, cmnuCA4.Click, cmnuCA5.Click, cmnuCA6.Click, _
            cmnuCA7.Click, cmnuCA8.Click, cmnuCA9.Click, cmnuCA10.Click, cmnuCA11.Click, cmnuCA12.Click, _
            cmnuCA13.Click, cmnuCA14.Click, cmnuCA15.Click, cmnuCA16.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(3, CShort(DirectCast(sender, MenuItem).Tag)), 0)
    End Sub

    ' 2 or 3 stage (both product menus): category 4 of intChevDeviceID, no washing option.
    Private Sub cmnuS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuS0.Click, cmnuS1.Click, cmnuS2.Click, cmnuS3.Click, cmnuS4.Click, cmnuS5.Click, _
            cmnuS6.Click, cmnuS7.Click, cmnuS8.Click, cmnuS9.Click, cmnuS10.Click, cmnuS11.Click, _
            cmnu23S0.Click, cmnu23S1.Click, cmnu23S2.Click, cmnu23S3.Click, cmnu23S4.Click, cmnu23S5.Click, _
            cmnu23S6.Click, cmnu23S7.Click, cmnu23S8.Click, cmnu23S9.Click, cmnu23S10.Click, _
            cmnu23S11.Click, cmnu23S12.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(4, CShort(DirectCast(sender, MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' The size list filled by SetChevSizeList: its Tag is the style within the stored category.
    ''' </summary>
    Private Sub cmnuN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuN0.Click, cmnuN1.Click, cmnuN2.Click, cmnuN3.Click, cmnuN4.Click, cmnuN5.Click, _
            cmnuN6.Click, cmnuN7.Click, cmnuN8.Click, cmnuN9.Click, cmnuN10.Click, cmnuN11.Click, _
            cmnuN12.Click, cmnuN13.Click, cmnuN14.Click, cmnuN15.Click, cmnuN16.Click, cmnuN17.Click, _
            cmnuN18.Click, cmnuN19.Click, cmnuN20.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(mChevronCategory, CShort(DirectCast(sender, MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' Washing option for the FG/FGD product picked before (category and style stored by its click).
    ''' The index is 0-based, as the vane items send 0 for option 1; the device's SetDeviceID stores it plus 1.
    ''' </summary>
    Private Sub cmnuW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuW0.Click, cmnuW1.Click, cmnuW2.Click, cmnuW3.Click, cmnuW4.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(mChevronCategory, mStyleFGD), CShort(DirectCast(sender, MenuItem).Tag))
    End Sub

    ' Wire gauze items in list order, as SetWireGauzePacking and cmnuWireGauzeBXHC_Click number them.
    Private Sub cmnuWireGauzeBX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuWireGauzeBX.Click
        SetWireGauzePacking(0)
    End Sub

    Private Sub cmnuWireGauzeAX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuWireGauzeAX.Click
        SetWireGauzePacking(2)
    End Sub

    ' Grid items in list order, as the size handler numbers packing type 15 (EF-25A, EF-300, C-GRID).
    Private Sub cmnuEF25A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuEF25A.Click
        RaiseEvent SetPackingStyle(40)
    End Sub

    Private Sub cmnuEF300_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuEF300.Click
        RaiseEvent SetPackingStyle(503)
    End Sub

    Private Sub cmnuGGrid0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuGGrid0.Click
        RaiseEvent SetPackingStyle(504)
    End Sub

    ' INTALOX ULTRA items in list order, as the size handler numbers packing type 22 (N, T, A, L, O, X).
    Private Sub cmnuIntaloxUltraT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraT.Click
        RaiseEvent SetPackingStyle(861)
    End Sub

    Private Sub cmnuIntaloxUltraA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraA.Click
        RaiseEvent SetPackingStyle(859)
    End Sub

    Private Sub cmnuIntaloxUltraL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraL.Click
        RaiseEvent SetPackingStyle(860)
    End Sub

    Private Sub cmnuIntaloxUltraO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraO.Click
        RaiseEvent SetPackingStyle(862)
    End Sub

    Private Sub cmnuIntaloxUltraX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuIntaloxUltraX.Click
        RaiseEvent SetPackingStyle(863)
    End Sub

    ' SNOWFLAKE has one size: packing 122, the one the loadings window shows without a size menu.
    Private Sub cmnuSnowFlake_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuSnowFlake.Click
        RaiseEvent SetPackingStyle(122)
    End Sub

    Private Sub cmnuPFactor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuPFactor.Click
        RaiseEvent SetPackingFactor()
    End Sub

    ''' <summary>
    ''' Fills the size menu (cmnuPSize) for a packing type: item n shows the size whose Tag is n in
    ''' that type's list of the type menu, so a size click raises the same packing as the type menu.
    ''' Items hidden in the type menu are left out. A list split by material (Metal, Plastic, Ceramic) shows only the strMaterial part when one
    ''' matches. The last three arguments are taken as given; nothing in the program tells what
    ''' they select, so they change nothing here.
    ''' </summary>
    Public Sub SetPackSizes(ByVal intPackType As Short, ByVal strMaterial As String, ByVal isOption1 As Boolean, ByVal isOption2 As Boolean, ByVal isOption3 As Boolean)
        Dim mnuList As MenuItem = Nothing
        Dim intIndex As Short

        mPackingType = intPackType
        Select Case intPackType
            Case 0 : mnuList = cmnuFMMain
            Case 1 : mnuList = cmnuFPHCMain
            Case 2 : mnuList = cmnuFPMain
            Case 3 : mnuList = cmnuCMRMain
            Case 4 : mnuList = cmnuFRCMain
            Case 5 : mnuList = cmnuFGridMain
            Case 6 : mnuList = cmnuFRMain
            Case 7 : mnuList = cmnuISMain
            Case 8 : mnuList = cmnuFSMain
            Case 9 : mnuList = cmnuHyPakMain
            Case 10 : mnuList = cmnuWireGauze
            Case 12 : mnuList = cmnuIMTPMain
            Case 13 : mnuList = cmnuISPMain
            Case 14 : mnuList = cmnuGPMain
            Case 15 : mnuList = cmnuGGridMain
            Case 16 : mnuList = cmnuCompMain
            Case 17 : mnuList = cmnuAmineMain
            Case 18 : mnuList = cmnuBetaRingsMain
            Case 19 : mnuList = cmnuFPSMain
            Case 20 : mnuList = cmnuFSLPDMain
            Case 22 : mnuList = cmnuIntaloxUltraMain
            Case 23 : mnuList = cmnuProfluxMain
        End Select

        For intIndex = 0 To 19
            cmnuPackSize(intIndex).Visible = False
        Next intIndex
        If mnuList Is Nothing Then Exit Sub

        ' Only the material part that matches, if the list has one.
        For Each mnuPart As MenuItem In mnuList.MenuItems
            If mnuPart.MenuItems.Count > 0 And String.Compare(Trim(mnuPart.Text), Trim(strMaterial), True) = 0 Then
                mnuList = mnuPart
                Exit For
            End If
        Next
        AddPackSizes(mnuList)
    End Sub

    Private Sub AddPackSizes(ByVal mnuList As MenuItem)
        Dim intIndex, intPos As Short

        For Each mnuItem As MenuItem In mnuList.MenuItems
            If Not mnuItem.Visible Then
                ' Hidden in the type menu (obsolete or not offered): no size either, but an item
                ' without a Tag keeps its place in the list order.
                If Not IsNumeric(mnuItem.Tag) Then intIndex = intIndex + 1S
            ElseIf mnuItem.MenuItems.Count > 0 Then
                AddPackSizes(mnuItem)
            Else
                ' Lists without Tags (wire gauze, grids, INTALOX ULTRA) count in list order.
                If IsNumeric(mnuItem.Tag) Then intIndex = CShort(mnuItem.Tag)
                ' A Tag past the 20 size items (FLEXIPAC plastic, 20 to 23) takes the first free
                ' item; the click reads the Tag, not the position.
                intPos = intIndex
                If intPos > 19 Then
                    intPos = 0
                    Do While intPos <= 19 AndAlso cmnuPackSize(intPos).Available
                        intPos = intPos + 1S
                    Loop
                End If
                If intPos >= 0 And intPos <= 19 Then
                    With cmnuPackSize(intPos)
                        .Text = mnuItem.Text
                        .Tag = CStr(intIndex)
                        .Visible = True
                    End With
                End If
                intIndex = intIndex + 1S
            End If
        Next
    End Sub

End Class
