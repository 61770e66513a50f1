' Turns every user action on the quotes window into a raised event, so the handling logic lives
' wherever those events are subscribed and this form only reports what was clicked. A grid of
' labels shows 27 rows, numbered 0 to 26, in five columns. Each label's Tag holds its row number,
' and each column passes its own code: customer 0, revision 1, tower 2, case 3, file 10. A
' mouse-down on a cell raises SelectLine and then DisplaySelectionOptions, and then opens an
' options menu. A double-click raises LoadCase for that row. Four header buttons raise TopClick
' with a signed code that flips sign on each press.
Namespace OBDEFEN54
Partial Friend Class frmQuotesXL
	Inherits System.Windows.Forms.Form
	
	'EVROVEL-TOWER DOCUMENT DATABASE MANAGER ROUTINES
	
#Region "Windows Form Designer generated code "
	
	''' <summary>
	''' Gives one shared form instance. It is built on first use, and built again after the previous
	''' one has been disposed, so a closed window is never handed back.
	''' </summary>
	Public Shared Property DefInstance() As frmQuotesXL
		Get
			' The IsDisposed check matters because closing a form disposes it without clearing
			' this field. Without the check, the getter would return a dead form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag is True only while the constructor runs, and it is reset right after.
				' If the constructor throws, the reset is skipped and the flag stays True.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmQuotesXL()
				m_InitializingDefInstance = False
			End If
			' Assigning to the property name sets the getter's return value.
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmQuotesXL)
			' Setting the property to Nothing makes the next Get build a fresh form.
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	''' <summary>
	''' This and the next three handlers pass their action on with no arguments and keep no state of
	''' their own.
	''' </summary>
	Private Sub cmdChangeDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeDir.Click
		RaiseEvent ChangeDirectory()
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		RaiseEvent ExitObdeFen()
	End Sub
	
	
	Private Sub cmdNewQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewQuote.Click
		RaiseEvent EnterNewCase()
	End Sub
	
	
	''' <summary>
	''' Unlike the other handlers this one is Public, so outside code can call it directly to raise
	''' GetPreferences without a real menu click.
	''' </summary>
	Public Sub mnuPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreferences.Click
		RaiseEvent GetPreferences()
	End Sub
	
	
	''' <summary>
	''' LoadCase needs only the row, so a double-click on any column sends the same row number. A
	''' Tag that cannot be converted to Short throws here.
	''' </summary>
	Private Sub lblCase_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCase0.DoubleClick, lblCase1.DoubleClick, lblCase10.DoubleClick, lblCase11.DoubleClick, lblCase12.DoubleClick, lblCase13.DoubleClick, lblCase14.DoubleClick, lblCase15.DoubleClick, lblCase16.DoubleClick, lblCase17.DoubleClick, lblCase18.DoubleClick, lblCase19.DoubleClick, lblCase2.DoubleClick, lblCase20.DoubleClick, lblCase21.DoubleClick, lblCase22.DoubleClick, lblCase23.DoubleClick, lblCase24.DoubleClick, lblCase25.DoubleClick, lblCase26.DoubleClick, lblCase3.DoubleClick, lblCase4.DoubleClick, lblCase5.DoubleClick, lblCase6.DoubleClick, lblCase7.DoubleClick, lblCase8.DoubleClick, lblCase9.DoubleClick
		RaiseEvent LoadCase(CShort(CType(eventSender, Label).Tag))
	End Sub
	
	
	''' <summary>
	''' A left click on a label raises MouseDown first and then Click, so SelectLine reaches the
	''' subscriber twice with the same arguments. Handlers must therefore tolerate a repeated
	''' selection.
	''' </summary>
	Private Sub lblCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCase0.Click, lblCase1.Click, lblCase10.Click, lblCase11.Click, lblCase12.Click, lblCase13.Click, lblCase14.Click, lblCase15.Click, lblCase16.Click, lblCase17.Click, lblCase18.Click, lblCase19.Click, lblCase2.Click, lblCase20.Click, lblCase21.Click, lblCase22.Click, lblCase23.Click, lblCase24.Click, lblCase25.Click, lblCase26.Click, lblCase3.Click, lblCase4.Click, lblCase5.Click, lblCase6.Click, lblCase7.Click, lblCase8.Click, lblCase9.Click
		RaiseEvent SelectLine(3, CShort(CType(eventSender, Label).Tag))
	End Sub
	
	
	''' <summary>
	''' The order matters: the row is selected first, then the options for column 3 are prepared,
	''' and only then is a menu shown. That way the menu reflects the row just pressed.
	''' </summary>
	Private Sub lblCase_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCase0.MouseDown, lblCase1.MouseDown, lblCase10.MouseDown, lblCase11.MouseDown, lblCase12.MouseDown, lblCase13.MouseDown, lblCase14.MouseDown, lblCase15.MouseDown, lblCase16.MouseDown, lblCase17.MouseDown, lblCase18.MouseDown, lblCase19.MouseDown, lblCase2.MouseDown, lblCase20.MouseDown, lblCase21.MouseDown, lblCase22.MouseDown, lblCase23.MouseDown, lblCase24.MouseDown, lblCase25.MouseDown, lblCase26.MouseDown, lblCase3.MouseDown, lblCase4.MouseDown, lblCase5.MouseDown, lblCase6.MouseDown, lblCase7.MouseDown, lblCase8.MouseDown, lblCase9.MouseDown
		RaiseEvent SelectLine(3, CShort(CType(eventSender, Label).Tag))
		RaiseEvent DisplaySelectionOptions(3)
		' A left press shows the main options menu. Any other button, such as right or middle,
		' pops up the context menu instead.
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			mnuOptionMain.Visible = True
		Else
			' New Point() is (0,0) in the label's own coordinates, so the context menu opens at
			' the label's top-left corner rather than at the cursor.
			cmnuOption.Show(CType(eventSender, Control), New Point())
		End If
	End Sub
	
	''' <summary>
	''' A double-click in the file column loads the row the same way as a double-click in the case
	''' column.
	''' </summary>
	Private Sub lblFile_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblFile0.DoubleClick, lblFile1.DoubleClick, lblFile10.DoubleClick, lblFile11.DoubleClick, lblFile12.DoubleClick, lblFile13.DoubleClick, lblFile14.DoubleClick, lblFile15.DoubleClick, lblFile16.DoubleClick, lblFile17.DoubleClick, lblFile18.DoubleClick, lblFile19.DoubleClick, lblFile2.DoubleClick, lblFile20.DoubleClick, lblFile21.DoubleClick, lblFile22.DoubleClick, lblFile23.DoubleClick, lblFile24.DoubleClick, lblFile25.DoubleClick, lblFile26.DoubleClick, lblFile3.DoubleClick, lblFile4.DoubleClick, lblFile5.DoubleClick, lblFile6.DoubleClick, lblFile7.DoubleClick, lblFile8.DoubleClick, lblFile9.DoubleClick
		RaiseEvent LoadCase(CShort(CType(eventSender, Label).Tag))
	End Sub
	
	
	''' <summary>
	''' Code 10 for the file column is also the value btnFile sends to TopClick.
	''' </summary>
	Private Sub lblFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblFile0.Click, lblFile1.Click, lblFile10.Click, lblFile11.Click, lblFile12.Click, lblFile13.Click, lblFile14.Click, lblFile15.Click, lblFile16.Click, lblFile17.Click, lblFile18.Click, lblFile19.Click, lblFile2.Click, lblFile20.Click, lblFile21.Click, lblFile22.Click, lblFile23.Click, lblFile24.Click, lblFile25.Click, lblFile26.Click, lblFile3.Click, lblFile4.Click, lblFile5.Click, lblFile6.Click, lblFile7.Click, lblFile8.Click, lblFile9.Click
		RaiseEvent SelectLine(10, CShort(CType(eventSender, Label).Tag))
	End Sub
	
	''' <summary>
	''' This handler follows the same select, prepare, show order as the case column, using column
	''' code 10.
	''' </summary>
	Private Sub lblFile_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblFile0.MouseDown, lblFile1.MouseDown, lblFile10.MouseDown, lblFile11.MouseDown, lblFile12.MouseDown, lblFile13.MouseDown, lblFile14.MouseDown, lblFile15.MouseDown, lblFile16.MouseDown, lblFile17.MouseDown, lblFile18.MouseDown, lblFile19.MouseDown, lblFile2.MouseDown, lblFile20.MouseDown, lblFile21.MouseDown, lblFile22.MouseDown, lblFile23.MouseDown, lblFile24.MouseDown, lblFile25.MouseDown, lblFile26.MouseDown, lblFile3.MouseDown, lblFile4.MouseDown, lblFile5.MouseDown, lblFile6.MouseDown, lblFile7.MouseDown, lblFile8.MouseDown, lblFile9.MouseDown
		RaiseEvent SelectLine(10, CShort(CType(eventSender, Label).Tag))
		RaiseEvent DisplaySelectionOptions(10)
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			mnuOptionMain.Visible = True
		Else
			cmnuOption.Show(CType(eventSender, Control), New Point())
		End If
	End Sub
	
	
	''' <summary>
	''' A double-click in the revision column loads the same row as the other columns.
	''' </summary>
	Private Sub lblRevision_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRevision0.DoubleClick, lblRevision1.DoubleClick, lblRevision10.DoubleClick, lblRevision11.DoubleClick, lblRevision12.DoubleClick, lblRevision13.DoubleClick, lblRevision14.DoubleClick, lblRevision15.DoubleClick, lblRevision16.DoubleClick, lblRevision17.DoubleClick, lblRevision18.DoubleClick, lblRevision19.DoubleClick, lblRevision2.DoubleClick, lblRevision20.DoubleClick, lblRevision21.DoubleClick, lblRevision22.DoubleClick, lblRevision23.DoubleClick, lblRevision24.DoubleClick, lblRevision25.DoubleClick, lblRevision26.DoubleClick, lblRevision3.DoubleClick, lblRevision4.DoubleClick, lblRevision5.DoubleClick, lblRevision6.DoubleClick, lblRevision7.DoubleClick, lblRevision8.DoubleClick, lblRevision9.DoubleClick
		RaiseEvent LoadCase(CShort(CType(eventSender, Label).Tag))
	End Sub
	
	
	''' <summary>
	''' The revision column uses code 1.
	''' </summary>
	Private Sub lblRevision_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRevision0.Click, lblRevision1.Click, lblRevision10.Click, lblRevision11.Click, lblRevision12.Click, lblRevision13.Click, lblRevision14.Click, lblRevision15.Click, lblRevision16.Click, lblRevision17.Click, lblRevision18.Click, lblRevision19.Click, lblRevision2.Click, lblRevision20.Click, lblRevision21.Click, lblRevision22.Click, lblRevision23.Click, lblRevision24.Click, lblRevision25.Click, lblRevision26.Click, lblRevision3.Click, lblRevision4.Click, lblRevision5.Click, lblRevision6.Click, lblRevision7.Click, lblRevision8.Click, lblRevision9.Click
		RaiseEvent SelectLine(1, CShort(CType(eventSender, Label).Tag))
	End Sub
	
	''' <summary>
	''' The revision column's mouse-down path passes column code 1 to both events.
	''' </summary>
	Private Sub lblRevision_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblRevision0.MouseDown, lblRevision1.MouseDown, lblRevision10.MouseDown, lblRevision11.MouseDown, lblRevision12.MouseDown, lblRevision13.MouseDown, lblRevision14.MouseDown, lblRevision15.MouseDown, lblRevision16.MouseDown, lblRevision17.MouseDown, lblRevision18.MouseDown, lblRevision19.MouseDown, lblRevision2.MouseDown, lblRevision20.MouseDown, lblRevision21.MouseDown, lblRevision22.MouseDown, lblRevision23.MouseDown, lblRevision24.MouseDown, lblRevision25.MouseDown, lblRevision26.MouseDown, lblRevision3.MouseDown, lblRevision4.MouseDown, lblRevision5.MouseDown, lblRevision6.MouseDown, lblRevision7.MouseDown, lblRevision8.MouseDown, lblRevision9.MouseDown
		RaiseEvent SelectLine(1, CShort(CType(eventSender, Label).Tag))
		RaiseEvent DisplaySelectionOptions(1)
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			mnuOptionMain.Visible = True
		Else
			cmnuOption.Show(CType(eventSender, Control), New Point())
		End If
	End Sub
	
	''' <summary>
	''' A double-click in the tower column also loads by row.
	''' </summary>
	Private Sub lblTower_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblTower0.DoubleClick, lblTower1.DoubleClick, lblTower10.DoubleClick, lblTower11.DoubleClick, lblTower12.DoubleClick, lblTower13.DoubleClick, lblTower14.DoubleClick, lblTower15.DoubleClick, lblTower16.DoubleClick, lblTower17.DoubleClick, lblTower18.DoubleClick, lblTower19.DoubleClick, lblTower2.DoubleClick, lblTower20.DoubleClick, lblTower21.DoubleClick, lblTower22.DoubleClick, lblTower23.DoubleClick, lblTower24.DoubleClick, lblTower25.DoubleClick, lblTower26.DoubleClick, lblTower3.DoubleClick, lblTower4.DoubleClick, lblTower5.DoubleClick, lblTower6.DoubleClick, lblTower7.DoubleClick, lblTower8.DoubleClick, lblTower9.DoubleClick
		RaiseEvent LoadCase(CShort(CType(eventSender, Label).Tag))
	End Sub
	
	''' <summary>
	''' The tower column uses code 2. btnModified also sends 2 to TopClick, but that is a separate
	''' event.
	''' </summary>
	Private Sub lblTower_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblTower0.Click, lblTower1.Click, lblTower10.Click, lblTower11.Click, lblTower12.Click, lblTower13.Click, lblTower14.Click, lblTower15.Click, lblTower16.Click, lblTower17.Click, lblTower18.Click, lblTower19.Click, lblTower2.Click, lblTower20.Click, lblTower21.Click, lblTower22.Click, lblTower23.Click, lblTower24.Click, lblTower25.Click, lblTower26.Click, lblTower3.Click, lblTower4.Click, lblTower5.Click, lblTower6.Click, lblTower7.Click, lblTower8.Click, lblTower9.Click
		RaiseEvent SelectLine(2, CShort(CType(eventSender, Label).Tag))
	End Sub
	
	''' <summary>
	''' The tower column's mouse-down path passes column code 2 to both events.
	''' </summary>
	Private Sub lblTower_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTower0.MouseDown, lblTower1.MouseDown, lblTower10.MouseDown, lblTower11.MouseDown, lblTower12.MouseDown, lblTower13.MouseDown, lblTower14.MouseDown, lblTower15.MouseDown, lblTower16.MouseDown, lblTower17.MouseDown, lblTower18.MouseDown, lblTower19.MouseDown, lblTower2.MouseDown, lblTower20.MouseDown, lblTower21.MouseDown, lblTower22.MouseDown, lblTower23.MouseDown, lblTower24.MouseDown, lblTower25.MouseDown, lblTower26.MouseDown, lblTower3.MouseDown, lblTower4.MouseDown, lblTower5.MouseDown, lblTower6.MouseDown, lblTower7.MouseDown, lblTower8.MouseDown, lblTower9.MouseDown
		RaiseEvent SelectLine(2, CShort(CType(eventSender, Label).Tag))
		RaiseEvent DisplaySelectionOptions(2)
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			mnuOptionMain.Visible = True
		Else
			cmnuOption.Show(CType(eventSender, Control), New Point())
		End If
	End Sub
	
	
	''' <summary>
	''' A double-click in the customer column loads by row like the other four columns.
	''' </summary>
	Private Sub lblCustomer_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCustomer0.DoubleClick, lblCustomer1.DoubleClick, lblCustomer10.DoubleClick, lblCustomer11.DoubleClick, lblCustomer12.DoubleClick, lblCustomer13.DoubleClick, lblCustomer14.DoubleClick, lblCustomer15.DoubleClick, lblCustomer16.DoubleClick, lblCustomer17.DoubleClick, lblCustomer18.DoubleClick, lblCustomer19.DoubleClick, lblCustomer2.DoubleClick, lblCustomer20.DoubleClick, lblCustomer21.DoubleClick, lblCustomer22.DoubleClick, lblCustomer23.DoubleClick, lblCustomer24.DoubleClick, lblCustomer25.DoubleClick, lblCustomer26.DoubleClick, lblCustomer3.DoubleClick, lblCustomer4.DoubleClick, lblCustomer5.DoubleClick, lblCustomer6.DoubleClick, lblCustomer7.DoubleClick, lblCustomer8.DoubleClick, lblCustomer9.DoubleClick
		RaiseEvent LoadCase(CShort(CType(eventSender, Label).Tag))
	End Sub
	
	
	''' <summary>
	''' The customer column uses code 0. Because 0 has no negative, only the header codes carry a
	''' sign.
	''' </summary>
	Private Sub lblCustomer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCustomer0.Click, lblCustomer1.Click, lblCustomer10.Click, lblCustomer11.Click, lblCustomer12.Click, lblCustomer13.Click, lblCustomer14.Click, lblCustomer15.Click, lblCustomer16.Click, lblCustomer17.Click, lblCustomer18.Click, lblCustomer19.Click, lblCustomer2.Click, lblCustomer20.Click, lblCustomer21.Click, lblCustomer22.Click, lblCustomer23.Click, lblCustomer24.Click, lblCustomer25.Click, lblCustomer26.Click, lblCustomer3.Click, lblCustomer4.Click, lblCustomer5.Click, lblCustomer6.Click, lblCustomer7.Click, lblCustomer8.Click, lblCustomer9.Click
		RaiseEvent SelectLine(0, CShort(CType(eventSender, Label).Tag))
	End Sub
	
	''' <summary>
	''' The customer column's mouse-down path passes column code 0 to both events.
	''' </summary>
	Private Sub lblCustomer_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCustomer0.MouseDown, lblCustomer1.MouseDown, lblCustomer10.MouseDown, lblCustomer11.MouseDown, lblCustomer12.MouseDown, lblCustomer13.MouseDown, lblCustomer14.MouseDown, lblCustomer15.MouseDown, lblCustomer16.MouseDown, lblCustomer17.MouseDown, lblCustomer18.MouseDown, lblCustomer19.MouseDown, lblCustomer2.MouseDown, lblCustomer20.MouseDown, lblCustomer21.MouseDown, lblCustomer22.MouseDown, lblCustomer23.MouseDown, lblCustomer24.MouseDown, lblCustomer25.MouseDown, lblCustomer26.MouseDown, lblCustomer3.MouseDown, lblCustomer4.MouseDown, lblCustomer5.MouseDown, lblCustomer6.MouseDown, lblCustomer7.MouseDown, lblCustomer8.MouseDown, lblCustomer9.MouseDown
		RaiseEvent SelectLine(0, CShort(CType(eventSender, Label).Tag))
		RaiseEvent DisplaySelectionOptions(0)
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			mnuOptionMain.Visible = True
		Else
			cmnuOption.Show(CType(eventSender, Control), New Point())
		End If
	End Sub
	
	''' <summary>
	''' The form's own KeyDown reaches this handler while a child control has focus only if the
	''' form's KeyPreview is set.
	''' </summary>
	Private Sub frmtbQuote_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' KeyCode has the Shift, Ctrl and Alt bits removed, so modifier combinations arrive as the
		' bare key. For example, Ctrl+A is sent as the code for A.
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent KeyAction(KeyCode)
	End Sub
	
	
	''' <summary>
	''' The Tag records the last direction sent. "1" means 3 was sent last, so this press sends -3.
	''' Any other Tag, including an unset one, sends 3. Three presses from the start give 3, -3, 3.
	''' </summary>
	Private Sub btnCreated_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCreated.Click
		Dim Index As Short
		If (btnCreated.Tag = "1") Then
			Index = -3
			' The event is raised before the Tag flips. If a subscriber throws, the Tag keeps its
			' old value and the next press repeats the same direction.
			RaiseEvent TopClick(Index)
			btnCreated.Tag = "0"
		Else
			Index = 3
			RaiseEvent TopClick(Index)
			btnCreated.Tag = "1"
		End If
	End Sub
	
	''' <summary>
	''' This button toggles between 2 and -2 using its own Tag. Its state is independent of the
	''' other header buttons, so pressing Created does not reset it.
	''' </summary>
	Private Sub btnModified_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnModified.Click
		Dim Index As Short
		If (btnModified.Tag = "1") Then
			Index = -2
			RaiseEvent TopClick(Index)
			btnModified.Tag = "0"
		Else
			Index = 2
			RaiseEvent TopClick(Index)
			btnModified.Tag = "1"
		End If
	End Sub
	
	''' <summary>
	''' This button toggles between 10 and -10. It uses the same code as the file column.
	''' </summary>
	Private Sub btnFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFile.Click
		Dim Index As Short
		If (btnFile.Tag = "1") Then
			Index = -10
			RaiseEvent TopClick(Index)
			btnFile.Tag = "0"
		Else
			Index = 10
			RaiseEvent TopClick(Index)
			btnFile.Tag = "1"
		End If
	End Sub
	
	''' <summary>
	''' This button toggles between 4 and -4. As with the other header buttons, the first press
	''' sends the positive value unless its Tag already holds "1".
	''' </summary>
	Private Sub btnBy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBy.Click
		Dim Index As Short
		If (btnBy.Tag = "1") Then
			Index = -4
			RaiseEvent TopClick(Index)
			btnBy.Tag = "0"
		Else
			Index = 4
			RaiseEvent TopClick(Index)
			btnBy.Tag = "1"
		End If
	End Sub
End Class
End Namespace
