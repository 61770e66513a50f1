Option Strict Off
Option Explicit On

Imports KGCrystalReport

Partial Public Class frmMeshXL
	Inherits System.Windows.Forms.Form

	Public WithEvents fraWarn As System.Windows.Forms.GroupBox

	Public Shared Property DefInstance() As frmMeshXL
		Get
			' A disposed form cannot be shown again, so after the window is closed the next read
			' builds a fresh form and any state held on the old one is gone.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' This flag is true only while the constructor runs from this getter.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMeshXL()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMeshXL)
			' Assigning Nothing makes the next read of DefInstance create a new form.
			m_vb6FormDefInstance = Value
		End Set
	End Property

	'Raises an event - Activate the report form
	'Raises an event - Radio button was clicked.
	'Raises an event - Units changed.
	'Raises an event - Display appropriate help screen.
	'Raises an event - Display comment (explanation of currently active control).
	'Raises an event - Display efficiency value.
	'Raises an event - Append a new warning.
	'Raises an event - Display a picture.
	'Raises an event - Set type of mouse cursor.
	'Raises an event - Receive input from numeric fields.
	'Raises an event - Display the mesh type.
	'Raises an event - Menu item was clicked.
	'Raises an event - Prepare to Load/Exit Mesh in USP.
	'Raises an event - Start sending the data to the printer.
	'Raises an event - Activate the User-specified Tray Design
	'Raises an event - Activate the User-specified Packing selection screen
	'Raises an event - Activate the User-specified Liquid Loading Limits screen
	'Raises an event - Tell the Data Module to calculate the selected area
	'Raises an event - Delete all entries on the Mesh Form
	'Raises an event - Update Class Property
	
	
	'======================================
	'Private command handling
	'======================================
	
	
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning3.Click, btnWarning2.Click, btnWarning1.Click
		' All three warning buttons share this handler, so each button's Tag must hold a number
		' that fits in a Short or the conversion throws. An empty Tag gives 0.
		RaiseEvent DisplayWarning(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		
		fraWarn.Visible = False
		
	End Sub
	
	
	'Initialize the main form
	Private Sub frmMesh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The form opens at the top edge of the screen, 28 pixels from the left.
		Me.Top = 0
		Me.Left = 28
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	
	'Close all sub-forms
	Private Sub frmMesh_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Events are raised synchronously, so every CloseApplication handler finishes before
		' EraseMesh clears the entries. Keep this order so those handlers still see the data.
		RaiseEvent CloseApplication(True)
		RaiseEvent EraseMesh()
	End Sub
	
	
	'Cool bar - Load data
	Private Sub mnuNewCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
		RaiseEvent MenuClick(12, "")
	End Sub
	
	'Cool bar - Save to file
	Private Sub mnuSaveCaseAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
		RaiseEvent MenuClick(122, "")
	End Sub
	
	'Cool bar - Open File
	Private Sub mnuOpenCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
		' False here, and in Window Main, sets these calls apart from a real form close, which
		' passes True.
		RaiseEvent CloseApplication(False)
	End Sub
	
	'Cool bar - Quick Save
	Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		RaiseEvent MenuClick(17, "")
	End Sub
	
	'Cool bar - Printer setup
	Private Sub mnuPrinterSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
		RaiseEvent MenuClick(18, "")
	End Sub
	
	'Recent Files - File 1
	Private Sub mnuSavedFile1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
		' The recent-file items reuse code 12 from New Case. The text argument is the slot number
		' "1" to "4", and New Case passes an empty string.
		RaiseEvent MenuClick(12, "1")
	End Sub
	
	'Recent Files - File 2
	Private Sub mnuSavedFile2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
		RaiseEvent MenuClick(12, "2")
	End Sub
	
	'Recent Files - File 3
	Private Sub mnuSavedFile3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
		RaiseEvent MenuClick(12, "3")
	End Sub
	
	'Recent Files - File 4
	Private Sub mnuSavedFile4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSavedFile4.Click
		RaiseEvent MenuClick(12, "4")
	End Sub
	
	'Cool bar - Print Preview
	Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
		' Preview, the Print menu and cmdPrint all send report 15 with the same document. Only the
		' flag differs: True shows a preview and False prints.
		RaiseEvent ActivateReport((15), True, rptDocumentClass.reportdoc)
	End Sub
	
	'Cool bar - Print Packing Report
	Private Sub mnuPrintPacking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		RaiseEvent ActivateReport((15), False, rptDocumentClass.reportdoc)
	End Sub
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		RaiseEvent ActivateReport((15), False, rptDocumentClass.reportdoc)
	End Sub
	
	'Cool bar - Window - Main
	Private Sub mnuWindowMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
		RaiseEvent CloseApplication(False)
	End Sub
	
	' cool bar window tray design Pick
	Private Sub mnuWindowTrayDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
		RaiseEvent ActivateTrays(False) 'pick condition not screen
	End Sub
	
	'Cool bar - Window - Open liquid loadings form.
	'    Name changed from mnuMWindowOpen_Click
	Private Sub mnuWindowLoadings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub
	
End Class
