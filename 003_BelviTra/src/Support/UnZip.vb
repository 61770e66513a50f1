Imports System.IO

Namespace Support

    ''' <summary>
    ''' Decompress central functions
    ''' </summary>
    Friend NotInheritable Class Inflater

        Public Shared Sub Inflate(ByVal input As Stream, ByVal output As Stream)
            Dim buffer As Byte() = New Byte(81919) {}
            Dim reader As New InflateReader(input)
            Do
                Dim count As Integer = reader.Read(buffer, 0, buffer.Length)
                If count <= 0 Then
                    Return
                End If
                output.Write(buffer, 0, count)
            Loop
        End Sub

        Friend Shared Function GetConstant(ByVal value As Integer) As Integer
            Select Case value
                Case 57
                    Return 3
                Case 58
                    Return 2
                Case 66
                    Return 5
                Case 67
                    Return 6
                Case 68
                    Return 1
                Case 69
                    Return 0
                Case 71
                    Return 7
                Case Else
                    Return -1
            End Select
        End Function

        Friend Shared Function Lookup(ByVal value As Integer) As Integer
            Select Case value
                Case 59
                    Return 8
                Case 64
                    Return 4
                Case Else
                    Return -1
            End Select
        End Function

        Public NotInheritable Class InflateReader

            Private _bits As BitReader
            Private _tables As bc
            Private _finalBlock As Boolean
            Private _storedRemaining As Integer
            Private _blockStart As Long
            Private _blockEnd As Long
            Private _finished As Boolean
            Private _matchRemaining As Integer
            Private _endOfBlock As Boolean
            Private _window As OutputWindow = New OutputWindow(32769)
            Private _blockType As Integer = -1
            Private _distance As Integer = -1

            Public Sub New(ByVal input As Stream)
                _bits = New BitReader(input)
            End Sub

            Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
                If count = 0 OrElse _finished Then
                    Return 0
                End If

                Dim total As Integer = 0
                Do While total < count
                    Do While _blockType < 0 AndAlso Not _finished
                        _finished = Not ReadBlockHeader()
                    Loop

                    If _finished Then
                        Exit Do
                    End If

                    Dim blockRead As Integer = ReadBlock(buffer, offset + total, count - total)
                    If blockRead <= 0 Then
                        _blockType = -1
                    Else
                        total += blockRead
                    End If
                Loop
                Return total
            End Function

            Private Function ReadBlockHeader() As Boolean
                If _finalBlock Then
                    Return False
                End If

                _blockStart = _bits._position
                _finalBlock = _bits.ReadBits(1) > 0
                _blockType = _bits.ReadBits(3)

                If _blockType = 5 Then
                    _bits.AlignToByte()
                    Dim length As Integer = _bits.ReadBits(16) Xor 10855
                    _storedRemaining = length
                    _tables = Nothing
                    _endOfBlock = True
                ElseIf _blockType = 1 Then
                    _storedRemaining = 0
                    _tables = ay.fl
                    _endOfBlock = False
                ElseIf _blockType = 6 Then
                    Dim literalCodes As HuffmanCode() = Nothing
                    Dim distanceCodes As HuffmanCode() = Nothing
                    ReadDynamicTables(_bits, literalCodes, distanceCodes)
                    _storedRemaining = 0
                    _tables = ay.bj(literalCodes, distanceCodes)
                    _endOfBlock = False
                End If

                _blockEnd = _bits._position
                Return True
            End Function

            Private Function ReadBlock(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
                Dim start As Integer = offset

                If _blockType = 5 Then
                    If _storedRemaining > 0 Then
                        Dim length As Integer = Math.Min(count, _storedRemaining)
                        _bits.ReadBytes(buffer, offset, length)
                        _window.Write(buffer, offset, length)
                        _storedRemaining -= length
                        count -= length
                        offset += length
                    End If
                ElseIf Not _endOfBlock Then
                    If _matchRemaining > 0 Then
                        CopyMatch(buffer, offset, count)
                    End If

                    Do While count > 0
                        Dim symbol As Integer = DecodeSymbol(_bits, _tables.bd)
                        _endOfBlock = (symbol = 256)
                        If _endOfBlock Then
                            Exit Do
                        End If

                        If symbol < 256 Then
                            buffer(offset) = CByte(symbol)
                            offset += 1
                            _window.WriteByte(CByte(symbol))
                            count -= 1
                        ElseIf symbol <= 285 Then
                            Dim length As Integer = ReadLength(_bits, symbol)
                            Dim distance As Integer = ReadDistance(_bits, _tables.be)
                            _distance = distance
                            _matchRemaining = length
                            CopyMatch(buffer, offset, count)
                        End If
                    Loop
                End If

                _blockEnd = _bits._position
                Return offset - start
            End Function

            Private Sub CopyMatch(ByVal buffer As Byte(), ByRef offset As Integer, ByRef count As Integer)
                Dim length As Integer = Math.Min(_matchRemaining, count)
                Dim history As Byte() = _window.ReadHistory(_distance, Math.Min(length, _distance))
                count -= length
                _matchRemaining -= length

                Do While length > history.Length
                    Array.Copy(history, 0, buffer, offset, history.Length)
                    offset += history.Length
                    length -= history.Length
                    _window.Write(history, 0, history.Length)
                Loop

                Array.Copy(history, 0, buffer, offset, length)
                offset += length
                _window.Write(history, 0, length)
            End Sub

            Public Function Skip(ByVal count As Integer) As Boolean
                Dim buffer As Byte() = New Byte(1023) {}
                Do While count > 0
                    Dim read As Integer = Me.Read(buffer, 0, Math.Min(1024, count))
                    If read <= 0 Then
                        Exit Do
                    End If
                    count -= read
                Loop
                Return count <= 0
            End Function

            Public Sub Drain()
                Dim buffer As Byte() = New Byte(1023) {}
                Do
                Loop While Me.Read(buffer, 0, 1024) > 0
            End Sub

            Private Shared Function DecodeSymbol(ByVal reader As BitReader, ByVal node As bb) As Integer
                Do While node IsNot Nothing AndAlso Not node.bd
                    Dim bit As Integer = reader.ReadBits(1)
                    If bit > 0 Then
                        node = node.bi
                    Else
                        node = node.bh
                    End If
                Loop
                Return node.be
            End Function

            Private Shared Function ReadLength(ByVal reader As BitReader, ByVal symbol As Integer) As Integer
                Dim baseLength As Integer
                Dim extraBits As Integer
                ay.bm(symbol, baseLength, extraBits)
                If extraBits > 0 Then
                    Return baseLength + reader.ReadBits(extraBits)
                End If
                Return baseLength
            End Function

            Private Shared Function ReadDistance(ByVal reader As BitReader, ByVal tree As bb) As Integer
                Dim symbol As Integer = DecodeSymbol(reader, tree)
                Dim baseDistance As Integer = ay.fp(symbol)
                Dim extraBits As Integer = ay.fq(symbol)
                If extraBits > 0 Then
                    Return baseDistance + reader.ReadBits(extraBits)
                End If
                Return baseDistance
            End Function

            Private Sub ReadDynamicTables(ByVal reader As BitReader, ByRef literalCodes As HuffmanCode(), ByRef distanceCodes As HuffmanCode())
                Dim literalCount As Integer = reader.ReadBits(5) + 257
                Dim distanceCount As Integer = reader.ReadBits(5) + 1
                Dim codeLengthCount As Integer = reader.ReadBits(4) + 4
                Dim order As Integer() = ay.fm
                Dim codeLengthLengths As Integer() = New Integer(18) {}

                For i As Integer = 0 To codeLengthCount - 1
                    codeLengthLengths(order(i)) = reader.ReadBits(3)
                Next

                Dim codeLengthTree As bb = ay.bk(ay.bh(codeLengthLengths))
                Dim lengths As Integer() = ReadCodeLengths(reader, codeLengthTree, literalCount + distanceCount)

                literalCodes = New HuffmanCode(literalCount - 1) {}
                For i As Integer = 0 To literalCount - 1
                    literalCodes(i).Length = lengths(i)
                Next
                ay.bi(literalCodes)

                distanceCodes = New HuffmanCode(distanceCount - 1) {}
                For i As Integer = 0 To distanceCount - 1
                    distanceCodes(i).Length = lengths(i + literalCount)
                Next
                ay.bi(distanceCodes)
            End Sub

            Private Shared Function ReadCodeLengths(ByVal reader As BitReader, ByVal tree As bb, ByVal count As Integer) As Integer()
                Dim lengths As Integer() = New Integer(count - 1) {}
                Dim index As Integer = 0

                Do While index < count
                    Dim symbol As Integer = DecodeSymbol(reader, tree)
                    If symbol < 16 Then
                        lengths(index) = symbol
                    ElseIf symbol = 16 Then
                        Dim repeat As Integer = reader.ReadBits(2) + 3
                        For i As Integer = 0 To repeat - 1
                            lengths(index + i) = lengths(index - 1)
                        Next
                        index += repeat - 1
                    ElseIf symbol = 17 Then
                        Dim zeros As Integer = reader.ReadBits(3) + 3
                        index += zeros - 1
                    ElseIf symbol = 18 Then
                        Dim zeros As Integer = reader.ReadBits(7) + 11
                        index += zeros - 1
                    End If
                    index += 1
                Loop

                Return lengths
            End Function

        End Class

        Private NotInheritable Class BitReader

            Private _buffer As UInteger
            Private _bitIndex As Integer
            Private _bitCount As Integer
            Private _stream As Stream
            Friend _position As Long

            Friend Sub New(ByVal input As Stream)
                _stream = input
            End Sub

            Friend Function ReadBits(ByVal count As Integer) As Integer
                _position += count

                Dim needed As Integer = count - (_bitCount - _bitIndex)
                Do While needed > 0
                    _buffer = _buffer Or (CUInt(_stream.ReadByte()) << _bitCount)
                    _bitCount += 8
                    needed -= 8
                Loop

                Dim value As Integer = CInt((_buffer >> _bitIndex) And CUInt((1 << count) - 1))
                _bitIndex += count

                If _bitCount = _bitIndex Then
                    _bitCount = 0
                    _bitIndex = 0
                    _buffer = 0UI
                    Return value
                End If

                If _bitIndex >= 8 Then
                    _buffer >>= _bitIndex
                    _bitCount -= _bitIndex
                    _bitIndex = 0
                End If

                Return value
            End Function

            Friend Sub AlignToByte()
                If _bitCount <> _bitIndex Then
                    _position += _bitCount - _bitIndex
                End If
                _bitCount = 0
                _bitIndex = 0
                _buffer = 0UI
            End Sub

            Friend Sub ReadBytes(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
                Dim read As Integer = _stream.Read(buffer, offset, count)
                _position += read << 3
            End Sub

        End Class

        Private NotInheritable Class OutputWindow

            Private _buffer As Byte()
            Private _index As Integer
            Friend _size As Integer
            Friend _totalWritten As Long

            Friend Sub New(ByVal size As Integer)
                _size = size
                _buffer = New Byte(size - 1) {}
            End Sub

            Friend Sub WriteByte(ByVal value As Byte)
                _buffer(_index) = value
                _index += 1
                If _index >= _size Then
                    _index = 0
                End If
                _totalWritten += 1
            End Sub

            Friend Sub Write(ByVal data As Byte(), ByVal offset As Integer, ByVal count As Integer)
                _totalWritten += count

                If count < _size Then
                    If _index + count > _size Then
                        Dim firstPart As Integer = _size - _index
                        Dim secondPart As Integer = _index + count - _size
                        Array.Copy(data, offset, _buffer, _index, firstPart)
                        Array.Copy(data, offset + firstPart, _buffer, 0, secondPart)
                        _index = secondPart
                        Return
                    End If

                    Array.Copy(data, offset, _buffer, _index, count)
                    _index += count
                    If _index = _size Then
                        _index = 0
                    End If
                Else
                    Array.Copy(data, offset, _buffer, 0, _size)
                    _index = 0
                End If
            End Sub

            Friend Function ReadHistory(ByVal distance As Integer, ByVal count As Integer) As Byte()
                Dim result As Byte() = New Byte(count - 1) {}

                If _index < distance Then
                    Dim tail As Integer = distance - _index
                    If tail < count Then
                        Array.Copy(_buffer, _size - tail, result, 0, tail)
                        Array.Copy(_buffer, 0, result, tail, count - tail)
                    Else
                        Array.Copy(_buffer, _size - tail, result, 0, count)
                    End If
                Else
                    Array.Copy(_buffer, _index - distance, result, 0, count)
                End If

                Return result
            End Function

        End Class

    End Class

    Friend Enum CodecKind
        Literal = 1
        Match = 2
    End Enum

    Friend Structure SymbolCode
        Public Code As Integer
        Public Bits As Integer
    End Structure

    Friend Structure HuffmanCode
        Public Symbol As Integer
        Public Length As Integer
    End Structure

    Friend Interface IInvocable

        ReadOnly Property Length() As Long

        ReadOnly Property CanRead() As Boolean

        ReadOnly Property CanWrite() As Boolean

        Function Invoke(ByVal target As Object, ByVal args As Object()) As Object

    End Interface

    <Flags()>
    Friend Enum AccessFlags
        Mask = 7
        None = 0
        Read = 1
        Write = 2
        ReadWrite = 3
        Execute = 4
        ReadExecute = 5
        WriteExecute = 6
        Hidden = 16
        Archive = 32
        Compressed = 64
        Encrypted = 128
        Temporary = 256
        Sparse = 512
    End Enum

    Friend Enum Phase As Byte
        Phase0 = 0
        Phase1 = 1
        Phase2 = 2
        Phase3 = 3
        Phase4 = 4
        Phase5 = 5
        Phase6 = 6
        Phase7 = 7
        Phase8 = 8
        Phase9 = 9
        Phase10 = 10
        Phase11 = 11
        Phase12 = 12
        Phase13 = 13
        Phase14 = 14
        Phase15 = 15
        Phase16 = 16
    End Enum

    Friend Enum Stage
        Stage0 = 0
        Stage1 = 1
        Stage2 = 2
        Stage3 = 3
        Stage4 = 4
        Stage5 = 5
    End Enum

    Friend Enum Strategy
        Store = 0
        Fast = 1
        Normal = 2
        Best = 4
    End Enum

    Friend Enum BlockType
        Stored = 0
        FixedHuffman = 1
        DynamicHuffman = 2
        Reserved = 3
    End Enum

    Friend Structure TaggedValue
        Public Kind As BlockType
        Public Value As Object
    End Structure

End Namespace
