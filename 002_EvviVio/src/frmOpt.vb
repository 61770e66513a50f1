' A dialog form whose controls do no estimation work themselves: button clicks, option changes and
' key activity in the three limit text boxes are re-raised as events carrying numeric codes, for
' whatever object subscribes. A shared default instance keeps one reusable form reachable through
' DefInstance. The two shape options show or hide the third limit box and its labels directly on
' the form. The limit-box handlers read the box's index from its Tag.
Partial Public Class frmOpt

    Private Shared m_vb6FormDefInstance As frmOpt
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        ' The constructor only takes the default slot when it is empty. It takes it either because
        ' DefInstance is building it (flag set) or because this class declares the assembly entry
        ' point. If EntryPoint is Nothing, the resulting exception is swallowed and the form
        ' simply stays a non-default instance.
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

    Public Shared Property DefInstance() As frmOpt
        Get
            ' A disposed form is replaced by a fresh one. The flag is raised only around the New
            ' call, so just that construction registers itself as the default.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmOpt()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmOpt)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    ''~~~~~~~~~~~~~~~~~~~~~~~~~~~ EVENTS ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    ''~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

    ''##########################################################################################
	''~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
	'' Estimation
	'' SUMMARY: Provides a means to auto-size trays based on given criteria
	''~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

    Public Event OKToEstimation()
    Public Event OKToEstimationResults()
    Public Event OptFormAction(ByVal intActionCode As Short)
    Public Event LoadFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)


    Private Sub cmdEstOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEstOK.Click
        RaiseEvent OKToEstimation()
    End Sub

    Private Sub cmdEstCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEstCancel.Click
        ' Hide keeps the form undisposed, so the next DefInstance call returns this same form with
        ' its entered values intact.
        Me.Hide()
    End Sub

    Private Sub cmdResOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResOK.Click
        RaiseEvent OKToEstimationResults()
    End Sub

    Private Sub txtLimits_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLimits1.KeyDown, txtLimits2.KeyDown, txtLimits0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The Tag must hold a number. A non-numeric Tag makes CShort throw, and an empty Tag
        ' (Nothing) converts to index 0.
        Dim Index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)

        ' KeyDown sends code 73 with the key code, while KeyPress below sends 72 with the
        ' character code. Both pass 90 as the field code.
        RaiseEvent LoadFieldAction(73, 90, Index, KeyCode)
    End Sub

    Private Sub txtLimits_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLimits1.KeyPress, txtLimits2.KeyPress, txtLimits0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)

        RaiseEvent LoadFieldAction(72, 90, Index, KeyAscii)

    End Sub


    Private Sub optFloodLimits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFloodLimits.CheckedChanged
        ' CheckedChanged also fires on unchecking, so the listener gets this code whether the
        ' option turned on or off.
        RaiseEvent OptFormAction(88)    ' X
    End Sub

    Private Sub optDCArea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDCArea.CheckedChanged
        RaiseEvent OptFormAction(89)    ' Y
    End Sub

    Private Sub optStraight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStraight.CheckedChanged
        ' Acts only when becoming checked. Unchecking leaves visibility to the handler of the
        ' option that gains the check.
        If optStraight.Checked = True Then
            Label1.Visible = False
            Label2.Visible = False
            txtLimits2.Visible = False
        End If

    End Sub

    Private Sub optSloped1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSloped1.CheckedChanged
        If optSloped1.Checked = True Then
            Label1.Visible = True
            Label2.Visible = True
            txtLimits2.Visible = True
        End If

    End Sub
End Class
