''' <summary>
''' Keeps one shared default frmSketch, much like a single global form. DefInstance builds one when
''' none exists or the last one was disposed, and the constructor adopts itself as that default
''' while DefInstance is building it or when this form's type holds the program's entry point. A
''' click on any listed tray picture box raises ClosePicture.
''' </summary>
Public Class frmSketch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' Only an instance created while no default exists can become the default.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' If EntryPoint is Nothing, reading DeclaringType throws, and the empty Catch
                ' leaves the default unset.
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

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmSketch
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmSketch
        Get
            ' Once the form is closed and disposed, the next read returns a new form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The constructor sees this flag and stores itself as the default.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSketch()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmSketch)
            ' Setting Nothing makes the next read build a new form.
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region
    Public Event ClosePicture()

    Private Sub picTray_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        picTray10.Click, picTray9.Click, picTray8.Click, picTray7.Click, picTray6.Click, picTray5.Click,
        picTray4.Click, picTray3.Click, picTray2.Click, picTray18.Click, picTray17.Click, picTray15.Click,
        picTray14.Click, picTray13.Click, picTray12.Click, picTray11.Click, picTray1.Click, picTray0.Click

        ' Listeners are not told which picture was clicked.
        RaiseEvent ClosePicture()
    End Sub

End Class
