' Checks the stored license key and the encoded expiry date when the form loads, chooses which
' disclaimer panel to show, and then starts the program. It starts the program from OK, or from
' the timer for a recognised user. On load, each candidate user ID goes to intPwLevel, which calls
' SetKGPassword for levels 1 to 9 and compares slices of the key with the derived digit strings.
' GetExpDate and intNumFromChar decode the expiry, and isDateOlder compares it with today to warn,
' or to block and open renewal. The matched user and level are kept in intUser and intUPref, which
' cmdOK_Click and Timer1_Tick read, so Load must run first. A shared DefInstance gives one
' reusable form instance.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Namespace OBDEFEN54
Partial Friend Class frmDisclaimer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Default instance. The constructor sets it only while DefInstance is building a form, or when
    ''' this form's type declares the entry point.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmDisclaimer
    ''' <summary>
    ''' True only while the DefInstance getter constructs a form, so the constructor registers that
    ''' new form as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' First user number (1 to 9) whose ID matched the stored key. It is 0 when none matched or the
    ''' license has expired, and it selects the disclaimer panel and Timer1's auto-continue.
    ''' </summary>
    Dim intUser As Short = 0
    ''' <summary>
    ''' Level returned by intPwLevel for the matched user; passed to InitializeOBDEFEN.
    ''' </summary>
    Dim intUPref As Short = 0

    Public Sub New()
        MyBase.New()
        ' Only the first instance is registered; later constructions leave the existing default
        ' untouched.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' Any exception here, such as a host with no entry point, is swallowed and
                    ' leaves no default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Shadows Property DefInstance As frmDisclaimer
        Get
            ' A disposed form is replaced, so callers never receive a closed instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmDisclaimer()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmDisclaimer)
            m_vb6FormDefInstance = value
        End Set
    End Property

    ''' <summary>
    ''' Hands the level found at load to the program initializer under a wait cursor, then closes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Cursor = Cursors.WaitCursor

        InitializeOBDEFEN(intUPref)

        Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the usual closing of other forms.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        End
    End Sub


    Private Sub cmdRenewal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenewal.Click
        frmSplash.DefInstance.ActivateRenewal()
    End Sub

    ''' <summary>
    ''' Reads characters at fixed offsets from the end of the key. The 14th-from-last and the
    ''' 8th/7th-from-last form a number packing day and month. The 4th and 13th from last are
    ''' letters mapped to two year digits. For example, a value of 400 gives 263 after subtracting
    ''' 137, so the day is Fix(263/13)=20 and the month is 263-260=3. Val yields 0 for non-digits.
    ''' </summary>
    Public Sub GetExpDate(ByVal strPassword As String, ByRef intMonth As Short, ByRef intDay As Short, ByRef intYear As Short)
        Dim strDate As String
        Dim strPart2 As String
        strDate = VB.Left(VB.Right(strPassword, 14), 1) & VB.Left(VB.Right(strPassword, 8), 2)
        strPart2 = intNumFromChar(VB.Left(VB.Right(strPassword, 4), 1)) & intNumFromChar(VB.Left(VB.Right(strPassword, 13), 1))
        intDay = Fix((Val(strDate) - 137) / 13)
        intMonth = Val(strDate) - 137 - intDay * 13
        ' Assigning the Double to a Short rounds halves to even. For example, Val("35") with month
        ' 3 gives (35+3-13)/2+1997 = 2009.5, which becomes 2010.
        intYear = (Val(strPart2) + intMonth - 13) / 2 + 1997
        ' Decoded years below 2001 are moved forward 45 years.
        If intYear < 2001 Then intYear = intYear + 45
    End Sub

    ''' <summary>
    ''' Letters not listed, including an empty string, give 0 like "X", so a malformed key still
    ''' decodes to some date.
    ''' </summary>
    Private Function intNumFromChar(ByVal strNum As String) As Short
        Select Case strNum
            Case "X"
                intNumFromChar = 0
            Case "J"
                intNumFromChar = 1
            Case "H"
                intNumFromChar = 2
            Case "P"
                intNumFromChar = 3
            Case "Q"
                intNumFromChar = 4
            Case "Z"
                intNumFromChar = 5
            Case "S"
                intNumFromChar = 6
            Case "D"
                intNumFromChar = 7
            Case "Y"
                intNumFromChar = 8
            Case "W"
                intNumFromChar = 9
            Case Else
                intNumFromChar = 0
        End Select
    End Function

    ''' <summary>
    ''' Returns True when the first date is on or before the second, so equal dates count. It
    ''' compares year, then month, then day.
    ''' </summary>
    Private Function isDateOlder(ByVal intOldYear As Short, ByVal intOldMonth As Short, ByVal intOldDay As Short, ByVal intNewYear As Short, ByVal intNewMonth As Short, ByVal intNewDay As Short) As Boolean
        isDateOlder = True
        If intOldYear > intNewYear Then
            isDateOlder = False
            Exit Function
        ElseIf intOldYear = intNewYear Then
            If intOldMonth > intNewMonth Then
                isDateOlder = False
                Exit Function
            ElseIf intOldMonth = intNewMonth Then
                If intOldDay > intNewDay Then
                    isDateOlder = False
                    Exit Function
                End If
            End If
        End If
    End Function

    Private Sub frmDisclaimer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strExpDate As String
        Dim intMonth As Short, intYear As Short, intDay As Short
        Dim intCurrMonth As Short, intCurrYear As Short, intCurrDay As Short
        Dim utcalc As New AlleRio.UtType
        intUser = 0
        Dim key As String
        key = GetSetting("ObdeFen54", "User", "CompanyKey", "")
        ' Keys of 16 characters or fewer skip the search, leaving intUser at 0 and the general
        ' disclaimer shown.
        If Len(key) > 16 Then
            For i As Short = 1 To 9
                ' Candidate IDs run from "12345678" to "92345678", and only the first digit
                ' changes. The first ID whose key check returns a level above 0 wins.
                intUPref = intPwLevel(1, Trim(Str(i)) & "2345678", key)
                If intUPref > 0 Then
                    intUser = i
                    Exit For
                End If
            Next i
        End If

        fraDisclaimer.Visible = False
        fraDisclaimer1.Visible = False
        fraDisclaimer2.Visible = False
        Select Case intUser
            Case 1
                fraDisclaimer1.Visible = True
            Case 2
                fraDisclaimer2.Visible = True
            Case Else
                fraDisclaimer.Visible = True
        End Select

        ' determine expiration of software
        strExpDate = GetSetting("ObdeFen54", "User", "DateKey", "")
        ' With no DateKey stored, the expiry falls back to 31 January 2023.
        If strExpDate = "" Then
            intDay = 31
            intMonth = 1
            intYear = 2023
        Else
            Call GetExpDate(strExpDate, intMonth, intDay, intYear)
        End If
        lblExpdate.Text = "  Expiration date: " & utcalc.strIntDateFormat(intDay, intMonth, intYear)
        lblExpdate.BringToFront()

        'today's day
        intCurrMonth = DateAndTime.Month(Now)
        intCurrDay = DateAndTime.Day(Now)
        intCurrYear = DateAndTime.Year(Now)

        ' True while today is on or before the expiry date.
        If isDateOlder(intCurrYear, intCurrMonth, intCurrDay, intYear, intMonth, intDay) Then
            ' Day 0 sorts before every real day, so this holds once today's year and month reach
            ' the expiry's year and month. Inside the outer check, that means the expiry falls in
            ' the current month.
            If isDateOlder(intYear, intMonth, 0, intCurrYear, intCurrMonth, intCurrDay) Then
                MsgBox(" Warning: Your license will expire at the end of this month. Please click ""License Renewal"" to get the new license.")
            End If
        Else
            ' Clearing intUser stops Timer1 from continuing automatically, and OK is disabled, so
            ' only Renewal or Quit remain.
            intUser = 0
            cmdOK.Enabled = False
            MsgBox(" Your license has expired. Please follow instructions to get the new expiration date.")
            frmSplash.DefInstance.ActivateRenewal()
        End If
    End Sub


    ''' <summary>
    ''' Tries levels 1 to 9 and returns the first one whose derived pair matches the key in four
    ''' places. The first two characters must match the start of P2, and the two characters starting
    ''' 12th from the end must match the end of P1. The two starting 6th from the end must match the
    ''' start of P1, and the two starting 3rd from the end must match the end of P2. It returns 0
    ''' when no level matches.
    ''' </summary>
    Public Function intPwLevel(ByVal intProgramID As Short, ByVal strUserID As String, ByVal strPw As String) As Short

        'validate that strPW is a valid password for the user and level indicated
        Dim strPWCheck As String, strTempPW As String, strT As String, strLastP1 As String, strLastP2 As String
        Dim intCount As Short
        strPWCheck = ""
        strTempPW = ""
        strLastP1 = ""
        strLastP2 = ""
        intPwLevel = 0
        For intCount = 1 To 9
            ' strLastP1 and strLastP2 are ByRef outputs, overwritten on every pass.
            Call SetKGPassword(intProgramID, strUserID, intCount, strLastP1, strLastP2)
            strT = VB.Right(strLastP2, 1)
            If VB.Left(strPw, 2) = VB.Left(strLastP2, 2) Then
                strPWCheck = VB.Right(strPw, 12)
                If VB.Left(strPWCheck, 2) = VB.Right(strLastP1, 2) Then
                    strPWCheck = VB.Right(strPw, 6)
                    If VB.Left(strPWCheck, 2) = VB.Left(strLastP1, 2) Then
                        strPWCheck = VB.Right(strPw, 3)
                        If VB.Left(strPWCheck, 2) = VB.Right(strLastP2, 2) Then
                            intPwLevel = intCount
                            Exit For
                        End If
                    End If
                End If
            End If
        Next intCount
        Exit Function

    End Function


    ''' <summary>
    ''' Builds two coefficient tables (entries 1 to 40, index 0 unused) from the program ID. It
    ''' takes four consecutive coefficients from each table for the level and weights four two-digit
    ''' fields of strID with them. The absolute value of each result is brought into the 1000 to
    ''' 10000 range and returned as a digit string.
    ''' </summary>
    Public Sub SetKGPassword(ByVal intProgramID As Short, ByVal strID As String, ByVal intLevel As Short, ByRef strPW1 As String, ByRef strPW2 As String)

        Dim intLetter As Short, intNumber As Short, intState As Short, intValue As Short, intLicLevel As Short
        Dim ulngP1 As Long, ulngP2 As Long
        Dim intCount As Short

        Dim dblProgram As Double
        Dim dblX1(41) As Double, dblX2(41) As Double

        dblProgram = intProgramID

        dblX1(1) = 3.2 + dblProgram / 2
        dblX1(2) = dblX1(1) + 2 * dblProgram
        dblX1(3) = dblX1(1) + dblX1(2) - 1.5
        dblX1(4) = dblProgram / 3

        dblX1(5) = 7.2 + dblProgram / 3
        dblX1(6) = dblX1(5) + 2 * dblProgram
        dblX1(7) = dblX1(5) + dblX1(6) - 3.2
        dblX1(8) = dblProgram / 2 + dblProgram / 3 - dblProgram / 4

        dblX1(9) = 5.5 + dblX1(8)
        dblX1(10) = 8.8 + dblX1(7) / 2
        dblX1(11) = 2.5 + dblProgram / 2
        dblX1(12) = dblProgram

        dblX1(13) = dblX1(6) + dblX1(12)
        dblX1(14) = dblX1(1) + dblX1(5)
        dblX1(15) = dblX1(7) + dblX1(8)
        dblX1(16) = dblX1(4) + dblX1(12)

        dblX1(17) = dblX1(15) + dblX1(6) - 3.2
        dblX1(18) = dblProgram - dblProgram / 4
        dblX1(19) = 7.5 + dblX1(18)
        dblX1(20) = 2.8 + dblX1(17) / 2

        dblX1(21) = 13.2 + dblProgram / 2
        dblX1(22) = dblX1(21) + dblProgram
        dblX1(23) = dblX1(21) + dblX1(22) - 8.5
        dblX1(24) = dblProgram / 5

        dblX1(25) = 3.2 + dblProgram / 2
        dblX1(26) = dblX1(25) + dblProgram
        dblX1(27) = dblX1(25) + dblX1(26) - 5.2
        dblX1(28) = dblX1(26) / 2 + dblX1(27) / 3 - dblProgram / 5
        dblX1(29) = 3.5 + dblX1(28)
        dblX1(30) = 5.8 + dblX1(27) / 2

        dblX1(31) = 5.5 + dblProgram / 2
        dblX1(32) = dblX1(31) + 1.5 * dblProgram
        dblX1(33) = dblX1(31) + dblX1(32) - 3
        dblX1(34) = dblProgram / 2

        dblX1(35) = 2.2 + dblProgram / 4
        dblX1(36) = dblX1(35) + 2.5 * dblProgram
        dblX1(37) = dblX1(35) + dblX1(36) - 2.7
        dblX1(38) = dblProgram / 2 + dblX1(36) / 3 - dblX1(33) / 4

        dblX1(39) = 2.5 + dblX1(38)
        dblX1(40) = 4.8 + dblX1(37) / 3

        dblX2(1) = 6.6 + dblProgram / 1.5
        dblX2(2) = dblX2(1) + 2 * dblProgram
        dblX2(3) = dblX2(1) + dblX2(2) - 1.5
        dblX2(4) = dblProgram / 3 + 3

        dblX2(5) = 2.2 + dblProgram / 3
        dblX2(6) = dblX2(5) + 1.2 * dblProgram
        dblX2(7) = dblX2(5) + dblX2(6) - 3.2
        dblX2(8) = dblProgram / 2 - dblProgram / 3 + dblProgram / 4

        dblX2(9) = 5.5 + dblX2(8)
        dblX2(10) = 4.8 + dblX2(7) / 2
        dblX2(11) = 2.5 + dblX2(10) / 2
        dblX2(12) = dblProgram + 1.5

        dblX2(13) = dblX2(6) + dblX2(12)
        dblX2(14) = dblX2(1) + dblX2(5)
        dblX2(15) = dblX2(7) + dblX2(8)
        dblX2(16) = dblX2(4) + dblX2(12)

        dblX2(17) = dblX2(15) + dblX2(6) - 3.2
        dblX2(18) = dblProgram * 1.5 - dblProgram / 4
        dblX2(19) = 7.5 + dblX2(18)
        dblX2(20) = 6.8 + dblX2(17) / 2

        dblX2(21) = 4.2 + dblProgram / 2
        dblX2(22) = dblX2(21) + dblProgram
        dblX2(23) = dblX2(21) + dblX2(22) - 8.5
        dblX2(24) = dblProgram / 4

        dblX2(25) = 6.2 + dblProgram / 2
        dblX2(26) = dblX2(25) + dblProgram
        dblX2(27) = dblX2(25) + dblX2(26) - 5.2
        dblX2(28) = dblX2(26) / 2 + dblX2(27) / 3 - dblProgram / 5
        dblX2(29) = 3.5 + dblX2(28)
        dblX2(30) = 5.8 + dblX2(27) / 2

        dblX2(31) = 8.5 + dblProgram / 2
        dblX2(32) = dblX2(31) + 1.5 * dblProgram
        dblX2(33) = dblX2(31) + dblX2(32) - 3
        dblX2(34) = dblProgram / 3

        dblX2(35) = 8.2 + dblProgram / 4
        dblX2(36) = dblX2(35) + 2.5 * dblProgram
        dblX2(37) = dblX2(35) + dblX2(36) - 2.7
        dblX2(38) = dblProgram / 2 + dblX2(36) / 3 - dblX2(33) / 4
        dblX2(39) = 4.5 + dblX2(38)
        dblX2(40) = 6.8 + dblX2(37) / 3

        ' For "12345678" the fields are 12, 34, 56 and 78. CDbl throws when a field is not
        ' numeric.
        intLetter = Int(CDbl(VB.Left(strID, 2)))
        intNumber = Int(CDbl(VB.Left(VB.Right(strID, 6), 2)))
        intState = Int(CDbl(VB.Left(VB.Right(strID, 4), 2)))
        intValue = Int(CDbl(VB.Right(strID, 2)))
        ' Level 1 uses coefficients 1 to 4 and level 9 uses 33 to 36, so entries 37 to 40 are
        ' never read.
        intLicLevel = intLevel * 4 - 4

        ' Assigning the Double sum to a Long rounds it to a whole number.
        ulngP1 = dblX1(intLicLevel + 1) * intLetter + dblX1(intLicLevel + 2) * intNumber - dblX1(intLicLevel + 3) * intState + dblX1(intLicLevel + 4) * intValue
        If ulngP1 < 0 Then ulngP1 = -ulngP1

        ' Halves values above 10000, and multiplies values below 1000 by 5 plus the pass counter,
        ' for at most 101 passes. Starting from 0, the passes give 0, 1, 7, 38, 194, 975, then
        ' 4881, which is in range and ends the loop.
        For intCount = 0 To 100
            If ulngP1 > 10000 Then
                ulngP1 = ulngP1 / 2
            ElseIf ulngP1 < 1000 Then
                ulngP1 = ulngP1 * 5 + intCount
            Else
                Exit For
            End If
        Next intCount
        '
        ulngP2 = dblX2(intLicLevel + 1) * intLetter - dblX2(intLicLevel + 2) * intNumber + dblX2(intLicLevel + 3) * intState + dblX2(intLicLevel + 4) * intValue
        If ulngP2 < 0 Then ulngP2 = -ulngP2

        For intCount = 0 To 100
            If ulngP2 > 10000 Then
                ulngP2 = ulngP2 / 2
            ElseIf ulngP2 < 1000 Then
                ulngP2 = ulngP2 * 5 + intCount
            Else
                Exit For
            End If
        Next intCount
        ' Str puts a leading space before non-negative numbers, and Trim removes it, so the
        ' strings hold only digits.
        strPW1 = Trim(Str(ulngP1))
        strPW2 = Trim(Str(ulngP2))
        Exit Sub
    End Sub

    ''' <summary>
    ''' A window shown modally is not disposed when it closes, so DefInstance keeps the same instance. The button is
    ''' invisible by default.
    ''' </summary>
    Private Sub btnHelpOK_Click(sender As Object, e As EventArgs) Handles btnHelpOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For a recognised, unexpired user, this starts the program without waiting for OK. Hiding
    ''' cmdOK first makes later ticks do nothing.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If intUser > 0 And cmdOK.Visible Then
            cmdOK.Visible = False
            InitializeOBDEFEN(intUPref)
            Me.Close()
        End If
    End Sub
End Class
End Namespace
