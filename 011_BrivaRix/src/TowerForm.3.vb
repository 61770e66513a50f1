' Turns clicks on a tower diagram into events that carry two indexes. The real work is left to
' whatever handlers are attached to those events. A main selection button stores its Tag plus one
' in _sectionIndex. A tower label stores its Tag plus one in _trayIndex. The later menu, panel,
' option and cut commands reuse those two stored values, so the user picks a button, then a label,
' then a command. The flag written through isSimFile decides which context menu a label click
' opens, and whether a double-click loads a section. The indexed functions at the end map a number
' to one of the numbered designer controls, and any number outside a function's range returns
' control 0.
Partial Public Class frmTwr
    Inherits System.Windows.Forms.Form

#Region "Class Declarations"

    ''' <summary>
    ''' These delegates give the signatures of the events raised below. Each one's first argument
    ''' always receives _sectionIndex, whatever the parameter is called.
    ''' </summary>
    Public Delegate Sub DisplayCutsEventHandler(ByVal intSketchIndex As Short)
    Public Delegate Sub DivideSectionEventHandler(ByVal intSketchIndex As Short, ByVal intSectionIndex As Short, ByVal intNumberOfTraysUp As Short)
    Public Delegate Sub ExportSimTowerEventHandler(ByVal intTwrIndex As Short)
    ''' <summary>
    ''' intTraysInSection is ByRef: the subscriber writes the count back, and ShowNewSectionPanel
    ''' reads it after RaiseEvent returns.
    ''' </summary>
    Public Delegate Sub GetTraysInSectionEventHandler(ByVal intTwrIndex As Short, ByVal intSectionIndex As Short, ByRef intTraysInSection As Short)
    Public Delegate Sub JoinSectionsEventHandler(ByVal intSketchIndex As Short, ByVal intUpperSectionIndex As Short)
    Public Delegate Sub LoadSectionEventHandler(ByVal intSketchIndex As Short, ByVal mintSectionIndex As Short)
    ''' <summary>
    ''' All four Boolean parameters are outputs filled in by the subscriber. ShowOptionsMenu maps
    ''' them by position, not by name.
    ''' </summary>
    Public Delegate Sub ModifyOptionsEventHandler(ByVal mintTowerIndex As Short, ByVal mintSectionIndex As Short, ByRef isJoinUp As Boolean, ByRef isJoinDown As Boolean, ByRef isDivide As Boolean, ByRef isReflux As Boolean)
    Public Delegate Sub SetTowerSaveEventHandler(ByVal intSketchIndex As Short, ByVal isTrays As Boolean)
    Public Delegate Sub ShowTowerEventHandler(ByVal intTwrIndex As Short)

#End Region

#Region "Class Events"

#End Region

#Region "Class Properties"

    ''' <summary>
    ''' Write-only switch for _isDirty. When it is True, label clicks open cmnuSimOption and label
    ''' double-clicks raise LoadSection. When it is False, label clicks build cmnuOption from
    ''' ModifyOptions and double-clicks do nothing.
    ''' </summary>
    Public WriteOnly Property isSimFile() As Boolean
        Set(ByVal value As Boolean)
            _isDirty = value
        End Set
    End Property

#End Region

#Region "Factory part"
    ''' <summary>
    ''' Lazily created shared form. A new frmTwr is built on first use, and again after the previous
    ''' one has been disposed, for example by closing it. Assigning Nothing through the setter also
    ''' forces a fresh form on the next Get.
    ''' </summary>
    Public Shared Property DefInstance() As frmTwr
        Get
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                ' _isInitialized is True only for the duration of the New call below and is reset
                ' to False right after it.
                _isInitialized = True
                _instance = New frmTwr
                _isInitialized = False
            End If
            Return _instance
        End Get
        Set(ByVal value As frmTwr)
            _instance = value
        End Set
    End Property
#End Region

#Region "Event Procedure for OK button"
    Private Sub HideTowerFrame(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Only the fraTwr frame is hidden; the form itself stays open.
        fraTwr.Visible = False
    End Sub
#End Region

#Region "Event Procedure for Export button"
    Private Sub OnExportSimTowerClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExport.Click
        ' The wait cursor covers the export handlers, which run synchronously inside RaiseEvent.
        ' The default cursor comes back only after they return.
        Me.Cursor = Cursors.WaitCursor
        RaiseEvent ExportSimTower(_sectionIndex)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Event Procedure for Main Selection Button Click"
    ''' <summary>
    ''' One handler serves all 24 buttons, and sender identifies which one was clicked.
    ''' </summary>
    Private Sub OnTowerButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnMainSelection23.Click, btnMainSelection22.Click, btnMainSelection21.Click, btnMainSelection20.Click, btnMainSelection19.Click, btnMainSelection18.Click, btnMainSelection17.Click, btnMainSelection16.Click, btnMainSelection15.Click, btnMainSelection14.Click, btnMainSelection13.Click, btnMainSelection12.Click, btnMainSelection11.Click, btnMainSelection10.Click, btnMainSelection9.Click, btnMainSelection8.Click, btnMainSelection7.Click, btnMainSelection6.Click, btnMainSelection5.Click, btnMainSelection4.Click, btnMainSelection3.Click, btnMainSelection2.Click, btnMainSelection1.Click, btnMainSelection0.Click
        ' The button's Tag plus one, so the stored value is one-based: a Tag of 0 gives 1 and a
        ' Tag of 23 gives 24. All later events send this value as their first argument.
        _sectionIndex = CType(sender, Button).Tag + 1
        RaiseEvent ShowTower(_sectionIndex)
    End Sub
#End Region

#Region "Event Procedure for Tower Label Double-click"
    Private Sub LoadSectionFromLabel(ByVal sender As Object, ByVal e As EventArgs) Handles lblTower30.DoubleClick, lblTower29.DoubleClick, lblTower28.DoubleClick, lblTower27.DoubleClick, lblTower26.DoubleClick, lblTower25.DoubleClick, lblTower24.DoubleClick, lblTower23.DoubleClick, lblTower22.DoubleClick, lblTower21.DoubleClick, lblTower20.DoubleClick, lblTower19.DoubleClick, lblTower18.DoubleClick, lblTower17.DoubleClick, lblTower16.DoubleClick, lblTower15.DoubleClick, lblTower14.DoubleClick, lblTower13.DoubleClick, lblTower12.DoubleClick, lblTower11.DoubleClick, lblTower10.DoubleClick, lblTower9.DoubleClick, lblTower8.DoubleClick, lblTower7.DoubleClick, lblTower6.DoubleClick, lblTower5.DoubleClick, lblTower4.DoubleClick, lblTower3.DoubleClick, lblTower2.DoubleClick, lblTower1.DoubleClick, lblTower0.DoubleClick
        ' Same one-based conversion as for the buttons. A label with Tag 4 gives _trayIndex 5,
        ' which is then kept for the menu commands.
        _trayIndex = CType(sender, Label).Tag + 1
        ' Loading on double-click happens only in the _isDirty mode. Otherwise the double-click
        ' changes nothing but _trayIndex.
        If _isDirty Then
            RaiseEvent LoadSection(_sectionIndex, _trayIndex)
        End If
    End Sub
#End Region

#Region "Event Procedure for Tower Label Click"
    Private Sub ShowOptionsMenu(ByVal sender As Object, ByVal e As EventArgs) Handles lblTower30.Click, lblTower29.Click, lblTower28.Click, lblTower27.Click, lblTower26.Click, lblTower25.Click, lblTower24.Click, lblTower23.Click, lblTower22.Click, lblTower21.Click, lblTower20.Click, lblTower19.Click, lblTower18.Click, lblTower17.Click, lblTower16.Click, lblTower15.Click, lblTower14.Click, lblTower13.Click, lblTower12.Click, lblTower11.Click, lblTower10.Click, lblTower9.Click, lblTower8.Click, lblTower7.Click, lblTower6.Click, lblTower5.Click, lblTower4.Click, lblTower3.Click, lblTower2.Click, lblTower1.Click, lblTower0.Click
        Dim lngSectionIndex As Short

        ' The raw zero-based Tag is kept here because it picks the label used to anchor the menu.
        ' _trayIndex gets the one-based value.
        lngSectionIndex = CType(sender, Label).Tag
        _trayIndex = lngSectionIndex + 1
        If _isDirty Then
            ' Point.Empty places the menu at the top-left corner of the label returned by lblTower
            ' for this Tag. That is the clicked label only when its Tag equals its numeric suffix.
            cmnuSimOption.Show(lblTower(lngSectionIndex), Point.Empty)
        Else
            ' The locals start as False. If no handler is attached, every optional item below ends
            ' up hidden.
            Dim mblnAddSection As Boolean
            Dim mblnJoinDown As Boolean
            Dim mblnJoinUp As Boolean
            Dim mblnDivide As Boolean
            ' The third ByRef slot, named isDivide in the delegate, lands in mblnAddSection and
            ' drives cmnuAddSection. The fourth slot lands in mblnDivide.
            RaiseEvent ModifyOptions(_sectionIndex, _trayIndex, mblnJoinUp, mblnJoinDown, mblnAddSection, mblnDivide)
            'Turn the sub menu items on or off (visible or invisible) 

            cmnuJoinUp.Visible = mblnJoinUp
            cmnuJoinDown.Visible = mblnJoinDown
            ' The separator line shows when at least one join item is visible, so no bare
            ' separator appears.
            cmnuJoinLine.Visible = (mblnJoinUp Or mblnJoinDown)
            cmnuAddSection.Visible = mblnAddSection
            ' The reflux items are hidden in this menu whatever ModifyOptions returned.
            cmnuReflux.Visible = False
            cmnuRefluxLine.Visible = False
            'Popup the menu at the moment the mouse is clicked
            cmnuOption.Show(lblTower(lngSectionIndex), Point.Empty)
        End If
    End Sub
#End Region

#Region "Event Procedure for Add Section"
    Private Sub ShowNewSectionPanel(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuAddSection.Click
        Dim i As Short
        Dim mintTraysInSection As Short

        ' The list is cleared first so that repeated openings do not pile up old choices.
        cboUTrays.Items.Clear()
        ' The count comes back through the ByRef argument, and it stays 0 when no handler sets it.
        RaiseEvent GetTraysInSection(_sectionIndex, _trayIndex, mintTraysInSection)
        ' The choices run from 1 to one less than the tray count, so 5 trays give 1, 2, 3 and 4.
        ' Str puts a leading space on each, giving " 1" through " 4".
        For i = 1 To mintTraysInSection - 1
            cboUTrays.Items.Add(Str(i))
        Next i
        ' This needs at least two trays. With a count of 1 or less the list stays empty, and
        ' setting SelectedIndex to 0 raises an ArgumentOutOfRangeException.
        cboUTrays.SelectedIndex = 0
        ' Str adds a leading space to non-negative numbers. _trayIndex 2 with 5 trays reads
        ' "Section: 2 contains  5 trays", with two spaces before the 5.
        lblNewSection.Text = "Section:" & Str(_trayIndex) & " contains " & Str(mintTraysInSection) & " trays"
        ' BringToFront puts the panel above any controls that overlap it before it is shown.
        fraNewSection.BringToFront()
        fraNewSection.Visible = True
    End Sub
#End Region

#Region "Event Procedure for Add Section OK"
    Private Sub ConfirmDivideSection(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddSectionOK.Click
        ' Val reads the leading number of the selected text, so " 3" becomes 3. The Double result
        ' is narrowed to Short for the event.
        RaiseEvent DivideSection(_sectionIndex, _trayIndex, Val(cboUTrays.Text))
        fraNewSection.Visible = False
    End Sub
#End Region

#Region "Event Procedure for Add Section Cancel"
    Private Sub HideNewSectionPanel(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddSectionCancel.Click
        fraNewSection.Visible = False
    End Sub
#End Region

#Region "Event Procedure for Join Up Select"
    ''' <summary>
    ''' Join Up sends one less than the selected index, and Join Down sends the index itself. Both
    ''' raise JoinSections with the smaller index of the adjacent pair. With _trayIndex 3, Join Up
    ''' sends 2 and Join Down sends 3.
    ''' </summary>
    Private Sub JoinSectionDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuJoinUp.Click
        RaiseEvent JoinSections(_sectionIndex, _trayIndex - 1)
    End Sub
#End Region

#Region "Event Procedure for Join Down Select"
    Private Sub JoinCurrentSection(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuJoinDown.Click
        RaiseEvent JoinSections(_sectionIndex, _trayIndex)
    End Sub
#End Region

#Region "Event procedure for Option button click"
    ''' <summary>
    ''' CheckedChanged fires both when optPack becomes checked and when it becomes unchecked.
    ''' Checked is not read, so False is sent either way.
    ''' </summary>
    Private Sub DisableTowerSave(ByVal sender As Object, ByVal e As EventArgs) Handles optPack.CheckedChanged
        RaiseEvent SetTowerSave(_sectionIndex, False)
    End Sub
#End Region

#Region "Event procedure for Option button click"
    ''' <summary>
    ''' Like the handler above, this ignores Checked and sends True on every change of optTray.
    ''' </summary>
    Private Sub EnableTowerSave(ByVal sender As Object, ByVal e As EventArgs) Handles optTray.CheckedChanged
        RaiseEvent SetTowerSave(_sectionIndex, True)
    End Sub
#End Region

#Region "Event procedure for Cut button click"
    Private Sub ShowCutNames(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCuts.Click
        ' Nothing is displayed yet. The cuts event is raised only once a name is chosen in the
        ' combo.
        cboCutNames.Visible = True
    End Sub
#End Region

#Region "Event procedure for Cut Name Change"
    Private Sub OnDisplayCutsClick(ByVal sender As Object, ByVal e As EventArgs) Handles cboCutNames.SelectedIndexChanged
        ' The chosen cut name is not passed along, only the value stored by the last main
        ' selection button.
        RaiseEvent DisplayCuts(_sectionIndex)
    End Sub
#End Region

    ''' <summary>
    ''' Unlike the label double-click, this menu command raises LoadSection whether or not _isDirty
    ''' is set.
    ''' </summary>
    Private Sub LoadCurrentSection(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuLoadSection.Click
        RaiseEvent LoadSection(_sectionIndex, _trayIndex)
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Lets code pick one of the numbered tower labels by number. Indexes 1 to 30 return the
    ''' matching label, and 0, any negative value or anything above 30 returns lblTower0.
    ''' ShowOptionsMenu uses this to anchor its menus. Assigning to the function name sets the
    ''' return value.
    ''' </summary>
    Public Function lblTower(ByVal intIndex As Short) As Label
        Select Case intIndex
            Case 30
                lblTower = lblTower30
            Case 29
                lblTower = lblTower29
            Case 28
                lblTower = lblTower28
            Case 27
                lblTower = lblTower27
            Case 26
                lblTower = lblTower26
            Case 25
                lblTower = lblTower25
            Case 24
                lblTower = lblTower24
            Case 23
                lblTower = lblTower23
            Case 22
                lblTower = lblTower22
            Case 21
                lblTower = lblTower21
            Case 20
                lblTower = lblTower20
            Case 19
                lblTower = lblTower19
            Case 18
                lblTower = lblTower18
            Case 17
                lblTower = lblTower17
            Case 16
                lblTower = lblTower16
            Case 15
                lblTower = lblTower15
            Case 14
                lblTower = lblTower14
            Case 13
                lblTower = lblTower13
            Case 12
                lblTower = lblTower12
            Case 11
                lblTower = lblTower11
            Case 10
                lblTower = lblTower10
            Case 9
                lblTower = lblTower9
            Case 8
                lblTower = lblTower8
            Case 7
                lblTower = lblTower7
            Case 6
                lblTower = lblTower6
            Case 5
                lblTower = lblTower5
            Case 4
                lblTower = lblTower4
            Case 3
                lblTower = lblTower3
            Case 2
                lblTower = lblTower2
            Case 1
                lblTower = lblTower1
            Case Else
                lblTower = lblTower0
        End Select

    End Function

    ''' <summary>
    ''' Maps 1 to 30 onto picSpace1 through picSpace30. Every other index, including 31 or -1,
    ''' returns picSpace0.
    ''' </summary>
    Public Function picSpace(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 30
                picSpace = picSpace30
            Case 29
                picSpace = picSpace29
            Case 28
                picSpace = picSpace28
            Case 27
                picSpace = picSpace27
            Case 26
                picSpace = picSpace26
            Case 25
                picSpace = picSpace25
            Case 24
                picSpace = picSpace24
            Case 23
                picSpace = picSpace23
            Case 22
                picSpace = picSpace22
            Case 21
                picSpace = picSpace21
            Case 20
                picSpace = picSpace20
            Case 19
                picSpace = picSpace19
            Case 18
                picSpace = picSpace18
            Case 17
                picSpace = picSpace17
            Case 16
                picSpace = picSpace16
            Case 15
                picSpace = picSpace15
            Case 14
                picSpace = picSpace14
            Case 13
                picSpace = picSpace13
            Case 12
                picSpace = picSpace12
            Case 11
                picSpace = picSpace11
            Case 10
                picSpace = picSpace10
            Case 9
                picSpace = picSpace9
            Case 8
                picSpace = picSpace8
            Case 7
                picSpace = picSpace7
            Case 6
                picSpace = picSpace6
            Case 5
                picSpace = picSpace5
            Case 4
                picSpace = picSpace4
            Case 3
                picSpace = picSpace3
            Case 2
                picSpace = picSpace2
            Case 1
                picSpace = picSpace1
            Case Else
                picSpace = picSpace0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 9. An index of 10 or more falls through to picStripper0 rather than failing.
    ''' </summary>
    Public Function picStripper(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 9
                picStripper = picStripper9
            Case 8
                picStripper = picStripper8
            Case 7
                picStripper = picStripper7
            Case 6
                picStripper = picStripper6
            Case 5
                picStripper = picStripper5
            Case 4
                picStripper = picStripper4
            Case 3
                picStripper = picStripper3
            Case 2
                picStripper = picStripper2
            Case 1
                picStripper = picStripper1
            Case Else
                picStripper = picStripper0
        End Select
    End Function

    ''' <summary>
    ''' Liquid feed labels exist for 0 to 6, so lblLiqFeed(7) returns lblLiqFeed0.
    ''' </summary>
    Public Function lblLiqFeed(ByVal intIndex As Short) As Label
        Select Case intIndex
            Case 6
                lblLiqFeed = lblLiqFeed6
            Case 5
                lblLiqFeed = lblLiqFeed5
            Case 4
                lblLiqFeed = lblLiqFeed4
            Case 3
                lblLiqFeed = lblLiqFeed3
            Case 2
                lblLiqFeed = lblLiqFeed2
            Case 1
                lblLiqFeed = lblLiqFeed1
            Case Else
                lblLiqFeed = lblLiqFeed0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 7, one more than lblLiqFeed, so the two ranges cannot share a loop bound without
    ''' the fallback to 0.
    ''' </summary>
    Public Function lblLiqProduct(ByVal intIndex As Short) As Label
        Select Case intIndex
            Case 7
                lblLiqProduct = lblLiqProduct7
            Case 6
                lblLiqProduct = lblLiqProduct6
            Case 5
                lblLiqProduct = lblLiqProduct5
            Case 4
                lblLiqProduct = lblLiqProduct4
            Case 3
                lblLiqProduct = lblLiqProduct3
            Case 2
                lblLiqProduct = lblLiqProduct2
            Case 1
                lblLiqProduct = lblLiqProduct1
            Case Else
                lblLiqProduct = lblLiqProduct0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 5. Indexes 6 and 7, which are valid for the vapour product labels, map to
    ''' lblVapFeed0 here.
    ''' </summary>
    Public Function lblVapFeed(ByVal intIndex As Short) As Label
        Select Case intIndex
            Case 5
                lblVapFeed = lblVapFeed5
            Case 4
                lblVapFeed = lblVapFeed4
            Case 3
                lblVapFeed = lblVapFeed3
            Case 2
                lblVapFeed = lblVapFeed2
            Case 1
                lblVapFeed = lblVapFeed1
            Case Else
                lblVapFeed = lblVapFeed0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 7, the same range as lblLiqProduct.
    ''' </summary>
    Public Function lblVapProduct(ByVal intIndex As Short) As Label
        Select Case intIndex
            Case 7
                lblVapProduct = lblVapProduct7
            Case 6
                lblVapProduct = lblVapProduct6
            Case 5
                lblVapProduct = lblVapProduct5
            Case 4
                lblVapProduct = lblVapProduct4
            Case 3
                lblVapProduct = lblVapProduct3
            Case 2
                lblVapProduct = lblVapProduct2
            Case 1
                lblVapProduct = lblVapProduct1
            Case Else
                lblVapProduct = lblVapProduct0
        End Select
    End Function

    ''' <summary>
    ''' Gives the zero-based button for an index from 0 to 23. OnTowerButtonClick stores Tag plus
    ''' one, so turning _sectionIndex back into a button means subtracting one first. Anything above
    ''' 23 returns btnMainSelection0.
    ''' </summary>
    Public Function btnMainSelection(ByVal intIndex As Short) As Button
        Select Case intIndex
            Case 23
                btnMainSelection = btnMainSelection23
            Case 22
                btnMainSelection = btnMainSelection22
            Case 21
                btnMainSelection = btnMainSelection21
            Case 20
                btnMainSelection = btnMainSelection20
            Case 19
                btnMainSelection = btnMainSelection19
            Case 18
                btnMainSelection = btnMainSelection18
            Case 17
                btnMainSelection = btnMainSelection17
            Case 16
                btnMainSelection = btnMainSelection16
            Case 15
                btnMainSelection = btnMainSelection15
            Case 14
                btnMainSelection = btnMainSelection14
            Case 13
                btnMainSelection = btnMainSelection13
            Case 12
                btnMainSelection = btnMainSelection12
            Case 11
                btnMainSelection = btnMainSelection11
            Case 10
                btnMainSelection = btnMainSelection10
            Case 9
                btnMainSelection = btnMainSelection9
            Case 8
                btnMainSelection = btnMainSelection8
            Case 7
                btnMainSelection = btnMainSelection7
            Case 6
                btnMainSelection = btnMainSelection6
            Case 5
                btnMainSelection = btnMainSelection5
            Case 4
                btnMainSelection = btnMainSelection4
            Case 3
                btnMainSelection = btnMainSelection3
            Case 2
                btnMainSelection = btnMainSelection2
            Case 1
                btnMainSelection = btnMainSelection1
            Case Else
                btnMainSelection = btnMainSelection0
        End Select
    End Function

    ''' <summary>
    ''' Covers only 0 to 4, and any other index returns picQ0.
    ''' </summary>
    Public Function picQ(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 4
                picQ = picQ4
            Case 3
                picQ = picQ3
            Case 2
                picQ = picQ2
            Case 1
                picQ = picQ1
            Case Else
                picQ = picQ0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 4, the same range as picQ.
    ''' </summary>
    Public Function picFeedSection(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 4
                picFeedSection = picFeedSection4
            Case 3
                picFeedSection = picFeedSection3
            Case 2
                picFeedSection = picFeedSection2
            Case 1
                picFeedSection = picFeedSection1
            Case Else
                picFeedSection = picFeedSection0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 13. This is the widest of the arrow sets, and anything above 13 returns
    ''' picRightArrow0.
    ''' </summary>
    Public Function picRightArrow(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 13
                picRightArrow = picRightArrow13
            Case 12
                picRightArrow = picRightArrow12
            Case 11
                picRightArrow = picRightArrow11
            Case 10
                picRightArrow = picRightArrow10
            Case 9
                picRightArrow = picRightArrow9
            Case 8
                picRightArrow = picRightArrow8
            Case 7
                picRightArrow = picRightArrow7
            Case 6
                picRightArrow = picRightArrow6
            Case 5
                picRightArrow = picRightArrow5
            Case 4
                picRightArrow = picRightArrow4
            Case 3
                picRightArrow = picRightArrow3
            Case 2
                picRightArrow = picRightArrow2
            Case 1
                picRightArrow = picRightArrow1
            Case Else
                picRightArrow = picRightArrow0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 7, fewer than the right arrows, so an index valid for picRightArrow such as 10
    ''' gives picLeftArrow0 here.
    ''' </summary>
    Public Function picLeftArrow(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 7
                picLeftArrow = picLeftArrow7
            Case 6
                picLeftArrow = picLeftArrow6
            Case 5
                picLeftArrow = picLeftArrow5
            Case 4
                picLeftArrow = picLeftArrow4
            Case 3
                picLeftArrow = picLeftArrow3
            Case 2
                picLeftArrow = picLeftArrow2
            Case 1
                picLeftArrow = picLeftArrow1
            Case Else
                picLeftArrow = picLeftArrow0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 12. An index of 13, which is valid for picRightArrow, falls back to
    ''' picRefluxArrow0.
    ''' </summary>
    Public Function picRefluxArrow(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 12
                picRefluxArrow = picRefluxArrow12
            Case 11
                picRefluxArrow = picRefluxArrow11
            Case 10
                picRefluxArrow = picRefluxArrow10
            Case 9
                picRefluxArrow = picRefluxArrow9
            Case 8
                picRefluxArrow = picRefluxArrow8
            Case 7
                picRefluxArrow = picRefluxArrow7
            Case 6
                picRefluxArrow = picRefluxArrow6
            Case 5
                picRefluxArrow = picRefluxArrow5
            Case 4
                picRefluxArrow = picRefluxArrow4
            Case 3
                picRefluxArrow = picRefluxArrow3
            Case 2
                picRefluxArrow = picRefluxArrow2
            Case 1
                picRefluxArrow = picRefluxArrow1
            Case Else
                picRefluxArrow = picRefluxArrow0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 9, the same range as picStripper, so both can be looked up with one index.
    ''' </summary>
    Public Function picStripperArrows(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 9
                picStripperArrows = picStripperArrows9
            Case 8
                picStripperArrows = picStripperArrows8
            Case 7
                picStripperArrows = picStripperArrows7
            Case 6
                picStripperArrows = picStripperArrows6
            Case 5
                picStripperArrows = picStripperArrows5
            Case 4
                picStripperArrows = picStripperArrows4
            Case 3
                picStripperArrows = picStripperArrows3
            Case 2
                picStripperArrows = picStripperArrows2
            Case 1
                picStripperArrows = picStripperArrows1
            Case Else
                picStripperArrows = picStripperArrows0
        End Select
    End Function

    ''' <summary>
    ''' Returns the controls named picStripperPumpArrow0 to picStripperPumpArrow5. Indexes above 5
    ''' return picStripperPumpArrow0.
    ''' </summary>
    Public Function picStripperPumpArrows(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 5
                picStripperPumpArrows = picStripperPumpArrow5
            Case 4
                picStripperPumpArrows = picStripperPumpArrow4
            Case 3
                picStripperPumpArrows = picStripperPumpArrow3
            Case 2
                picStripperPumpArrows = picStripperPumpArrow2
            Case 1
                picStripperPumpArrows = picStripperPumpArrow1
            Case Else
                picStripperPumpArrows = picStripperPumpArrow0
        End Select
    End Function

    ''' <summary>
    ''' Covers 0 to 4, and any other index returns picPumpVFeedLProduct0.
    ''' </summary>
    Public Function picPumpVFeedLProduct(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 4
                picPumpVFeedLProduct = picPumpVFeedLProduct4
            Case 3
                picPumpVFeedLProduct = picPumpVFeedLProduct3
            Case 2
                picPumpVFeedLProduct = picPumpVFeedLProduct2
            Case 1
                picPumpVFeedLProduct = picPumpVFeedLProduct1
            Case Else
                picPumpVFeedLProduct = picPumpVFeedLProduct0
        End Select

    End Function

    ''' <summary>
    ''' Covers 0 to 6, the same range as lblLiqFeed.
    ''' </summary>
    Public Function picPumpLProduct(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 6
                picPumpLProduct = picPumpLProduct6
            Case 5
                picPumpLProduct = picPumpLProduct5
            Case 4
                picPumpLProduct = picPumpLProduct4
            Case 3
                picPumpLProduct = picPumpLProduct3
            Case 2
                picPumpLProduct = picPumpLProduct2
            Case 1
                picPumpLProduct = picPumpLProduct1
            Case Else
                picPumpLProduct = picPumpLProduct0
        End Select

    End Function

    ''' <summary>
    ''' Covers 0 to 5, and any index outside that range returns picPump0.
    ''' </summary>
    Public Function picPump(ByVal intIndex As Short) As PictureBox
        Select Case intIndex
            Case 5
                picPump = picPump5
            Case 4
                picPump = picPump4
            Case 3
                picPump = picPump3
            Case 2
                picPump = picPump2
            Case 1
                picPump = picPump1
            Case Else
                picPump = picPump0
        End Select
    End Function

#End Region

End Class
