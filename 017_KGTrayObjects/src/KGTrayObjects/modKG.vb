Namespace KGTrayObjects
''' <summary>
''' Numbered string lookup used by Downcomer for its names and prompts. The texts are not held
''' here; each id gives a stable placeholder made from the id.
''' </summary>
Friend Module modKG
    Public Function KGStr1(ByVal intID As Integer) As String
        KGStr1 = "#" & intID
    End Function
End Module
End Namespace
