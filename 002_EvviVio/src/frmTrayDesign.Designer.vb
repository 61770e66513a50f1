Partial Class frmTrayDesign
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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

    Public WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
    Public WithEvents lblWarning7 As System.Windows.Forms.Label
    Public WithEvents lblWarning6 As System.Windows.Forms.Label
    Public WithEvents lblWarning5 As System.Windows.Forms.Label
    Public WithEvents lblWarning4 As System.Windows.Forms.Label
    Public WithEvents lblWarning3 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox
    Public WithEvents txtTray9 As System.Windows.Forms.TextBox
    Public WithEvents txtTray8 As System.Windows.Forms.TextBox
    Public WithEvents txtTray7 As System.Windows.Forms.TextBox
    Public WithEvents txtTray6 As System.Windows.Forms.TextBox
    Public WithEvents txtTray5 As System.Windows.Forms.TextBox
    Public WithEvents txtTray4 As System.Windows.Forms.TextBox
    Public WithEvents txtTray3 As System.Windows.Forms.TextBox
    Public WithEvents txtTray2 As System.Windows.Forms.TextBox
    Public WithEvents txtTray1 As System.Windows.Forms.TextBox
    Public WithEvents txtTray0 As System.Windows.Forms.TextBox
    Public WithEvents cboNetRise As System.Windows.Forms.ComboBox
    Public WithEvents cmdNetRise As System.Windows.Forms.Button
    Public WithEvents btnValveType4 As System.Windows.Forms.Button
    Public WithEvents btnValveType7 As System.Windows.Forms.Button
    Public WithEvents btnValveType5 As System.Windows.Forms.Button
    Public WithEvents btnValveType6 As System.Windows.Forms.Button
    Public WithEvents btnTrayType1 As System.Windows.Forms.Button
    Public WithEvents btnTrayType0 As System.Windows.Forms.Button
    Public WithEvents txtHeader0 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader1 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader2 As System.Windows.Forms.TextBox
    Public WithEvents _lblHeader_3 As System.Windows.Forms.Label
    Public WithEvents _lblHeader_4 As System.Windows.Forms.Label
    Public WithEvents _lblHeader_5 As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents txtValveType As System.Windows.Forms.TextBox
    Public WithEvents cboPasses As System.Windows.Forms.ComboBox
    Public WithEvents cmdResults As System.Windows.Forms.Button
    Public WithEvents cmdComment As System.Windows.Forms.Button
    Public WithEvents cboTrayType As System.Windows.Forms.ComboBox
    Public WithEvents cboValveType As System.Windows.Forms.ComboBox
    Public WithEvents cmdTrayDet As System.Windows.Forms.Button
    Public WithEvents txtDcmCenter22 As System.Windows.Forms.TextBox
#End Region
End Class
