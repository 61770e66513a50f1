' Keeps one shared default instance of this units dialog, built on first request and rebuilt once
' disposed. The constructor adopts itself as that instance when DefInstance is building it or when
' this type declares the program's entry point. OK raises SetCustomUnits with the default-units
' checkbox state, then hides; Cancel only hides.
Partial Public Class frmUnits

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any failure reading the entry point is swallowed, leaving the default instance
                ' unset.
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

#Region "DefInstance"

    Private Shared m_vb6FormDefInstance As frmUnits
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmUnits
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed() Then
                ' The flag makes the constructor store this new form as the default; it is cleared
                ' right after.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmUnits
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmUnits)
            m_vb6FormDefInstance = value
        End Set
    End Property

#End Region


#Region "Define Events"

    Public Event SetCustomUnits(ByVal isDefault As Boolean)

#End Region

#Region "Screen Events"
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Hiding rather than closing leaves the form undisposed, so DefInstance returns the same
        ' form next time.
        Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        RaiseEvent SetCustomUnits(chkDefUnits.Checked)
        Hide()
    End Sub

#End Region

End Class
