' Keeps one shared default instance of this form. The constructor makes itself the default when
' DefInstance is building it, or when this form declares the program's entry point. DefInstance
' builds a new form when none is stored or the stored one is disposed.
Partial Public Class frmEffPack

  Public Sub New()
    MyBase.New()
    If m_vb6FormDefInstance Is Nothing Then
      If m_InitializingDefInstance Then
        m_vb6FormDefInstance = Me
      Else
        Try
          'For the start-up form, the first instance created is the default instance.
          If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
            m_vb6FormDefInstance = Me
          End If
        Catch
        End Try
      End If
    End If
    InitializeComponent()
  End Sub

  Public Shared Property DefInstance() As frmEffPack
    Get
      If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
        ' This flag makes the constructor store itself as the default. It is cleared afterwards,
        ' so a later New with a default already set leaves that default in place.
        m_InitializingDefInstance = True
        m_vb6FormDefInstance = New frmEffPack()
        m_InitializingDefInstance = False
      End If
      DefInstance = m_vb6FormDefInstance
    End Get
    Set(ByVal value As frmEffPack)
      m_vb6FormDefInstance = value
    End Set
  End Property
  Private Shared m_vb6FormDefInstance As frmEffPack
  Private Shared m_InitializingDefInstance As Boolean

  Private Sub frmEffPack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
    ' Hiding instead of closing leaves the form undisposed, so DefInstance returns this same
    ' instance again.
    Me.Hide()
  End Sub
End Class
