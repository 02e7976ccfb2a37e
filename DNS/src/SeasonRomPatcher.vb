''' <summary>
''' Installs a season engine into the loaded ROM and reads an installed one back into the DNS form.
''' cROM must run first. It fills the SJUMP fields with addresses chosen by DNS.ROMCODE. It then
''' either finds an existing engine through the pointer stored at SJUMPFROM and loads its offset,
''' four option bytes and two stored pointers into the form, or puts default offsets into the text
''' boxes. insertS then builds an engine from a resource template, patching in addresses derived
''' from those same fields and the form's values. It writes the engine at the chosen offset and
''' passes the fields to SPointer.insertPointers.
''' </summary>
Public Class SeasonRomPatcher
    ''' <summary>
    ''' The SJUMP fields are ROM addresses for the current ROM code and are assigned only by cROM.
    ''' Until cROM matches a code they stay zero, so an engine built by getSengine before that gets
    ''' only the fixed deltas as its addresses.
    ''' </summary>
    Dim SJUMPTilesT1 As Long = &H0
    Dim SJUMPPalT1 As Long = &H0
    Dim SJUMPAniT1 As Long = &H0
    Dim SJUMPInfoT1 As Long = &H0
    Dim SJUMPTilesT2 As Long = &H0
    Dim SJUMPPalT2 As Long = &H0
    Dim SJUMPAniT2 As Long = &H0
    Dim SJUMPInfoT2 As Long = &H0
    Dim SJUMPBlock As Long = &H0
    ''' <summary>
    ''' In every branch of cROM this is four bytes past SJUMPTilesT1; cROM reads the 4-byte value
    ''' here to locate an installed engine.
    ''' </summary>
    Dim SJUMPFROM As Long = &H0
    ''' <summary>
    ''' File offset of the installed engine, set only on the branch of cROM that reads an existing
    ''' engine.
    ''' </summary>
    Dim SOffset As Long
    ''' <summary>
    ''' With zerobased left True, 0 gives "Jan" and 11 gives "Dec"; with it False, 1 gives "Jan".
    ''' Any value that lands outside 1 to 12 after the adjustment, such as 12 zero-based (which
    ''' becomes 13), returns an empty string.
    ''' </summary>
    Public Shared Function numtomonth(ByVal Value As Integer, Optional ByVal zerobased As Boolean = True) As String
        Dim nummonth As String = ""
        If zerobased Then Value += 1
        Select Case Value
            Case 1
                nummonth = "Jan"
            Case 2
                nummonth = "Feb"
            Case 3
                nummonth = "Mar"
            Case 4
                nummonth = "Apr"
            Case 5
                nummonth = "May"
            Case 6
                nummonth = "Jun"
            Case 7
                nummonth = "Jul"
            Case 8
                nummonth = "Aug"
            Case 9
                nummonth = "Sep"
            Case 10
                nummonth = "Oct"
            Case 11
                nummonth = "Nov"
            Case 12
                nummonth = "Dec"
        End Select
        Return nummonth
    End Function
    ''' <summary>
    ''' Writes two 4-byte values into Engine in place and returns the same array. TextBox11 is
    ''' parsed by hex2dec, encoded by setRAMOffset and written at StatusbyteEOffset. TextBox12 is
    ''' parsed by OffsetfromHex, encoded by setOffset and written at HeaderEOffset. Callers pass
    ''' offsets four apart, so the two values sit back to back. Only the first four bytes of each
    ''' encoding are copied.
    ''' </summary>
    Private Function StatusbyteandHeader(ByVal Engine() As Byte, ByVal StatusbyteEOffset As Integer, ByVal HeaderEOffset As Integer) As Byte()
        Dim i As Integer
        Dim repByteArray() As Byte = bytefunctions.setRAMOffset(bytefunctions.hex2dec(DNS.TextBox11.Text))
        For i = 0 To 3
            Engine(StatusbyteEOffset + i) = repByteArray(i)
        Next
        repByteArray = bytefunctions.setOffset(bytefunctions.OffsetfromHex(DNS.TextBox12.Text), False)
        For i = 0 To 3
            Engine(HeaderEOffset + i) = repByteArray(i)
        Next
        Return Engine
    End Function
    ''' <summary>
    ''' Chooses the template by ROM code family. Codes matching "AX??" use S_AX, with the status and
    ''' header slots at &amp;H114/&amp;H118 and the address slots starting at &amp;H11C. "BPE?"
    ''' codes and every other code put status and header at &amp;H118/&amp;H11C and start the
    ''' address slots at &amp;H120. Each address slot gets a SJUMP field plus a fixed delta, encoded
    ''' by setOffset, so cROM must have filled the fields first.
    ''' </summary>
    Private Function getSengine() As Byte()
        Dim Engine As Byte()
        If DNS.ROMCODE Like "AX??" Then
            Engine = My.Resources.S_AX
            Engine = StatusbyteandHeader(Engine, &H114, &H118)
            ' SJUMPAniT1 fills two slots (+19 and +15), and so do SJUMPAniT2 and SJUMPBlock; the
            ' other fields fill one slot each.
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H11C, bytefunctions.setOffset(SJUMPTilesT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H120, bytefunctions.setOffset(SJUMPPalT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H128, bytefunctions.setOffset(SJUMPAniT1 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H124, bytefunctions.setOffset(SJUMPAniT1 + 15, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H12C, bytefunctions.setOffset(SJUMPInfoT1 + 9, False))
            ' Only this family uses +5 for SJUMPTilesT2; the other two branches use +9.
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H134, bytefunctions.setOffset(SJUMPTilesT2 + 5, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H138, bytefunctions.setOffset(SJUMPPalT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H140, bytefunctions.setOffset(SJUMPAniT2 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H13C, bytefunctions.setOffset(SJUMPAniT2 + 15, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H144, bytefunctions.setOffset(SJUMPInfoT2 + 9, False))
            ' SJUMPBlock supplies two addresses, +21 and +29; this branch writes them in ascending
            ' slot order, the others in descending order.
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H14C, bytefunctions.setOffset(SJUMPBlock + 21, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H150, bytefunctions.setOffset(SJUMPBlock + 29, False))
        ElseIf DNS.ROMCODE Like "BPE?" Then
            Engine = My.Resources.S_BPE
            Engine = StatusbyteandHeader(Engine, &H118, &H11C)
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H120, bytefunctions.setOffset(SJUMPTilesT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H124, bytefunctions.setOffset(SJUMPPalT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H12C, bytefunctions.setOffset(SJUMPAniT1 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H128, bytefunctions.setOffset(SJUMPAniT1 + 15, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H130, bytefunctions.setOffset(SJUMPInfoT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H134, bytefunctions.setOffset(SJUMPTilesT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H138, bytefunctions.setOffset(SJUMPPalT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H140, bytefunctions.setOffset(SJUMPAniT2 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H13C, bytefunctions.setOffset(SJUMPAniT2 + 15, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H144, bytefunctions.setOffset(SJUMPInfoT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H150, bytefunctions.setOffset(SJUMPBlock + 29, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H14C, bytefunctions.setOffset(SJUMPBlock + 21, False))
        Else
            ' Every code matching neither pattern falls through to here, including all codes that
            ' cROM matches with "BP[RG]?".
            Engine = My.Resources.S
            Engine = StatusbyteandHeader(Engine, &H118, &H11C)
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H120, bytefunctions.setOffset(SJUMPTilesT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H124, bytefunctions.setOffset(SJUMPPalT1 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H12C, bytefunctions.setOffset(SJUMPAniT1 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H128, bytefunctions.setOffset(SJUMPAniT1 + 15, False))
            ' This is the only difference in deltas from the "BPE?" branch: SJUMPInfoT1 gets +11
            ' instead of +9.
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H130, bytefunctions.setOffset(SJUMPInfoT1 + 11, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H134, bytefunctions.setOffset(SJUMPTilesT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H138, bytefunctions.setOffset(SJUMPPalT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H140, bytefunctions.setOffset(SJUMPAniT2 + 19, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H13C, bytefunctions.setOffset(SJUMPAniT2 + 15, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H144, bytefunctions.setOffset(SJUMPInfoT2 + 9, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H150, bytefunctions.setOffset(SJUMPBlock + 29, False))
            Engine = bytefunctions.insertOffsetinEngine(Engine, &H14C, bytefunctions.setOffset(SJUMPBlock + 21, False))
        End If
        Return Engine
    End Function
    ''' <summary>
    ''' HexOffset is where the engine is written. If insertBytearrayinROM fails, the method returns
    ''' False before any pointers are inserted. Otherwise it returns the result of
    ''' SPointer.insertPointers.
    ''' </summary>
    Function insertS(ByVal HexOffset As String) As Boolean
        Dim Offset As Long = bytefunctions.OffsetfromHex(HexOffset)
        Dim Engine As Byte() = getSengine()
        ' Bytes 10 and 14 store the selected index plus one, and bytes 18 and 22 store the raw
        ' index. cROM subtracts the same one when reading back, so index 2 is written as 3 at
        ' offset 10 and comes back as 2.
        Engine(10) = DNS.ComboBox9.SelectedIndex + 1
        Engine(14) = DNS.ComboBox10.SelectedIndex + 1
        Engine(18) = DNS.ComboBox11.SelectedIndex
        Engine(22) = DNS.ComboBox12.SelectedIndex
        If bytefunctions.insertBytearrayinROM(Offset, Engine) = False Then Return False
        ' The header offset is taken from TextBox12. If the four bytes there read as &HFFFFFFFF,
        ' SHeader.setminHeader is called with that offset before the pointers are inserted.
        Dim hoffset As Long = bytefunctions.OffsetfromHex(DNS.TextBox12.Text)
        If bytefunctions.getOffset(hoffset) = &HFFFFFFFFL Then SHeader.setminHeader(hoffset)
        ' The fields go in the same order as they are declared; SJUMPFROM is not passed.
        Dim Pointers As New SPointer(SJUMPTilesT1, SJUMPPalT1, SJUMPAniT1, SJUMPInfoT1,
        SJUMPTilesT2, SJUMPPalT2, SJUMPAniT2, SJUMPInfoT2, SJUMPBlock)
        Dim ROMType As SPointer.SeasonsROMType
        ' These are the same family tests getSengine uses, so the chosen template and the ROM type
        ' passed to insertPointers always agree.
        If DNS.ROMCODE Like "AX??" Then
            ROMType = SPointer.SeasonsROMType.AX
        ElseIf DNS.ROMCODE Like "BPE?" Then
            ROMType = SPointer.SeasonsROMType.E
        Else
            ROMType = SPointer.SeasonsROMType.FRLG
        End If
        Return Pointers.insertPointers(Offset, ROMType)
    End Function
    ''' <summary>
    ''' Returns True when an installed engine is found and its settings are loaded into the form,
    ''' and False when defaults are written instead. The result is set by assigning to the function
    ''' name.
    ''' </summary>
    Function cROM() As Boolean
        ' The "BP[RG]" patterns each cover two codes, differing in the third letter, that share
        ' one address table. A code matched by no branch leaves every field as it was.
        If DNS.ROMCODE Like "BP[RG]D" Then
            SJUMPTilesT1 = &H59A54
            SJUMPFROM = &H59A58
            SJUMPPalT1 = &H59A90
            SJUMPAniT1 = &H6FFA4
            SJUMPInfoT1 = &H59096
            SJUMPTilesT2 = &H59A68
            SJUMPPalT2 = &H59AA0
            SJUMPAniT2 = &H6FFE0
            SJUMPInfoT2 = &H590B8
            SJUMPBlock = &H5A970
        ElseIf DNS.ROMCODE Like "BP[RG]E" Then
            SJUMPTilesT1 = &H59A54
            SJUMPFROM = &H59A58
            SJUMPPalT1 = &H59A90
            SJUMPAniT1 = &H70040
            SJUMPInfoT1 = &H59096
            SJUMPTilesT2 = &H59A68
            SJUMPPalT2 = &H59AA0
            SJUMPAniT2 = &H7007C
            SJUMPInfoT2 = &H590B8
            SJUMPBlock = &H5A970
        ElseIf DNS.ROMCODE Like "BP[RG]J" Then
            SJUMPTilesT1 = &H59310
            SJUMPFROM = &H59314
            SJUMPPalT1 = &H5934C
            SJUMPAniT1 = &H6F7E4
            SJUMPInfoT1 = &H58952
            SJUMPTilesT2 = &H59324
            SJUMPPalT2 = &H5935C
            SJUMPAniT2 = &H6F820
            SJUMPInfoT2 = &H58974
            SJUMPBlock = &H5A22C
        ElseIf DNS.ROMCODE Like "BP[RG]S" Then
            SJUMPTilesT1 = &H59B28
            SJUMPFROM = &H59B2C
            SJUMPPalT1 = &H59B64
            SJUMPAniT1 = &H70078
            SJUMPInfoT1 = &H5916A
            SJUMPTilesT2 = &H59B3C
            SJUMPPalT2 = &H59B74
            SJUMPAniT2 = &H700B4
            SJUMPInfoT2 = &H5918C
            SJUMPBlock = &H5AA44
        ElseIf DNS.ROMCODE Like "BP[RG]F" Then
            SJUMPTilesT1 = &H59B14
            SJUMPFROM = &H59B18
            SJUMPPalT1 = &H59B50
            SJUMPAniT1 = &H70064
            SJUMPInfoT1 = &H59156
            SJUMPTilesT2 = &H59B28
            SJUMPPalT2 = &H59B60
            SJUMPAniT2 = &H700A0
            SJUMPInfoT2 = &H59178
            SJUMPBlock = &H5AA30
        ElseIf DNS.ROMCODE Like "BP[RG]I" Then
            SJUMPTilesT1 = &H59A40
            SJUMPFROM = &H59A44
            SJUMPPalT1 = &H59A7C
            SJUMPAniT1 = &H6FF90
            SJUMPInfoT1 = &H59092
            SJUMPTilesT2 = &H59A54
            SJUMPPalT2 = &H59A8C
            SJUMPAniT2 = &H6FFCC
            SJUMPInfoT2 = &H590B4
            SJUMPBlock = &H5A95C
        ElseIf DNS.ROMCODE = "AXVD" Then
            SJUMPTilesT1 = &H57068
            SJUMPFROM = &H5706C
            SJUMPPalT1 = &H5708C
            SJUMPAniT1 = &H73320
            SJUMPInfoT1 = &H568A0
            SJUMPTilesT2 = &H5707A
            SJUMPPalT2 = &H5709C
            SJUMPAniT2 = &H7335C
            SJUMPInfoT2 = &H568C8
            SJUMPBlock = &H58188
        ElseIf DNS.ROMCODE = "AXVE" Then
            SJUMPTilesT1 = &H56D28
            SJUMPFROM = &H56D2C
            SJUMPPalT1 = &H56D4C
            SJUMPAniT1 = &H72F60
            SJUMPInfoT1 = &H56560
            SJUMPTilesT2 = &H56D3A
            SJUMPPalT2 = &H56D5C
            SJUMPAniT2 = &H72F9C
            SJUMPInfoT2 = &H56588
            SJUMPBlock = &H57E48
        ElseIf DNS.ROMCODE = "AXVJ" Then
            SJUMPTilesT1 = &H53F78
            SJUMPFROM = &H53F7C
            SJUMPPalT1 = &H53F9C
            SJUMPAniT1 = &H6FF98
            SJUMPInfoT1 = &H537B0
            SJUMPTilesT2 = &H53F8A
            SJUMPPalT2 = &H53FAC
            SJUMPAniT2 = &H6FFD4
            SJUMPInfoT2 = &H537D8
            SJUMPBlock = &H55098
        ElseIf DNS.ROMCODE = "AXVS" Then
            SJUMPTilesT1 = &H57164
            SJUMPFROM = &H57168
            SJUMPPalT1 = &H57188
            SJUMPAniT1 = &H7341C
            SJUMPInfoT1 = &H5699C
            SJUMPTilesT2 = &H57176
            SJUMPPalT2 = &H57198
            SJUMPAniT2 = &H73458
            SJUMPInfoT2 = &H569C4
            SJUMPBlock = &H58284
        ElseIf DNS.ROMCODE = "AXVF" Then
            SJUMPTilesT1 = &H57154
            SJUMPFROM = &H57158
            SJUMPPalT1 = &H57178
            SJUMPAniT1 = &H73410
            SJUMPInfoT1 = &H5698C
            SJUMPTilesT2 = &H57166
            SJUMPPalT2 = &H57188
            SJUMPAniT2 = &H7344C
            SJUMPInfoT2 = &H569B4
            SJUMPBlock = &H58274
        ElseIf DNS.ROMCODE = "AXVI" Then
            SJUMPTilesT1 = &H5707C
            SJUMPFROM = &H57080
            SJUMPPalT1 = &H570A0
            SJUMPAniT1 = &H73334
            SJUMPInfoT1 = &H568B4
            SJUMPTilesT2 = &H5708E
            SJUMPPalT2 = &H570B0
            SJUMPAniT2 = &H73370
            SJUMPInfoT2 = &H568DC
            SJUMPBlock = &H5819C
        ElseIf DNS.ROMCODE = "AXPD" Then
            SJUMPTilesT1 = &H5706C
            SJUMPFROM = &H57070
            SJUMPPalT1 = &H57090
            SJUMPAniT1 = &H73324
            SJUMPInfoT1 = &H568A4
            SJUMPTilesT2 = &H5707E
            SJUMPPalT2 = &H570A0
            SJUMPAniT2 = &H73360
            SJUMPInfoT2 = &H568CC
            SJUMPBlock = &H5818C
        ElseIf DNS.ROMCODE = "AXPE" Then
            SJUMPTilesT1 = &H56D2C
            SJUMPFROM = &H56D30
            SJUMPPalT1 = &H56D50
            SJUMPAniT1 = &H72F64
            SJUMPInfoT1 = &H56564
            SJUMPTilesT2 = &H56D3E
            SJUMPPalT2 = &H56D60
            SJUMPAniT2 = &H72FA0
            SJUMPInfoT2 = &H5658C
            SJUMPBlock = &H57E4C
        ElseIf DNS.ROMCODE = "AXPJ" Then
            SJUMPTilesT1 = &H53F7C
            SJUMPFROM = &H53F80
            SJUMPPalT1 = &H53FA0
            SJUMPAniT1 = &H6FF9C
            SJUMPInfoT1 = &H537B4
            SJUMPTilesT2 = &H53F8E
            SJUMPPalT2 = &H53FB0
            SJUMPAniT2 = &H6FFD8
            SJUMPInfoT2 = &H537DC
            SJUMPBlock = &H5509C
        ElseIf DNS.ROMCODE = "AXPS" Then
            SJUMPTilesT1 = &H57168
            SJUMPFROM = &H5716C
            SJUMPPalT1 = &H5718C
            SJUMPAniT1 = &H73420
            SJUMPInfoT1 = &H569A0
            SJUMPTilesT2 = &H5717A
            SJUMPPalT2 = &H5719C
            SJUMPAniT2 = &H7345C
            SJUMPInfoT2 = &H569C8
            SJUMPBlock = &H58288
        ElseIf DNS.ROMCODE = "AXPF" Then
            SJUMPTilesT1 = &H57158
            SJUMPFROM = &H5715C
            SJUMPPalT1 = &H5717C
            SJUMPAniT1 = &H73414
            SJUMPInfoT1 = &H56990
            SJUMPTilesT2 = &H5716A
            SJUMPPalT2 = &H5718C
            SJUMPAniT2 = &H73450
            SJUMPInfoT2 = &H569B8
            SJUMPBlock = &H58278
        ElseIf DNS.ROMCODE = "AXPI" Then
            SJUMPTilesT1 = &H57080
            SJUMPFROM = &H57084
            SJUMPPalT1 = &H570A4
            SJUMPAniT1 = &H73338
            SJUMPInfoT1 = &H568B8
            SJUMPTilesT2 = &H57092
            SJUMPPalT2 = &H570B4
            SJUMPAniT2 = &H73374
            SJUMPInfoT2 = &H568E0
            SJUMPBlock = &H581A0
        ElseIf DNS.ROMCODE = "BPED" Then
            SJUMPTilesT1 = &H88D6C
            SJUMPFROM = &H88D70
            SJUMPPalT1 = &H88DA8
            SJUMPAniT1 = &HA0AD8
            SJUMPInfoT1 = &H8839C
            SJUMPTilesT2 = &H88D80
            SJUMPPalT2 = &H88DB8
            SJUMPAniT2 = &HA0B14
            SJUMPInfoT2 = &H883C4
            SJUMPBlock = &H89F54
        ElseIf DNS.ROMCODE = "BPEE" Then
            SJUMPTilesT1 = &H88D50
            SJUMPFROM = &H88D54
            SJUMPPalT1 = &H88D8C
            SJUMPAniT1 = &HA0ABC
            SJUMPInfoT1 = &H88380
            SJUMPTilesT2 = &H88D64
            SJUMPPalT2 = &H88D9C
            SJUMPAniT2 = &HA0AF8
            SJUMPInfoT2 = &H883A8
            SJUMPBlock = &H89F38
        ElseIf DNS.ROMCODE = "BPEJ" Then
            SJUMPTilesT1 = &H886B4
            SJUMPFROM = &H886B8
            SJUMPPalT1 = &H886F0
            SJUMPAniT1 = &HA0384
            SJUMPInfoT1 = &H87CE4
            SJUMPTilesT2 = &H886C8
            SJUMPPalT2 = &H88700
            SJUMPAniT2 = &HA03C0
            SJUMPInfoT2 = &H87D0C
            SJUMPBlock = &H8989C
        ElseIf DNS.ROMCODE = "BPES" Then
            SJUMPTilesT1 = &H88D64
            SJUMPFROM = &H88D68
            SJUMPPalT1 = &H88DA0
            SJUMPAniT1 = &HA0AD0
            SJUMPInfoT1 = &H88394
            SJUMPTilesT2 = &H88D78
            SJUMPPalT2 = &H88DB0
            SJUMPAniT2 = &HA0B0C
            SJUMPInfoT2 = &H883BC
            SJUMPBlock = &H89F4C
        ElseIf DNS.ROMCODE = "BPEF" Then
            SJUMPTilesT1 = &H88D60
            SJUMPFROM = &H88D64
            SJUMPPalT1 = &H88D9C
            SJUMPAniT1 = &HA0AD0
            SJUMPInfoT1 = &H88390
            SJUMPTilesT2 = &H88D74
            SJUMPPalT2 = &H88DAC
            SJUMPAniT2 = &HA0B0C
            SJUMPInfoT2 = &H883B8
            SJUMPBlock = &H89F48
        ElseIf DNS.ROMCODE = "BPEI" Then
            SJUMPTilesT1 = &H88D64
            SJUMPFROM = &H88D68
            SJUMPPalT1 = &H88DA0
            SJUMPAniT1 = &HA0AD0
            SJUMPInfoT1 = &H88394
            SJUMPTilesT2 = &H88D78
            SJUMPPalT2 = &H88DB0
            SJUMPAniT2 = &HA0B0C
            SJUMPInfoT2 = &H883BC
            SJUMPBlock = &H89F4C
        End If
        ' A byte of &HB5 at SJUMPTilesT1 + 1 is taken to mean no engine is installed, and defaults
        ' are chosen by family. In each family the default TextBox12 is &H200 past TextBox10.
        If DNS.ROM(SJUMPTilesT1 + 1) = &HB5 Then
            If Not DNS.ROMCODE Like "BPE?" And Not DNS.ROMCODE Like "AX?J" Then
                DNS.TextBox10.Text = "B00200"
                DNS.TextBox12.Text = "B00400"
            ElseIf DNS.ROMCODE Like "AX?J" Then
                DNS.TextBox10.Text = "659700"
                DNS.TextBox12.Text = "659900"
            Else
                DNS.TextBox10.Text = "F00700"
                DNS.TextBox12.Text = "F00900"
            End If
            ' This default status value is the same for all families.
            DNS.TextBox11.Text = "203C001"
            cROM = False
        Else
            ' The stored pointer has its lowest bit cleared, is turned into a file offset by
            ' subtracting &H8000000, and then 94 is subtracted because the pointer lands 94 bytes
            ' into the engine. For example, &H08B0025F becomes &H08B0025E, then &HB0025E, then
            ' &HB00200.
            SOffset = bytefunctions.getOffset(SJUMPFROM) And &HFFFFFFFEUI
            SOffset -= &H8000000
            SOffset -= 94
            DNS.TextBox10.Text = Hex(SOffset)
            ' These reads reverse the byte layout written by insertS. A byte of 0 at offset 10 or
            ' 14 gives -1, which clears the ComboBox selection. A byte past the item count makes
            ' the assignment throw ArgumentOutOfRangeException.
            DNS.ComboBox9.SelectedIndex = DNS.ROM(SOffset + 10) - 1
            DNS.ComboBox10.SelectedIndex = DNS.ROM(SOffset + 14) - 1
            DNS.ComboBox11.SelectedIndex = DNS.ROM(SOffset + 18)
            DNS.ComboBox12.SelectedIndex = DNS.ROM(SOffset + 22)
            ' These are the same slot offsets getSengine passes to StatusbyteandHeader, so this
            ' reads back the values insertS wrote. Each is shown as the hex of the raw 4-byte
            ' value.
            If DNS.ROMCODE Like "AX??" Then
                DNS.TextBox11.Text = Hex(bytefunctions.getOffset(SOffset + &H114))
                DNS.TextBox12.Text = Hex(bytefunctions.getOffset(SOffset + &H118))
            Else
                DNS.TextBox11.Text = Hex(bytefunctions.getOffset(SOffset + &H118))
                DNS.TextBox12.Text = Hex(bytefunctions.getOffset(SOffset + &H11C))
            End If
            cROM = True
        End If
    End Function
End Class
