' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports is not to be had here).
' A ReportDocument holds its formula fields and sections; PrintToPrinter writes the fields as
' plain text to a file (PrintFile) instead of a printer.

Namespace CrystalReports.Engine

    Public Class FormulaFieldDefinition
        Public Property Name As String
        Public Property Text As String = ""
    End Class

    Public Class FormulaFieldDefinitions
        Private ReadOnly mFields As New List(Of FormulaFieldDefinition)

        ' Without the .rpt the report's fields are not known beforehand: a field is held from its first use.
        Default Public ReadOnly Property Item(ByVal fieldName As String) As FormulaFieldDefinition
            Get
                For Each f As FormulaFieldDefinition In mFields
                    If String.Compare(f.Name, fieldName, True) = 0 Then Return f
                Next
                Dim field As New FormulaFieldDefinition With {.Name = fieldName}
                mFields.Add(field)
                Return field
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of FormulaFieldDefinition)
            Return mFields.GetEnumerator()
        End Function
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions
    End Class

    Public Class Section
    End Class

    Public Class Sections
        Private ReadOnly mSections As New List(Of Section)

        ' Sections are held by position; one not yet held is made on first use.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Do While mSections.Count <= index
                    mSections.Add(New Section)
                Loop
                Return mSections(index)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class ReportDocument
        Inherits Component

        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        ''' <summary>File PrintToPrinter writes to (no printer here).</summary>
        Public Shared Property PrintFile As String = Path.Combine(Path.GetTempPath(), "PrintToPrinter.txt")

        ''' <summary>The report's formula fields as plain text, one "name: value" a line; a formula
        ''' that is one string literal ('text', quote doubled inside) shows the text it gives.</summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder
            For Each f As FormulaFieldDefinition In DataDefinition.FormulaFields
                Dim value As String = f.Text
                If value.Length >= 2 AndAlso value.StartsWith("'") AndAlso value.EndsWith("'") Then value = value.Substring(1, value.Length - 2).Replace("''", "'")
                sb.AppendLine(f.Name & ": " & value)
            Next
            Return sb.ToString()
        End Function

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim text As String = ""
            For i As Integer = 1 To Math.Max(nCopies, 1)
                text &= ToString()
            Next
            File.WriteAllText(PrintFile, text)
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

End Namespace
