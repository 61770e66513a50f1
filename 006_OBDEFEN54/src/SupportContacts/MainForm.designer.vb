Namespace SupportContacts
Partial Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If _activeForm Is Nothing Then
			If _creatingInstance Then
				_activeForm = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						_activeForm = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso _components IsNot Nothing Then
			_components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	Public WithEvents btnTerAsia10 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia9 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia8 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia7 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia6 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia4 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia3 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia2 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia1 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia0 As System.Windows.Forms.Button
	Public WithEvents btnTerAsia5 As System.Windows.Forms.Button
	Public WithEvents fraTerAsia As System.Windows.Forms.GroupBox
	Public WithEvents picMailJapan As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_19 As System.Windows.Forms.TextBox
	Public WithEvents _txtLoc1_20 As System.Windows.Forms.TextBox
	Public WithEvents fraAsia As System.Windows.Forms.GroupBox
	Public WithEvents fraAustralia As System.Windows.Forms.GroupBox
	Public WithEvents picMailIndia1 As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_6 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry24 As System.Windows.Forms.GroupBox
	Public WithEvents picMailIndia2 As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_8 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry26 As System.Windows.Forms.GroupBox
	Public WithEvents picMailIndia0 As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_9 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry22 As System.Windows.Forms.GroupBox
	Public WithEvents fraIndia As System.Windows.Forms.GroupBox
	Public WithEvents picMailLatinAmerica As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_4 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry25 As System.Windows.Forms.GroupBox
	Public WithEvents fraLatinAm As System.Windows.Forms.GroupBox
	Public WithEvents _txtLoc1_23 As System.Windows.Forms.TextBox
	Public WithEvents picMailArles1 As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_24 As System.Windows.Forms.TextBox
	Public WithEvents fraAfrica As System.Windows.Forms.GroupBox
	Public WithEvents picMailUK0 As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_5 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry23 As System.Windows.Forms.GroupBox
	Public WithEvents IsraelGroup As System.Windows.Forms.GroupBox
	Public WithEvents picMailCanada As System.Windows.Forms.PictureBox
	Public WithEvents _txtLoc1_1 As System.Windows.Forms.TextBox
	Public WithEvents fraCountry1 As System.Windows.Forms.GroupBox
	Public WithEvents _txtLoc1_0 As System.Windows.Forms.TextBox
	Public WithEvents picMailUS As System.Windows.Forms.PictureBox
	Public WithEvents fraCountry0 As System.Windows.Forms.GroupBox
	Public WithEvents fraNorthAm As System.Windows.Forms.GroupBox
	Public WithEvents btnTerr0 As System.Windows.Forms.Button
	Public WithEvents btnTerr1 As System.Windows.Forms.Button
	Public WithEvents btnTerr2 As System.Windows.Forms.Button
	Public WithEvents btnTerr3 As System.Windows.Forms.Button
	Public WithEvents btnTerr4 As System.Windows.Forms.Button
	Public WithEvents btnTerr5 As System.Windows.Forms.Button
	Public WithEvents btnTerr6 As System.Windows.Forms.Button
	Public WithEvents btnTerr7 As System.Windows.Forms.Button
	Public WithEvents btnTerr8 As System.Windows.Forms.Button
	Public WithEvents btnTerr9 As System.Windows.Forms.Button
#End Region 
End Class
End Namespace
