Namespace Support
    ''' <summary>
    ''' The pool of packing constants and the tables of its decoder. Their data is not part of this
    ''' source, so every member returns no data: numbers are 0, values Nothing, strings a
    ''' placeholder made from the id, and the decoder writes nothing.
    ''' </summary>
    Friend NotInheritable Class ConstantPool
        Public Shared Function bi(ByVal id As Integer) As Object
            Return Nothing
        End Function

        Public Shared Function bd(ByVal id As Integer) As Integer
            Return 0
        End Function

        Public Shared Function GetInt(ByVal id As Integer) As Integer
            Return 0
        End Function

        Public Shared Function GetNumber(ByVal id As Integer) As Integer
            Return 0
        End Function

        Public Shared Function GetString(ByVal id As Integer) As String
            Return "#" & id
        End Function

        Public Shared Function GetValue(ByVal id As Integer) As Object
            Return Nothing
        End Function
    End Class

    Friend NotInheritable Class Helpers
        Public Shared Sub cr(ByVal input As System.IO.Stream, ByVal output As System.IO.Stream)
        End Sub
    End Class

    Friend NotInheritable Class ay
        Public Shared ReadOnly fl As bc
        Public Shared ReadOnly fm As Integer()

        Public Shared Function bj(ByVal literalCodes As HuffmanCode(), ByVal distanceCodes As HuffmanCode()) As bc
            Return Nothing
        End Function

        Public Shared Sub bm(ByVal symbol As Integer, ByRef baseLength As Integer, ByRef extraBits As Integer)
        End Sub

        Public Shared Function fp(ByVal symbol As Integer) As Integer
            Return 0
        End Function

        Public Shared Function fq(ByVal symbol As Integer) As Integer
            Return 0
        End Function

        Public Shared Function bh(ByVal lengths As Integer()) As HuffmanCode()
            Return Nothing
        End Function

        Public Shared Function bk(ByVal codes As HuffmanCode()) As bb
            Return Nothing
        End Function

        Public Shared Sub bi(ByVal codes As HuffmanCode())
        End Sub
    End Class

    Friend NotInheritable Class bb
        Public bd As Boolean
        Public be As Integer
        Public bh As bb
        Public bi As bb
    End Class

    Friend NotInheritable Class bc
        Public bd As bb
        Public be As bb
    End Class
End Namespace
