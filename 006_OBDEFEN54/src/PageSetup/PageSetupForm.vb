' A form that keeps one shared default instance, built on demand through DefInstance, and reports
' its close button by raising CloseClicked for listeners instead of closing itself.
Namespace PageSetup
    Friend Class PageSetupForm
    	Inherits System.Windows.Forms.Form

    	Public Delegate Sub CloseHandler()

    	Public Event CloseClicked As CloseHandler

    	Public Sub New()
    		MyBase.New()
    		' The constructor becomes the default only when none is set, either because
    		' DefInstance is building it or because this form type declares the assembly's entry
    		' point.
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
    		'This call is required by the Windows Form Designer.
    		InitializeComponent()
    	End Sub

    #Region "Upgrade Support "
    	Private Shared m_vb6FormDefInstance As PageSetupForm
    	Private Shared m_InitializingDefInstance As Boolean
    	Public Shared Property DefInstance() As PageSetupForm
    		Get
    			' A disposed default is replaced with a new form, so callers never get a closed
    			' one back.
    			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
    				' This flag makes the constructor store the new form as the default.
    				m_InitializingDefInstance = True
    				m_vb6FormDefInstance = New PageSetupForm
    				m_InitializingDefInstance = False
    			End If
    			DefInstance = m_vb6FormDefInstance
    		End Get
    		Set(ByVal Value As PageSetupForm)
    			m_vb6FormDefInstance = Value
    		End Set
    	End Property
    #End Region

    	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
    		' Closing or hiding the form is left to handlers of CloseClicked.
    		RaiseEvent CloseClicked()
    	End Sub
    End Class
End Namespace
