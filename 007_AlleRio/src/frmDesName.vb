''' <summary>
''' A design-name dialog that does no data work of its own: list selections and button clicks become
''' OptChange events carrying a numeric code and a value, or an OKToDesignName event, for whatever
''' code subscribes. A shared default instance is kept in m_vb6FormDefInstance and rebuilt through
''' DefInstance whenever it is missing or disposed. The New button swaps which frame is visible, and
''' activation focuses the name box when that frame shows.
''' </summary>
Public Class frmDesName

    Private Shared m_vb6FormDefInstance As frmDesName
    ''' <summary>
    ''' True only while DefInstance is constructing a replacement, so that the constructor adopts
    ''' that new form as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' When this form's type declares the program's entry point, the first instance
                    ' built becomes the default; any exception raised while reading the entry
                    ' point is swallowed and leaves no default set.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmDesName
        Get
            ' A disposed form cannot be shown again, so a closed default is replaced rather than
            ' returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmDesName()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmDesName)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Public Event OKToDesignName()
    Public Event OptChange(ByVal intCode As Short, ByVal intNewValue As Short)

    Private Sub CboDesignNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboDesignNo.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, and that value is passed on
        ' unchanged.
        RaiseEvent OptChange(55, CboDesignNo.SelectedIndex)
    End Sub

    Private Sub CboDesigns_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDesigns.SelectedIndexChanged
        RaiseEvent OptChange(65, cboDesigns.SelectedIndex)
    End Sub

    Private Sub cmdDeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAll.Click
        RaiseEvent OptChange(66, 0)
    End Sub

    Private Sub cmdDOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDOK.Click

        RaiseEvent OKToDesignName()

    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click

        fraSharedDesign.Visible = False
        fraNewDesign.Visible = True
        Me.Text = "New design name"

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        RaiseEvent OptChange(58, 17)
    End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' The form is only hidden, not closed, so DefInstance keeps returning the same form, and
        ' it is already hidden when subscribers handle the event.
        Me.Hide()
        RaiseEvent OptChange(61, 0)
	End Sub

    Private Sub cmdCancel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel1.Click
        Me.Hide()
    End Sub

    Private Sub cmdDClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDClose.Click
        Me.Hide()
    End Sub

    Private Sub frmDesName_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If fraNewDesign.Visible = True AndAlso txtDesName.Visible = True Then
            txtDesName.Focus()
        End If
        ' Any message from the previous showing is cleared each time the form is activated.
        lblMessage.Text = ""
    End Sub

End Class
