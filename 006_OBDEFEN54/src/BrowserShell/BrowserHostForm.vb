' Hosts a WebBrowser control in a form that keeps one shared default instance. GetInstance creates
' that instance when there is none or it was disposed, and the constructor registers itself as the
' default when built by GetInstance or when this form's type holds the assembly entry point. On
' each activation the form fills the primary screen, less 24 pixels of height, and sizes the
' browser inside it.
Imports System.ComponentModel
Namespace BrowserShell
Friend Class BrowserHostForm
    Private Shared m_vb6FormDefInstance As BrowserHostForm
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Function GetInstance() As BrowserHostForm
        If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
            ' Tells the constructor that this construction is for GetInstance.
            m_InitializingDefInstance = True
            m_vb6FormDefInstance = New BrowserHostForm()
            m_InitializingDefInstance = False
        End If
        Return m_vb6FormDefInstance
    End Function

    Public Shared Sub SetInstance(ByVal Value As BrowserHostForm)
        m_vb6FormDefInstance = Value
    End Sub

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' A failure here, such as an assembly with no entry point, leaves the default
                    ' unset.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then m_vb6FormDefInstance = Me
                Catch
                End Try
            End If
        End If
        Call InitializeComponent()
    End Sub

    Private Sub BrowserHostForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        Me.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 24
        Me.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width

        Me.Left = 0
        Me.Top = 0

        ' On a 1080-pixel-high screen, the form is 1056 and the browser is 1036.
        WebBrowser1.Height = Me.Height - 20
        WebBrowser1.Width = Me.Width - 12
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0

    End Sub


    Private Sub BrowserHostForm_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The flag is passed through a Short and back, so hiding does not cancel the close.
        Dim Cancel As Short = eventArgs.Cancel
        Me.Hide()
        eventArgs.Cancel = Cancel
    End Sub

End Class
End Namespace
