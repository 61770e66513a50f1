' About dialog whose buttons close the form, raise ShowAssistance for a listener to handle, or
' point the shared web form's browser at one of several company pages. DefInstance lazily builds
' one shared instance and replaces it once the old one is disposed, so callers can reach the form
' without holding a reference. Each navigation button shows a wait cursor only around its Navigate
' call.
Option Strict Off
Option Explicit On
Namespace OBDEFEN54
Partial Friend Class frmAbout
	Inherits System.Windows.Forms.Form

    Private Shared m_vb6FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmAbout
        Get
            ' A disposed form cannot be shown again, so a fresh one replaces it.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' This flag is true only while the constructor runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAbout()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAbout)
            ' Assigning Nothing makes the next Get build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' The form does nothing else when this is raised, so a subscriber must act on it.
    ''' </summary>
    Public Event ShowAssistance()

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Me.Close()
		
	End Sub

	Private Sub cmdSupport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAssistance.Click

		RaiseEvent ShowAssistance()
		
	End Sub

    Private Sub cmdProducts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProducts.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' True asks the browser control to open the page in a new window.
        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.northwind-process.example/products-overview", True)

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub


    Private Sub cmdSupport_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWebLink.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.northwind-process.example", True)

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub cmdOffices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmWeb.DefInstance.WebBrowser1.Navigate("http://www.northwind-process.example/contact", True)

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnSchool_Click(sender As Object, e As EventArgs) Handles btnSchool.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Call frmWeb.DefInstance.WebBrowser1.Navigate("http://www.northwind-process.example/mass-transfer-school", True)

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
End Class
End Namespace
