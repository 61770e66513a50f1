' An about dialog that closes on OK, raises an event when assistance is requested, and sends four
' link buttons to addresses in the shared browser host form. It keeps one shared default instance.
' The constructor records itself as that instance while GetInstance is building it, or when this
' form's type declares the assembly's entry point. GetInstance rebuilds the instance whenever it
' is missing or disposed, and SetInstance replaces it outright. Each link handler shows a wait
' cursor, navigates the host form's browser and then restores the cursor.
Namespace WebLinkDialogs
Friend Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The instance handed out by GetInstance. It is replaced when found disposed, or directly
    ''' through SetInstance.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As AboutForm
    ''' <summary>
    ''' True only while GetInstance runs the constructor, so that the new object stores itself as
    ''' the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Delegate Sub ActionCallback()

    ''' <summary>
    ''' Raised by the assistance button. The dialog takes no other action, so what happens depends
    ''' entirely on the listeners, and nothing happens if none are attached.
    ''' </summary>
    Public Event ShowAssistance As ActionCallback

    Public Sub New()
        MyBase.New()
        ' Only the first qualifying form becomes the default. Forms created later with New leave
        ' the stored instance unchanged.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' If the entry point lookup fails, for example because EntryPoint is Nothing, the
                ' error is swallowed and the form is simply not made the default.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Shared Function GetInstance() As AboutForm
        ' A disposed form cannot be shown again, so a closed and disposed default is swapped for a
        ' fresh one here.
        If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
            m_InitializingDefInstance = True
            m_vb6FormDefInstance = New AboutForm()
            m_InitializingDefInstance = False
        End If
        GetInstance = m_vb6FormDefInstance
    End Function

    ''' <summary>
    ''' No check is made, and passing Nothing makes the next GetInstance call build a new form.
    ''' </summary>
    Public Shared Sub SetInstance(ByVal Value As AboutForm)
        m_vb6FormDefInstance = Value
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only raises ShowAssistance, leaving the response to the subscribers.
    ''' </summary>
    Private Sub btnAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAssistance.Click
        RaiseEvent ShowAssistance()
    End Sub
    Private Sub btnProducts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProducts.Click
        ' The wait cursor applies only to this dialog and only for the duration of the Navigate
        ' call.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Builds the address one Chr code at a time and passes it, with True as the second
        ' argument, to WebBrowser1 on the browser host's default instance. GetInstance creates
        ' that host form first if needed.
        BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate((Chr(104) & Chr(116) & Chr(116) & Chr(112) & Chr(58) & Chr(47) & Chr(47) & Chr(119) & Chr(119) & Chr(119) & Chr(46) & Chr(111) & Chr(99) & Chr(101) & Chr(97) & Chr(110) & Chr(103) & Chr(114) & Chr(105) & Chr(101) & Chr(118) & Chr(101) & Chr(110) & Chr(116) & Chr(105) & Chr(108) & Chr(97) & Chr(116) & Chr(105) & Chr(111) & Chr(110) & Chr(46) & Chr(99) & Chr(111) & Chr(109) & Chr(47) & Chr(105) & Chr(110) & Chr(100) & Chr(101) & Chr(120) & Chr(46) & Chr(104) & Chr(116) & Chr(109) & Chr(108) & Chr(63) & Chr(100) & Chr(97) & Chr(116) & Chr(97) & Chr(61) & Chr(111) & Chr(107) & Chr(38) & Chr(112) & Chr(97) & Chr(103) & Chr(101) & Chr(61) & Chr(111) & Chr(107) & Chr(95) & Chr(101) & Chr(113) & Chr(117) & Chr(105) & Chr(112) & Chr(109) & Chr(101) & Chr(110) & Chr(116) & Chr(46) & Chr(104) & Chr(116) & Chr(109) & Chr(108)), True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
	Private Sub btnWebLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWebLink.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Follows the same pattern as the products button, with a shorter address.
        BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate((Chr(104) & Chr(116) & Chr(116) & Chr(112) & Chr(58) & Chr(47) & Chr(47) & Chr(119) & Chr(119) & Chr(119) & Chr(46) & Chr(107) & Chr(103) & Chr(109) & Chr(101) & Chr(99) & Chr(104) & Chr(97) & Chr(110) & Chr(105) & Chr(99) & Chr(97) & Chr(108) & Chr(115) & Chr(46) & Chr(99) & Chr(111) & Chr(109)), True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	Private Sub btnContacts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnContacts.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Follows the same pattern again, with its own address sent to the shared host form.
        BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate((Chr(104) & Chr(116) & Chr(116) & Chr(112) & Chr(58) & Chr(47) & Chr(47) & Chr(119) & Chr(119) & Chr(119) & Chr(46) & Chr(111) & Chr(99) & Chr(101) & Chr(97) & Chr(110) & Chr(103) & Chr(114) & Chr(105) & Chr(101) & Chr(118) & Chr(101) & Chr(110) & Chr(116) & Chr(105) & Chr(108) & Chr(97) & Chr(116) & Chr(105) & Chr(111) & Chr(110) & Chr(46) & Chr(99) & Chr(111) & Chr(109) & Chr(47) & Chr(105) & Chr(110) & Chr(100) & Chr(101) & Chr(120) & Chr(46) & Chr(104) & Chr(116) & Chr(109) & Chr(108) & Chr(63) & Chr(100) & Chr(97) & Chr(116) & Chr(97) & Chr(61) & Chr(99) & Chr(112) & Chr(48) & Chr(49) & Chr(38) & Chr(112) & Chr(97) & Chr(103) & Chr(101) & Chr(61) & Chr(99) & Chr(112) & Chr(101) & Chr(110) & Chr(103) & Chr(49) & Chr(46) & Chr(104) & Chr(116) & Chr(109) & Chr(108)), True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub

	Private Sub btnSchool_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSchool.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' This is the last link button; it navigates the same shared browser to a different
        ' address.
        BrowserShell.BrowserHostForm.GetInstance().WebBrowser1.Navigate((Chr(104) & Chr(116) & Chr(116) & Chr(112) & Chr(58) & Chr(47) & Chr(47) & Chr(119) & Chr(119) & Chr(119) & Chr(46) & Chr(111) & Chr(99) & Chr(101) & Chr(97) & Chr(110) & Chr(103) & Chr(114) & Chr(105) & Chr(101) & Chr(118) & Chr(101) & Chr(110) & Chr(116) & Chr(105) & Chr(108) & Chr(97) & Chr(116) & Chr(105) & Chr(111) & Chr(110) & Chr(46) & Chr(99) & Chr(111) & Chr(109) & Chr(47) & Chr(119) & Chr(101) & Chr(98) & Chr(115) & Chr(105) & Chr(116) & Chr(101) & Chr(95) & Chr(111) & Chr(114) & Chr(100) & Chr(101) & Chr(114) & Chr(46) & Chr(112) & Chr(104) & Chr(112)), True)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
End Class
End Namespace
