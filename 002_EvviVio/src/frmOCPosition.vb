Partial Public Class frmOCPosition

    ''' <summary>
    ''' Off-centre downcomer position. The form keeps no tray values itself; the rule and the
    ''' distance go out through these events and the host writes them back to the controls.
    ''' </summary>
    Public Event SetOCRule(ByVal intIndex As Short)
    Public Event UpdateOCPositionValue(ByVal intCode As Short, ByVal NewValue As Double)
    Public Event KeyPressAction(ByVal KeyCode As Short)

#Region "Form Events"
    Private Sub cboOCDPosition_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOCDPosition.SelectedIndexChanged
        RaiseEvent SetOCRule(CShort(cboOCDPosition.SelectedIndex))
    End Sub
    Private Sub txtOCDistance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOCDistance.KeyPress
        RaiseEvent KeyPressAction(CShort(Asc(eventArgs.KeyChar)))
    End Sub
    Private Sub txtOCDistance_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOCDistance.Leave
        ' 96 carries the distance in the units shown.
        If Not txtOCDistance.ReadOnly Then RaiseEvent UpdateOCPositionValue(96, Val(txtOCDistance.Text))
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub frmOCPosition_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' 61 tells the host the form is gone, so the next call builds a new one.
        RaiseEvent UpdateOCPositionValue(61, 0)
    End Sub
#End Region

End Class
