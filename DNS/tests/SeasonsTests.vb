Public Class SeasonsTests
    Inherits WindowTest

    Private Const Engine As Integer = &HB00200

    ''' <summary>
    ''' Inserts the seasons engine at the default offset with set months and seasons, checks what
    ''' insertS stores, then reopens the ROM and checks that every setting comes back.
    ''' </summary>
    Private Sub InsertAndReopen(ByVal Code As String)
        Dim dns As Global.DNS.DNS = Open(CleanRom(Code))
        dns.ComboBox9.SelectedIndex = 2
        dns.ComboBox10.SelectedIndex = 8
        dns.ComboBox11.SelectedIndex = 1
        dns.ComboBox12.SelectedIndex = 3
        dns.Button6.PerformClick()
        Assert.Equal({"Done!"}, Dialogs.Texts)
        ' Months are stored as their numbers, seasons as their index.
        Assert.Equal({3, 9, 1, 3}, {dns.ROM(Engine + 10), dns.ROM(Engine + 14), dns.ROM(Engine + 18), dns.ROM(Engine + 22)})
        ' The header read &HFFFFFFFF, so a minimal one now points just past itself.
        Assert.Equal({3, 4, &HB0, 8}, Bytes(&HB00400, 4))

        dns = Reopen()
        Assert.Equal({"B00200", "203C001", "8B00400"}, {dns.TextBox10.Text, dns.TextBox11.Text, dns.TextBox12.Text})
        Assert.Equal({2, 8, 1, 3}, {dns.ComboBox9.SelectedIndex, dns.ComboBox10.SelectedIndex, dns.ComboBox11.SelectedIndex, dns.ComboBox12.SelectedIndex})
    End Sub

    <Fact>
    Public Sub FrlgEngineComesBackAndAnUnalignedSiteGetsTheTenByteStub()
        InsertAndReopen("BPRE")
        ' The status byte address and the header pointer.
        Assert.Equal({1, &HC0, 3, 2, 0, 4, &HB0, 8}, Bytes(Engine + &H118, 8))
        ' InfoT1 at &H59096 is not word-aligned: two filler bytes put the target on a word.
        Assert.Equal({0, 0, 0, &H49, 8, &H47, &H99, 2, &HB0, 8}, Bytes(&H59096, 10))
    End Sub

    <Fact>
    Public Sub AxEngineComesBackAndTilesT2KeepsItsStub()
        InsertAndReopen("AXVE")
        Assert.Equal({1, &HC0, 3, 2, 0, 4, &HB0, 8}, Bytes(Engine + &H114, 8))
        Assert.Equal({8, 71}, Bytes(&H56D3A + 2, 2))
        Assert.Equal({&HA9, 2, &HB0, 8}, Bytes(&H56D3A + 14, 4))
    End Sub

    <Fact>
    Public Sub TheFrenchAxRomGetsItsBlockStubAtItsBlockSite()
        Dim rom As Byte() = CleanRom("AXVF")
        rom(&H57155) = &HB5
        Open(rom).Button6.PerformClick()
        Assert.Equal({0, &H49, 8, &H47, &HEF, 2, &HB0, 8}, Bytes(&H58274, 8))
        Assert.Equal({&H89, &H82, 5, 8, &H91, &H82, 5, 8}, Bytes(Engine + &H14C, 8))
    End Sub
End Class
