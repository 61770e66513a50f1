Namespace OBDEFEN54
Partial Class frmQuotesXL
    Inherits System.Windows.Forms.Form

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
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents cmdChangeDir As System.Windows.Forms.Button

    Public WithEvents btnProject As System.Windows.Forms.Button

    Public WithEvents lblNoQuote As System.Windows.Forms.Label

    Public WithEvents fraNoQuote As System.Windows.Forms.Panel

    Public WithEvents cmdExit As System.Windows.Forms.Button

    Public WithEvents cmdNewQuote As System.Windows.Forms.Button

    Public WithEvents btnFile As System.Windows.Forms.Button

    Public WithEvents btnRev As System.Windows.Forms.Button

    Public WithEvents btnBy As System.Windows.Forms.Button

    Public WithEvents btnTower As System.Windows.Forms.Button

    Public WithEvents btnCase As System.Windows.Forms.Button

    Public WithEvents btnCreated As System.Windows.Forms.Button

    Public WithEvents btnModified As System.Windows.Forms.Button

    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar

    Public WithEvents lblCustomer0 As System.Windows.Forms.Label

    Public WithEvents lblCustomer1 As System.Windows.Forms.Label

    Public WithEvents lblCustomer2 As System.Windows.Forms.Label

    Public WithEvents lblCustomer3 As System.Windows.Forms.Label

    Public WithEvents lblCustomer4 As System.Windows.Forms.Label

    Public WithEvents lblCustomer5 As System.Windows.Forms.Label

    Public WithEvents lblCustomer6 As System.Windows.Forms.Label

    Public WithEvents lblCustomer7 As System.Windows.Forms.Label

    Public WithEvents lblCustomer8 As System.Windows.Forms.Label

    Public WithEvents lblCustomer9 As System.Windows.Forms.Label

    Public WithEvents lblCustomer10 As System.Windows.Forms.Label

    Public WithEvents lblCustomer11 As System.Windows.Forms.Label

    Public WithEvents lblCustomer12 As System.Windows.Forms.Label

    Public WithEvents lblCustomer13 As System.Windows.Forms.Label

    Public WithEvents lblCustomer14 As System.Windows.Forms.Label

    Public WithEvents lblCustomer15 As System.Windows.Forms.Label

    Public WithEvents lblCustomer16 As System.Windows.Forms.Label

    Public WithEvents lblCustomer17 As System.Windows.Forms.Label

    Public WithEvents lblCustomer18 As System.Windows.Forms.Label

    Public WithEvents lblCustomer19 As System.Windows.Forms.Label

    Public WithEvents lblCustomer20 As System.Windows.Forms.Label
End Class
End Namespace
