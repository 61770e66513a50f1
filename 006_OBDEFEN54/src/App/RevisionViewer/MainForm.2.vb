' Builds the revision viewer form: the constructor may record the first instance as the shared
' default, then runs the designer setup. Dispose releases the components container before the base
' form cleans up. The fields are the form's controls: command buttons, a row of header buttons, a
' vertical scroll bar and twenty-one numbered customer labels.
#Region "Imports"

Imports KGCrystalReport
Imports AlleRio47
Imports KGSimFiles47
Imports DalroTia


Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Imports System.Reflection

#End Region


Namespace App.RevisionViewer
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
#Region "Constructor/Destructor"
	Public Sub New()
		MyBase.New()
		
		' Only the first constructed form can become the default, because later instances find
		' _defaultInstance already set and leave it alone.
		If _defaultInstance Is Nothing Then
			' When _isLoaded is set the instance is taken at once; otherwise it qualifies only if
			' this form's type declares the assembly's entry point.
			If _isLoaded Then
				_defaultInstance = Me
			Else
				' EntryPoint is Nothing when the assembly has no entry point, so the comparison
				' can throw; the empty Catch then leaves no default recorded.
				Try 
					If Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						_defaultInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
	End Sub
	
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are released only on an explicit Dispose call, not from finalization, while
		' the base Dispose always runs.
		If Disposing Then
			If Not _components Is Nothing Then
				_components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

#End Region


#Region "Windows Form Designer generated code"
	''' <summary>
	''' WithEvents lets Handles clauses bind to these controls, and Public exposes them to code
	''' outside the form.
	''' </summary>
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
	''' <summary>
	''' The customer labels are separate fields told apart only by their numeric suffix, from 0 to
	''' 20.
	''' </summary>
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


#End Region
End Class
End Namespace
