Partial Class frmPackXL
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up any remaining components.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then

            If components IsNot Nothing Then
                components.Dispose()
            End If

        End If
        MyBase.Dispose(Disposing)

    End Sub

    Public WithEvents btnPicClose11 As System.Windows.Forms.Button
    Public WithEvents picPacking11 As System.Windows.Forms.PictureBox
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    Public WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents lblWarning4 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
    Public WithEvents lblWarning3 As System.Windows.Forms.Label
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox
    Public WithEvents txtHeader0 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader1 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader2 As System.Windows.Forms.TextBox
    Public WithEvents lblHeader0 As System.Windows.Forms.Label
    Public WithEvents lblHeader1 As System.Windows.Forms.Label
    Public WithEvents lblHeader2 As System.Windows.Forms.Label
    Public WithEvents lblHeader3 As System.Windows.Forms.Label
    Public WithEvents lblHeader4 As System.Windows.Forms.Label
    Public WithEvents lblHeader5 As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
    Public WithEvents txtSystemLimit0 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity0 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter0 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
    Public WithEvents btnEfficiency0 As System.Windows.Forms.Button
    Public WithEvents btnWarning0 As System.Windows.Forms.Button
    Public WithEvents txtPressureDrop0 As System.Windows.Forms.Label
    Public WithEvents txtLiquidLoad0 As System.Windows.Forms.Label
    Public WithEvents txtCFactor0 As System.Windows.Forms.Label
    Public WithEvents txtFFactor0 As System.Windows.Forms.Label
    Public WithEvents lblSize0 As System.Windows.Forms.Label
    Public WithEvents lblColumnID0 As System.Windows.Forms.Label
    Public WithEvents lblCategory0 As System.Windows.Forms.Label
    Public WithEvents pnlLoad0 As System.Windows.Forms.Panel
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents txtSystemLimit4 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity4 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter4 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
End Class
