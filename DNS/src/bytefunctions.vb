''' <summary>
''' Converts between integer offsets and the 4-byte little-endian pointers stored in the shared
''' DNS.ROM buffer, parses hex text into offsets, and writes or fills byte ranges in that buffer.
''' getOffset returns the stored pointer value as read, setOffset adds the &amp;H8000000 base when
''' building the stored form, and OffsetfromHex removes that base from hex input. The two ROM
''' writers check the range against DNS.ROM.Length first and return False without changing anything
''' when it does not fit.
''' </summary>
Public Class bytefunctions
    ''' <summary>
    ''' Assembles four bytes, least significant first, and keeps any &amp;H8000000 base that is in
    ''' the stored value.
    ''' </summary>
    Public Shared Function getOffset(ByVal startOffset As Integer) As Int64
        Dim Value As Int64 = DNS.ROM(startOffset)
        Dim NextByte As Int64 = DNS.ROM(startOffset + 1)
        Value = Value + (NextByte << 8)
        NextByte = DNS.ROM(startOffset + 2)
        Value = Value + (NextByte << 16)
        NextByte = DNS.ROM(startOffset + 3)
        Value = Value + (NextByte << 24)
        getOffset = Value
    End Function

    ''' <summary>
    ''' Writes into the caller's array and returns that same array, so the return value is optional.
    ''' </summary>
    Public Shared Function insertOffsetinEngine(ByVal Engine As Byte(), ByVal EOffset As Integer, ByVal Offset As Byte()) As Byte()
        Dim P As Integer
        For P = 0 To 3
            Engine(EOffset + P) = Offset(P)
        Next
        insertOffsetinEngine = Engine
    End Function

    ''' <summary>
    ''' Stored form is Offset + &amp;H8000000, little-endian; for example &amp;H1234 becomes 34 12
    ''' 00 08. When zeroiszero is set, a zero offset stays four zero bytes.
    ''' </summary>
    Public Shared Function setOffset(ByVal Offset As Int64, Optional ByVal zeroiszero As Boolean = False) As Byte()
        Dim Count As Integer
        Dim B As Byte()
        ReDim B(3)
        Count = 0

        If zeroiszero And Offset = 0 Then
            Offset = 0
        Else
            Offset = Offset + &H8000000
        End If

        Do While Count < 4
            B(Count) = CByte(Offset And &HFF)
            Offset >>= 8
            Count += 1
        Loop
        setOffset = B
    End Function

    ''' <summary>
    ''' Same byte layout as setOffset but with no base added.
    ''' </summary>
    Public Shared Function setRAMOffset(ByVal Offset As Int64) As Byte()
        Dim Count As Integer
        Dim B As Byte()
        ReDim B(3)
        For Count = 0 To 3
            B(Count) = CByte(Offset And &HFF)
            Offset >>= 8
        Next
        setRAMOffset = B
    End Function

    Public Shared Function numtobool(ByVal num As Int64) As Boolean
        If num = 0 Then
            numtobool = False
        Else
            numtobool = True
        End If
    End Function

    Public Shared Function trueto1(ByVal bool As Boolean) As Byte
        If bool = True Then
            trueto1 = 1
        Else
            trueto1 = 0
        End If
    End Function

    ''' <summary>
    ''' Walks from the rightmost character, weighting each by 16^position; for example "1A" gives 10
    ''' + 1*16 = 26. A "0" or any non-hex character adds nothing but still takes up a position.
    ''' </summary>
    Public Shared Function hex2dec(ByVal hex As String) As Int64
        Dim num As Int64 = 0
        Dim count As Integer
        For count = 0 To hex.Length - 1
            If Mid(hex, (hex.Length - count), 1) = "1" Then
                num = num + (1 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "2" Then
                num = num + (2 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "3" Then
                num = num + (3 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "4" Then
                num = num + (4 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "5" Then
                num = num + (5 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "6" Then
                num = num + (6 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "7" Then
                num = num + (7 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "8" Then
                num = num + (8 * (16 ^ count))
            ElseIf Mid(hex, (hex.Length - count), 1) = "9" Then
                num = num + (9 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "A" Then
                num = num + (10 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "B" Then
                num = num + (11 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "C" Then
                num = num + (12 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "D" Then
                num = num + (13 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "E" Then
                num = num + (14 * (16 ^ count))
            ElseIf UCase(Mid(hex, (hex.Length - count), 1)) = "F" Then
                num = num + (15 * (16 ^ count))
            End If
        Next
        hex2dec = num
    End Function

    Public Shared Function OffsetfromHex(ByVal HexOffset As String) As Int64

        Do While HexOffset.Length < 7
            HexOffset = "0" & HexOffset
        Loop

        ' Clears bit 0, so odd values round down to even, then reads the top byte to choose a
        ' range.
        Dim num As Int64 = hex2dec(HexOffset) And &HFFFFFFFEL
        Dim t As Byte = CByte(num >> 24)
        Dim o As Int64
        If t = 0 Or t = 1 Then
            o = num
        ElseIf t = 8 Or t = 9 Then
            o = num - &H8000000
        End If
        OffsetfromHex = o
    End Function

    Public Shared Function insertBytearrayinROM(ByVal ROMOffset As Int64, ByVal Data As Byte()) As Boolean
        ' Writes only when the whole array fits, so a write never runs past the end of the buffer.
        If DNS.ROM.Length >= ROMOffset + Data.Length Then
            Dim Count As Integer
            For Count = 0 To Data.Length - 1
                DNS.ROM(ROMOffset + Count) = Data(Count)
            Next
            insertBytearrayinROM = True
        Else
            insertBytearrayinROM = False
        End If
    End Function

    Public Shared Function eraseBytesinROM(ByVal ROMOffset As Int64, ByVal Value As Byte, ByVal Size As Int64) As Boolean
        ' A Size of 0 writes nothing and still returns True when ROMOffset is within the length.
        If DNS.ROM.Length >= ROMOffset + Size Then
            Dim Count As Integer
            For Count = 0 To Size - 1
                DNS.ROM(ROMOffset + Count) = Value
            Next
            eraseBytesinROM = True
        Else
            eraseBytesinROM = False
        End If
    End Function
End Class
