Imports System.IO

Namespace Support
    Friend Class StreamDecoder
        Public Shared Function DecodePayload(ByVal source As Stream) As MemoryStream
            Dim compressed As Boolean
            Dim length As Integer
            Dim header() As Byte
            Dim key() As Byte
            Dim result As MemoryStream
            Dim index As Integer

            Dim reader As New BinaryReader(source)
            ' The first flag is read only to step past it.
            reader.ReadBoolean()
            compressed = reader.ReadBoolean()
            ' The length is unsigned 16-bit, so the header holds 0 to 65535 bytes. Zero gives an
            ' empty array and no unmasking.
            length = reader.ReadUInt16()
            header = New Byte(length - 1) {}
            reader.Read(header, 0, length)
            key = New Byte(3) {}
            reader.Read(key, 0, 4)
            For index = 0 To length - 1
                ' The four-byte key repeats across the header, so byte 5 is unmasked with key byte
                ' 1 (5 Mod 4).
                header(index) = header(index) Xor key(index Mod 4)
            Next
            Dim headerReader As New BinaryReader(New MemoryStream(header, False))
            ' The string's value is discarded, and reading it does not move the source stream.
            headerReader.ReadString()
            result = New MemoryStream()
            If compressed Then
                Helpers.cr(reader.BaseStream, result)
            Else
                CopyStream(reader.BaseStream, result)
            End If
            ' The stream is rewound so callers read the payload from its start.
            result.Position = 0
            Return result
        End Function

        Private Shared Sub CopyStream(ByVal source As Stream, ByVal target As Stream)
            Dim buffer As Byte() = New Byte(4095) {}
            Dim count As Integer = source.Read(buffer, 0, buffer.Length)
            While count > 0
                target.Write(buffer, 0, count)
                count = source.Read(buffer, 0, buffer.Length)
            End While
        End Sub
    End Class
End Namespace
