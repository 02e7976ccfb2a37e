''' <summary>
''' Locates a pointer inside a loaded ROM image. findHeaderOffset picks a fixed table position from
''' the four-character game code in My.Forms.DNS.ROMCODE, reads the pointer stored there and turns
''' it into a file offset. It then reads and returns a second pointer at a per-game distance from
''' that offset. Both methods are shared and work on the ROM data reached through My.Forms.DNS and
''' bytefunctions, so a ROM must be loaded and its code set before either is called. setminHeader
''' writes a pointer into the ROM instead of reading one.
''' </summary>
Public Class SHeader
    ''' <summary>
    ''' Writes at startOffset the bytes setOffset produces for startOffset + 3, so for startOffset =
    ''' &amp;H700000 the stored value is built from &amp;H700003.
    ''' </summary>
    Public Shared Sub setminHeader(ByVal startOffset As Long)
        bytefunctions.insertBytearrayinROM(startOffset, bytefunctions.setOffset(startOffset + 3, False))
    End Sub
    Public Shared Function findHeaderOffset() As Long
        Dim offset As Long
        ' Like with [RG] lets each of these branches match two codes, so BPRD and BPGD share one
        ' offset; the D and E variants also share &H59A58.
        If My.Forms.DNS.ROMCODE Like "BP[RG]D" Then
            offset = &H59A58 'BPRD,BPGD
        ElseIf My.Forms.DNS.ROMCODE Like "BP[RG]E" Then
            offset = &H59A58 'BPRE,BPGE
        ElseIf My.Forms.DNS.ROMCODE Like "BP[RG]J" Then
            offset = &H59314 'BPRJ,BPGJ
        ElseIf My.Forms.DNS.ROMCODE Like "BP[RG]S" Then
            offset = &H59B2C 'BPRS,BPGS
        ElseIf My.Forms.DNS.ROMCODE Like "BP[RG]F" Then
            offset = &H59B18 'BPRF,BPGF
        ElseIf My.Forms.DNS.ROMCODE Like "BP[RG]I" Then
            offset = &H59A44 'BPRI,BPGI
        ElseIf My.Forms.DNS.ROMCODE = "AXVD" Then
            offset = &H5706C 'AXVD
        ElseIf My.Forms.DNS.ROMCODE = "AXVE" Then
            offset = &H56D2C 'AXVE
        ElseIf My.Forms.DNS.ROMCODE = "AXVJ" Then
            offset = &H53F7C 'AXVJ
        ElseIf My.Forms.DNS.ROMCODE = "AXVS" Then
            offset = &H57168 'AXVS
        ElseIf My.Forms.DNS.ROMCODE = "AXVF" Then
            offset = &H57158 'AXVF
        ElseIf My.Forms.DNS.ROMCODE = "AXVI" Then
            offset = &H57080 'AXVI
        ElseIf My.Forms.DNS.ROMCODE = "AXPD" Then
            offset = &H57070 'AXPD
        ElseIf My.Forms.DNS.ROMCODE = "AXPE" Then
            offset = &H56D30 'AXPE
        ElseIf My.Forms.DNS.ROMCODE = "AXPJ" Then
            offset = &H53F80 'AXPJ
        ElseIf My.Forms.DNS.ROMCODE = "AXPS" Then
            offset = &H5716C 'AXPS
        ElseIf My.Forms.DNS.ROMCODE = "AXPF" Then
            offset = &H5715C 'AXPF
        ElseIf My.Forms.DNS.ROMCODE = "AXPI" Then
            offset = &H57084 'AXPI
        ElseIf My.Forms.DNS.ROMCODE = "BPED" Then
            offset = &H88D70 'BPED
        ElseIf My.Forms.DNS.ROMCODE = "BPEE" Then
            offset = &H88D54 'BPEE
        ElseIf My.Forms.DNS.ROMCODE = "BPEJ" Then
            offset = &H886B8 'BPEJ
        ElseIf My.Forms.DNS.ROMCODE = "BPES" Then
            offset = &H88D68 'BPES
        ElseIf My.Forms.DNS.ROMCODE = "BPEF" Then
            offset = &H88D64 'BPEF
        ElseIf My.Forms.DNS.ROMCODE = "BPEI" Then
            offset = &H88D68 'BPEI
        Else
            ' Unsupported codes get a message and -1; the unmodified-ROM check below also returns
            ' -1 but shows no message, so callers cannot tell the two cases apart from the result
            ' alone.
            MsgBox("ROM isn't supportet.")
            Return -1
        End If

        'check if ummodified ROM
        If (My.Forms.DNS.ROM(offset - 3) = 181) Then Return -1

        ' Bit 0 is cleared before the subtraction below: a stored &H8123457 becomes &H8123456, and
        ' subtracting &H8000000 and 94 gives the file offset &H1233F8.
        Dim address As Long = bytefunctions.getOffset(offset) And &HFFFFFFFEL

        address -= &H8000000L + 94 'GBA address -reset vector -JUMP
        Dim MAPPointer As Long
        ' Only the AXV and AXP codes match "AX??" and read the map pointer &H118 past the
        ' converted address; every BP code reads it at &H11C.
        If My.Forms.DNS.ROMCODE Like "AX??" Then
            MAPPointer = bytefunctions.getOffset(address + &H118)
        Else
            MAPPointer = bytefunctions.getOffset(address + &H11C)
        End If
        Return MAPPointer
    End Function
End Class
