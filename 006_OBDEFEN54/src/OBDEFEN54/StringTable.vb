Namespace StringTable

    ''' <summary>
    ''' The program's hidden text table (frmReportViewer names its viewer and itself from it). Its
    ''' texts are not in the project: each id gives a fixed placeholder made from the id, so equal
    ''' ids compare equal and different ids differ.
    ''' </summary>
    Public Class ResourceStrings
        Public Shared Function GetString(ByVal id As Integer) As String
            Return "#" & id
        End Function
    End Class

End Namespace
