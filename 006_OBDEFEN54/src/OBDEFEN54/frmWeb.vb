' A browser form, reached through one shared instance, that fills the primary screen with its
' WebBrowser1 control on each activation and hides itself when closing, leaving the cancel flag as
' it arrived.
Imports VB = Microsoft.VisualBasic
Namespace OBDEFEN54
Partial Friend Class frmWeb
	Inherits System.Windows.Forms.Form
    '====================================================================
    ' THIS FORM IS USED TO WEB BROWSE
    '====================================================================

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmWeb
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Creates a new form whenever none exists or the last one was disposed.
	''' </summary>
	Public Shared Property DefInstance() As frmWeb
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmWeb()
				m_InitializingDefInstance = False
			End If
			Return m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmWeb)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

    Private Sub frmWeb_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ' Reapplied on every activation, so any user resize is undone; a 1080-pixel-high screen
        ' gives a 1056-pixel form.
        Me.Height = Screen.PrimaryScreen.Bounds.Height - 24
        Me.Width = Screen.PrimaryScreen.Bounds.Width
        Me.Left = 0
        Me.Top = 0

        ' The browser stays 20 pixels shorter and 12 narrower than the form.
        WebBrowser1.Height = Me.Height - 20
        WebBrowser1.Width = Me.Width - 12
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0

    End Sub

    Private Sub frmWeb_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Copies the incoming flag and writes it back unchanged.
        Dim Cancel As Short = eventArgs.Cancel

        Me.Hide()

        eventArgs.Cancel = Cancel
    End Sub
End Class
End Namespace
