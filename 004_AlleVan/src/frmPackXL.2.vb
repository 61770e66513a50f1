' Turns the form's button clicks, menu choices and closing into events for an outside handler; the
' form itself only hides its warning frame and sets its position. Clicked buttons pass their Tag,
' converted to Short, as an index. Picture buttons also pass a group number from 0 to 4, fixed by
' which handler catches them. Menu items raise MenuClick with a numeric code and a string, except
' Open Case, which raises CloseApplication. DefInstance keeps one shared form and builds a new one
' when none exists or the old one is disposed.
Option Strict Off
Option Explicit On
Partial Public Class frmPackXL
	Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
	'   Form events used by this form
	'------------------------------------------------------------------------------------------------

    Public Shared Property DefInstance() As frmPackXL
        Get
            ' A closed form is disposed, so checking IsDisposed makes the getter build a fresh
            ' form instead of returning an unusable one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs and is reset right after.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmPackXL()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property's own name sets the value the getter returns.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmPackXL)
            ' Replacing the stored form does not close or dispose the old one; storing Nothing
            ' makes the next Get build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------------------
    '   Button and Menu events used by this form
    '------------------------------------------------------------------------------------------------

    Private Sub btnEfficiency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEfficiency4.Click, btnEfficiency3.Click, btnEfficiency2.Click, btnEfficiency1.Click, btnEfficiency0.Click
        ' All five efficiency buttons share this handler, and each button's Tag tells them apart,
        ' so every Tag must convert to Short or CShort throws.
        RaiseEvent DisplayEfficiency(CShort(CType(eventSender, Button).Tag))
    End Sub


    Private Sub btnPackPict1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC1Picture9.Click, btnC1Picture8.Click, btnC1Picture7.Click, btnC1Picture6.Click, btnC1Picture5.Click, btnC1Picture4.Click, btnC1Picture3.Click, btnC1Picture21.Click, btnC1Picture20.Click, btnC1Picture2.Click, btnC1Picture19.Click, btnC1Picture18.Click, btnC1Picture17.Click, btnC1Picture16.Click, btnC1Picture15.Click, btnC1Picture14.Click, btnC1Picture13.Click, btnC1Picture12.Click, btnC1Picture11.Click, btnC1Picture10.Click, btnC1Picture1.Click, btnC1Picture0.Click
        ' Each group has 22 buttons, Picture0 to Picture21, all handled here; the first argument
        ' names the group (1 here) and the Tag gives the button's index.
        RaiseEvent DisplayPicture(1, CShort(CType(eventSender, Button).Tag))
    End Sub
    Private Sub btnPackPict2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC2Picture9.Click, btnC2Picture8.Click, btnC2Picture7.Click, btnC2Picture6.Click, btnC2Picture5.Click, btnC2Picture4.Click, btnC2Picture3.Click, btnC2Picture21.Click, btnC2Picture20.Click, btnC2Picture2.Click, btnC2Picture19.Click, btnC2Picture18.Click, btnC2Picture17.Click, btnC2Picture16.Click, btnC2Picture15.Click, btnC2Picture14.Click, btnC2Picture13.Click, btnC2Picture12.Click, btnC2Picture11.Click, btnC2Picture10.Click, btnC2Picture1.Click, btnC2Picture0.Click
        ' Same as group 1, with group number 2.
        RaiseEvent DisplayPicture(2, CShort(CType(eventSender, Button).Tag))
    End Sub
    Private Sub btnPackPict3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC3Picture9.Click, btnC3Picture8.Click, btnC3Picture7.Click, btnC3Picture6.Click, btnC3Picture5.Click, btnC3Picture4.Click, btnC3Picture3.Click, btnC3Picture21.Click, btnC3Picture20.Click, btnC3Picture2.Click, btnC3Picture19.Click, btnC3Picture18.Click, btnC3Picture17.Click, btnC3Picture16.Click, btnC3Picture15.Click, btnC3Picture14.Click, btnC3Picture13.Click, btnC3Picture12.Click, btnC3Picture11.Click, btnC3Picture10.Click, btnC3Picture1.Click, btnC3Picture0.Click
        ' Same as group 1, with group number 3.
        RaiseEvent DisplayPicture(3, CShort(CType(eventSender, Button).Tag))
    End Sub
	 
    Private Sub btnPackPict4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC4Picture9.Click, btnC4Picture8.Click, btnC4Picture7.Click, btnC4Picture6.Click, btnC4Picture5.Click, btnC4Picture4.Click, btnC4Picture3.Click, btnC4Picture21.Click, btnC4Picture20.Click, btnC4Picture2.Click, btnC4Picture19.Click, btnC4Picture18.Click, btnC4Picture17.Click, btnC4Picture16.Click, btnC4Picture15.Click, btnC4Picture14.Click, btnC4Picture13.Click, btnC4Picture12.Click, btnC4Picture11.Click, btnC4Picture10.Click, btnC4Picture1.Click, btnC4Picture0.Click
        ' Same as group 1, with group number 4.
        RaiseEvent DisplayPicture(4, CShort(CType(eventSender, Button).Tag))
    End Sub
	 
	 Private Sub btnPackPict0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnC0Picture9.Click, btnC0Picture8.Click, btnC0Picture7.Click, btnC0Picture6.Click, btnC0Picture5.Click, btnC0Picture4.Click, btnC0Picture3.Click, btnC0Picture21.Click, btnC0Picture20.Click, btnC0Picture2.Click, btnC0Picture19.Click, btnC0Picture18.Click, btnC0Picture17.Click, btnC0Picture16.Click, btnC0Picture15.Click, btnC0Picture14.Click, btnC0Picture13.Click, btnC0Picture12.Click, btnC0Picture11.Click, btnC0Picture10.Click, btnC0Picture1.Click, btnC0Picture0.Click
         ' Group 0 follows the same pattern, passing 0 as the group number.
         RaiseEvent DisplayPicture(0, CShort(CType(eventSender, Button).Tag))
     End Sub


    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning4.Click, btnWarning3.Click, btnWarning2.Click, btnWarning1.Click
        ' Like the efficiency buttons, the five warning buttons are told apart only by their Tag.
        RaiseEvent DisplayWarning(CShort(CType(eventSender, Button).Tag))
    End Sub

    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' Only hides the warning frame; no event is raised.
        fraWarn.Visible = False
    End Sub

    Private Sub frmCVPackings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Places the form at the top edge, 28 pixels from the left of the screen.
        Me.Top = 0
        Me.Left = 28
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Cancel is never set, so the close always goes ahead once both events have been raised.
    ''' </summary>
    Private Sub frmCVPackings_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' CloseApplication is raised with True here, and ErasePacking is raised after it.
        RaiseEvent CloseApplication(True)
        RaiseEvent ErasePacking()
    End Sub

	Private Sub mnuNewCase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNewCase.Click
        ' Code 12 with an empty string means a new case; the saved-file items reuse code 12 with a
        ' slot number.
        RaiseEvent MenuClick(12, "")
	End Sub

	Private Sub mnuSaveCaseAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveCaseAs.Click
        ' Code 14 is used for Save Case As.
        RaiseEvent MenuClick(14, "")
	End Sub

	Private Sub mnuOpenCase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenCase.Click
        ' Open Case raises no MenuClick; instead it raises CloseApplication with False, unlike the
        ' True sent on closing.
        RaiseEvent CloseApplication(False)
    End Sub

	Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSave.Click
        ' Code 17 is used for Save.
        RaiseEvent MenuClick(17, "")
    End Sub

	Private Sub mnuPrinterSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectPrinter.Click
        ' Code 18 is used for the Select Printer item.
        RaiseEvent MenuClick(18, "")
	End Sub

	Private Sub mnuSavedFile1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSavedFile1.Click
        ' The slot number is sent as text: "1" here, then "2" to "4" in the handlers below.
        RaiseEvent MenuClick(12, "1")
	End Sub

	Private Sub mnuSavedFile2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, "2")
	End Sub

	Private Sub mnuSavedFile3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, "3")
	End Sub

	Private Sub mnuSavedFile4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, "4")
	End Sub
End Class
