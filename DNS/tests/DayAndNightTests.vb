Public Class DayAndNightTests
    Inherits WindowTest

    <Fact>
    Public Sub OpenFillsDefaultsAndSaveWritesTheRom()
        Dim rom As Byte() = CleanRom("BPRE")
        Dim dns As Global.DNS.DNS = Open(rom)
        Assert.Equal("BPRE", dns.ROMCODE)
        Assert.Equal({"B00000", "203C000", "B00200", "203C001", "B00400"}, {dns.TextBox2.Text, dns.TextBox3.Text, dns.TextBox10.Text, dns.TextBox11.Text, dns.TextBox12.Text})
        Assert.True(dns.GroupBox2.Enabled)
        Dim file As String = IO.Path.GetTempFileName()
        dns.SaveROM(file)
        Assert.True(rom.SequenceEqual(IO.File.ReadAllBytes(file)))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub InsertedSettingsComeBackAndInstallAgainUnchanged()
        Dim dns As Global.DNS.DNS = Open(CleanRom("BPRE"))
        Dim values() As String = {"1A", "2B", "C", "FF", "0", "7F"}
        Dim boxes() As TextBox = {dns.TextBox4, dns.TextBox5, dns.TextBox6, dns.TextBox7, dns.TextBox8, dns.TextBox9}
        For i As Integer = 0 To 5
            boxes(i).Text = values(i)
        Next
        dns.TextBox3.Text = "2031234"
        Dim combos() As ComboBox = {dns.ComboBox1, dns.ComboBox2, dns.ComboBox3, dns.ComboBox4, dns.ComboBox5, dns.ComboBox6, dns.ComboBox7, dns.ComboBox8}
        For i As Integer = 0 To 7
            combos(i).SelectedIndex = 23 - 2 * i
        Next
        ' Blue, green and red of each colour in turn, the last colour all three.
        Dim checks() As CheckBox = {dns.CheckBox1, dns.CheckBox2, dns.CheckBox3, dns.CheckBox4, dns.CheckBox5, dns.CheckBox6, dns.CheckBox7, dns.CheckBox8, dns.CheckBox9,
                                    dns.CheckBox10, dns.CheckBox11, dns.CheckBox12, dns.CheckBox13, dns.CheckBox14, dns.CheckBox15, dns.CheckBox16, dns.CheckBox17, dns.CheckBox18}
        Dim colours() As Boolean = {True, False, False, False, True, False, False, False, True, True, True, False, False, False, False, True, True, True}
        For i As Integer = 0 To 17
            checks(i).Checked = colours(i)
        Next
        dns.CheckBox19.Checked = False
        dns.Button4.PerformClick()
        Assert.Equal({"Done!"}, Dialogs.Texts)
        Dim installed As Byte() = dns.ROM

        dns = Reopen()
        Assert.Equal("8B00000", dns.TextBox2.Text)
        Assert.Equal("2031234", dns.TextBox3.Text)
        Assert.Equal(values, {dns.TextBox4.Text, dns.TextBox5.Text, dns.TextBox6.Text, dns.TextBox7.Text, dns.TextBox8.Text, dns.TextBox9.Text})
        Assert.Equal({23, 21, 19, 17, 15, 13, 11, 9}, {dns.ComboBox1.SelectedIndex, dns.ComboBox2.SelectedIndex, dns.ComboBox3.SelectedIndex, dns.ComboBox4.SelectedIndex,
                                                        dns.ComboBox5.SelectedIndex, dns.ComboBox6.SelectedIndex, dns.ComboBox7.SelectedIndex, dns.ComboBox8.SelectedIndex})
        Assert.Equal(colours, {dns.CheckBox1.Checked, dns.CheckBox2.Checked, dns.CheckBox3.Checked, dns.CheckBox4.Checked, dns.CheckBox5.Checked, dns.CheckBox6.Checked,
                               dns.CheckBox7.Checked, dns.CheckBox8.Checked, dns.CheckBox9.Checked, dns.CheckBox10.Checked, dns.CheckBox11.Checked, dns.CheckBox12.Checked,
                               dns.CheckBox13.Checked, dns.CheckBox14.Checked, dns.CheckBox15.Checked, dns.CheckBox16.Checked, dns.CheckBox17.Checked, dns.CheckBox18.Checked})
        Assert.False(dns.CheckBox19.Checked)

        ' Installing again from what was read back stores the same routine.
        dns.Button4.PerformClick()
        Assert.True(installed.SequenceEqual(dns.ROM))

        ' A checked CheckBox19 leaves the routine's own bytes in place.
        dns.CheckBox19.Checked = True
        dns.Button4.PerformClick()
        Assert.True(Reopen().CheckBox19.Checked)
        Assert.Equal({"Done!", "Done!", "Done!"}, Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub EraseShowsNotInstalledOnReload()
        Dim dns As Global.DNS.DNS = Open(CleanRom("BPRE"))
        dns.Button4.PerformClick()
        dns = Reopen()
        Assert.Equal("8B00000", dns.TextBox2.Text)
        dns.TextBox3.Text = "2031234"
        dns.Button5.PerformClick()
        Assert.Equal({"Done!", "Done!"}, Dialogs.Texts)
        Assert.Equal({&H81, &H60}, Bytes(DANJUMP, 2))
        Assert.Equal(Enumerable.Repeat(CByte(&HFF), 292), Bytes(&HB00000, 292))
        dns = Reopen()
        Assert.Equal("B00000", dns.TextBox2.Text)
        Assert.Equal("203C000", dns.TextBox3.Text)
        Assert.Equal(&HFFFF1FFFL, dns.NVAL)
    End Sub

    <Fact>
    Public Sub AnOldSystemIsErasedBeforeInstalling()
        Dim rom As Byte() = CleanRom("BPRE")
        ' An old system's hook, with the pointer to its block at &H420.
        rom(DANJUMP) = &H0
        BitConverter.GetBytes(&H8C00001).CopyTo(rom, DANJUMP + &H32)
        BitConverter.GetBytes(&H8C00001).CopyTo(rom, &H420)
        For i As Integer = 0 To 1443
            rom(&HC00000 + i) = &H11
        Next
        Dim dns As Global.DNS.DNS = Open(rom)
        Assert.True(dns.Button3.Visible)
        Assert.False(dns.GroupBox2.Enabled)
        dns.Button3.PerformClick()
        Assert.Equal(2, Dialogs.Texts.Count)
        Assert.StartsWith("Maybe an old DAN-System detected!", Dialogs.Texts(0))
        Assert.Equal("The old DAN should be erased now.", Dialogs.Texts(1))
        Assert.False(dns.Button3.Visible)
        Assert.True(dns.GroupBox2.Enabled)
        Assert.Equal("B00000", dns.TextBox2.Text)
        Assert.Equal(Enumerable.Repeat(CByte(&HFF), 1444), Bytes(&HC00000, 1444))
        Assert.Equal({&H81, &H60}, Bytes(DANJUMP, 2))
        Assert.Equal({0, 2, 0, &H80}, Bytes(DANJUMP + &H32, 4))
    End Sub

    <Fact>
    Public Sub AboutShowsItsText()
        Dim shown As String = Nothing
        Dialogs.Answer = Sub(f)
                             Dim about As Global.DNS.About = CType(f, Global.DNS.About)
                             shown = about.Label1.Text
                             about.Button1.PerformClick()
                         End Sub
        Window.Show()
        Window.Button8.PerformClick()
        Assert.Contains("day-and-night colour routine", shown)
    End Sub
End Class
