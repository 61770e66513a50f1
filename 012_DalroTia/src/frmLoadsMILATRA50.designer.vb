Partial Public Class frmLoadsMILATRA50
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

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents txtSystemFactor As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber2 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber1 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription1 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName2 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName1 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    Public WithEvents lblWarning3 As System.Windows.Forms.Label
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox
    Public WithEvents txtLoadInfo3 As System.Windows.Forms.TextBox
    Public WithEvents txtLoadInfo2 As System.Windows.Forms.TextBox
    Public WithEvents txtLoadInfo1 As System.Windows.Forms.TextBox
    Public WithEvents cmdPacking As System.Windows.Forms.Button
    Public WithEvents cmdTrays As System.Windows.Forms.Button
    Public WithEvents btnWarning4 As System.Windows.Forms.Button
    Public WithEvents btnWarning3 As System.Windows.Forms.Button
    Public WithEvents btnWarning2 As System.Windows.Forms.Button
    Public WithEvents btnWarning1 As System.Windows.Forms.Button
    Public WithEvents btnWarning0 As System.Windows.Forms.Button
    Public WithEvents txtLiqViscosity4 As System.Windows.Forms.TextBox
End Class
