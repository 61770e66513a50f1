Namespace TrayCalcResources

    ''' <summary>
    ''' The tray calculation's text table. Its texts are not in the project: each id gives a fixed
    ''' placeholder made from the id, so equal ids compare equal and different ids differ.
    ''' </summary>
    Friend Module StringTable
        Friend Function ReadString(ByVal id As Integer) As String
            Return "#" & id
        End Function
    End Module

End Namespace
