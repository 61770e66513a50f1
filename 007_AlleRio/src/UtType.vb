''' <summary>
''' Shared helpers for files, keyword lines, dates, text, control fonts and Excel output. Callers
''' both create it and use it through fields that are never set, so every member but the two
''' Excel references is Shared.
''' </summary>
Public Class UtType

    ' Excel application and workbook kept by OpenExcelNew; callers drop them with Nothing.
    Public mExcel As Object
    Public mExcel1 As Object

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' True when the file exists. An empty or invalid name gives False.
    ''' </summary>
    Public Shared Function isFile(ByVal strFileName As String) As Boolean
        If Len(strFileName) = 0 Then Return False
        Return System.IO.File.Exists(strFileName)
    End Function

    ''' <summary>
    ''' Splits one keyword line of the case, quote and simulation files: CODE(index) = data.
    ''' WriteLine puts the whole line in double quotes, PrintLine does not; both are read. The code
    ''' is the text before "(" or "="; the index is the number in brackets (0 if none). intData is
    ''' the data as a whole number, dblData as a number and strData as trimmed text. A line
    ''' without "=" (e.g. $OUT) gives only its code.
    ''' </summary>
    Public Shared Sub GetLineInfo(ByVal strLine As String, ByRef strCode As String, ByRef intIndex As Short,
                                  ByRef intData As Short, ByRef dblData As Double, ByRef strData As String)
        Dim strText As String
        Dim intEq As Integer
        Dim intBr As Integer
        Dim strHead As String
        Dim dblValue As Double

        strCode = ""
        intIndex = 0
        intData = 0
        dblData = 0
        strData = ""
        If strLine Is Nothing Then Exit Sub

        strText = Trim(strLine)
        If Left(strText, 1) = Chr(34) Then strText = Mid(strText, 2)
        If Right(strText, 1) = Chr(34) Then strText = Left(strText, Len(strText) - 1)

        intEq = InStr(strText, "=")
        If intEq > 0 Then
            strHead = Left(strText, intEq - 1)
            strData = Trim(Mid(strText, intEq + 1))
        Else
            strHead = strText
        End If

        intBr = InStr(strHead, "(")
        If intBr > 0 Then
            intIndex = CShort(Val(Mid(strHead, intBr + 1)))
            strHead = Left(strHead, intBr - 1)
        End If
        strCode = Trim(strHead)

        dblValue = Val(strData)
        dblData = dblValue
        If dblValue >= Short.MinValue And dblValue <= Short.MaxValue Then intData = CShort(Fix(dblValue))
    End Sub

    ''' <summary>
    ''' Date from day, month and year as dd-MMM-yyyy; an unset date (year 0) gives "".
    ''' </summary>
    Public Shared Function strIntDateFormat(ByVal intDay As Short, ByVal intMonth As Short, ByVal intYear As Short) As String
        If intYear <= 0 Or intMonth <= 0 Or intDay <= 0 Then Return ""
        Return strOutputDateFormat(DateSerial(intYear, intMonth, intDay))
    End Function

    ''' <summary>
    ''' Date text for printed and Excel output, e.g. 05-Mar-2024.
    ''' </summary>
    Public Shared Function strOutputDateFormat(ByVal dtmDate As Date) As String
        Return dtmDate.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Stored text made fit for a label: Nothing gives "", control characters are dropped, the
    ''' ends are trimmed and "&amp;" is doubled so a label shows it instead of taking it as a
    ''' mnemonic.
    ''' </summary>
    Public Shared Function strTextFilter(ByVal strText As String) As String
        Dim intI As Integer
        Dim strResult As String = ""

        If strText Is Nothing Then Return ""
        For intI = 1 To Len(strText)
            If AscW(Mid(strText, intI, 1)) >= 32 Then strResult = strResult & Mid(strText, intI, 1)
        Next intI
        Return Replace(Trim(strResult), "&", "&&")
    End Function

    Public Shared Sub SetLabelFont(ByVal ctlLabel As Control, ByVal isBold As Boolean, ByVal isItalic As Boolean)
        Dim intStyle As FontStyle = FontStyle.Regular

        If isBold Then intStyle = intStyle Or FontStyle.Bold
        If isItalic Then intStyle = intStyle Or FontStyle.Italic
        If ctlLabel.Font.Style <> intStyle Then ctlLabel.Font = New Font(ctlLabel.Font, intStyle)
    End Sub

    Public Shared Sub SetTextBoxFont(ByVal txtBox As Control, ByVal isBold As Boolean)
        SetLabelFont(txtBox, isBold, False)
    End Sub

    Public Shared Sub SetButtonFont(ByVal btnButton As Control, ByVal isBold As Boolean)
        SetLabelFont(btnButton, isBold, False)
    End Sub

    ''' <summary>
    ''' Writes a loading value; a value the user set shows red, a calculated one black, as the
    ''' other loading fields do.
    ''' </summary>
    Public Shared Sub SetLoadingField(ByVal txtBox As Control, ByVal strText As String, ByVal isUserSet As Boolean, ByVal isBold As Boolean)
        txtBox.Text = strText
        If isUserSet Then
            txtBox.ForeColor = Color.Red
        Else
            txtBox.ForeColor = Color.Black
        End If
        SetTextBoxFont(txtBox, isBold)
    End Sub

    ''' <summary>
    ''' Key press in a numeric entry box: the first typed character of an edit selects the old
    ''' value so it is replaced, and marks the box as changed. Enter, Tab and Escape change nothing.
    ''' </summary>
    Public Shared Sub vbKeyPrs(ByRef isChange As Boolean, ByVal KeyCode As Short, ByVal txtBox As Control)
        Select Case KeyCode
            Case 9, 13, 27
            Case Else
                If Not isChange Then
                    If TypeOf txtBox Is TextBoxBase Then DirectCast(txtBox, TextBoxBase).SelectAll()
                    isChange = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Excel column letters for a 1-based column: 1 gives A, 26 Z, 27 AA.
    ''' </summary>
    Public Shared Function strExcelColName(ByVal intCol As Short) As String
        Dim strName As String = ""
        Dim intN As Integer = intCol

        Do While intN > 0
            strName = Chr(65 + (intN - 1) Mod 26) & strName
            intN = (intN - 1) \ 26
        Loop
        Return strName
    End Function

    Public Shared Function strColumnChar(ByVal intCol As Short) As String
        Return strExcelColName(intCol)
    End Function

    ''' <summary>
    ''' Starts Excel, opens the workbook and returns it; the application and workbook stay in
    ''' mExcel and mExcel1.
    ''' </summary>
    Public Function OpenExcelNew(ByVal strFileName As String) As Object
        mExcel = CreateObject("Excel.Application")
        mExcel1 = mExcel.Workbooks.Open(strFileName)
        Return mExcel1
    End Function

    ''' <summary>
    ''' Titles the active chart with the graph title, the quote and customer, tower and case, zone,
    ''' description and date, and sets A4 or letter paper as the settings say. The last argument is
    ''' false in every call and selects nothing here.
    ''' </summary>
    Public Shared Sub MakeChartHeader(ByVal wrkBk As Object, ByVal strTitle As String, ByVal strSheetName As String,
                                      ByVal pGlobalInfo As GlobalInfo, ByVal pQuote As Quote, ByVal strZoneName As String,
                                      ByVal strDescription As String, ByVal isOption As Boolean)
        Dim objChart As Object = wrkBk.Application.ActiveChart

        objChart.HasTitle = True
        objChart.ChartTitle.Text = strTitle & vbLf &
            pQuote.strQuoteOutputText & "  " & pQuote.Customer & vbLf &
            pQuote.TwrPrintName & "  " & pQuote.CaseName & vbLf &
            strZoneName & "  " & strDescription & "  " & strOutputDateFormat(Now)
        ' xlPaperA4 = 9, xlPaperLetter = 1
        If pGlobalInfo.isA4Paper Then objChart.PageSetup.PaperSize = 9 Else objChart.PageSetup.PaperSize = 1
    End Sub

    ''' <summary>
    ''' Copies every stored value of one Quote into another (arrays are copied, not shared).
    ''' </summary>
    Public Shared Sub CopyQuoteInfo(ByVal pSource As Quote, ByRef pTarget As Quote)
        CopyFields(pSource, pTarget)
    End Sub

    Public Shared Sub CopyGlobalInfo(ByVal pSource As GlobalInfo, ByRef pTarget As GlobalInfo)
        CopyFields(pSource, pTarget)
    End Sub

    Private Shared Sub CopyFields(ByVal objSource As Object, ByVal objTarget As Object)
        Dim objValue As Object

        For Each fld As System.Reflection.FieldInfo In objSource.GetType().GetFields(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
            objValue = fld.GetValue(objSource)
            If TypeOf objValue Is Array Then objValue = DirectCast(objValue, Array).Clone()
            fld.SetValue(objTarget, objValue)
        Next
    End Sub

End Class
