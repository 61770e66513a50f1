' Turns clicks on the packing form's buttons and menu into events, so that a listener decides what
' to show and the form only reports which item was chosen. Each button handler reads the item
' index from the clicked button's Tag and converts it to Short before raising the event, so every
' wired button needs a numeric Tag. Picture buttons also pass a fixed module number from 0 to 4,
' taken from the handler rather than the Tag. A shared default instance is built on first use and
' rebuilt after the form is disposed.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine

#End Region

Partial Public Class frmPack
	Inherits System.Windows.Forms.Form
	
	#Region "Local Variables"
	
	''' <summary>
	''' Gives one shared form for the whole program: the getter creates it lazily, and the setter
	''' can replace it or clear it to Nothing, which forces a fresh form on the next read.
	''' </summary>
	Public Shared Property DefInstance() As frmPack
		Get
			' A disposed form cannot be shown again, so it is treated like a missing one and
			' replaced.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag is True only while the constructor for the default instance runs.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPack()
				m_InitializingDefInstance = False
			End If
			' Assigning to the property name sets the value that the getter returns.
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal value As frmPack)
			' Stores the value as given, without any check on whether it is Nothing or disposed.
			m_vb6FormDefInstance = value
		End Set
	End Property
	
	#End Region
	
	#Region "Events"
	
	
	
	
	
	
	#End Region
	

	#Region "Button events"
	
	''' <summary>
	''' Asks for the efficiency dialog of the packing type in the button's Tag
	''' </summary>
	Private Sub btnEfficiency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEfficiency0.Click, btnEfficiency4.Click, btnEfficiency3.Click, btnEfficiency2.Click, btnEfficiency1.Click
		' CShort parses a Tag string such as "2" into 2. A Tag of Nothing converts to 0, and
		' non-numeric text throws InvalidCastException.
		RaiseEvent DisplayEfficiency(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	
	''' <summary>
	''' Asks for the picture in the button's Tag of module 1
	''' </summary>
	Private Sub btnPackPict1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC1Picture21.Click, btnC1Picture20.Click, btnC1Picture3.Click, btnC1Picture19.Click, btnC1Picture15.Click, btnC1Picture18.Click, btnC1Picture2.Click, btnC1Picture17.Click, btnC1Picture16.Click, btnC1Picture7.Click, btnC1Picture6.Click, btnC1Picture13.Click, btnC1Picture10.Click, btnC1Picture8.Click, btnC1Picture11.Click, btnC1Picture12.Click, btnC1Picture9.Click, btnC1Picture5.Click, btnC1Picture1.Click, btnC1Picture0.Click, btnC1Picture14.Click, btnC1Picture4.Click
		' For example, a module 1 button whose Tag is "7" raises DisplayPicture(1, 7). The module
		' number is fixed per handler, so a button wired to the wrong handler reports the wrong
		' module.
		RaiseEvent DisplayPicture(1, CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks for the picture in the button's Tag of module 2
	''' </summary>
	Private Sub btnPackPict2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC2Picture21.Click, btnC2Picture20.Click, btnC2Picture3.Click, btnC2Picture19.Click, btnC2Picture15.Click, btnC2Picture18.Click, btnC2Picture2.Click, btnC2Picture0.Click, btnC2Picture4.Click, btnC2Picture17.Click, btnC2Picture1.Click, btnC2Picture16.Click, btnC2Picture14.Click, btnC2Picture7.Click, btnC2Picture6.Click, btnC2Picture13.Click, btnC2Picture10.Click, btnC2Picture8.Click, btnC2Picture11.Click, btnC2Picture12.Click, btnC2Picture5.Click, btnC2Picture9.Click
		' The module number 2 comes from this handler, not from the Tag.
		RaiseEvent DisplayPicture(2, CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks for the picture in the button's Tag of module 3
	''' </summary>
	Private Sub btnPackPict3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC3Picture4.Click, btnC3Picture0.Click, btnC3Picture21.Click, btnC3Picture20.Click, btnC3Picture3.Click, btnC3Picture19.Click, btnC3Picture15.Click, btnC3Picture18.Click, btnC3Picture2.Click, btnC3Picture17.Click, btnC3Picture1.Click, btnC3Picture16.Click, btnC3Picture14.Click, btnC3Picture7.Click, btnC3Picture6.Click, btnC3Picture13.Click, btnC3Picture10.Click, btnC3Picture8.Click, btnC3Picture11.Click, btnC3Picture12.Click, btnC3Picture9.Click, btnC3Picture5.Click
		' The module number 3 comes from this handler, not from the Tag.
		RaiseEvent DisplayPicture(3, CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks for the picture in the button's Tag of module 4
	''' </summary>
	Private Sub btnPackPict4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC4Picture4.Click, btnC4Picture0.Click, btnC4Picture14.Click, btnC4Picture21.Click, btnC4Picture20.Click, btnC4Picture3.Click, btnC4Picture19.Click, btnC4Picture15.Click, btnC4Picture18.Click, btnC4Picture2.Click, btnC4Picture17.Click, btnC4Picture1.Click, btnC4Picture16.Click, btnC4Picture7.Click, btnC4Picture6.Click, btnC4Picture13.Click, btnC4Picture10.Click, btnC4Picture8.Click, btnC4Picture11.Click, btnC4Picture12.Click, btnC4Picture9.Click, btnC4Picture5.Click
		' The module number 4 comes from this handler, not from the Tag.
		RaiseEvent DisplayPicture(4, CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks for the picture in the button's Tag of module 0
	''' </summary>
	Private Sub btnPackPict0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC0Picture0.Click, btnC0Picture19.Click, btnC0Picture15.Click, btnC0Picture18.Click, btnC0Picture2.Click, btnC0Picture17.Click, btnC0Picture16.Click, btnC0Picture14.Click, btnC0Picture13.Click, btnC0Picture12.Click, btnC0Picture11.Click, btnC0Picture10.Click, btnC0Picture1.Click, btnC0Picture9.Click, btnC0Picture8.Click, btnC0Picture7.Click, btnC0Picture6.Click, btnC0Picture5.Click, btnC0Picture4.Click, btnC0Picture21.Click, btnC0Picture20.Click, btnC0Picture3.Click
		' The module number 0 comes from this handler, not from the Tag.
		RaiseEvent DisplayPicture(0, CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks to close the pictures of the module in the button's Tag
	''' </summary>
	Private Sub btnPicClose_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
		' Here the Tag holds a module number, not a picture index.
		RaiseEvent ClosePicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	''' <summary>
	''' Asks for the warning in the button's Tag
	''' </summary>
	''' <param name="eventSender">the warning button clicked</param>
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning4.Click, btnWarning3.Click, btnWarning2.Click, btnWarning1.Click
		' The Tag holds the warning's index, converted the same way as in the other handlers.
		RaiseEvent DisplayWarning(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	#End Region
	
	#Region "Form events"

	''' <summary>
	''' Hides the warning frame.
	''' </summary>
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		' Only hides the frame, so its contents stay and it can be shown again.
		fraWarn.Visible = False
	End Sub


	Private Sub frmCVPackings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Places the form at the top of the screen and 28 pixels from the left edge each time it
		' loads.
		Me.Top = 0
		Me.Left = 28
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' closeing closes the application
	''' </summary>
	Private Sub frmCVPackings_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' Listeners hear CloseApplication before ErasePacking. The Cancel argument is left
		' untouched, so the form still closes.
		RaiseEvent CloseApplication(True)
		RaiseEvent ErasePacking()
	End Sub
	
	Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
		' Passes an empty string as the second argument.
		RaiseEvent MenuClick(12, "")
	End Sub
	#End Region

End Class
