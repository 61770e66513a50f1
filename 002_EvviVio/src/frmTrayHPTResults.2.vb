' Relays this results window's user actions to whoever handles its events, as numeric codes, and
' does almost no work of its own. Menu items, title-bar buttons and the five sets of indexed text
' boxes each raise an event whose arguments say what happened. For text boxes, the sender's Tag
' gives the index. A lazily created shared instance gives callers one window to reuse. The warning
' panel is the only state changed locally: it is shown and titled per button and hidden by its
' close button.
Option Strict Off
Option Explicit On

Imports WelmeLorReport
Partial Public Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form

    Public Shared Property DefInstance() As frmTrayHPTResults
        Get
            ' A disposed form cannot be shown again, so a closed window is replaced as well as a
            ' missing one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is true only while the constructor runs here, so code that checks it
                ' can tell this creation apart from a plain New.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayHPTResults
                m_InitializingDefInstance = False
            End If

            Return m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmTrayHPTResults)
            ' Assigning Nothing makes the next Get build a fresh form; the old instance is not
            ' disposed here.
            m_vb6FormDefInstance = value
        End Set
    End Property

#Region "Events"

#End Region

#Region "Menu Events"
	Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
		RaiseEvent MenuClick(18, "")
	End Sub

	Private Sub mnuPreviewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
		' Preview and print differ only in the Boolean; both pass code 27 and the shared report
		' document.
		RaiseEvent ActivateReport(27, True, rptDocumentClass.reportDoc)
	End Sub

	Private Sub mnuPrintResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click
		RaiseEvent ActivateReport(27, False, rptDocumentClass.reportDoc)
	End Sub

	Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
		' Hiding before raising lets the tray design window take over without this form staying on
		' top.
		Me.Hide()
		RaiseEvent ActivateTrays()
	End Sub

	Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub

	Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
		' Unlike the other window items, this raises CloseApplication, passing False.
		RaiseEvent CloseApplication(False)
	End Sub
#End Region

#Region "Tray Spec - Text Control Events"
	Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter, txtZoneName0.Enter

		Dim textBoxBeingEdited As System.Windows.Forms.TextBox = CType(eventSender, System.Windows.Forms.TextBox)

		' Tag must hold a number; CShort throws InvalidCastException on a non-numeric Tag.
		RaiseEvent SetCursor(CShort(textBoxBeingEdited.Tag))
	End Sub

	Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown, txtZoneName0.KeyDown

        ' KeyCode excludes modifier bits, so its value fits in a Short.
        Dim KeyCode As Short = eventArgs.KeyCode

		' ZoneName
		RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress, txtZoneName0.KeyPress

        ' Asc gives the character code for the current code page, e.g. typing "A" gives 65.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' ZoneName
		RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

	''' <summary>
	''' The first argument tells the event kind (73 KeyDown, 72 KeyPress, 71 Leave) and the second
	''' the field (1 zone name); Leave passes 0 since no key is involved.
	''' </summary>
	Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave, txtZoneName0.Leave
        ' ZoneName
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)

	End Sub


	Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter, txtDescription0.Enter

		Dim textBoxBeingEdited As System.Windows.Forms.TextBox = CType(eventSender, System.Windows.Forms.TextBox)

		RaiseEvent SetCursor(CShort(textBoxBeingEdited.Tag))
	End Sub

	Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown, txtDescription0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

		' Description
		RaiseEvent LoadFieldAction(73, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	''' <summary>
	''' If txtDescription1 has Tag "1", typing "x" raises LoadFieldAction(72, 2, 1, 120).
	''' </summary>
	Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription4.KeyPress, txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress, txtDescription0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Description
        RaiseEvent LoadFieldAction(72, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub


	Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription4.Leave, txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave, txtDescription0.Leave
		' Description
		RaiseEvent LoadFieldAction(71, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)

	End Sub

	Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter

		Dim textBoxBeingEdited As System.Windows.Forms.TextBox = CType(eventSender, System.Windows.Forms.TextBox)

		RaiseEvent SetCursor(CShort(textBoxBeingEdited.Tag))
	End Sub

	Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        ' Field code 92 marks tray numbers in the same action scheme.
        Dim KeyCode As Short = eventArgs.KeyCode

		' TrayNumbers
		RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        ' If Tag is "2", typing "5" raises LoadFieldAction(72, 92, 2, 53).
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' TrayNumber
        RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

	Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
		' TrayNumbers
		RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)

	End Sub
#End Region

#Region "Tray background Store - HPT Options"
	' this is the D and tab on the right which controls grid
	Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
		' Codes 104, 105 and 106 tell the handler which option button was pressed; the second
		' argument is always 0 here.
		RaiseEvent OptChange(104, 0)
	End Sub

	' this is just the minimize icon on the title bar of the frame
	Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
		RaiseEvent OptChange(105, 0)
	End Sub

	' this is maximize icon on title bar of frame
	Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
		RaiseEvent OptChange(106, 0)
	End Sub

	'OPTION 1
	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
		RaiseEvent UpdateUnits(7, "TRAY")
	End Sub

	'OPTION 2
	Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
		' Unit codes are not in menu order: English 7, Metric 8, Custom 9, Default 10, each with
		' the "TRAY" context.
		RaiseEvent UpdateUnits(8, "TRAY")
	End Sub

	'OPTION 3
	Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
		RaiseEvent UpdateUnits(10, "TRAY")
	End Sub

	'OPTION 4
	Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9, "TRAY")
	End Sub

	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' Help topics use codes 115 to 118, and every help item passes 27, the same code the
        ' report events use.
        RaiseEvent ActivateHelp(115, 27)
	End Sub

	Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 27)
	End Sub

	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 27)
	End Sub

	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 27)
	End Sub

	Private Sub cmdPrintRep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintRep.Click
		' Does the same as the Print menu item: prints directly, with no preview.
		RaiseEvent ActivateReport(27, False, rptDocumentClass.reportDoc)
	End Sub

	' this is the yellow warning button on each tab
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning4.Click, btnWarning3.Click, btnWarning2.Click, btnWarning1.Click, btnWarning0.Click
		' All five warning buttons share one panel; bringing it to the front first keeps it above
		' the tab controls once visible.
		With fraWarn
			.BringToFront()
			' With Option Strict Off, a Tag of "0" plus 1 becomes 1. Str adds a leading space for
			' positive numbers, so the title reads "WARNINGS for Load 1", one-based.
			.Visible = True
		End With

        ' Set title to load and warning
        txtTitleBar.Text = "WARNINGS for Load" & Str(CType(eventSender, System.Windows.Forms.Button).Tag + 1)
    End Sub

	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click

        ' Only hides the panel; the title stays until a warning button sets it again.
        fraWarn.Visible = False
	End Sub

	Private Sub frmCVTrayHPTRes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The window is placed at the screen's top edge, 72 pixels from the left, on every load.
		Me.Top = 0
		Me.Left = 72

	End Sub

#End Region
End Class
