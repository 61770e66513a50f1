' Turns every way of dismissing the pictures form (closing the window, clicking a close button or
' clicking a picture) into one ClosePicture event for the owner to handle.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmPictures
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Carries no arguments, so a listener cannot tell which button, picture or window close raised
	''' it.
	''' </summary>
	Public Event ClosePicture()
	
	Private Sub frmPictures_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		' A listener that closes this form after a button or picture click hears the event again
		' from here.
		RaiseEvent ClosePicture()
	End Sub
	
	''' <summary>
	''' One handler serves all twenty-two close buttons, numbered 0 to 21, and ignores eventSender.
	''' </summary>
	Private Sub btnPicClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPicClose21.Click, btnPicClose9.Click, btnPicClose8.Click, btnPicClose7.Click, btnPicClose6.Click, btnPicClose5.Click, btnPicClose4.Click, btnPicClose3.Click, btnPicClose20.Click, btnPicClose2.Click, btnPicClose19.Click, btnPicClose18.Click, btnPicClose17.Click, btnPicClose16.Click, btnPicClose15.Click, btnPicClose14.Click, btnPicClose13.Click, btnPicClose12.Click, btnPicClose11.Click, btnPicClose10.Click, btnPicClose1.Click, btnPicClose0.Click
		
		RaiseEvent ClosePicture()
	End Sub
	
	''' <summary>
	''' Clicking any of the twenty-two pictures acts like a close button.
	''' </summary>
	Private Sub picPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picPacking21.Click, picPacking9.Click, picPacking8.Click, picPacking7.Click, picPacking6.Click, picPacking5.Click, picPacking4.Click, picPacking3.Click, picPacking20.Click, picPacking2.Click, picPacking19.Click, picPacking18.Click, picPacking17.Click, picPacking16.Click, picPacking15.Click, picPacking14.Click, picPacking13.Click, picPacking12.Click, picPacking11.Click, picPacking10.Click, picPacking1.Click, picPacking0.Click
		
		RaiseEvent ClosePicture()
	End Sub
End Class
