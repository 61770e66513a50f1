' Turns clicks, key presses, button presses and scroll-bar input on the main form into events for
' other code to handle. The grid has five sets of labels with suffixes 0 to 26, and each label's
' Tag holds its row number. A click or a mouse-down on a label raises Customer with that set's
' fixed column code and the row. A mouse-down also raises Options and then either shows
' OpenMenuItem or opens RowContextMenu, and a double-click raises File with the row. The sort
' buttons raise Saved with a code for each button, and the sign of that code is tracked in the
' button's Tag.
Imports System.ComponentModel
Imports App.Shell

Namespace App.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shadows is needed because Control already has a member named Created. This event carries the
    ''' final scroll position through the CreatedRecord delegate declared below.
    ''' </summary>
    Public Shadows Event Created As CreatedRecord

    ''' <summary>
    ''' Click on any lblCase label reports column 3 and the row from the label's Tag. A Tag that
    ''' cannot be converted to Short makes CShort throw before any event is raised.
    ''' </summary>
    Private Sub OnCellThreeClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblCase0.Click, lblCase1.Click, lblCase2.Click, lblCase3.Click, lblCase4.Click, _
            lblCase5.Click, lblCase6.Click, lblCase7.Click, lblCase8.Click, lblCase9.Click, _
            lblCase10.Click, lblCase11.Click, lblCase12.Click, lblCase13.Click, lblCase14.Click, _
            lblCase15.Click, lblCase16.Click, lblCase17.Click, lblCase18.Click, lblCase19.Click, _
            lblCase20.Click, lblCase21.Click, lblCase22.Click, lblCase23.Click, lblCase24.Click, _
            lblCase25.Click, lblCase26.Click

        RaiseEvent Customer(3, CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Mouse-down on lblCase labels. WinForms raises MouseDown before Click, so one ordinary click
    ''' raises Customer twice, first from here and then from OnCellThreeClick. Customer handlers
    ''' must therefore tolerate repeated calls with the same arguments.
    ''' </summary>
    Private Sub OnCellThreeMouseDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblCase0.MouseDown, lblCase1.MouseDown, lblCase2.MouseDown, lblCase4.MouseDown, _
            lblCase5.MouseDown, lblCase6.MouseDown, lblCase7.MouseDown, lblCase8.MouseDown, lblCase9.MouseDown, _
            lblCase10.MouseDown, lblCase11.MouseDown, lblCase12.MouseDown, lblCase13.MouseDown, lblCase14.MouseDown, _
            lblCase15.MouseDown, lblCase16.MouseDown, lblCase17.MouseDown, lblCase18.MouseDown, lblCase19.MouseDown, _
            lblCase20.MouseDown, lblCase21.MouseDown, lblCase22.MouseDown, lblCase23.MouseDown, lblCase24.MouseDown, _
            lblCase25.MouseDown, lblCase26.MouseDown, lblCase3.MouseDown

        RaiseEvent Customer(3, CShort(CType(sender, Label).Tag))
        ' Options gets only the column code, so handlers can adjust the menu for the column before
        ' it is shown below.
        RaiseEvent Options(3)
        ' The left button only makes OpenMenuItem visible. Any other button opens RowContextMenu
        ' at Point.Empty, which is the top-left corner of the label that was pressed, in that
        ' label's own coordinates.
        If e.Button = MouseButtons.Left Then
            OpenMenuItem.Visible = True
        Else
            RowContextMenu.Show(CType(sender, Control), System.Drawing.Point.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Double-click on lblFile labels raises File with only the row. The first press of a
    ''' double-click has already raised Click and MouseDown, so Customer(10, row) reaches handlers
    ''' before File does.
    ''' </summary>
    Private Sub OnRowLabelClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblFile0.DoubleClick, lblFile2.DoubleClick, lblFile3.DoubleClick, lblFile4.DoubleClick, _
            lblFile5.DoubleClick, lblFile6.DoubleClick, lblFile7.DoubleClick, lblFile8.DoubleClick, lblFile9.DoubleClick, _
            lblFile10.DoubleClick, lblFile11.DoubleClick, lblFile12.DoubleClick, lblFile13.DoubleClick, lblFile14.DoubleClick, _
            lblFile15.DoubleClick, lblFile16.DoubleClick, lblFile17.DoubleClick, lblFile18.DoubleClick, lblFile19.DoubleClick, _
            lblFile20.DoubleClick, lblFile21.DoubleClick, lblFile22.DoubleClick, lblFile23.DoubleClick, lblFile24.DoubleClick, _
            lblFile25.DoubleClick, lblFile26.DoubleClick, lblFile1.DoubleClick

        RaiseEvent File(CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Single click on lblFile labels uses column code 10. The sets use 0, 1, 2, 3 and 10, so this
    ''' code does not follow the sequence of the others.
    ''' </summary>
    Private Sub OnCellTenClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblFile0.Click, lblFile2.Click, lblFile3.Click, lblFile4.Click, _
            lblFile5.Click, lblFile6.Click, lblFile7.Click, lblFile8.Click, lblFile9.Click, _
            lblFile10.Click, lblFile11.Click, lblFile12.Click, lblFile13.Click, lblFile14.Click, _
            lblFile15.Click, lblFile16.Click, lblFile17.Click, lblFile18.Click, lblFile19.Click, _
            lblFile20.Click, lblFile21.Click, lblFile22.Click, lblFile23.Click, lblFile24.Click, _
            lblFile25.Click, lblFile26.Click, lblFile1.Click

        RaiseEvent Customer(10, CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Same mouse-down sequence as OnCellThreeMouseDown, here with column 10. For example, a
    ''' right-button press on the label whose Tag is 5 raises Customer(10, 5), then Options(10),
    ''' then opens RowContextMenu.
    ''' </summary>
    Private Sub OnCellTenMouseDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblFile0.MouseDown, lblFile2.MouseDown, lblFile4.MouseDown, _
            lblFile5.MouseDown, lblFile6.MouseDown, lblFile7.MouseDown, lblFile8.MouseDown, lblFile9.MouseDown, _
            lblFile10.MouseDown, lblFile11.MouseDown, lblFile12.MouseDown, lblFile13.MouseDown, lblFile14.MouseDown, _
            lblFile15.MouseDown, lblFile16.MouseDown, lblFile17.MouseDown, lblFile18.MouseDown, lblFile19.MouseDown, _
            lblFile20.MouseDown, lblFile21.MouseDown, lblFile22.MouseDown, lblFile23.MouseDown, lblFile24.MouseDown, _
            lblFile25.MouseDown, lblFile26.MouseDown, lblFile1.MouseDown, lblFile3.MouseDown

        RaiseEvent Customer(10, CShort(CType(sender, Label).Tag))
        RaiseEvent Options(10)
        If e.Button = MouseButtons.Left Then
            OpenMenuItem.Visible = True
        Else
            RowContextMenu.Show(CType(sender, Control), System.Drawing.Point.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Double-click on lblRevision labels; like the other double-click handlers, it sends only the
    ''' row to File.
    ''' </summary>
    Private Sub OnRowTagClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblRevision0.DoubleClick, lblRevision1.DoubleClick, lblRevision2.DoubleClick, lblRevision3.DoubleClick, lblRevision4.DoubleClick, _
            lblRevision5.DoubleClick, lblRevision6.DoubleClick, lblRevision7.DoubleClick, lblRevision8.DoubleClick, lblRevision9.DoubleClick, _
            lblRevision10.DoubleClick, lblRevision11.DoubleClick, lblRevision12.DoubleClick, lblRevision13.DoubleClick, lblRevision14.DoubleClick, _
            lblRevision15.DoubleClick, lblRevision16.DoubleClick, lblRevision17.DoubleClick, lblRevision18.DoubleClick, lblRevision19.DoubleClick, _
            lblRevision20.DoubleClick, lblRevision21.DoubleClick, lblRevision22.DoubleClick, lblRevision23.DoubleClick, lblRevision24.DoubleClick, _
            lblRevision25.DoubleClick, lblRevision26.DoubleClick

        RaiseEvent File(CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Click on lblRevision labels reports column 1.
    ''' </summary>
    Private Sub OnCellOneClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblRevision0.Click, lblRevision1.Click, lblRevision2.Click, lblRevision3.Click, lblRevision4.Click, _
            lblRevision5.Click, lblRevision6.Click, lblRevision7.Click, lblRevision8.Click, lblRevision9.Click, _
            lblRevision10.Click, lblRevision11.Click, lblRevision12.Click, lblRevision13.Click, lblRevision14.Click, _
            lblRevision15.Click, lblRevision16.Click, lblRevision17.Click, lblRevision18.Click, lblRevision19.Click, _
            lblRevision20.Click, lblRevision21.Click, lblRevision22.Click, lblRevision23.Click, lblRevision24.Click, _
            lblRevision25.Click, lblRevision26.Click

        RaiseEvent Customer(1, CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Mouse-down on lblRevision labels, with the same event order and button split as the other
    ''' mouse-down handlers, using column 1.
    ''' </summary>
    Private Sub OnCellOneMouseDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblRevision0.MouseDown, lblRevision1.MouseDown, lblRevision2.MouseDown, lblRevision4.MouseDown, _
            lblRevision5.MouseDown, lblRevision6.MouseDown, lblRevision7.MouseDown, lblRevision8.MouseDown, lblRevision9.MouseDown, _
            lblRevision10.MouseDown, lblRevision11.MouseDown, lblRevision12.MouseDown, lblRevision13.MouseDown, lblRevision14.MouseDown, _
            lblRevision15.MouseDown, lblRevision16.MouseDown, lblRevision17.MouseDown, lblRevision18.MouseDown, lblRevision19.MouseDown, _
            lblRevision20.MouseDown, lblRevision21.MouseDown, lblRevision22.MouseDown, lblRevision23.MouseDown, lblRevision24.MouseDown, _
            lblRevision25.MouseDown, lblRevision26.MouseDown, lblRevision3.MouseDown

        RaiseEvent Customer(1, CShort(CType(sender, Label).Tag))
        RaiseEvent Options(1)
        If e.Button = MouseButtons.Left Then
            OpenMenuItem.Visible = True
        Else
            RowContextMenu.Show(CType(sender, Control), System.Drawing.Point.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Double-click on lblTower labels raises File with the row from the Tag.
    ''' </summary>
    Private Sub OnRowCaptionClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblTower0.DoubleClick, lblTower1.DoubleClick, lblTower2.DoubleClick, lblTower3.DoubleClick, lblTower4.DoubleClick, _
            lblTower5.DoubleClick, lblTower6.DoubleClick, lblTower7.DoubleClick, lblTower8.DoubleClick, lblTower9.DoubleClick, _
            lblTower10.DoubleClick, lblTower11.DoubleClick, lblTower12.DoubleClick, lblTower13.DoubleClick, lblTower14.DoubleClick, _
            lblTower15.DoubleClick, lblTower16.DoubleClick, lblTower17.DoubleClick, lblTower18.DoubleClick, lblTower19.DoubleClick, _
            lblTower20.DoubleClick, lblTower21.DoubleClick, lblTower22.DoubleClick, lblTower23.DoubleClick, lblTower24.DoubleClick, _
            lblTower25.DoubleClick, lblTower26.DoubleClick

        RaiseEvent File(CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Click on lblTower labels reports column 2.
    ''' </summary>
    Private Sub OnCellTwoClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblTower0.Click, lblTower1.Click, lblTower2.Click, lblTower3.Click, lblTower4.Click, _
            lblTower5.Click, lblTower6.Click, lblTower7.Click, lblTower8.Click, lblTower9.Click, _
            lblTower10.Click, lblTower11.Click, lblTower12.Click, lblTower13.Click, lblTower14.Click, _
            lblTower15.Click, lblTower16.Click, lblTower17.Click, lblTower18.Click, lblTower19.Click, _
            lblTower20.Click, lblTower21.Click, lblTower22.Click, lblTower23.Click, lblTower24.Click, _
            lblTower25.Click, lblTower26.Click

        RaiseEvent Customer(2, CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Mouse-down on lblTower labels, raising Customer(2, row) and then Options(2) before the menu
    ''' step.
    ''' </summary>
    Private Sub OnCellTwoMouseDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblTower0.MouseDown, lblTower1.MouseDown, lblTower2.MouseDown, lblTower4.MouseDown, _
            lblTower5.MouseDown, lblTower6.MouseDown, lblTower7.MouseDown, lblTower8.MouseDown, lblTower9.MouseDown, _
            lblTower10.MouseDown, lblTower11.MouseDown, lblTower12.MouseDown, lblTower13.MouseDown, lblTower14.MouseDown, _
            lblTower15.MouseDown, lblTower16.MouseDown, lblTower17.MouseDown, lblTower18.MouseDown, lblTower19.MouseDown, _
            lblTower20.MouseDown, lblTower21.MouseDown, lblTower22.MouseDown, lblTower23.MouseDown, lblTower24.MouseDown, _
            lblTower25.MouseDown, lblTower26.MouseDown, lblTower3.MouseDown

        RaiseEvent Customer(2, CShort(CType(sender, Label).Tag))
        RaiseEvent Options(2)
        If e.Button = MouseButtons.Left Then
            OpenMenuItem.Visible = True
        Else
            RowContextMenu.Show(CType(sender, Control), System.Drawing.Point.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Double-click on lblCustomer labels raises File with the row.
    ''' </summary>
    Private Sub OnRowNumberClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblCustomer0.DoubleClick, lblCustomer1.DoubleClick, lblCustomer2.DoubleClick, lblCustomer3.DoubleClick, lblCustomer4.DoubleClick, _
            lblCustomer5.DoubleClick, lblCustomer6.DoubleClick, lblCustomer7.DoubleClick, lblCustomer8.DoubleClick, lblCustomer9.DoubleClick, _
            lblCustomer10.DoubleClick, lblCustomer11.DoubleClick, lblCustomer12.DoubleClick, lblCustomer13.DoubleClick, lblCustomer14.DoubleClick, _
            lblCustomer15.DoubleClick, lblCustomer16.DoubleClick, lblCustomer17.DoubleClick, lblCustomer18.DoubleClick, lblCustomer19.DoubleClick, _
            lblCustomer20.DoubleClick, lblCustomer21.DoubleClick, lblCustomer22.DoubleClick, lblCustomer23.DoubleClick, lblCustomer24.DoubleClick, _
            lblCustomer25.DoubleClick, lblCustomer26.DoubleClick

        RaiseEvent File(CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Click on lblCustomer labels reports column 0.
    ''' </summary>
    Private Sub OnCellZeroClick( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
        Handles lblCustomer0.Click, lblCustomer1.Click, lblCustomer2.Click, lblCustomer3.Click, lblCustomer4.Click, _
            lblCustomer5.Click, lblCustomer6.Click, lblCustomer7.Click, lblCustomer8.Click, lblCustomer9.Click, _
            lblCustomer10.Click, lblCustomer11.Click, lblCustomer12.Click, lblCustomer13.Click, lblCustomer14.Click, _
            lblCustomer15.Click, lblCustomer16.Click, lblCustomer17.Click, lblCustomer18.Click, lblCustomer19.Click, _
            lblCustomer20.Click, lblCustomer21.Click, lblCustomer22.Click, lblCustomer23.Click, lblCustomer24.Click, _
            lblCustomer25.Click, lblCustomer26.Click

        RaiseEvent Customer(0, CShort(CType(sender, Label).Tag))

    End Sub

    ''' <summary>
    ''' Mouse-down on lblCustomer labels, using column 0 in both Customer and Options.
    ''' </summary>
    Private Sub OnCellZeroMouseDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblCustomer0.MouseDown, lblCustomer1.MouseDown, lblCustomer2.MouseDown, lblCustomer4.MouseDown, _
            lblCustomer5.MouseDown, lblCustomer6.MouseDown, lblCustomer7.MouseDown, lblCustomer8.MouseDown, lblCustomer9.MouseDown, _
            lblCustomer10.MouseDown, lblCustomer11.MouseDown, lblCustomer12.MouseDown, lblCustomer13.MouseDown, lblCustomer14.MouseDown, _
            lblCustomer15.MouseDown, lblCustomer16.MouseDown, lblCustomer17.MouseDown, lblCustomer18.MouseDown, lblCustomer19.MouseDown, _
            lblCustomer20.MouseDown, lblCustomer21.MouseDown, lblCustomer22.MouseDown, lblCustomer23.MouseDown, lblCustomer24.MouseDown, _
            lblCustomer25.MouseDown, lblCustomer26.MouseDown, lblCustomer3.MouseDown

        RaiseEvent Customer(0, CShort(CType(sender, Label).Tag))
        RaiseEvent Options(0)
        If e.Button = MouseButtons.Left Then
            OpenMenuItem.Visible = True
        Else
            RowContextMenu.Show(CType(sender, Control), System.Drawing.Point.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached to a KeyDown event elsewhere.
    ''' Overloads keeps it apart from the inherited OnKeyDown(KeyEventArgs).
    ''' </summary>
    Private Overloads Sub OnKeyDown( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs)

        ' KeyCode contains only the key bits, with modifiers removed, so it fits in a Short. For
        ' example, Shift+A gives Keys.A, which is 65, and the event raised is Filter(65).
        Dim keyCode As Short = CShort(e.KeyCode)
        RaiseEvent Filter(keyCode)

    End Sub

    ''' <summary>
    ''' Switches between two states stored as table strings in btnCreated.Tag. If the Tag equals
    ''' entry 7494, the handler raises Saved(-3) and stores entry 7548. Otherwise, including on the
    ''' first click when the Tag holds neither entry, it raises Saved(3) and stores entry 7494.
    ''' After a positive click, the next click therefore always raises the negative code.
    ''' </summary>
    Private Sub OnCreatedToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreated.Click

        ' Tag is an Object, so this comparison is late-bound against the returned string. The Tag
        ' must only ever be set to one of these table entries, or the toggle will always take the
        ' positive branch.
        If btnCreated.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-3)
            btnCreated.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(3)
            btnCreated.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as OnCreatedToggle, but the code is 2, so handlers receive 2 or -2.
    ''' </summary>
    Private Sub OnModifiedToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModified.Click

        If btnModified.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-2)
            btnModified.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(2)
            btnModified.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle using code 10 for btnFile. The magnitude identifies the button and the sign
    ''' gives the current state.
    ''' </summary>
    Private Sub OnFileToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFile.Click

        If btnFile.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-10)
            btnFile.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(10)
            btnFile.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle using code 4 for btnBy.
    ''' </summary>
    Private Sub OnByToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBy.Click

        If btnBy.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-4)
            btnBy.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(4)
            btnBy.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other sort buttons, btnProject keeps no Tag state and always raises Saved(5),
    ''' never -5.
    ''' </summary>
    Private Sub OnOptionFiveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProject.Click

        RaiseEvent Saved(5)
    End Sub

    ''' <summary>
    ''' Same toggle using code 8 for btnTower.
    ''' </summary>
    Private Sub OnTowerToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTower.Click

        If btnTower.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-8)
            btnTower.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(8)
            btnTower.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle using code 9 for btnCase.
    ''' </summary>
    Private Sub OnCaseToggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCase.Click

        If btnCase.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494) Then
            RaiseEvent Saved(-9)
            btnCase.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7548)
        Else
            RaiseEvent Saved(9)
            btnCase.Tag = StringTable.ResourceStrings.PLpoVmYu7Z(7494)
        End If
    End Sub

    ''' <summary>
    ''' Events are raised synchronously, so the wait cursor stays up for as long as every Resized
    ''' handler takes to run. Afterwards the cursor is set to Default rather than back to whatever
    ''' cursor was showing before.
    ''' </summary>
    Public Sub RunWithWaitCursor( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        Me.Cursor = Cursors.WaitCursor
        RaiseEvent Resized()
        Me.Cursor = Cursors.Default

    End Sub

#Region "Class1Form Events"

    ''' <summary>
    ''' This and the following OnHelpCode handlers have no Handles clause and differ only in the
    ''' first argument. Each raises Case with its own code and a fixed second argument of 6.
    ''' </summary>
    Private Sub OnHelpCode115Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        RaiseEvent [Case](115, 6)

    End Sub

    Private Sub OnHelpCode116Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        RaiseEvent [Case](116, 6)

    End Sub

    Private Sub OnHelpCode117Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        RaiseEvent [Case](117, 6)

    End Sub

    Private Sub OnHelpCode118Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        RaiseEvent [Case](118, 6)

    End Sub

    ''' <summary>
    ''' Scroll fires many times during a drag, but only EndScroll passes through. For example,
    ''' dragging the thumb from 0 to 40 gives many ThumbTrack events and then a single Created(40).
    ''' A NewValue above 32767 would make CShort throw an OverflowException.
    ''' </summary>
    Private Sub OnScrollEnd( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.ScrollEventArgs) _
        Handles VScroll1.Scroll

        Select Case e.Type
            Case ScrollEventType.EndScroll
                RaiseEvent Created(CShort(e.NewValue))
        End Select

    End Sub

    ''' <summary>
    ''' AppGlobals.ResetScrolling is called each time the pointer enters VScroll1, so it runs before
    ''' any scroll event the user can start with the mouse.
    ''' </summary>
    Private Sub OnScrollMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles VScroll1.MouseEnter

        AppGlobals.ResetScrolling()

    End Sub
#End Region

    ''' <summary>
    ''' Opens the same RowContextMenu used by the grid labels, anchored at the top-left corner of
    ''' txtOptions instead of at a label.
    ''' </summary>
    Private Sub OnOptionsClick(ByVal sender As Object, _
                           ByVal e As System.EventArgs)

        RowContextMenu.Show(CType(Me.txtOptions, Control), System.Drawing.Point.Empty)

    End Sub

    ''' <summary>
    ''' Raises File with -1 instead of a row taken from a label Tag.
    ''' </summary>
    Private Sub OnRowResetClick(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent File(-1)
    End Sub

    ''' <summary>
    ''' Raises Changed with no arguments and has no other effect.
    ''' </summary>
    Private Sub OnRedrawClick(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent Changed()
    End Sub

    ''' <summary>
    ''' Together with OnProDisabled, reports the state to Modified handlers as a Boolean, which the
    ''' ModifiedRecord delegate names isProIIFile.
    ''' </summary>
    Private Sub OnProEnabled(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent Modified(True)
    End Sub

    Private Sub OnProDisabled(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent Modified(False)
    End Sub

    ''' <summary>
    ''' The CancelEventArgs is never changed, so this handler does not stop the close. It only
    ''' raises Opened, the same event OnExitRequested raises.
    ''' </summary>
    Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        RaiseEvent Opened()
    End Sub

    ''' <summary>
    ''' Raises Reset with no arguments and has no other effect.
    ''' </summary>
    Private Sub OnToolbarClick(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent Reset()

    End Sub

    ''' <summary>
    ''' Raises the same event as OnFormClosing, so handlers see no difference between an exit
    ''' request and a closing form.
    ''' </summary>
    Private Sub OnExitRequested(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent Opened()
    End Sub

    ''' <summary>
    ''' Raises Case with code 162 and the same fixed second argument of 6 used by the other help
    ''' handlers.
    ''' </summary>
    Private Sub OnHelpCode162Click(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent [Case](162, 6)
    End Sub

    ''' <summary>
    ''' Raises Case with code 242 and second argument 6.
    ''' </summary>
    Private Sub OnHelpCode242Click(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent [Case](242, 6)
    End Sub

    ''' <summary>
    ''' Raises Case with code 241 and second argument 6.
    ''' </summary>
    Private Sub OnHelpCode241Click(ByVal sender As Object, ByVal e As System.EventArgs)

        RaiseEvent [Case](241, 6)
    End Sub

    ''' <summary>
    ''' The delegates below set the argument lists for this form's events. Handlers outside the form
    ''' must match these signatures.
    ''' </summary>
    Public Delegate Sub BusyActionHandler()
    Public Delegate Sub ClosingHandler()
    Public Delegate Sub FilterRecord(ByVal KeyCode As Short)
    ''' <summary>
    ''' Used by the Created event and carries the scroll bar's NewValue after conversion to Short.
    ''' </summary>
    Public Delegate Sub CreatedRecord(ByVal intScrollValue As Short)
    Public Delegate Sub ChangedHandler()
    Public Delegate Sub RefreshedHandler()
    ''' <summary>
    ''' Its parameter holds a row number from a label Tag, or -1 when raised by OnRowResetClick.
    ''' </summary>
    Public Delegate Sub FileRecord(ByVal intRowIndex As Short)
    Public Delegate Sub ResetHandler()
    ''' <summary>
    ''' Its column parameter takes one of 0, 1, 2, 3 or 10 from the cell handlers above, and its row
    ''' parameter takes the label's Tag.
    ''' </summary>
    Public Delegate Sub CellClickedHandler(ByVal intColIndex As Short, ByVal intRowIndex As Short)
    Public Delegate Sub ModifiedRecord(ByVal isProIIFile As Boolean)
    ''' <summary>
    ''' The first parameter takes 115 to 118, 162, 241 or 242 from the handlers above. The second is
    ''' always 6 in this form.
    ''' </summary>
    Public Delegate Sub CaseRecord(ByVal intCode As Short, _
                                   ByVal intHelpIndex As Short)
    Public Delegate Sub CancelHandler()
    Public Delegate Sub CompleteHandler()
    ''' <summary>
    ''' The parameter takes a button code from 2 to 10, positive or negative. btnProject is the
    ''' exception and only ever sends a positive 5.
    ''' </summary>
    Public Delegate Sub SavedHandler(ByVal intSortRuleID As Short)
    Public Delegate Sub CallSelectedHandler(ByVal intCallID As Short)
End Class
End Namespace
'End of File
