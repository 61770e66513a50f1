' Turns user actions on the revision grid into events for a listener, so the form holds no grid
' data or decision logic of its own. There are five columns of 27 labels each: customer, revision,
' tower, case and file. Each column has one shared handler per mouse action, which reads the row
' from the label's Tag and pairs it with a fixed column index. The header buttons store their sort
' direction in their own Tag and flip it on every click. Menu, key, scroll and close handlers pass
' fixed codes or converted values through the declared delegates, and the cursor and menu
' visibility are the only other state they touch.
Namespace App.RevisionViewer
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
        ''' <summary>
        ''' Raised both by OnFormClosing and by OnCloseClick, so a listener cannot tell which path
        ''' closed the form.
        ''' </summary>
        Public Event CloseRequested As CloseHandler
        ''' <summary>
        ''' Carries a sort rule ID. The toggling header buttons send the ID and its negation on
        ''' alternate clicks, while the project button always sends 5.
        ''' </summary>
        Public Event SectionModel As RefreshedHandler
        ''' <summary>
        ''' The first argument is a code and the second a help index. Every raise shown here passes
        ''' 6 as the help index.
        ''' </summary>
        Public Event CustomerModelRequested As CustomerModel
        ''' <summary>
        ''' Receives the row of a double-clicked label in any of the five columns, or -1 from
        ''' OnRowSelectCleared. The column is not passed, so all five columns look the same to the
        ''' listener.
        ''' </summary>
        Public Event FileModelRequested As FileModel
        Public Event ActionRequested As ActionHandler
        ''' <summary>
        ''' The column index comes first and the row second. The columns are 0 customer, 1 revision,
        ''' 2 tower, 3 case and 10 file.
        ''' </summary>
        Public Event CellSelected As CellSelectHandler
        Public Event CaseModelRequested As CaseModel
        Public Event CreatedModelRequested As CreatedModel
        ''' <summary>
        ''' Receives only the column index. Each MouseDown handler raises it right after
        ''' CellSelected for the same column.
        ''' </summary>
        Public Event CallRequested As CallHandler
        ''' <summary>
        ''' Raised only from RunWorkWithWaitCursor, so handlers run while the wait cursor is shown.
        ''' </summary>
        Public Event SimulationModel As ScrolledHandler
        ''' <summary>
        ''' Receives the pressed key from OnKeyDown, converted to Short.
        ''' </summary>
        Public Event ExportModel As KeyCodeHandler
        Public Event ActivateRequested As ActivateHandler

        ''' <summary>
        ''' Every numeric parameter in these delegates is Short, so callers must convert control
        ''' values such as Tag, scroll position or key code with CShort first; a value outside
        ''' -32768..32767 throws OverflowException before the event is raised.
        ''' </summary>
        Public Delegate Sub CustomerModel(ByVal intCode As Short, ByVal intHelpIndex As Short)
        Public Delegate Sub ActivateHandler()
        Public Delegate Sub CaseModel()
        Public Delegate Sub ResizedHandler(ByVal intScrollValue As Short)
        Public Delegate Sub CellSelectHandler(ByVal intColIndex As Short, ByVal intRowIndex As Short)
        Public Delegate Sub ScrolledHandler()
        Public Delegate Sub CallHandler(ByVal intCallID As Short)
        Public Delegate Sub ClosedHandler()
        Public Delegate Sub ActionHandler()
        Public Delegate Sub ExitHandler()
        Public Delegate Sub CloseHandler()
        Public Delegate Sub CreatedModel(ByVal isProIIFile As Boolean)
        Public Delegate Sub FileModel(ByVal intRowIndex As Short)
        Public Delegate Sub RefreshedHandler(ByVal intSortRuleID As Short)
        Public Delegate Sub KeyCodeHandler(ByVal KeyCode As Short)
#End Region

#Region "Events To Form"

        ''' <summary>
        ''' Raises the same event as OnActionButtonClick, so the button and that second source are
        ''' indistinguishable downstream.
        ''' </summary>
        Private Sub OnActionClick(ByVal o As Object, ByVal s As System.EventArgs) Handles cmdNewQuote.Click
            RaiseEvent ActionRequested()
        End Sub

        ''' <summary>
        ''' It is Public and has no Handles clause, so it runs only where it is attached with
        ''' AddHandler or called directly.
        ''' </summary>
        Public Sub OnActivated(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent ActivateRequested()
        End Sub

        ''' <summary>
        ''' WinForms raises MouseDown and Click before DoubleClick, so by the time this runs the
        ''' listener has already received CellSelected and CallRequested for the same case label.
        ''' </summary>
        Private Sub OnRowLabelPick1(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblCase0.DoubleClick, lblCase1.DoubleClick, lblCase2.DoubleClick, lblCase3.DoubleClick, lblCase4.DoubleClick, _
            lblCase5.DoubleClick, lblCase6.DoubleClick, lblCase7.DoubleClick, lblCase8.DoubleClick, lblCase9.DoubleClick, _
            lblCase10.DoubleClick, lblCase11.DoubleClick, lblCase12.DoubleClick, lblCase13.DoubleClick, lblCase14.DoubleClick, _
            lblCase15.DoubleClick, lblCase16.DoubleClick, lblCase17.DoubleClick, lblCase18.DoubleClick, lblCase19.DoubleClick, _
            lblCase20.DoubleClick, lblCase21.DoubleClick, lblCase22.DoubleClick, lblCase23.DoubleClick, lblCase24.DoubleClick, _
            lblCase25.DoubleClick, lblCase26.DoubleClick
            ' The sender must be a Label and its Tag must convert to Short; otherwise CType or
            ' CShort throws before the event is raised.
            RaiseEvent FileModelRequested(CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Reports the selected case cell as column 3. For a mouse click, OnMenuItem3MouseUp has
        ''' already raised the same CellSelected during MouseDown, so the listener gets it twice.
        ''' </summary>
        Private Sub OnMenuItem3Click(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblCase0.Click, lblCase1.Click, lblCase2.Click, lblCase3.Click, lblCase4.Click, _
            lblCase5.Click, lblCase6.Click, lblCase7.Click, lblCase8.Click, lblCase9.Click, _
            lblCase10.Click, lblCase11.Click, lblCase12.Click, lblCase13.Click, lblCase14.Click, _
            lblCase15.Click, lblCase16.Click, lblCase17.Click, lblCase18.Click, lblCase19.Click, _
            lblCase20.Click, lblCase21.Click, lblCase22.Click, lblCase23.Click, lblCase24.Click, _
            lblCase25.Click, lblCase26.Click
            RaiseEvent CellSelected(3, CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Runs on MouseDown for every case label. It reports the cell and the column, then opens a
        ''' menu: a left press reveals the click menu item and any other button pops up the context
        ''' menu.
        ''' </summary>
        Private Sub OnMenuItem3MouseUp(ByVal o As Object, ByVal s As System.Windows.Forms.MouseEventArgs) Handles _
            lblCase0.MouseDown, lblCase1.MouseDown, lblCase2.MouseDown, lblCase4.MouseDown, _
            lblCase5.MouseDown, lblCase6.MouseDown, lblCase7.MouseDown, lblCase8.MouseDown, lblCase9.MouseDown, _
            lblCase10.MouseDown, lblCase11.MouseDown, lblCase12.MouseDown, lblCase13.MouseDown, lblCase14.MouseDown, _
            lblCase15.MouseDown, lblCase16.MouseDown, lblCase17.MouseDown, lblCase18.MouseDown, lblCase19.MouseDown, _
            lblCase20.MouseDown, lblCase21.MouseDown, lblCase22.MouseDown, lblCase23.MouseDown, lblCase24.MouseDown, _
            lblCase25.MouseDown, lblCase26.MouseDown, lblCase3.MouseDown
            ' The row is the label's Tag. For example, a label whose Tag holds 5 produces
            ' CellSelected(3, 5), followed by CallRequested(3).
            RaiseEvent CellSelected(3, CShort(CType(o, Label).Tag))
            RaiseEvent CallRequested(3)
            ' Only the left button takes this branch; right, middle and extra buttons all fall
            ' through to the context menu.
            If s.Button = MouseButtons.Left Then
                GetClickMenuItem().Visible = True
            Else
                ' Point.Empty puts the menu's corner at the top-left of the pressed label rather
                ' than at the mouse position.
                GetContextMenu().Show(CType(o, Control), Point.Empty)
            End If
        End Sub

        ''' <summary>
        ''' The file column's double-click sends only the row, exactly as the other four columns do.
        ''' </summary>
        Private Sub OnRowLabelPick2(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblFile0.DoubleClick, lblFile2.DoubleClick, lblFile3.DoubleClick, lblFile4.DoubleClick, _
            lblFile5.DoubleClick, lblFile6.DoubleClick, lblFile7.DoubleClick, lblFile8.DoubleClick, lblFile9.DoubleClick, _
            lblFile10.DoubleClick, lblFile11.DoubleClick, lblFile12.DoubleClick, lblFile13.DoubleClick, lblFile14.DoubleClick, _
            lblFile15.DoubleClick, lblFile16.DoubleClick, lblFile17.DoubleClick, lblFile18.DoubleClick, lblFile19.DoubleClick, _
            lblFile20.DoubleClick, lblFile21.DoubleClick, lblFile22.DoubleClick, lblFile23.DoubleClick, lblFile24.DoubleClick, _
            lblFile25.DoubleClick, lblFile26.DoubleClick, lblFile1.DoubleClick
            RaiseEvent FileModelRequested(CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Reports the file column as 10, not 4, so listeners that index columns must accept that
        ''' gap.
        ''' </summary>
        Private Sub OnMenuItem10Click(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblFile0.Click, lblFile2.Click, lblFile3.Click, lblFile4.Click, _
            lblFile5.Click, lblFile6.Click, lblFile7.Click, lblFile8.Click, lblFile9.Click, _
            lblFile10.Click, lblFile11.Click, lblFile12.Click, lblFile13.Click, lblFile14.Click, _
            lblFile15.Click, lblFile16.Click, lblFile17.Click, lblFile18.Click, lblFile19.Click, _
            lblFile20.Click, lblFile21.Click, lblFile22.Click, lblFile23.Click, lblFile24.Click, _
            lblFile25.Click, lblFile26.Click, lblFile1.Click
            RaiseEvent CellSelected(10, CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Same sequence as the case column, with 10 as the column sent to both CellSelected and
        ''' CallRequested.
        ''' </summary>
        Private Sub OnMenuItem10MouseUp(ByVal o As Object, ByVal s As System.Windows.Forms.MouseEventArgs) Handles _
            lblFile0.MouseDown, lblFile2.MouseDown, lblFile4.MouseDown, _
            lblFile5.MouseDown, lblFile6.MouseDown, lblFile7.MouseDown, lblFile8.MouseDown, lblFile9.MouseDown, _
            lblFile10.MouseDown, lblFile11.MouseDown, lblFile12.MouseDown, lblFile13.MouseDown, lblFile14.MouseDown, _
            lblFile15.MouseDown, lblFile16.MouseDown, lblFile17.MouseDown, lblFile18.MouseDown, lblFile19.MouseDown, _
            lblFile20.MouseDown, lblFile21.MouseDown, lblFile22.MouseDown, lblFile23.MouseDown, lblFile24.MouseDown, _
            lblFile25.MouseDown, lblFile26.MouseDown, lblFile1.MouseDown, lblFile3.MouseDown
            RaiseEvent CellSelected(10, CShort(CType(o, Label).Tag))
            RaiseEvent CallRequested(10)
            If s.Button = MouseButtons.Left Then
                GetClickMenuItem().Visible = True
            Else
                GetContextMenu().Show(CType(o, Control), Point.Empty)
            End If
        End Sub

        ''' <summary>
        ''' The revision column's double-click, likewise without a column index.
        ''' </summary>
        Private Sub OnRowLabelPick3(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblRevision0.DoubleClick, lblRevision1.DoubleClick, lblRevision2.DoubleClick, lblRevision3.DoubleClick, lblRevision4.DoubleClick, _
            lblRevision5.DoubleClick, lblRevision6.DoubleClick, lblRevision7.DoubleClick, lblRevision8.DoubleClick, lblRevision9.DoubleClick, _
            lblRevision10.DoubleClick, lblRevision11.DoubleClick, lblRevision12.DoubleClick, lblRevision13.DoubleClick, lblRevision14.DoubleClick, _
            lblRevision15.DoubleClick, lblRevision16.DoubleClick, lblRevision17.DoubleClick, lblRevision18.DoubleClick, lblRevision19.DoubleClick, _
            lblRevision20.DoubleClick, lblRevision21.DoubleClick, lblRevision22.DoubleClick, lblRevision23.DoubleClick, lblRevision24.DoubleClick, _
            lblRevision25.DoubleClick, lblRevision26.DoubleClick
            RaiseEvent FileModelRequested(CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Reports the selected revision cell as column 1.
        ''' </summary>
        Private Sub OnMenuItem1Click(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblRevision0.Click, lblRevision1.Click, lblRevision2.Click, lblRevision3.Click, lblRevision4.Click, _
            lblRevision5.Click, lblRevision6.Click, lblRevision7.Click, lblRevision8.Click, lblRevision9.Click, _
            lblRevision10.Click, lblRevision11.Click, lblRevision12.Click, lblRevision13.Click, lblRevision14.Click, _
            lblRevision15.Click, lblRevision16.Click, lblRevision17.Click, lblRevision18.Click, lblRevision19.Click, _
            lblRevision20.Click, lblRevision21.Click, lblRevision22.Click, lblRevision23.Click, lblRevision24.Click, _
            lblRevision25.Click, lblRevision26.Click
            RaiseEvent CellSelected(1, CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Same sequence as the case column, using column 1.
        ''' </summary>
        Private Sub OnMenuItem1MouseUp(ByVal o As Object, ByVal s As System.Windows.Forms.MouseEventArgs) Handles _
            lblRevision0.MouseDown, lblRevision1.MouseDown, lblRevision2.MouseDown, lblRevision4.MouseDown, _
            lblRevision5.MouseDown, lblRevision6.MouseDown, lblRevision7.MouseDown, lblRevision8.MouseDown, lblRevision9.MouseDown, _
            lblRevision10.MouseDown, lblRevision11.MouseDown, lblRevision12.MouseDown, lblRevision13.MouseDown, lblRevision14.MouseDown, _
            lblRevision15.MouseDown, lblRevision16.MouseDown, lblRevision17.MouseDown, lblRevision18.MouseDown, lblRevision19.MouseDown, _
            lblRevision20.MouseDown, lblRevision21.MouseDown, lblRevision22.MouseDown, lblRevision23.MouseDown, lblRevision24.MouseDown, _
            lblRevision25.MouseDown, lblRevision26.MouseDown, lblRevision3.MouseDown
            RaiseEvent CellSelected(1, CShort(CType(o, Label).Tag))
            RaiseEvent CallRequested(1)
            If s.Button = MouseButtons.Left Then
                GetClickMenuItem().Visible = True
            Else
                GetContextMenu().Show(CType(o, Control), Point.Empty)
            End If
        End Sub

        ''' <summary>
        ''' The tower column's double-click, likewise without a column index.
        ''' </summary>
        Private Sub OnRowLabelPick4(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblTower0.DoubleClick, lblTower1.DoubleClick, lblTower2.DoubleClick, lblTower3.DoubleClick, lblTower4.DoubleClick, _
            lblTower5.DoubleClick, lblTower6.DoubleClick, lblTower7.DoubleClick, lblTower8.DoubleClick, lblTower9.DoubleClick, _
            lblTower10.DoubleClick, lblTower11.DoubleClick, lblTower12.DoubleClick, lblTower13.DoubleClick, lblTower14.DoubleClick, _
            lblTower15.DoubleClick, lblTower16.DoubleClick, lblTower17.DoubleClick, lblTower18.DoubleClick, lblTower19.DoubleClick, _
            lblTower20.DoubleClick, lblTower21.DoubleClick, lblTower22.DoubleClick, lblTower23.DoubleClick, lblTower24.DoubleClick, _
            lblTower25.DoubleClick, lblTower26.DoubleClick
            RaiseEvent FileModelRequested(CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Reports the selected tower cell as column 2.
        ''' </summary>
        Private Sub OnMenuItem2Click(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblTower0.Click, lblTower1.Click, lblTower2.Click, lblTower3.Click, lblTower4.Click, _
            lblTower5.Click, lblTower6.Click, lblTower7.Click, lblTower8.Click, lblTower9.Click, _
            lblTower10.Click, lblTower11.Click, lblTower12.Click, lblTower13.Click, lblTower14.Click, _
            lblTower15.Click, lblTower16.Click, lblTower17.Click, lblTower18.Click, lblTower19.Click, _
            lblTower20.Click, lblTower21.Click, lblTower22.Click, lblTower23.Click, lblTower24.Click, _
            lblTower25.Click, lblTower26.Click
            RaiseEvent CellSelected(2, CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Same sequence as the case column, using column 2.
        ''' </summary>
        Private Sub OnMenuItem2MouseUp(ByVal o As Object, ByVal s As System.Windows.Forms.MouseEventArgs) Handles _
            lblTower0.MouseDown, lblTower1.MouseDown, lblTower2.MouseDown, lblTower4.MouseDown, _
            lblTower5.MouseDown, lblTower6.MouseDown, lblTower7.MouseDown, lblTower8.MouseDown, lblTower9.MouseDown, _
            lblTower10.MouseDown, lblTower11.MouseDown, lblTower12.MouseDown, lblTower13.MouseDown, lblTower14.MouseDown, _
            lblTower15.MouseDown, lblTower16.MouseDown, lblTower17.MouseDown, lblTower18.MouseDown, lblTower19.MouseDown, _
            lblTower20.MouseDown, lblTower21.MouseDown, lblTower22.MouseDown, lblTower23.MouseDown, lblTower24.MouseDown, _
            lblTower25.MouseDown, lblTower26.MouseDown, lblTower3.MouseDown
            RaiseEvent CellSelected(2, CShort(CType(o, Label).Tag))
            RaiseEvent CallRequested(2)
            If s.Button = MouseButtons.Left Then
                GetClickMenuItem().Visible = True
            Else
                GetContextMenu().Show(CType(o, Control), Point.Empty)
            End If
        End Sub

        ''' <summary>
        ''' The customer column's double-click, likewise without a column index.
        ''' </summary>
        Private Sub OnRowLabelPick5(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblCustomer0.DoubleClick, lblCustomer1.DoubleClick, lblCustomer2.DoubleClick, lblCustomer3.DoubleClick, lblCustomer4.DoubleClick, _
            lblCustomer5.DoubleClick, lblCustomer6.DoubleClick, lblCustomer7.DoubleClick, lblCustomer8.DoubleClick, lblCustomer9.DoubleClick, _
            lblCustomer10.DoubleClick, lblCustomer11.DoubleClick, lblCustomer12.DoubleClick, lblCustomer13.DoubleClick, lblCustomer14.DoubleClick, _
            lblCustomer15.DoubleClick, lblCustomer16.DoubleClick, lblCustomer17.DoubleClick, lblCustomer18.DoubleClick, lblCustomer19.DoubleClick, _
            lblCustomer20.DoubleClick, lblCustomer21.DoubleClick, lblCustomer22.DoubleClick, lblCustomer23.DoubleClick, lblCustomer24.DoubleClick, _
            lblCustomer25.DoubleClick, lblCustomer26.DoubleClick
            RaiseEvent FileModelRequested(CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Reports the selected customer cell as column 0.
        ''' </summary>
        Private Sub OnMenuItem0Click(ByVal o As Object, ByVal s As System.EventArgs) Handles _
            lblCustomer0.Click, lblCustomer1.Click, lblCustomer2.Click, lblCustomer3.Click, lblCustomer4.Click, _
            lblCustomer5.Click, lblCustomer6.Click, lblCustomer7.Click, lblCustomer8.Click, lblCustomer9.Click, _
            lblCustomer10.Click, lblCustomer11.Click, lblCustomer12.Click, lblCustomer13.Click, lblCustomer14.Click, _
            lblCustomer15.Click, lblCustomer16.Click, lblCustomer17.Click, lblCustomer18.Click, lblCustomer19.Click, _
            lblCustomer20.Click, lblCustomer21.Click, lblCustomer22.Click, lblCustomer23.Click, lblCustomer24.Click, _
            lblCustomer25.Click, lblCustomer26.Click
            RaiseEvent CellSelected(0, CShort(CType(o, Label).Tag))
        End Sub

        ''' <summary>
        ''' Same sequence as the case column, using column 0.
        ''' </summary>
        Private Sub OnMenuItem0MouseUp(ByVal o As Object, ByVal s As System.Windows.Forms.MouseEventArgs) Handles _
            lblCustomer0.MouseDown, lblCustomer1.MouseDown, lblCustomer2.MouseDown, lblCustomer4.MouseDown, _
            lblCustomer5.MouseDown, lblCustomer6.MouseDown, lblCustomer7.MouseDown, lblCustomer8.MouseDown, lblCustomer9.MouseDown, _
            lblCustomer10.MouseDown, lblCustomer11.MouseDown, lblCustomer12.MouseDown, lblCustomer13.MouseDown, lblCustomer14.MouseDown, _
            lblCustomer15.MouseDown, lblCustomer16.MouseDown, lblCustomer17.MouseDown, lblCustomer18.MouseDown, lblCustomer19.MouseDown, _
            lblCustomer20.MouseDown, lblCustomer21.MouseDown, lblCustomer22.MouseDown, lblCustomer23.MouseDown, lblCustomer24.MouseDown, _
            lblCustomer25.MouseDown, lblCustomer26.MouseDown, lblCustomer3.MouseDown
            RaiseEvent CellSelected(0, CShort(CType(o, Label).Tag))
            RaiseEvent CallRequested(0)
            If s.Button = MouseButtons.Left Then
                GetClickMenuItem().Visible = True
            Else
                GetContextMenu().Show(CType(o, Control), Point.Empty)
            End If
        End Sub

        ''' <summary>
        ''' The button's Tag holds one of two resource strings and flips on every click. For
        ''' example, with any Tag other than string 7494, the first click raises SectionModel(3) and
        ''' sets Tag to 7494; the next raises -3 and sets 7548; the third raises 3 again.
        ''' </summary>
        Private Sub OnCreatedToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnCreated.Click
            ' The Tag is an Object compared with a String using =, which is a late-bound string
            ' comparison. Any Tag value other than string 7494 takes the Else branch.
            If btnCreated.Tag = StringTable.ResourceStrings.GetString(7494) Then
                ' The event is raised before the Tag changes, so a listener that reads
                ' btnCreated.Tag still sees the old direction.
                RaiseEvent SectionModel(-3)
                btnCreated.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(3)
                btnCreated.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' Same toggle as OnCreatedToggle, using rule 2 and its negation.
        ''' </summary>
        Private Sub OnModifiedToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnModified.Click
            If btnModified.Tag = StringTable.ResourceStrings.GetString(7494) Then
                RaiseEvent SectionModel(-2)
                btnModified.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(2)
                btnModified.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' Same toggle, using rule 10 and its negation.
        ''' </summary>
        Private Sub OnFileToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnFile.Click
            If btnFile.Tag = StringTable.ResourceStrings.GetString(7494) Then
                RaiseEvent SectionModel(-10)
                btnFile.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(10)
                btnFile.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' Same toggle, using rule 4 and its negation.
        ''' </summary>
        Private Sub OnByToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnBy.Click
            If btnBy.Tag = StringTable.ResourceStrings.GetString(7494) Then
                RaiseEvent SectionModel(-4)
                btnBy.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(4)
                btnBy.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' This button has no Tag toggle, so every click sends rule 5 with no negative form.
        ''' </summary>
        Private Sub OnSortRule5Click(ByVal o As Object, ByVal s As System.EventArgs) Handles btnProject.Click
            RaiseEvent SectionModel(5)
        End Sub

        ''' <summary>
        ''' Same toggle, using rule 8 and its negation.
        ''' </summary>
        Private Sub OnTowerToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnTower.Click
            If btnTower.Tag = StringTable.ResourceStrings.GetString(7494) Then
                RaiseEvent SectionModel(-8)
                btnTower.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(8)
                btnTower.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' Same toggle, using rule 9 and its negation. The case column's selection index is 3, so
        ''' the sort ID and the column index differ.
        ''' </summary>
        Private Sub OnCaseToggle(ByVal o As Object, ByVal s As System.EventArgs) Handles btnCase.Click
            If btnCase.Tag = StringTable.ResourceStrings.GetString(7494) Then
                RaiseEvent SectionModel(-9)
                btnCase.Tag = StringTable.ResourceStrings.GetString(7548)
            Else
                RaiseEvent SectionModel(9)
                btnCase.Tag = StringTable.ResourceStrings.GetString(7494)
            End If
        End Sub

        ''' <summary>
        ''' Public and not bound by a Handles clause. Because RaiseEvent runs every handler
        ''' synchronously, the wait cursor stays up until all SimulationModel listeners return.
        ''' </summary>
        Public Sub RunWorkWithWaitCursor(ByVal o As Object, ByVal s As System.EventArgs)
            Me.Cursor = Cursors.WaitCursor
            RaiseEvent SimulationModel()
            Me.Cursor = Cursors.Default
        End Sub

        ''' <summary>
        ''' The help handlers differ only in the code they send: 115 through 118 here and 162, 241
        ''' and 242 further down. All of them pass 6 as the help index.
        ''' </summary>
        Private Sub OnHelpCode115(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(115, 6)
        End Sub

        Private Sub OnHelpCode116(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(116, 6)
        End Sub

        Private Sub OnHelpCode117(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(117, 6)
        End Sub

        Private Sub OnHelpCode118(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(118, 6)
        End Sub

#End Region

#Region "Top"
        ''' <summary>
        ''' Ignores every scroll step except the final one, so dragging the thumb across many
        ''' positions produces a single notification.
        ''' </summary>
        Private Sub OnScrolled(ByVal o As Object, ByVal s As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
            Select Case s.Type
                Case ScrollEventType.EndScroll
                    ' NewValue is an Integer, and CShort throws if the scrollbar's range allows
                    ' values beyond Short.
                    RaiseEvent Scrolled(CShort(s.NewValue))
                ' Scroll types such as ThumbTrack and SmallIncrement land here and do nothing.
                Case Else
            End Select
        End Sub

        ''' <summary>
        ''' Runs on MouseEnter of the scrollbar, not on a click, so the reset happens each time the
        ''' pointer moves over VScroll1.
        ''' </summary>
        Private Sub OnInfoMenuClick(ByVal o As Object, ByVal s As System.EventArgs) Handles VScroll1.MouseEnter
            App.Shell.AppGlobals.ResetScrolling()
        End Sub
#End Region

#Region "Left"
        Private Sub OnKeyDown(ByVal o As Object, ByVal s As System.Windows.Forms.KeyEventArgs)
            ' KeyCode excludes the Shift, Ctrl and Alt bits of KeyData, so the value fits in Short
            ' and a listener cannot tell Ctrl+X from X.
            Dim keyCode As Short = CShort(s.KeyCode)
            RaiseEvent ExportModel(keyCode)
        End Sub
#End Region

#Region "Top expand"
        ''' <summary>
        ''' The CancelEventArgs is not passed on and Cancel is never set, so listeners of
        ''' CloseRequested cannot stop the close through this handler.
        ''' </summary>
        Private Sub OnFormClosing(ByVal o As Object, ByVal s As System.ComponentModel.CancelEventArgs)
            RaiseEvent CloseRequested()
        End Sub

        ''' <summary>
        ''' Gives a second source for ActionRequested alongside the cmdNewQuote button.
        ''' </summary>
        Private Sub OnActionButtonClick(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent ActionRequested()
        End Sub

        Private Sub OnCloseClick(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CloseRequested()
        End Sub
#End Region

#Region "Empty frames"
        ''' <summary>
        ''' Anchors the shared context menu at the top-left corner of txtOptions, the same menu the
        ''' grid labels open on a non-left press.
        ''' </summary>
        Private Sub OnOptionsMenuClick(ByVal o As Object, ByVal s As System.EventArgs)
            GetContextMenu().Show(txtOptions, Point.Empty)
        End Sub

        ''' <summary>
        ''' Sends -1 in place of a label's row, through the same event the double-click handlers
        ''' use.
        ''' </summary>
        Private Sub OnRowSelectCleared(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent FileModelRequested(-1)
        End Sub

        Private Sub OnCaseModelClick(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CaseModelRequested()
        End Sub

        ''' <summary>
        ''' OnProModeOn and OnProModeOff share one event and differ only in the Boolean, True here
        ''' and False below.
        ''' </summary>
        Private Sub OnProModeOn(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CreatedModelRequested(True)
        End Sub

        Private Sub OnProModeOff(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CreatedModelRequested(False)
        End Sub

        ''' <summary>
        ''' Same pattern as the earlier help handlers, with code 162.
        ''' </summary>
        Private Sub OnHelpCode162(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(162, 6)
        End Sub

        Private Sub OnHelpCode242(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(242, 6)
        End Sub

        Private Sub OnHelpCode241(ByVal o As Object, ByVal s As System.EventArgs)
            RaiseEvent CustomerModelRequested(241, 6)
        End Sub
#End Region

    End Class
End Namespace
