''' <summary>
''' Installs, removes and reads back a patch routine inside the ROM image held by the DNS form,
''' choosing addresses by the form's four-letter ROMCODE. LoadFromRom must run first, because it
''' sets DANJUMP and DANJUMPFROM, which the other methods write through. insertDAN takes the DAN
''' resource as patched by getDANengine, copies the form's settings into fixed byte positions,
''' writes the result at the chosen offset and then hooks it in with insertPointerData. eraseDAN
''' fills that region with FF and restores the hook with erasePointerData. LoadFromRom checks the
''' hook byte and, if a routine is present, follows the stored pointer and copies the same positions
''' back into the controls.
''' </summary>
Public Class DanPatcher
    ''' <summary>
    ''' ROM index of the hook site, set by LoadFromRom. It keeps its previous value, 0 at first,
    ''' when the code is not listed there. Its first byte is the install marker: &amp;H8 after
    ''' insertPointerData and &amp;H81 after erasePointerData.
    ''' </summary>
    Private DANJUMP As Long = 0
    ''' <summary>
    ''' ROM index of the four-byte routine address. LoadFromRom reads it to find DANOffset, and both
    ''' pointer methods overwrite it.
    ''' </summary>
    Private DANJUMPFROM As Long = 0
    ''' <summary>
    ''' ROM index of the installed routine, meaningful only after LoadFromRom has found the &amp;H8
    ''' marker.
    ''' </summary>
    Private DANOffset As Long
    ''' <summary>
    ''' Returns the resource bytes with the per-game fields filled in: positions 244–247 come from
    ''' DANJUMP, and 272–283 hold three values chosen by ROMCODE.
    ''' </summary>
    Private Function getDANengine() As Byte()
        Dim binary As Byte() = My.Resources.DAN

        Dim i As Integer = 0
        ' Derived from DANJUMP, so LoadFromRom must already have set it for this ROM. If it has
        ' not, the value is built from 0 + 5.
        Dim tmp As Byte() = setOffset(DANJUMP + 5, False)
        While i < 4
            binary(244 + i) = tmp(i)
            i += 1
        End While
        ' These defaults stay for any code the branches below do not match, which includes every
        ' BPR/BPG code except BPRJ and BPGJ.
        tmp = setRAMOffset(&H20375F8)
        Dim vval As Byte() = setRAMOffset(&H2036E13)
        Dim nval As Byte() = setRAMOffset(&H2021691)
        If My.Forms.DNS.ROMCODE = "BPEE" Or My.Forms.DNS.ROMCODE = "BPED" Or My.Forms.DNS.ROMCODE = "BPEF" Or My.Forms.DNS.ROMCODE = "BPEI" Or My.Forms.DNS.ROMCODE = "BPES" Then
            tmp = setRAMOffset(&H2037B14)
            vval = setRAMOffset(&H203732F)
            nval = setRAMOffset(&H2021685)
        ElseIf My.Forms.DNS.ROMCODE = "BPEJ" Then
            tmp = setRAMOffset(&H20377B4)
            vval = setRAMOffset(&H2036FCF)
            nval = setRAMOffset(&H2021601)
        ElseIf My.Forms.DNS.ROMCODE = "BPGJ" Or My.Forms.DNS.ROMCODE = "BPRJ" Then
            tmp = setRAMOffset(&H203752C)
            vval = setRAMOffset(&H2036D47)
            nval = setRAMOffset(&H202160D)
        ElseIf My.Forms.DNS.ROMCODE Like "AX??" Then
            binary(118) = &HA0
            binary(121) = &HD0
            binary(128) = &H0
            If My.Forms.DNS.ROMCODE Like "AX?J" Then
                tmp = setRAMOffset(&H202EBE8)
                vval = setRAMOffset(&H202E59F)
            Else
                tmp = setRAMOffset(&H202EEC8)
                vval = setRAMOffset(&H202E83F)
            End If
            nval = setRAMOffset(&H202105A)
        End If
        ' The buffer order differs from the order of computation: vval goes to 272–275, nval to
        ' 276–279 and tmp to 280–283.
        i = 0
        While i < 4
            binary(280 + i) = tmp(i)
            i += 1
        End While
        i = 0
        While i < 4
            binary(272 + i) = vval(i)
            i += 1
        End While
        i = 0
        While i < 4
            binary(276 + i) = nval(i)
            i += 1
        End While
        Return binary
    End Function
    ''' <summary>
    ''' Writes the two hook bytes first and the routine address second. A failed first write returns
    ''' False before DANJUMPFROM is touched. The leading &amp;H8 is the byte LoadFromRom treats as
    ''' "installed".
    ''' </summary>
    Private Function insertPointerData(ByVal Offset As Integer) As Boolean
        Dim tmp(1) As Byte
        tmp(0) = &H8
        tmp(1) = &H47
        If Not insertBytearrayinROM(DANJUMP, tmp) Then Return False
        Return insertBytearrayinROM(DANJUMPFROM, setOffset(Offset + 1, False))
    End Function

    ''' <summary>
    ''' Puts back &amp;H81 &amp;H60 and a fixed address, which is the state LoadFromRom recognises
    ''' as "not installed" by its first byte &amp;H81.
    ''' </summary>
    Private Function erasePointerData() As Boolean
        Dim tmp(1) As Byte
        tmp(0) = &H81
        tmp(1) = &H60
        If Not insertBytearrayinROM(DANJUMP, tmp) Then Return False
        Return insertBytearrayinROM(DANJUMPFROM, setRAMOffset(&H80000200L))
    End Function
    ''' <summary>
    ''' Every position written here matches what LoadFromRom reads in its first layout, for example
    ''' 2 * 51 = 102 = &amp;H66 and 212 = &amp;HD4.
    ''' </summary>
    Public Function insertDAN(ByVal HexOffset As String) As Boolean
        Dim Offset As Long = OffsetfromHex(HexOffset)
        Dim dan_Binary As Byte() = getDANengine()
        Dim i As Integer = 0
        ' When CheckBox19 is unchecked, bytes 212–217 are replaced and byte 212 becomes 1.
        ' LoadFromRom turns a 1 at &HD4 back into "unchecked". When the box is checked, the
        ' resource bytes stay as they are.
        If Not My.Forms.DNS.CheckBox19.Checked Then
            dan_Binary(212) = &H1
            dan_Binary(213) = &HBC
            dan_Binary(214) = &H80
            dan_Binary(215) = &H46
            dan_Binary(216) = &HA9
            dan_Binary(217) = &HE7
        End If
        ' Stored at 236–239 (&HEC), and read back with getOffset at the same position.
        Dim tmp As Byte() = setRAMOffset(hex2dec(My.Forms.DNS.TextBox3.Text))
        i = 0
        While i < 4
            dan_Binary(236 + i) = tmp(i)
            i += 1
        End While
        ' The raw SelectedIndex is stored at 102, 106 and 110. CByte raises an overflow exception
        ' for -1, which is the value when nothing is selected.
        dan_Binary(2 * 51) = CByte(My.Forms.DNS.ComboBox6.SelectedIndex)
        dan_Binary(2 * 53) = CByte(My.Forms.DNS.ComboBox7.SelectedIndex)
        dan_Binary(2 * 55) = CByte(My.Forms.DNS.ComboBox8.SelectedIndex)

        ' Only the low 8 bits of each hex value are kept, at positions 58 to 88 in steps of 6. For
        ' example, a value of &H1234 stores &H34, and LoadFromRom later shows "34".
        dan_Binary(2 * 29) = CByte(hex2dec(My.Forms.DNS.TextBox9.Text) And &HFF)
        dan_Binary(2 * 32) = CByte(hex2dec(My.Forms.DNS.TextBox8.Text) And &HFF)
        dan_Binary(2 * 35) = CByte(hex2dec(My.Forms.DNS.TextBox7.Text) And &HFF)
        dan_Binary(2 * 38) = CByte(hex2dec(My.Forms.DNS.TextBox4.Text) And &HFF)
        dan_Binary(2 * 41) = CByte(hex2dec(My.Forms.DNS.TextBox5.Text) And &HFF)
        dan_Binary(2 * 44) = CByte(hex2dec(My.Forms.DNS.TextBox6.Text) And &HFF)

        ' Indices are stored plus one at positions 16 to 32 in steps of 4, so index 0 becomes byte
        ' 1. LoadFromRom subtracts the 1 again.
        dan_Binary(2 * 8) = CByte(My.Forms.DNS.ComboBox1.SelectedIndex + 1)
        dan_Binary(2 * 10) = CByte(My.Forms.DNS.ComboBox2.SelectedIndex + 1)
        dan_Binary(2 * 12) = CByte(My.Forms.DNS.ComboBox3.SelectedIndex + 1)
        dan_Binary(2 * 14) = CByte(My.Forms.DNS.ComboBox4.SelectedIndex + 1)
        dan_Binary(2 * 16) = CByte(My.Forms.DNS.ComboBox5.SelectedIndex + 1)

        ' Six four-byte colour slots start at 248 (&HF8), each built from three checkboxes. The
        ' values 31, &H3E0 and &H7C00 fill 5-bit fields at bits 0, 5 and 10. For example, with
        ' CheckBox3 and CheckBox1 checked and CheckBox2 not, and trueto1 giving 1 for checked, the
        ' sum is 31 + &H7C00 = &H7C1F.
        Dim r, g, b As Integer
        Dim j As Integer = 2 * 124
        r = 31 * trueto1(My.Forms.DNS.CheckBox3.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox2.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox1.Checked)
        Dim colour As Long = r + g + b
        ' Copies the 16-bit value into both halves, so &H7C1F becomes &H7C1F7C1F. LoadFromRom
        ' reads only the lower half back.
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + i) = tmp(i)
            i += 1
        End While
        r = 31 * trueto1(My.Forms.DNS.CheckBox6.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox5.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox4.Checked)
        colour = r + g + b
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + 4 + i) = tmp(i)
            i += 1
        End While
        r = 31 * trueto1(My.Forms.DNS.CheckBox9.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox8.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox7.Checked)
        colour = r + g + b
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + 8 + i) = tmp(i)
            i += 1
        End While
        r = 31 * trueto1(My.Forms.DNS.CheckBox12.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox11.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox10.Checked)
        colour = r + g + b
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + 12 + i) = tmp(i)
            i += 1
        End While
        r = 31 * trueto1(My.Forms.DNS.CheckBox15.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox14.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox13.Checked)
        colour = r + g + b
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + 16 + i) = tmp(i)
            i += 1
        End While
        r = 31 * trueto1(My.Forms.DNS.CheckBox18.Checked)
        g = &H3E0 * trueto1(My.Forms.DNS.CheckBox17.Checked)
        b = &H7C00 * trueto1(My.Forms.DNS.CheckBox16.Checked)
        colour = r + g + b
        colour = colour * &H10000 + colour
        tmp = setRAMOffset(colour)
        i = 0
        While i < 4
            dan_Binary(j + 20 + i) = tmp(i)
            i += 1
        End While
        ' NVAL and BVAL go to 292 (&H124) and 296 (&H128). These are the last fields, ending at
        ' index 299.
        tmp = setRAMOffset(My.Forms.DNS.NVAL)
        i = 0
        While i < 4
            dan_Binary(2 * 146 + i) = tmp(i)
            i += 1
        End While
        tmp = setRAMOffset(My.Forms.DNS.BVAL)
        i = 0
        While i < 4
            dan_Binary(2 * 148 + i) = tmp(i)
            i += 1
        End While
        ' The routine is written before the hook, so a failed routine write leaves the hook
        ' unchanged.
        If Not insertBytearrayinROM(Offset, dan_Binary) Then Return False
        Return insertPointerData(CInt(Offset))

    End Function
    ''' <summary>
    ''' 300 bytes of &amp;HFF cover indices 0–299, the highest position insertDAN writes. Nothing
    ''' here checks that Offset really points at an installed routine.
    ''' </summary>
    Public Function eraseDAN(ByVal HexOffset As String) As Boolean
        Dim Offset As Long = OffsetfromHex(HexOffset)
        If eraseBytesinROM(Offset, &HFF, 300) = False Then Return False
        Return erasePointerData()
    End Function
    ''' <summary>
    ''' Returns False when no routine is installed, after loading defaults, or when an unrecognised
    ''' hook byte is found. Otherwise it fills the controls and returns True.
    ''' </summary>
    Public Function LoadFromRom() As Boolean
        ' In every branch, DANJUMPFROM equals DANJUMP + &H32, for example &H703FA + &H32 =
        ' &H7042C.
        If My.Forms.DNS.ROMCODE = "BPRD" Or My.Forms.DNS.ROMCODE = "BPGD" Then
            DANJUMP = &H703FA
            DANJUMPFROM = &H7042C
        ElseIf My.Forms.DNS.ROMCODE = "BPRE" Or My.Forms.DNS.ROMCODE = "BPGE" Then
            DANJUMP = &H70496
            DANJUMPFROM = &H704C8
        ElseIf My.Forms.DNS.ROMCODE = "BPRJ" Or My.Forms.DNS.ROMCODE = "BPGJ" Then
            DANJUMP = &H6FC3A
            DANJUMPFROM = &H6FC6C
        ElseIf My.Forms.DNS.ROMCODE = "BPRI" Or My.Forms.DNS.ROMCODE = "BPGI" Then
            DANJUMP = &H703E6
            DANJUMPFROM = &H70418
        ElseIf My.Forms.DNS.ROMCODE = "BPRS" Or My.Forms.DNS.ROMCODE = "BPGS" Then
            DANJUMP = &H704CE
            DANJUMPFROM = &H70500
        ElseIf My.Forms.DNS.ROMCODE = "BPRF" Or My.Forms.DNS.ROMCODE = "BPGF" Then
            DANJUMP = &H704BA
            DANJUMPFROM = &H704EC
        ElseIf My.Forms.DNS.ROMCODE = "BPED" Then
            DANJUMP = &HA19FE
            DANJUMPFROM = &HA1A30
        ElseIf My.Forms.DNS.ROMCODE = "BPEE" Then
            DANJUMP = &HA19E2
            DANJUMPFROM = &HA1A14
        ElseIf My.Forms.DNS.ROMCODE = "BPEJ" Then
            DANJUMP = &HA12AA
            DANJUMPFROM = &HA12DC
        ElseIf My.Forms.DNS.ROMCODE = "BPEI" Or My.Forms.DNS.ROMCODE = "BPEF" Or My.Forms.DNS.ROMCODE = "BPES" Then
            DANJUMP = &HA19F6
            DANJUMPFROM = &HA1A28
        ElseIf My.Forms.DNS.ROMCODE = "AXPD" Then
            DANJUMP = &H73EC6
            DANJUMPFROM = &H73EF8
        ElseIf My.Forms.DNS.ROMCODE = "AXPE" Then
            DANJUMP = &H73B06
            DANJUMPFROM = &H73B38
        ElseIf My.Forms.DNS.ROMCODE = "AXPJ" Then
            DANJUMP = &H70B3E
            DANJUMPFROM = &H70B70
        ElseIf My.Forms.DNS.ROMCODE = "AXPS" Then
            DANJUMP = &H73FC2
            DANJUMPFROM = &H73FF4
        ElseIf My.Forms.DNS.ROMCODE = "AXPI" Then
            DANJUMP = &H73EDA
            DANJUMPFROM = &H73F0C
        ElseIf My.Forms.DNS.ROMCODE = "AXPF" Then
            DANJUMP = &H73FB6
            DANJUMPFROM = &H73FE8
        ElseIf My.Forms.DNS.ROMCODE = "AXVD" Then
            DANJUMP = &H73EC2
            DANJUMPFROM = &H73EF4
        ElseIf My.Forms.DNS.ROMCODE = "AXVE" Then
            DANJUMP = &H73B02
            DANJUMPFROM = &H73B34
        ElseIf My.Forms.DNS.ROMCODE = "AXVJ" Then
            DANJUMP = &H70B3A
            DANJUMPFROM = &H70B6C
        ElseIf My.Forms.DNS.ROMCODE = "AXVS" Then
            DANJUMP = &H73FBE
            DANJUMPFROM = &H73FF0
        ElseIf My.Forms.DNS.ROMCODE = "AXVI" Then
            DANJUMP = &H73ED6
            DANJUMPFROM = &H73F08
        ElseIf My.Forms.DNS.ROMCODE = "AXVF" Then
            DANJUMP = &H73FB2
            DANJUMPFROM = &H73FE4
        End If
        ' &H81 means nothing is installed. The form gets a suggested offset for the code group and
        ' default values, and the method returns False.
        If My.Forms.DNS.ROM(CInt(DANJUMP)) = &H81 Then
            ' Not is applied before And, so this branch covers codes that are neither BPE? nor
            ' AX?J.
            If Not My.Forms.DNS.ROMCODE Like "BPE?" And Not My.Forms.DNS.ROMCODE Like "AX?J" Then
                My.Forms.DNS.TextBox2.Text = "B00000"
            ElseIf My.Forms.DNS.ROMCODE Like "AX?J" Then
                My.Forms.DNS.TextBox2.Text = "659500"
            Else
                My.Forms.DNS.TextBox2.Text = "F00500"
            End If
            My.Forms.DNS.TextBox3.Text = "203C000"
            My.Forms.DNS.NVAL = &HFFFF1FFFL
            My.Forms.DNS.BVAL = &HFFCFFFDCL
            Return False
        ElseIf My.Forms.DNS.ROM(CInt(DANJUMP)) <> &H8 Then
            My.Forms.DNS.GroupBox2.Enabled = False
            MsgBox("Maybe an old DAN-System detected!" & ChrW(13) & "You have to erase it before you can install my new DAN-System!", MsgBoxStyle.Exclamation, "Error!")
            My.Forms.DNS.Button3.Visible = True
            My.Forms.DNS.Button3.Enabled = True
            My.Forms.DNS.NVAL = &HFFFF1FFFL
            My.Forms.DNS.BVAL = &HFFCFFFDCL
            Return False
        End If
        ' Clears bit 0, then subtracts &H8000000 to get a ROM index. For example, if getOffset
        ' yields &H8B00001, this gives &H8B00000 and then &HB00000.
        DANOffset = getOffset(CInt(DANJUMPFROM)) And &HFFFFFFFEL
        DANOffset -= &H8000000
        ' An index past the ROM's end or a stored byte outside a combo's range raises an
        ' exception, which is shown in a message box. Controls set before the failure keep their
        ' values, and the method still returns True.
        Try
            Dim r, g As Integer
            ' A byte &H32 at +5 selects the layout insertDAN writes. Any other byte selects an
            ' older layout with shifted positions, such as &HCC, &HA and &H11C.
            If My.Forms.DNS.ROM(CInt(DANOffset + 5)) = &H32 Then
                ' A 1 at &HD4 is the marker insertDAN writes when CheckBox19 is off.
                If My.Forms.DNS.ROM(CInt(DANOffset + &HD4)) = 1 Then
                    My.Forms.DNS.CheckBox19.Checked = False
                Else
                    My.Forms.DNS.CheckBox19.Checked = True
                End If
                My.Forms.DNS.TextBox3.Text = Hex(getOffset(CInt(DANOffset + &HEC)))
                My.Forms.DNS.ComboBox6.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H66))
                My.Forms.DNS.ComboBox7.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H6A))
                My.Forms.DNS.ComboBox8.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H6E))
                My.Forms.DNS.TextBox9.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H3A)))
                My.Forms.DNS.TextBox8.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H40)))
                My.Forms.DNS.TextBox7.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H46)))
                My.Forms.DNS.TextBox4.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H4C)))
                My.Forms.DNS.TextBox5.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H52)))
                My.Forms.DNS.TextBox6.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H58)))
                ' Subtracting 1 undoes the +1 added in insertDAN, so a stored 0 gives -1, which
                ' clears the selection.
                My.Forms.DNS.ComboBox1.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H10)) - 1
                My.Forms.DNS.ComboBox2.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H14)) - 1
                My.Forms.DNS.ComboBox3.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H18)) - 1
                My.Forms.DNS.ComboBox4.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H1C)) - 1
                My.Forms.DNS.ComboBox5.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H20)) - 1
                ' &HF8 = 248 = 2 * 124, the start of the colour slots. Each slot is read as a low
                ' byte at j plus a high byte at j + 1 shifted by 8. For example, &H7C1F gives
                ' &H1F, 0 and &H1F for the three fields, which checks CheckBox3 and CheckBox1 and
                ' leaves CheckBox2 clear.
                Dim j As Integer = &HF8
                r = My.Forms.DNS.ROM(CInt(DANOffset + j))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 1))) << 8
                r += g
                ' For a non-negative r, Mod &H20 gives the same result as And &H1F. Any nonzero
                ' 5-bit field counts as checked.
                My.Forms.DNS.CheckBox3.Checked = numtobool(r Mod &H20)
                My.Forms.DNS.CheckBox2.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox1.Checked = numtobool((r >> 10) And &H1F)
                r = My.Forms.DNS.ROM(CInt(DANOffset + j + 4))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 5))) << 8
                r += g
                My.Forms.DNS.CheckBox6.Checked = numtobool((r) And &H1F)
                My.Forms.DNS.CheckBox5.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox4.Checked = numtobool((r >> 10) And &H1F)
                r = My.Forms.DNS.ROM(CInt(DANOffset + j + 8))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 9))) << 8
                r += g
                My.Forms.DNS.CheckBox9.Checked = numtobool((r) And &H1F)
                My.Forms.DNS.CheckBox8.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox7.Checked = numtobool((r >> 10) And &H1F)
                r = My.Forms.DNS.ROM(CInt(DANOffset + j + 12))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 13))) << 8
                r += g
                My.Forms.DNS.CheckBox12.Checked = numtobool((r) And &H1F)
                My.Forms.DNS.CheckBox11.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox10.Checked = numtobool((r >> 10) And &H1F)
                r = My.Forms.DNS.ROM(CInt(DANOffset + j + 16))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 17))) << 8
                r += g
                My.Forms.DNS.CheckBox15.Checked = numtobool((r) And &H1F)
                My.Forms.DNS.CheckBox14.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox13.Checked = numtobool((r >> 10) And &H1F)
                r = My.Forms.DNS.ROM(CInt(DANOffset + j + 20))
                g = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 21))) << 8
                r += g
                My.Forms.DNS.CheckBox18.Checked = numtobool((r) And &H1F)
                My.Forms.DNS.CheckBox17.Checked = numtobool((r >> 5) And &H1F)
                My.Forms.DNS.CheckBox16.Checked = numtobool((r >> 10) And &H1F)
                ' Same positions insertDAN uses: 292 = &H124 and 296 = &H128.
                My.Forms.DNS.NVAL = getOffset(CInt(DANOffset + &H124))
                My.Forms.DNS.BVAL = getOffset(CInt(DANOffset + &H128))

            Else
                ' In the older layout, the CheckBox19 marker sits at &HCC instead of &HD4.
                If My.Forms.DNS.ROM(CInt(DANOffset + &HCC)) = 1 Then
                    My.Forms.DNS.CheckBox19.Checked = False
                Else
                    My.Forms.DNS.CheckBox19.Checked = True
                End If
                My.Forms.DNS.TextBox3.Text = Hex(getOffset(CInt(DANOffset + &HEC)))
                My.Forms.DNS.ComboBox6.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &HA))
                My.Forms.DNS.ComboBox7.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &HE))
                My.Forms.DNS.ComboBox8.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H12))
                My.Forms.DNS.TextBox9.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H4E)))
                My.Forms.DNS.TextBox8.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H54)))
                My.Forms.DNS.TextBox7.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H5A)))
                My.Forms.DNS.TextBox4.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H60)))
                My.Forms.DNS.TextBox5.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H66)))
                My.Forms.DNS.TextBox6.Text = Hex(My.Forms.DNS.ROM(CInt(DANOffset + &H6C)))
                My.Forms.DNS.ComboBox1.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H24)) - 1
                My.Forms.DNS.ComboBox2.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H28)) - 1
                My.Forms.DNS.ComboBox3.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H2C)) - 1
                My.Forms.DNS.ComboBox4.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H30)) - 1
                My.Forms.DNS.ComboBox5.SelectedIndex = My.Forms.DNS.ROM(CInt(DANOffset + &H34)) - 1
                Dim j As Integer = &HF8
                Dim c, d As Integer
                c = My.Forms.DNS.ROM(CInt(DANOffset + j))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 1))) << 8
                c += d
                My.Forms.DNS.CheckBox3.Checked = numtobool(c Mod &H20)
                My.Forms.DNS.CheckBox2.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox1.Checked = numtobool((c >> 10) And &H1F)
                c = My.Forms.DNS.ROM(CInt(DANOffset + j + 4))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 5))) << 8
                c += d
                My.Forms.DNS.CheckBox6.Checked = numtobool((c) And &H1F)
                My.Forms.DNS.CheckBox5.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox4.Checked = numtobool((c >> 10) And &H1F)
                c = My.Forms.DNS.ROM(CInt(DANOffset + j + 8))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 9))) << 8
                c += d
                My.Forms.DNS.CheckBox9.Checked = numtobool((c) And &H1F)
                My.Forms.DNS.CheckBox8.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox7.Checked = numtobool((c >> 10) And &H1F)
                c = My.Forms.DNS.ROM(CInt(DANOffset + j + 12))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 13))) << 8
                c += d
                My.Forms.DNS.CheckBox12.Checked = numtobool((c) And &H1F)
                My.Forms.DNS.CheckBox11.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox10.Checked = numtobool((c >> 10) And &H1F)
                c = My.Forms.DNS.ROM(CInt(DANOffset + j + 16))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 17))) << 8
                c += d
                My.Forms.DNS.CheckBox15.Checked = numtobool((c) And &H1F)
                My.Forms.DNS.CheckBox14.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox13.Checked = numtobool((c >> 10) And &H1F)
                c = My.Forms.DNS.ROM(CInt(DANOffset + j + 20))
                d = Int(My.Forms.DNS.ROM(CInt(DANOffset + j + 21))) << 8
                c += d
                My.Forms.DNS.CheckBox18.Checked = numtobool((c) And &H1F)
                My.Forms.DNS.CheckBox17.Checked = numtobool((c >> 5) And &H1F)
                My.Forms.DNS.CheckBox16.Checked = numtobool((c >> 10) And &H1F)
                ' In the older layout, NVAL and BVAL are 8 bytes earlier than in the current one.
                My.Forms.DNS.NVAL = getOffset(CInt(DANOffset + &H11C))
                My.Forms.DNS.BVAL = getOffset(CInt(DANOffset + &H120))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
        ' Shows the pointer with bit 0 cleared: &HB00000 + &H8000000 is displayed as "8B00000".
        My.Forms.DNS.TextBox2.Text = Hex(DANOffset + &H8000000)
        Return True
    End Function
End Class
