''' <summary>
''' Installs a 64-byte engine into the loaded ROM image and removes an older day-and-night routine,
''' choosing every address by DNS.ROMCODE. In DneEngineInserter, SetJumpForRom sets the hook address
''' DNEJUMP and fills the form's offset box. insertDNE then builds the engine from two 32-byte
''' resource halves, fills in addresses read from the ROM, writes it at the chosen offset and
''' repoints two words after the hook at its halves. SetJumpForRom must run first, since DNEJUMP
''' starts at zero. eraseoldDAN does its work in its constructor: it overwrites the old routine with
''' filler bytes and applies an IPS patch resource. All reads and writes go through DNS.ROM and the
''' bytefunctions helpers.
''' </summary>
Public Class DneEngineInserter
    ''' <summary>
    ''' Hook address set by SetJumpForRom; every engine read and write is relative to it, so it must
    ''' be set before insertDNE runs.
    ''' </summary>
    Dim DNEJUMP As Long = &H0

    ''' <summary>
    ''' File offset the pointer at DNEJUMP + &amp;H2E leads to; used only to test whether an engine
    ''' is already there.
    ''' </summary>
    Dim DNEOffset As Integer

    ''' <summary>
    ''' Day half goes to bytes 0-31, night half to 32-63; each resource needs at least 32 bytes or
    ''' the copy throws IndexOutOfRangeException.
    ''' </summary>
    Private Function getDNEengine() As Byte()
        Dim DANEvoData(63) As Byte
        Dim dayHalf As Byte() = My.Resources.DANEvoD
        Dim nightHalf As Byte() = My.Resources.DANEvoN

        For i = 0 To 31
            DANEvoData(i) = dayHalf(i)
            DANEvoData(i + 32) = nightHalf(i)
        Next

        Return DANEvoData
    End Function

    ''' <summary>
    ''' Points the word at DNEJUMP + &amp;H2E at the day half and the word at DNEJUMP + &amp;H32 at
    ''' the night half (Offset + &amp;H20); for DNEJUMP = &amp;H3F736 these are &amp;H3F764 and
    ''' &amp;H3F768. A failed first write skips the second.
    ''' </summary>
    Private Function insertPointerData(ByVal Offset As Long) As Boolean
        If Not bytefunctions.insertBytearrayinROM(DNEJUMP + &H22 + &H8 + &H4, bytefunctions.setOffset(Offset, False)) Then Return False
        Return bytefunctions.insertBytearrayinROM(DNEJUMP + &H22 + &H8 + &H8, bytefunctions.setOffset(Offset + &H20, False))
    End Function

    Public Function insertDNE(ByVal HexOffset As String) As Boolean
        Dim Offset As Long = bytefunctions.OffsetfromHex(HexOffset)
        Dim DANJUMP As Long
        Dim DANJUMPFROM As Long
        Dim DANOffset As Long

        Dim DANEvo As Byte() = getDNEengine()
        Dim tempArray As Byte()
        Dim tempInt As Integer

        ' In every branch DANJUMPFROM is DANJUMP + &H32, e.g. &H703FA + &H32 = &H7042C. An
        ' unlisted code leaves both at 0, so the check below reads DNS.ROM(0).
        If DNS.ROMCODE = "BPRD" Or DNS.ROMCODE = "BPGD" Then
            DANJUMP = &H703FA
            DANJUMPFROM = &H7042C
        ElseIf DNS.ROMCODE = "BPRE" Or DNS.ROMCODE = "BPGE" Then
            DANJUMP = &H70496
            DANJUMPFROM = &H704C8
        ElseIf DNS.ROMCODE = "BPRJ" Or DNS.ROMCODE = "BPGJ" Then
            DANJUMP = &H6FC3A
            DANJUMPFROM = &H6FC6C
        ElseIf DNS.ROMCODE = "BPRI" Or DNS.ROMCODE = "BPGI" Then
            DANJUMP = &H703E6
            DANJUMPFROM = &H70418
        ElseIf DNS.ROMCODE = "BPRS" Or DNS.ROMCODE = "BPGS" Then
            DANJUMP = &H704CE
            DANJUMPFROM = &H70500
        ElseIf DNS.ROMCODE = "BPRF" Or DNS.ROMCODE = "BPGF" Then
            DANJUMP = &H704BA
            DANJUMPFROM = &H704EC
        ElseIf DNS.ROMCODE = "BPED" Then
            DANJUMP = &HA19FE
            DANJUMPFROM = &HA1A30
        ElseIf DNS.ROMCODE = "BPEE" Then
            DANJUMP = &HA19E2
            DANJUMPFROM = &HA1A14
        ElseIf DNS.ROMCODE = "BPEJ" Then
            DANJUMP = &HA12AA
            DANJUMPFROM = &HA12DC
        ElseIf DNS.ROMCODE = "BPEI" Or DNS.ROMCODE = "BPEF" Or DNS.ROMCODE = "BPES" Then
            DANJUMP = &HA19F6
            DANJUMPFROM = &HA1A28
        ElseIf DNS.ROMCODE = "AXPD" Then
            DANJUMP = &H73EC6
            DANJUMPFROM = &H73EF8
        ElseIf DNS.ROMCODE = "AXPE" Then
            DANJUMP = &H73B06
            DANJUMPFROM = &H73B38
        ElseIf DNS.ROMCODE = "AXPJ" Then
            DANJUMP = &H70B3E
            DANJUMPFROM = &H70B70
        ElseIf DNS.ROMCODE = "AXPS" Then
            DANJUMP = &H73FC2
            DANJUMPFROM = &H73FF4
        ElseIf DNS.ROMCODE = "AXPI" Then
            DANJUMP = &H73EDA
            DANJUMPFROM = &H73F0C
        ElseIf DNS.ROMCODE = "AXPF" Then
            DANJUMP = &H73FB6
            DANJUMPFROM = &H73FE8
        ElseIf DNS.ROMCODE = "AXVD" Then
            DANJUMP = &H73EC2
            DANJUMPFROM = &H73EF4
        ElseIf DNS.ROMCODE = "AXVE" Then
            DANJUMP = &H73B02
            DANJUMPFROM = &H73B34
        ElseIf DNS.ROMCODE = "AXVJ" Then
            DANJUMP = &H70B3A
            DANJUMPFROM = &H70B6C
        ElseIf DNS.ROMCODE = "AXVS" Then
            DANJUMP = &H73FBE
            DANJUMPFROM = &H73FF0
        ElseIf DNS.ROMCODE = "AXVI" Then
            DANJUMP = &H73ED6
            DANJUMPFROM = &H73F08
        ElseIf DNS.ROMCODE = "AXVF" Then
            DANJUMP = &H73FB2
            DANJUMPFROM = &H73FE4
        End If


        ' The engine takes its RAM address from the day-and-night routine, so that routine must be
        ' installed: insertDAN writes &H08 at its hook, DANJUMP.
        If DNS.ROM(DANJUMP) <> &H8 Then Return False
        ' DANJUMPFROM holds the hook's pointer to that routine. Clearing bit 0 turns it into an even
        ' address before it is mapped to a file offset.
        DANOffset = bytefunctions.getOffset(DANJUMPFROM) And &HFFFFFFFEL
        DANOffset = DANOffset - &H8000000

        ' The word at DANOffset + &HEC inside the installed routine becomes bytes 20-23 of the day
        ' half and 52-55 of the night half.
        tempArray = bytefunctions.setRAMOffset(bytefunctions.getOffset(DANOffset + &HEC))

        For tempInt = 0 To 3
            DANEvo(20 + tempInt) = tempArray(tempInt)
            DANEvo(52 + tempInt) = tempArray(tempInt)
        Next


        ' Reads the pointer at DNEJUMP + &H2E before insertPointerData overwrites it, so the
        ' engine keeps the old target plus 1; it lands in bytes 28-31 of the day half but 56-59 of
        ' the night half.
        tempArray = bytefunctions.setRAMOffset(bytefunctions.getOffset(DNEJUMP + &H22 + &H8 + &H4) + 1)

        For tempInt = 0 To 3
            DANEvo(28 + tempInt) = tempArray(tempInt)
            DANEvo(56 + tempInt) = tempArray(tempInt)
        Next


        ' The word at DNEJUMP + &H2A plus 1 fills the other slot of each half: 24-27 by day and
        ' 60-63 by night, the reverse of the order above.
        tempArray = bytefunctions.setRAMOffset(bytefunctions.getOffset(DNEJUMP + &H22 + &H8) + 1)

        For tempInt = 0 To 3
            DANEvo(24 + tempInt) = tempArray(tempInt)
            DANEvo(60 + tempInt) = tempArray(tempInt)
        Next

        ' The engine is written before any pointer changes, so a failed write leaves the hook
        ' untouched.
        If bytefunctions.insertBytearrayinROM(Offset, DANEvo) = False Then
            Return False
        Else
            Return insertPointerData(Offset)
        End If
    End Function

    ''' <summary>
    ''' Like's "?" matches one character, so the outer test admits whole families; any other code
    ''' disables GroupBox1 and returns False. An AX code ending in a letter not listed below leaves
    ''' DNEJUMP unchanged.
    ''' </summary>
    Public Function SetJumpForRom() As Boolean
        If DNS.ROMCODE Like "BPR?" Or DNS.ROMCODE Like "BPG?" Or DNS.ROMCODE Like "BPE?" Or DNS.ROMCODE Like "AX??" Then
            If DNS.ROMCODE Like "AX?D" Or DNS.ROMCODE Like "AX?F" Then
                DNEJUMP = &H3F736
            ElseIf DNS.ROMCODE Like "AX?E" Then
                DNEJUMP = &H3F562
            ElseIf DNS.ROMCODE Like "AX?J" Then
                DNEJUMP = &H3C8DA
            ElseIf DNS.ROMCODE Like "AX?S" Or DNS.ROMCODE Like "AX?I" Then
                DNEJUMP = &H3F72E
            ElseIf DNS.ROMCODE Like "BPRD" Or DNS.ROMCODE Like "BPGD" Then
                DNEJUMP = &H42E9A
            ElseIf DNS.ROMCODE Like "BPRE" Or DNS.ROMCODE Like "BPGE" Then
                DNEJUMP = &H42F9A
            ElseIf DNS.ROMCODE Like "BPRJ" Or DNS.ROMCODE Like "BPGJ" Then
                DNEJUMP = &H4268A
            ElseIf DNS.ROMCODE Like "BPRS" Or DNS.ROMCODE Like "BPRI" Or DNS.ROMCODE Like "BPGS" Or DNS.ROMCODE Like "BPGI" Then
                DNEJUMP = &H42E86
            ElseIf DNS.ROMCODE Like "BPRF" Or DNS.ROMCODE Like "BPGF" Then
                DNEJUMP = &H42E72
            ElseIf DNS.ROMCODE Like "BPED" Or DNS.ROMCODE Like "BPEI" Then
                DNEJUMP = &H6D172
            ElseIf DNS.ROMCODE Like "BPEE" Or DNS.ROMCODE Like "BPEF" Or DNS.ROMCODE Like "BPES" Then
                DNEJUMP = &H6D16E
            ElseIf DNS.ROMCODE Like "BPEJ" Then
                DNEJUMP = &H6CC32
            End If

            ' Reads the pointer at DNEJUMP + &H2E, clears bit 0 and maps it to a file offset:
            ' &H08800001 becomes &H08800000, then &H800000.
            DNEOffset = bytefunctions.getOffset(DNEJUMP + &H22 + &H8 + &H4) And &HFFFFFFFEL
            DNEOffset = DNEOffset - &H8000000

            ' A byte other than &H04 there means no engine yet, and the box gets a default offset;
            ' otherwise it shows the stored pointer itself, not the file offset, and locks the
            ' inputs. An exception, such as an index past the ROM array, is only reported, and the
            ' method still returns True.
            Try
                If DNS.ROM(DNEOffset) <> &H4 Then
                    If DNS.ROMCODE Like "AX?J" Then
                        DNSX.TextBox1.Text = "7FFF00"
                    Else
                        DNSX.TextBox1.Text = "FFFF00"
                    End If
                Else
                    DNSX.TextBox1.Text = Hex(bytefunctions.getOffset(DNEJUMP + &H22 + &H8 + &H4))
                    DNSX.Button1.Enabled = False
                    DNSX.TextBox1.Enabled = False
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            End Try

            Return True
        Else
            DNSX.GroupBox1.Enabled = False
            Return False
        End If
    End Function
End Class

''' <summary>
''' All work runs in the constructor, so creating an instance edits DNS.ROM at once.
''' </summary>
Public Class eraseoldDAN
    Public Sub New()

        ' Each branch reads the old routine's pointer from a fixed place, maps it and subtracts 1,
        ' so the stored pointer is taken to be odd: &H08712345 gives &H712344. BPEJ and the AX
        ' codes fill 624 bytes with 0, BPEE, BPED and BPEF fill 624 bytes with &HFF, and BPRE and
        ' BPGE fill 1444 bytes with &HFF. The matching IPS resource is then applied.
        Dim OffsetBase As Long
        If DNS.ROMCODE = "BPEE" Then
            OffsetBase = bytefunctions.getOffset(&H87698) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase)
            DNS.ROM = ips(DNS.ROM, My.Resources.BPEE)
        ElseIf DNS.ROMCODE = "BPED" Then
            OffsetBase = bytefunctions.getOffset(&H876B4) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase)
            DNS.ROM = ips(DNS.ROM, My.Resources.BPED)
        ElseIf DNS.ROMCODE = "BPEF" Then
            OffsetBase = bytefunctions.getOffset(&H876A8) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase)
            DNS.ROM = ips(DNS.ROM, My.Resources.BPEF)
        ElseIf DNS.ROMCODE = "BPEJ" Then
            OffsetBase = bytefunctions.getOffset(&H86FFC) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.BPEJ)
        ElseIf DNS.ROMCODE = "BPRE" Or DNS.ROMCODE = "BPGE" Then
            OffsetBase = bytefunctions.getOffset(&H420) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x5A4Bytes(OffsetBase)
            DNS.ROM = ips(DNS.ROM, My.Resources.BPRGE)
        ElseIf DNS.ROMCODE = "AXPE" Then
            OffsetBase = bytefunctions.getOffset(&H542E4) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXPE)
        ElseIf DNS.ROMCODE = "AXPF" Then
            OffsetBase = bytefunctions.getOffset(&H54710) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXPF)
        ElseIf DNS.ROMCODE = "AXPS" Then
            OffsetBase = bytefunctions.getOffset(&H54720) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXPS)
        ElseIf DNS.ROMCODE = "AXVD" Then
            OffsetBase = bytefunctions.getOffset(&H54620) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXVD)
        ElseIf DNS.ROMCODE = "AXVE" Then
            OffsetBase = bytefunctions.getOffset(&H542E0) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXVE)
        ElseIf DNS.ROMCODE = "AXVS" Then
            OffsetBase = bytefunctions.getOffset(&H5471C) ' Get old DAN Offset
            OffsetBase = OffsetBase - &H8000000 ' Offset in ROM
            OffsetBase -= 1
            delede0x270Bytes(OffsetBase, 0)
            DNS.ROM = ips(DNS.ROM, My.Resources.AXVS)
        Else
            ' Returns before the success message, leaving the ROM unchanged.
            MsgBox("The ROM is not supportet!" & vbCr & "Supported ROMs: AXPE, AXPS, AXPF, AXVD, AXVE, AXVS, BPRE, BPGE, BPED, BPEE, BPEJ, BPEF.", MsgBoxStyle.Exclamation, "Error")
            Return
        End If

        MsgBox("The old DAN should be erased now.", MsgBoxStyle.Information, "DAN erased!")
    End Sub

    ''' <summary>
    ''' Applies an IPS patch: place 5 skips the five-byte header, and the loop stops short of the
    ''' three-byte end marker. Each record has a three-byte big-endian offset and a two-byte size,
    ''' so 00 01 00 00 03 AA BB CC writes AA BB CC at &amp;H100. Arrays are references, so clear is
    ''' changed in place and returned.
    ''' </summary>
    Private Function ips(ByVal clear As Byte(), ByVal patch As Byte()) As Byte()
        Dim CurrentPlace As Integer = 5
        Dim CurrentOffset As Integer = 0
        Dim CurrentSize As Integer = 0

        Dim CurrentCount As Integer = 0

        While CurrentPlace < patch.Length - 3
            CurrentOffset = patch(CurrentPlace) * 65536 + patch(CurrentPlace + 1) * 256 + patch(CurrentPlace + 2)
            CurrentPlace = CurrentPlace + 3
            CurrentSize = patch(CurrentPlace) * 256 + patch(CurrentPlace + 1)
            CurrentPlace = CurrentPlace + 2

            ' Size 0 marks a run: a two-byte count then one value, so 00 02 00 00 00 00 10 FF
            ' writes 16 bytes of FF at &H200.
            If CurrentSize = 0 Then
                CurrentSize = patch(CurrentPlace) * 256 + patch(CurrentPlace + 1)
                CurrentPlace = CurrentPlace + 2
                CurrentCount = 0

                While CurrentCount < CurrentSize
                    clear(CurrentOffset + CurrentCount) = patch(CurrentPlace)
                    CurrentCount = CurrentCount + 1
                End While
                ' Skips the single value byte, since a run stores its value only once.
                CurrentPlace = CurrentPlace + 1
            Else
                CurrentCount = 0

                While CurrentCount < CurrentSize
                    clear(CurrentOffset + CurrentCount) = patch(CurrentPlace + CurrentCount)
                    CurrentCount = CurrentCount + 1
                End While
                CurrentPlace = CurrentPlace + CurrentSize
            End If
        End While

        Return clear
    End Function

    Private Function BPED() As Boolean
        Return True
    End Function

    Private Function BPEE() As Boolean
        Return True
    End Function

    Private Function BPRE() As Boolean
        Return True
    End Function

    Private Function BPGE() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' 624 is &amp;H270; the filler defaults to &amp;HFF unless a value is passed.
    ''' </summary>
    Private Sub delede0x270Bytes(Offset As Long, Optional Value As Byte = &HFF)
        For i = 0 To 624 - 1
            DNS.ROM(Offset + i) = Value
        Next
    End Sub
    ''' <summary>
    ''' 1444 is &amp;H5A4, always filled with &amp;HFF.
    ''' </summary>
    Private Sub delede0x5A4Bytes(Offset As Long)
        For i = 0 To 1444 - 1
            DNS.ROM(Offset + i) = &HFF
        Next
    End Sub

End Class
