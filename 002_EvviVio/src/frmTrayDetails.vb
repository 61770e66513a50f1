' A tray details dialog that turns control changes into events for whatever object holds it,
' without keeping any design data itself. Combo selections, check and option button changes, and
' key and focus activity in the five detail text boxes each raise one event carrying the selected
' index, text, flag or a fixed code. A shared default instance is built lazily and rebuilt once
' disposed, and closing is cancelled so the same window can be shown again.
Partial Public Class frmTrayDetails

    Public Event ChangeMaterial(ByVal Index As Short)
    Public Event SetLightValves(ByVal strTxt As String)
    Public Event SetHeavyValves(ByVal strTxt As String)
    Public Event SetTrayThickness(ByVal strTxt As String)
    Public Event SetHeavies(ByVal isThere As Boolean)
    Public Event LoadFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Event SetValveTypeOption(ByVal intType As Short)
    Public Event SetNorproType(ByVal intIndex As Short)

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmTrayDetails
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' The getter builds a new form when none exists or the stored one is disposed, and the
    ''' initializing flag is true only while that constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As frmTrayDetails
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayDetails()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTrayDetails)
            ' Assigning Nothing here makes the next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub cboMaterial_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMaterial.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, so handlers can receive -1.
        RaiseEvent ChangeMaterial(CShort(cboMaterial.SelectedIndex))
    End Sub
    Private Sub frmTrayDetails_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The host shows the same form again, so closing only hides it.
        Me.Hide()
        ' Cancelling keeps the form and its control values alive, so DefInstance keeps returning
        ' this same window.
        e.Cancel = True
    End Sub
    Private Sub cboLValve_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLValve.SelectedIndexChanged
        RaiseEvent SetLightValves(cboLValve.Text)
    End Sub
    Private Sub cboHValve_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHValve.SelectedIndexChanged
        RaiseEvent SetHeavyValves(cboHValve.Text)
    End Sub
    Private Sub cboTrayThk_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTrayThk.SelectedIndexChanged
        ' Index 0 is skipped, so choosing the first entry raises nothing and listeners keep the
        ' previous thickness.
        If cboTrayThk.SelectedIndex > 0 Then RaiseEvent SetTrayThickness(cboTrayThk.Text)
    End Sub
    Private Sub chkHeavy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHeavy.CheckStateChanged
        ' Only Checked gives True; Indeterminate is reported as False.
        RaiseEvent SetHeavies((chkHeavy.CheckState = System.Windows.Forms.CheckState.Checked))
    End Sub
    Private Sub optAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAC.CheckedChanged
        ' A radio switch fires CheckedChanged on both buttons, so testing Checked raises one event
        ' per switch, e.g. moving from optAC to optAD raises only 2; sender is Object, so Checked
        ' is looked up at run time.
        If sender.Checked Then RaiseEvent SetValveTypeOption(1)
    End Sub
    Private Sub optAD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAD.CheckedChanged
        If sender.Checked Then RaiseEvent SetValveTypeOption(2)
    End Sub
    Private Sub optAE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAE.CheckedChanged
        If sender.Checked Then RaiseEvent SetValveTypeOption(3)
    End Sub
    Private Sub mskTSpec_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDetails4.KeyDown, txtDetails3.KeyDown, txtDetails2.KeyDown, txtDetails1.KeyDown, txtDetails0.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)

        ' All five boxes share these handlers and tell themselves apart by Tag, which CShort must
        ' be able to convert; the first argument marks the activity, 73 here, 72 for key press, 71
        ' for leave, and all pass 7.
        RaiseEvent LoadFieldAction(73, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub mskTSpec_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDetails4.KeyPress, txtDetails3.KeyPress, txtDetails2.KeyPress, txtDetails1.KeyPress, txtDetails0.KeyPress
        ' The handlers get a copy of the character code, so they cannot change or suppress the
        ' key.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub
    Private Sub txtDetails_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDetails4.Leave, txtDetails3.Leave, txtDetails2.Leave, txtDetails1.Leave, txtDetails0.Leave
        ' Leaving involves no key, so 0 fills the key slot.
        RaiseEvent LoadFieldAction(71, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub
    Private Sub OptLowDP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptLowDP.CheckedChanged
        ' Same Checked test as the valve options, giving 0 for OptLowDP and 1 for OptStandard.
        If sender.Checked Then RaiseEvent SetNorproType(0)
    End Sub
    Private Sub OptStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptStandard.CheckedChanged
        If sender.Checked Then RaiseEvent SetNorproType(1)
    End Sub
#End Region

End Class
