Option Strict Off
Option Explicit On
Namespace OBDEFEN54
''' <summary>
''' The licence renewal window that frmDisclaimer opens. It renews nothing and takes no key: an
''' expired licence stays expired, and a new expiration date has to come from the supplier.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form
    Private Shared m_vb6FormDefInstance As frmSplash

    Public Shared Property DefInstance() As frmSplash
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_vb6FormDefInstance = New frmSplash()
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSplash)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.Text = "License Renewal"
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Without a window manager (a bare X display) the window has no title bar to close it by.
        Dim cmdClose As New Button With {.Text = "Close", .Dock = System.Windows.Forms.DockStyle.Bottom}
        AddHandler cmdClose.Click, Sub() Me.Close()
        Me.Controls.Add(cmdClose)
    End Sub

    Public Sub ActivateRenewal()
        Me.Show()
        Me.BringToFront()
    End Sub
End Class
End Namespace
