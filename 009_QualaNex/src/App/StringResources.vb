Option Strict Off
Option Explicit On

Namespace App.Resources
''' <summary>
''' The part's packed strings are hidden and their data is not in the repo: each id gives a stable
''' placeholder made from the id, so equal ids compare equal and different ids differ.
''' </summary>
Public NotInheritable Class StringResources
    Public Shared Function ReadPackedString(ByVal intID As Integer) As String
        Return "#" & intID
    End Function
End Class
End Namespace
