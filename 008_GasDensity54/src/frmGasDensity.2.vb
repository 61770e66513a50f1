' Partial form code that decides whether a new instance becomes the form's shared default
' instance, releases designer components on disposal, and declares the form's controls as public
' event-bound fields. The constructor must set the default instance before calling
' InitializeComponent, so the controls exist only after that call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmGasDensity
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		' Only the first qualifying instance is kept; later constructions leave the existing
		' default instance untouched.
		If m_vb6FormDefInstance Is Nothing Then
			' When the default-instance accessor is itself creating this form, the new object is
			' adopted without any further check.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' The empty Catch swallows any exception, for example when the assembly has no
				' entry point, and leaves the default instance unset.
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
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose call, not on finalization.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on both paths, so its window handle is released either way.
		MyBase.Dispose(Disposing)
	End Sub

#Region "Access to others Form controls"

	''' <summary>
	''' These fields are public, so other forms can read and change these controls directly;
	''' WithEvents lets handlers bind to them.
	''' </summary>
	Public WithEvents txtUserGasName As System.Windows.Forms.TextBox
	Public WithEvents btnUserGasOK As System.Windows.Forms.Button
	Public WithEvents btnUserGasCancel As System.Windows.Forms.Button
	Public WithEvents mskUserGasMW As System.Windows.Forms.TextBox
	Public WithEvents lblGasName As System.Windows.Forms.Label
	Public WithEvents lblMolWeight As System.Windows.Forms.Label
	Public WithEvents fraUGas As System.Windows.Forms.GroupBox
	Public WithEvents btnDelCancel As System.Windows.Forms.Button
	Public WithEvents btnDelOK As System.Windows.Forms.Button
	Public WithEvents lblDelete As System.Windows.Forms.Label
	Public WithEvents fraDelete As System.Windows.Forms.GroupBox
	Public WithEvents txtTotalDryRate As System.Windows.Forms.TextBox
	''' <summary>
	''' Nineteen numbered boxes, txtDryRate0 through txtDryRate18, are declared as separate fields
	''' rather than as an array.
	''' </summary>
	Public WithEvents txtDryRate0 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate1 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate2 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate3 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate4 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate5 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate6 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate7 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate8 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate9 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate10 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate11 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate12 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate13 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate14 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate15 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate16 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate17 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate18 As System.Windows.Forms.TextBox
	Public WithEvents txtWeightFrac0 As System.Windows.Forms.TextBox
	Public WithEvents txtWeightFrac1 As System.Windows.Forms.TextBox

#End Region
End Class
