' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel), which cannot be had here.
' Only the members the program calls. What the code writes stays in memory; Save,
' Close(True) and PrintOut write each sheet's cells as plain text ("Sheet", then "A1<tab>value").

Public Enum XlChartType
    xlXYScatterSmooth = 72
End Enum
Public Enum XlRowCol
    xlColumns = 2
End Enum
Public Enum XlAxisType
    xlCategory = 1
    xlValue = 2
End Enum
Public Enum XlAxisGroup
    xlPrimary = 1
End Enum
Public Enum XlBorderWeight
    xlHairline = 1
    xlMedium = -4138
End Enum
Public Enum XlLineStyle
    xlContinuous = 1
End Enum
Public Enum XlScaleType
    xlScaleLinear = -4132
End Enum
Public Enum XlWindowState
    xlMaximized = -4137
End Enum
Public Enum Constants
    xlAutomatic = -4105
    xlBottom = -4107
    xlCustom = -4114
    xlNone = -4142
    xlRight = -4152
    xlOutside = 3
    xlNextToAxis = 4
End Enum

''' <summary>Excel itself: the workbooks it holds and what is active or selected.</summary>
<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As Workbooks
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public Property DisplayFullScreen As Boolean
    Public ReadOnly Property ActiveWindow As New Window
    Public Property Selection As Object

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    Friend ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return Workbooks.Active
        End Get
    End Property
    Public ReadOnly Property Sheets As Sheets
        Get
            Return ActiveWorkbook.Sheets
        End Get
    End Property
    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return ActiveWorkbook.ActiveSheet
        End Get
    End Property
    Public ReadOnly Property ActiveChart As Chart
        Get
            Return ActiveSheet.Chart
        End Get
    End Property
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Return ActiveSheet.Range(Cell1, Cell2)
        End Get
    End Property
    Public ReadOnly Property Rows(ByVal RowIndex As Object) As Range
        Get
            Return ActiveSheet.Rows(RowIndex)
        End Get
    End Property
    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class Workbooks
    Implements IEnumerable
    Private ReadOnly mApp As Application
    Private ReadOnly mBooks As New List(Of Workbook)
    Friend Active As Workbook

    Friend Sub New(ByVal app As Application)
        mApp = app
    End Sub
    Public ReadOnly Property Count As Integer
        Get
            Return mBooks.Count
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
        Get
            If TypeOf Index Is String Then Return mBooks.Find(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return mBooks(CInt(Index) - 1)
        End Get
    End Property
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        Dim wb As New Workbook(mApp, "Book" & (mBooks.Count + 1))
        mBooks.Add(wb)
        Active = wb
        Return wb
    End Function
    ''' <summary>Opens a workbook at FileName; a file this stand-in wrote earlier is read back.</summary>
    Public Function Open(ByVal Filename As String, ParamArray Rest() As Object) As Workbook
        Dim wb As New Workbook(mApp, Filename)
        wb.Load()
        mBooks.Add(wb)
        Active = wb
        Return wb
    End Function
    Public Sub Close()
        mBooks.Clear()
        Active = Nothing
    End Sub
    Friend Sub Adopt(ByVal wb As Workbook)
        mBooks.Add(wb)
        Active = wb
    End Sub
    Friend Sub Remove(ByVal wb As Workbook)
        mBooks.Remove(wb)
        If Active Is wb Then Active = If(mBooks.Count > 0, mBooks(mBooks.Count - 1), Nothing)
    End Sub
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mBooks.GetEnumerator()
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Application As Application
    Public Property FullName As String
    Public ReadOnly Property Sheets As Sheets
    Friend ActiveSheet As Worksheet

    Friend Sub New(ByVal app As Application, ByVal fileName As String)
        Application = If(app, New Application)
        FullName = fileName
        Sheets = New Sheets(Me)
    End Sub
    ''' <summary>What CreateObject("Excel.Sheet") gives: a new workbook in a new Excel.</summary>
    Protected Sub New()
        Me.New(Nothing, "Sheet")
        Application.Workbooks.Adopt(Me)
    End Sub
    Public ReadOnly Property Name As String
        Get
            Return Path.GetFileName(FullName)
        End Get
    End Property
    Public Sub Activate()
        Application.Workbooks.Active = Me
    End Sub
    Public Sub Save()
        SaveAs(FullName)
    End Sub
    Private Sub SaveAs(ByVal Filename As Object, ParamArray Rest() As Object)
        FullName = CStr(Filename)
        WriteTo(FullName)
    End Sub
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then SaveAs(If(Filename, FullName))
        Application.Workbooks.Remove(Me)
    End Sub
    ''' <summary>Printing writes the cells beside the workbook, as FullName.txt.</summary>
    Public Sub PrintOut(ParamArray Rest() As Object)
        WriteTo(FullName & ".txt")
    End Sub

    Friend Sub WriteTo(ByVal fileName As String)
        Using w As New StreamWriter(fileName, False)
            For Each ws As Worksheet In Sheets
                w.WriteLine(ws.Name)
                For Each kv In ws.CellValues
                    w.WriteLine(kv.Key & vbTab & Convert.ToString(kv.Value, Globalization.CultureInfo.InvariantCulture))
                Next
            Next
        End Using
    End Sub
    Friend Sub Load()
        If Not File.Exists(FullName) Then Return
        Dim ws As Worksheet = Nothing
        Try
            For Each line As String In File.ReadAllLines(FullName)
                Dim tab As Integer = line.IndexOf(vbTab)
                If tab < 0 Then
                    ws = Sheets.Item(line)
                ElseIf ws IsNot Nothing Then
                    ws.CellValues(line.Substring(0, tab)) = line.Substring(tab + 1)
                End If
            Next
        Catch ex As Exception
            ' A real .xls template cannot be read here: the workbook starts empty.
        End Try
    End Sub
End Class

''' <summary>ProgId "Excel.Sheet": a workbook with its own Excel behind it.</summary>
<ProgId("Excel.Sheet")>
Public Class Sheet
    Inherits Workbook
    Public Sub New()
        MyBase.New()
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable
    Private ReadOnly mBook As Workbook
    Private ReadOnly mSheets As New List(Of Worksheet)
    Friend Sub New(ByVal book As Workbook)
        mBook = book
    End Sub
    Public ReadOnly Property Count As Integer
        Get
            Return mSheets.Count
        End Get
    End Property
    ''' <summary>Without the template the sheets are not known beforehand: a sheet is held from its first use.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then
                Dim ws As Worksheet = mSheets.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If ws Is Nothing Then ws = Add(CStr(Index))
                Return ws
            End If
            Do While mSheets.Count < CInt(Index)
                Add("Sheet" & (mSheets.Count + 1))
            Loop
            Return mSheets(CInt(Index) - 1)
        End Get
    End Property
    Private Function Add(ByVal name As String) As Worksheet
        Dim ws As New Worksheet(mBook, name)
        mSheets.Add(ws)
        If mBook.ActiveSheet Is Nothing Then mBook.ActiveSheet = ws
        Return ws
    End Function
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mSheets.GetEnumerator()
    End Function
End Class

Public Class Worksheet
    Public Property Name As String
    Friend ReadOnly Property Parent As Workbook
    Friend ReadOnly CellValues As New SortedDictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private mChart As Chart

    Friend Sub New(ByVal book As Workbook, ByVal sheetName As String)
        Parent = book
        Name = sheetName
    End Sub
    Public Sub [Select](Optional ByVal Replace As Object = Nothing)
        Activate()
    End Sub
    Public Sub Activate()
        Parent.Activate()
        Parent.ActiveSheet = Me
        Parent.Application.Selection = Me
    End Sub
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Dim addr As String = CStr(Cell1)
            If Cell2 IsNot Nothing Then addr &= ":" & CStr(Cell2)
            Return New Range(Me, addr)
        End Get
    End Property
    Public ReadOnly Property Rows(ByVal RowIndex As Object) As Range
        Get
            Return New Range(Me, CStr(RowIndex))
        End Get
    End Property
    ''' <summary>The chart a chart sheet shows.</summary>
    Public ReadOnly Property Chart As Chart
        Get
            If mChart Is Nothing Then mChart = New Chart(Me)
            Return mChart
        End Get
    End Property
    Public Sub PrintOut(ParamArray Rest() As Object)
        Parent.PrintOut()
    End Sub
End Class

''' <summary>A cell address (or range address) on a sheet; its value lives in the sheet.</summary>
Public Class Range
    Private ReadOnly mSheet As Worksheet
    Private ReadOnly Address As String
    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Border As New Border

    Friend Sub New(ByVal ws As Worksheet, ByVal addr As String)
        mSheet = ws
        Address = addr.Replace("$", "")
    End Sub
    Public Property Value As Object
        Get
            Dim v As Object = Nothing
            mSheet.CellValues.TryGetValue(Address, v)
            Return v
        End Get
        Set(ByVal v As Object)
            mSheet.CellValues(Address) = v
        End Set
    End Property
    Public Property Formula As Object
        Get
            Return Value
        End Get
        Set(ByVal v As Object)
            Value = v
        End Set
    End Property
    Public Sub [Select]()
        mSheet.Parent.Application.Selection = Me
    End Sub
End Class

Public Class Font
    Public Property Name As Object
    Public Property Size As Object
    Public Property Bold As Object
End Class

Public Class Border
    Public Property Weight As Object
    Public Property LineStyle As Object
    Public Property ColorIndex As Object
End Class

Public Class Window
    Public Property WindowState As XlWindowState
End Class

''' <summary>A chart; its settings are kept, nothing is drawn.</summary>
Public Class Chart
    Private ReadOnly mSheet As Worksheet
    Private ReadOnly mAxes As New Dictionary(Of Integer, Axis)
    Private ReadOnly mSeries As New Dictionary(Of Integer, Series)
    Public Property ChartType As XlChartType
    Private SourceData As Range
    Private PlotBy As XlRowCol
    Public ReadOnly Property Legend As ChartElement
    Public ReadOnly Property ChartArea As ChartElement
    Public Property HasTitle As Boolean
    Public ReadOnly Property ChartTitle As ChartElement
    Public ReadOnly Property PageSetup As New PageSetup

    Friend Sub New(ByVal ws As Worksheet)
        mSheet = ws
        Legend = New ChartElement(ws)
        ChartArea = New ChartElement(ws)
        ChartTitle = New ChartElement(ws)
    End Sub
    Public Sub SetSourceData(ByVal Source As Range, Optional ByVal PlotBy As Object = Nothing)
        SourceData = Source
        If PlotBy IsNot Nothing Then Me.PlotBy = CType(PlotBy, XlRowCol)
    End Sub
    Public Function Axes(ByVal Type As Object, Optional ByVal AxisGroup As Object = Nothing) As Axis
        Dim key As Integer = CInt(Type)
        If Not mAxes.ContainsKey(key) Then mAxes(key) = New Axis(mSheet)
        Return mAxes(key)
    End Function
    Public Function SeriesCollection(ByVal Index As Object) As Series
        Dim key As Integer = CInt(Index)
        If Not mSeries.ContainsKey(key) Then mSeries(key) = New Series(mSheet)
        Return mSeries(key)
    End Function
End Class

Public Class PageSetup
    Public Property PaperSize As Integer
End Class

''' <summary>A selectable chart part (legend, chart area, axis title, series...).</summary>
Public Class ChartElement
    Protected ReadOnly mSheet As Worksheet
    Public Property Position As Object
    Public Property Text As String
    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Border As New Border
    Friend Sub New(ByVal ws As Worksheet)
        mSheet = ws
    End Sub
    Public Sub [Select]()
        mSheet.Parent.Application.Selection = Me
    End Sub
End Class

Public Class Axis
    Inherits ChartElement
    Public Property HasTitle As Boolean
    Public ReadOnly Property AxisTitle As ChartElement
    Public Property HasMajorGridlines As Boolean
    Public Property HasMinorGridlines As Boolean
    Public Property MinimumScale As Double
    Public Property MaximumScale As Double
    Public Property MinorUnitIsAuto As Boolean
    Public Property MajorUnitIsAuto As Boolean
    Public Property Crosses As Object
    Public Property CrossesAt As Double
    Public Property ReversePlotOrder As Boolean
    Public Property ScaleType As Object
    Public Property MajorTickMark As Object
    Public Property MinorTickMark As Object
    Public Property TickLabelPosition As Object
    Friend Sub New(ByVal ws As Worksheet)
        MyBase.New(ws)
        AxisTitle = New ChartElement(ws)
    End Sub
End Class

Public Class Series
    Inherits ChartElement
    Public Property MarkerBackgroundColorIndex As Object
    Public Property MarkerForegroundColorIndex As Object
    Public Property MarkerStyle As Object
    Public Property Smooth As Boolean
    Public Property MarkerSize As Integer
    Public Property Shadow As Boolean
    Friend Sub New(ByVal ws As Worksheet)
        MyBase.New(ws)
    End Sub
End Class
