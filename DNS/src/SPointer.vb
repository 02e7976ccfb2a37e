''' <summary>
''' Writes redirect code into the ROM at nine offsets given to the constructor, each pointing into a
''' block that starts at the Offset passed to insertPointers. getBasicPointerCode builds one
''' redirect from a fixed byte template with the target pointer inserted, choosing the template by
''' the alignment of the write position. insertPointers applies it at every stored offset, each with
''' a fixed distance into the block. The T1 distances are the same for all ROM types, while the T2
''' and block distances, and the handling of the AX T2 tiles entry, depend on the SeasonsROMType.
''' </summary>
Public Class SPointer
    Private SJUMPTilesT1 As Long
    Private SJUMPPalT1 As Long
    Private SJUMPAniT1 As Long
    Private SJUMPInfoT1 As Long
    Private SJUMPTilesT2 As Long
    Private SJUMPPalT2 As Long
    Private SJUMPAniT2 As Long
    Private SJUMPInfoT2 As Long
    Private SJUMPBlock As Long
    ''' <summary>
    ''' The nine values are ROM offsets where insertPointers later writes; the constructor only
    ''' stores them, assigning in a different order from the parameter list but each to its matching
    ''' field.
    ''' </summary>
    Public Sub New(ByVal SJUMPTilesT1 As Long, ByVal SJUMPPalT1 As Long, ByVal SJUMPAniT1 As Long, ByVal SJUMPInfoT1 As Long, ByVal SJUMPTilesT2 As Long, ByVal SJUMPPalT2 As Long, ByVal SJUMPAniT2 As Long, ByVal SJUMPInfoT2 As Long, ByVal SJUMPBlock As Long)
        Me.SJUMPAniT1 = SJUMPAniT1
        Me.SJUMPAniT2 = SJUMPAniT2
        Me.SJUMPBlock = SJUMPBlock
        Me.SJUMPInfoT1 = SJUMPInfoT1
        Me.SJUMPInfoT2 = SJUMPInfoT2
        Me.SJUMPPalT1 = SJUMPPalT1
        Me.SJUMPPalT2 = SJUMPPalT2
        Me.SJUMPTilesT1 = SJUMPTilesT1
        Me.SJUMPTilesT2 = SJUMPTilesT2
    End Sub

    ''' <summary>
    ''' Template for word-aligned write positions: eight bytes, with getBasicPointerCode passing 4
    ''' as the insertion position for the target pointer.
    ''' </summary>
    Private Function BPC8B() As Byte()
        Dim temp(7) As Byte
        temp(0) = &H0
        temp(1) = &H49
        temp(2) = &H8
        temp(3) = &H47
        temp(4) = &H0
        temp(5) = &H0
        temp(6) = &H0
        temp(7) = &H0
        Return temp
    End Function

    ''' <summary>
    ''' The same bytes as BPC8B with two extra leading zero bytes, used when the write position is
    ''' not a multiple of 4; getBasicPointerCode passes 6 as the insertion position.
    ''' </summary>
    Private Function BPC10B() As Byte()
        Dim temp(9) As Byte
        temp(0) = &H0
        temp(1) = &H0
        temp(2) = &H0
        temp(3) = &H49
        temp(4) = &H8
        temp(5) = &H47
        temp(6) = &H0
        temp(7) = &H0
        temp(8) = &H0
        temp(9) = &H0
        Return temp
    End Function

    Private Function getBasicPointerCode(ByVal Offset As Long, ByVal Target As Long) As Byte()
        'check if Offset is allredy word align.
        Dim code() As Byte
        ' Offsets &H1000 and &H1002 both get the pointer on a multiple of 4: at &H1004 with the
        ' 8-byte template and at &H1008 with the 10-byte one.
        If Offset Mod 4 = 0 Then
            code = bytefunctions.insertOffsetinEngine(BPC8B, 4, bytefunctions.setOffset(Target, False))
        Else
            code = bytefunctions.insertOffsetinEngine(BPC10B, 6, bytefunctions.setOffset(Target, False))
        End If
        Return code
    End Function

    ''' <summary>
    ''' Returns True once every write is done; on any exception the message is shown and False
    ''' returned, and this method does not undo writes that already completed.
    ''' </summary>
    Public Function insertPointers(ByVal Offset As Long, ByVal ROMType As SeasonsROMType) As Boolean
        Try
            ' With Offset = &H800000, the four T1 redirects target &H80005F, &H80006F, &H80007F
            ' and &H800099, whatever the ROM type.
            bytefunctions.insertBytearrayinROM(SJUMPTilesT1, getBasicPointerCode(SJUMPTilesT1, Offset + &H5F))
            bytefunctions.insertBytearrayinROM(SJUMPPalT1, getBasicPointerCode(SJUMPPalT1, Offset + &H6F))
            bytefunctions.insertBytearrayinROM(SJUMPAniT1, getBasicPointerCode(SJUMPAniT1, Offset + &H7F))
            bytefunctions.insertBytearrayinROM(SJUMPInfoT1, getBasicPointerCode(SJUMPInfoT1, Offset + &H99))
            If ROMType = SeasonsROMType.AX Then
                ' AX ROMs get no full template at SJUMPTilesT2: only the two bytes at +2 are
                ' replaced, and the pointer for Offset + &HA9 is written as a bare value 14 bytes
                ' in.
                Dim temp(1) As Byte
                temp(0) = 8
                temp(1) = 71
                bytefunctions.insertBytearrayinROM(SJUMPTilesT2 + 2, temp)
                bytefunctions.insertBytearrayinROM(SJUMPTilesT2 + 14, bytefunctions.setOffset(Offset + &HA9, False))
                bytefunctions.insertBytearrayinROM(SJUMPPalT2, getBasicPointerCode(SJUMPPalT2, Offset + &HB5))
                bytefunctions.insertBytearrayinROM(SJUMPAniT2, getBasicPointerCode(SJUMPAniT2, Offset + &HC5))
                bytefunctions.insertBytearrayinROM(SJUMPInfoT2, getBasicPointerCode(SJUMPInfoT2, Offset + &HDF))
                bytefunctions.insertBytearrayinROM(SJUMPBlock, getBasicPointerCode(SJUMPBlock, Offset + &HEF))
            ElseIf ROMType = SeasonsROMType.E Then
                bytefunctions.insertBytearrayinROM(SJUMPTilesT2, getBasicPointerCode(SJUMPTilesT2, Offset + &HA9))
                bytefunctions.insertBytearrayinROM(SJUMPPalT2, getBasicPointerCode(SJUMPPalT2, Offset + &HB9))
                bytefunctions.insertBytearrayinROM(SJUMPAniT2, getBasicPointerCode(SJUMPAniT2, Offset + &HC9))
                bytefunctions.insertBytearrayinROM(SJUMPInfoT2, getBasicPointerCode(SJUMPInfoT2, Offset + &HE3))
                bytefunctions.insertBytearrayinROM(SJUMPBlock, getBasicPointerCode(SJUMPBlock, Offset + &HF3))
            Else
                bytefunctions.insertBytearrayinROM(SJUMPTilesT2, getBasicPointerCode(SJUMPTilesT2, Offset + &HAB))
                bytefunctions.insertBytearrayinROM(SJUMPPalT2, getBasicPointerCode(SJUMPPalT2, Offset + &HBB))
                bytefunctions.insertBytearrayinROM(SJUMPAniT2, getBasicPointerCode(SJUMPAniT2, Offset + &HCB))
                bytefunctions.insertBytearrayinROM(SJUMPInfoT2, getBasicPointerCode(SJUMPInfoT2, Offset + &HE5))
                bytefunctions.insertBytearrayinROM(SJUMPBlock, getBasicPointerCode(SJUMPBlock, Offset + &HF5))
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Chooses which set of T2 and block distances insertPointers uses.
    ''' </summary>
    Public Enum SeasonsROMType
        AX
        FRLG
        E
    End Enum
End Class
