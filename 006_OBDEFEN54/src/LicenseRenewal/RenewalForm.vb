' Shows a license form that checks a stored key and shows the stored expiry date, then lets the
' user continue, quit or open renewal. On load, a key read from the registry is tested against
' check strings for versions 1 to 9: FindCheckDigit calls ComputeKeyPair for each of nine seasons
' and compares digit pairs. The first version that matches sets CntrPrinted, which picks the
' disclaimer frame, and ipunit, which OK or Timer1 later pass to AppGlobals.InitializeApplication.
' ParseExpiryDate uses CharToInt to turn the stored date code into the date on the label.
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.ApplicationServices
Imports App.Shell
Imports Sessions

Imports VB = Microsoft.VisualBasic
Namespace LicenseRenewal
Friend Class RenewalForm
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	''' <summary>
	''' Default instance, created on first use by GetInstance and created again once the form has
	''' been disposed.
	''' </summary>
	Private Shared m_vb6FormDefInstance As RenewalForm
	''' <summary>
	''' True only while GetInstance is running the constructor.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Function GetInstance() As RenewalForm
		If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
			m_InitializingDefInstance = True
			m_vb6FormDefInstance = New RenewalForm()
			m_InitializingDefInstance = False
		End If
		GetInstance = m_vb6FormDefInstance
	End Function
	Public Shared Sub SetInstance(ByVal Value As RenewalForm)
		m_vb6FormDefInstance = Value
	End Sub
#End Region 
	''' <summary>
	''' Key version found on load, from 1 to 9, or 0 when no version matched; Load and Timer1 read
	''' it.
	''' </summary>
	Dim CntrPrinted As Short = 0
	''' <summary>
	''' Matching season from FindCheckDigit, from 1 to 9, or 0 if no key matched; passed to
	''' InitializeApplication.
	''' </summary>
	Dim ipunit As Short = 0
	Public Sub ParseExpiryDate(ByVal datecode As String, ByRef month As Short, ByRef day As Short, ByRef Year As Short)
		Dim Mon, D1 As String
		
		' Three characters: the one 14th from the end, then two starting 8th from the end. For
		' example, a value of 300 gives day Fix(163/13) = 12 and month 163 - 156 = 7.
		Mon = VB.Left(VB.Right(datecode, 14), 1) & VB.Left(VB.Right(datecode, 8), 2)
		' Two digits, each mapped from a letter through CharToInt.
		D1 = CStr(CharToInt(VB.Left(VB.Right(datecode, 4), 1))) & CStr(CharToInt(VB.Left(VB.Right(datecode, 13), 1)))
		day = CShort(Fix((Val(Mon) - 137) / 13))
		month = CShort(Val(Mon) - 137 - (day * 13))
		' CShort rounds the result. With D1 = 26 and month 7, (26 + 7 - 13) / 2 + 1997 = 2007.
		Year = CShort((Val(D1) + month - 13) / 2 + 1997)
		If Year < 2001 Then Year = Year + 45
	End Sub
	''' <summary>
	''' Maps a single letter to a digit; any letter not listed maps to 0.
	''' </summary>
	Private Function CharToInt(ByVal char1 As String) As Short
		Select Case char1
			Case "A"
				CharToInt = 2
			Case "B"
				CharToInt = 7
			Case "C"
				CharToInt = 4
			Case "D"
				CharToInt = 9
			Case "E"
				CharToInt = 1
			Case "F"
				CharToInt = 6
			Case "G"
				CharToInt = 3
			Case "H"
				CharToInt = 8
			Case "B"
				CharToInt = 5
			Case "J"
				CharToInt = 0
			Case Else
				CharToInt = 0
		End Select
	End Function
	Private Function ValidKen(ByVal f As Short, ByVal T As Short, ByVal v As Short, ByVal dy As Short, ByVal Mon As Short, ByVal Year As Short) As Boolean
		ValidKen = True
	End Function
	Private Sub Ticket_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim DD, MM, YY As Short
		Dim d, m, y As Short
		Dim exp_date As String
		Dim Lversion As Short
		Dim setikey As String
        Dim devcode As New AlleRio.UtType
		
		CntrPrinted = 0
		' Only keys longer than 16 characters are tested; otherwise CntrPrinted stays 0.
		setikey = GetSetting("KgRussia", "INS", "value", "")
		If Len(setikey) > 16 Then
			Lversion = 1
			Do 
				' The check string is the version digit followed by a fixed suffix. The loop stops
				' at the first version whose check digit is nonzero.
				ipunit = FindCheckDigit(1, Trim(Str(Lversion)) & "1759U3", setikey)
				If ipunit > 0 Then
					CntrPrinted = Lversion
					Exit Do
				End If
				Lversion = Lversion + 1
			Loop Until Lversion > 9
		End If
		fraDisclaimer.Visible = False
		fraDisclaimer1.Visible = False
		fraDisclaimer2.Visible = False
		
		' Versions 1 and 2 get their own frames; 0 and 3 to 9 fall to the default frame.
		Select Case CntrPrinted
			Case 2
				fraDisclaimer2.Visible = True
			Case 1
				fraDisclaimer1.Visible = True
			Case Else
				fraDisclaimer.Visible = True
		End Select
		
		exp_date = GetSetting("KgRussia", "INS", "edate", "")
		' With no stored date, fixed values are shown instead of calling ParseExpiryDate.
		If exp_date = "" Then
			MM = 31 : DD = 1 : YY = 2050
		Else
			Call ParseExpiryDate(exp_date, DD, MM, YY)
		End If
		lblExpdate.Text = "Действие лицензии до " & devcode.strIntDateFormat(MM, DD, YY)
		lblExpdate.BringToFront()
		d = CShort(Microsoft.VisualBasic.Month(Now))
		m = CShort(Microsoft.VisualBasic.DateAndTime.Day(Now))
		y = CShort(Microsoft.VisualBasic.Year(Now))
		
	End Sub
	
	''' <summary>
	''' Returns the first season, from 1 to 9, whose ComputeKeyPair outputs match four digit pairs
	''' taken from statd2, or 0 if none does.
	''' </summary>
	Public Function FindCheckDigit(ByVal dmy As Short, ByVal statd1 As String, ByVal statd2 As String) As Short
		Dim CurrD1, ActD2 As String
		Dim n1 As Short
		Dim statd22 As String
		CurrD1 = ""
		ActD2 = ""
		statd22 = ""
		FindCheckDigit = 0
		For n1 = 1 To 9
			Call ComputeKeyPair(dmy, statd1, n1, ActD2, statd22)
			Call VB.Right(statd22, 1)
			' Compares the first two characters of statd2 with the start of newstat, two
			' characters 12th from the end with the end of newdmy, two 6th from the end with the
			' start of newdmy, and two 3rd from the end with the end of newstat.
			If VB.Left(statd2, 2) <> VB.Left(statd22, 2) Then GoTo Formul_4ka
			CurrD1 = VB.Right(statd2, 12)
			If VB.Left(CurrD1, 2) <> VB.Right(ActD2, 2) Then GoTo Formul_4ka
			CurrD1 = VB.Right(statd2, 6)
			If VB.Left(CurrD1, 2) <> VB.Left(ActD2, 2) Then GoTo Formul_4ka
			CurrD1 = VB.Right(statd2, 3)
			If VB.Left(CurrD1, 2) <> VB.Right(statd22, 2) Then GoTo Formul_4ka
			GoTo Formul_3ka
Formul_4ka: 
		Next 
		Exit Function
' Reached by jumping out of the loop, so n1 still holds the matching season.
Formul_3ka: 
		FindCheckDigit = n1
	End Function
	
	''' <summary>
	''' Builds two numbers from four two-digit fields of stat, each weighted by a coefficient set
	''' chosen by Season, and returns them as text.
	''' </summary>
	Public Sub ComputeKeyPair(ByVal dmy As Short, ByVal stat As String, ByVal Season As Short, ByRef newdmy As String, ByRef newstat As String)
		Dim D, M, Y, K As Short
        Dim sum_date0, sum_date1 As Long
		Dim n, i As Short
		Dim ComplexNumb As Double
		Dim Value0(41), Value1(41) As Double
		ComplexNumb = dmy
		'Keys for first days
		Value0(1) = 3.2 + (ComplexNumb / 2)
		Value0(2) = Value0(1) + (2 * ComplexNumb)
		Value0(3) = Value0(1) + Value0(2) - 1.5
		Value0(4) = (ComplexNumb / 3)
		Value0(5) = 7.2 + (ComplexNumb / 3)
		Value0(6) = Value0(5) + (2 * ComplexNumb)
		Value0(7) = Value0(5) + Value0(6) - 3.2
		Value0(8) = (ComplexNumb / 2) + (ComplexNumb / 3) - (ComplexNumb / 4)
		Value0(9) = 5.5 + Value0(8)
		Value0(10) = 8.8 + (Value0(7) / 2)
		'Second series
		Value0(11) = 2.5 + (ComplexNumb / 2)
		Value0(12) = ComplexNumb
		Value0(13) = Value0(6) + Value0(12)
		Value0(14) = Value0(1) + Value0(5)
		Value0(15) = Value0(7) + Value0(8)
		Value0(16) = Value0(4) + Value0(12)
		Value0(17) = Value0(15) + Value0(6) - 3.2
		Value0(18) = ComplexNumb - (ComplexNumb / 4)
		Value0(19) = 7.5 + Value0(18)
		Value0(20) = 2.8 + Value0(17) / 2
		Value0(21) = 13.2 + (ComplexNumb / 2)
		Value0(22) = Value0(21) + ComplexNumb
		Value0(23) = Value0(21) + Value0(22) - 8.5
		Value0(24) = ComplexNumb / 5
		Value0(25) = 3.2 + (ComplexNumb / 2)
		Value0(26) = Value0(25) + ComplexNumb
		Value0(27) = Value0(25) + Value0(26) - 5.2
		Value0(28) = Value0(26) / 2 + Value0(27) / 3 - ComplexNumb / 5
		Value0(29) = 3.5 + Value0(28)
		Value0(30) = 5.8 + Value0(27) / 2
		Value0(31) = 5.5 + (ComplexNumb / 2)
		Value0(32) = Value0(31) + (1.5 * ComplexNumb)
		Value0(33) = Value0(31) + Value0(32) - 3
		Value0(34) = ComplexNumb / 2
		Value0(35) = 2.2 + (ComplexNumb / 4)
		Value0(36) = Value0(35) + (2.5 * ComplexNumb)
		Value0(37) = Value0(35) + Value0(36) - 2.7
		Value0(38) = ComplexNumb / 2 + Value0(36) / 3 - Value0(33) / 4
		Value0(39) = 2.5 + Value0(38)
		Value0(40) = 4.8 + Value0(37) / 3
		'Keys for second days
		Value1(1) = 6.6 + (ComplexNumb / 1.5)
		Value1(2) = Value1(1) + (2 * ComplexNumb)
		Value1(3) = Value1(1) + Value1(2) - 1.5
		Value1(4) = ComplexNumb / 3 + 3
		Value1(5) = 2.2 + ComplexNumb / 3
		Value1(6) = Value1(5) + (1.2 * ComplexNumb)
		Value1(7) = Value1(5) + Value1(6) - 3.2
		Value1(8) = ComplexNumb / 2 - ComplexNumb / 3 + ComplexNumb / 4
		Value1(9) = 5.5 + Value1(8)
		Value1(10) = 4.8 + Value1(7) / 2
		'Second series
		Value1(11) = 2.5 + Value1(10) / 2
		Value1(12) = ComplexNumb + 1.5
		Value1(13) = Value1(6) + Value1(12)
		Value1(14) = Value1(1) + Value1(5)
		Value1(15) = Value1(7) + Value1(8)
		Value1(16) = Value1(4) + Value1(12)
		Value1(17) = Value1(15) + Value1(6) - 3.2
		Value1(18) = ComplexNumb * 1.5 - ComplexNumb / 4
		Value1(19) = 7.5 + Value1(18)
		Value1(20) = 6.8 + Value1(17) / 2
		Value1(21) = 4.2 + (ComplexNumb / 2)
		Value1(22) = Value1(21) + ComplexNumb
		Value1(23) = Value1(21) + Value1(22) - 8.5
		Value1(24) = ComplexNumb / 4
		Value1(25) = 6.2 + (ComplexNumb / 2)
		Value1(26) = Value1(25) + ComplexNumb
		Value1(27) = Value1(25) + Value1(26) - 5.2
		Value1(28) = Value1(26) / 2 + Value1(27) / 3 - ComplexNumb / 5
		Value1(29) = 3.5 + Value1(28)
		Value1(30) = 5.8 + Value1(27) / 2
		Value1(31) = 8.5 + (ComplexNumb / 2)
		Value1(32) = Value1(31) + (1.5 * ComplexNumb)
		Value1(33) = Value1(31) + Value1(32) - 3
		Value1(34) = ComplexNumb / 3
		Value1(35) = 8.2 + (ComplexNumb / 4)
		Value1(36) = Value1(35) + (2.5 * ComplexNumb)
		Value1(37) = Value1(35) + Value1(36) - 2.7
		Value1(38) = ComplexNumb / 2 + Value1(36) / 3 - Value1(33) / 4
		Value1(39) = 4.5 + Value1(38)
		Value1(40) = 6.8 + Value1(37) / 3
		
		' For stat "12345678": D = 12, M = 34, Y = 56, K = 78.
		D = Int(CDbl(VB.Left(stat, 2)))
		M = Int(CDbl(VB.Left(VB.Right(stat, 6), 2)))
		Y = Int(CDbl(VB.Left(VB.Right(stat, 4), 2)))
        K = Int(CDbl(VB.Right(stat, 2)))
		
		' Each season uses four coefficients: Season 3 gives i = 8, so Value0(9) to Value0(12) are
		' used.
		i = CShort((Season * 4) - 4)
		sum_date0 = CDbl(Value0(i + 1)) * D + CDbl(Value0(i + 2)) * M - CDbl(Value0(i + 3)) * Y + CDbl(Value0(i + 4)) * K
		If sum_date0 < 0 Then sum_date0 = -sum_date0
		' Pulls the sum into 1000..10000 within 101 steps. For example, 150 becomes 750, then 750
		' * 5 + 1 = 3751, and the loop stops. Assigning back to a Long rounds any halves.
		For n = 0 To 100
			If sum_date0 > 10000 Then
				sum_date0 = sum_date0 / 2
			ElseIf sum_date0 < 1000 Then
				sum_date0 = sum_date0 * 5 + n
			Else
				Exit For
			End If
		Next 
		sum_date1 = CDbl(Value1(i + 1)) * D - CDbl(Value1(i + 2)) * M + CDbl(Value1(i + 3)) * Y + CDbl(Value1(i + 4)) * K
		If sum_date1 < 0 Then sum_date1 = -sum_date1
		For n = 0 To 100
			If sum_date1 > 10000 Then
				sum_date1 = sum_date1 / 2
			ElseIf sum_date1 < 1000 Then
				sum_date1 = sum_date1 * 5 + n
			Else
				Exit For
			End If
		Next 
		
		' Str puts a leading space before positive numbers, so Trim is needed for the
		' fixed-position comparisons in FindCheckDigit.
		newdmy = Trim(Str(sum_date0))
		newstat = Trim(Str(sum_date1))
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' Wait cursor is shown while InitializeApplication runs.
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		AppGlobals.InitializeApplication(ipunit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Close()
	End Sub
	
    ''' <summary>
    ''' End stops the whole process at once, without closing other forms.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        End
	End Sub
	
    Private Sub cmdRenewal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenewal.Click
        SessionStore.GetInstance().MyShow()
    End Sub
	
	Private Sub btnHelpOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelpOK.Click
		' Hides rather than closes, so GetInstance can return the same instance again.
		Me.Hide()
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Continues on its own when a key version was found. Hiding cmdOK first keeps later ticks
		' from initializing the application a second time.
		If CntrPrinted > 0 And cmdOK.Visible = True Then
			cmdOK.Visible = False
			Call AppGlobals.InitializeApplication(ipunit)
			Me.Close()
		End If
	End Sub
End Class
End Namespace
