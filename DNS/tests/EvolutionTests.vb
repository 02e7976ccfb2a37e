Public Class EvolutionTests
    Inherits WindowTest

    <Fact>
    Public Sub TheEngineGoesInAfterTheDayAndNightRoutineAndOnlyOnce()
        Dim dns As Global.DNS.DNS = Open(CleanRom("BPRE"))
        dns.Button7.PerformClick()
        Dim dnsx As Global.DNS.DNSX = Global.DNS.My.MyProject.Forms.DNSX
        Assert.Equal("FFFF00", dnsx.TextBox1.Text)
        ' Without the day-and-night routine there is no RAM address to take.
        dnsx.Button1.PerformClick()
        dns.Button4.PerformClick()
        dnsx.Button1.PerformClick()
        Assert.Equal({"Failed!", "Done!", "Done!"}, Dialogs.Texts)
        ' The RAM address that the day-and-night routine stored, in both halves.
        Assert.Equal({0, &HC0, 3, 2}, Bytes(&HFFFF00 + 20, 4))
        Assert.Equal({0, &HC0, 3, 2}, Bytes(&HFFFF00 + 52, 4))
        ' The game's own two pointers after the jump, with the low bit set.
        Assert.Equal({2, &H2F, 4, 8, &H42, &H2F, 4, 8}, Bytes(&HFFFF00 + 24, 8))
        Assert.Equal({0, &HFF, &HFF, 8, &H20, &HFF, &HFF, 8}, Bytes(DNEJUMP + &H2E, 8))

        dnsx.Close()
        dns.Button7.PerformClick()
        dnsx = Global.DNS.My.MyProject.Forms.DNSX
        Assert.Equal("8FFFF00", dnsx.TextBox1.Text)
        Assert.False(dnsx.Button1.Enabled)
        Assert.False(dnsx.TextBox1.Enabled)
    End Sub

    <Fact>
    Public Sub AnAxRomTakesTheEngineAtItsOwnJump()
        Dim dns As Global.DNS.DNS = Open(CleanRom("AXVE"))
        dns.Button4.PerformClick()
        dns.Button7.PerformClick()
        Global.DNS.My.MyProject.Forms.DNSX.Button1.PerformClick()
        Assert.Equal({"Done!", "Done!"}, Dialogs.Texts)
        Assert.Equal({0, &HFF, &HFF, 8, &H20, &HFF, &HFF, 8}, Bytes(&H3F562 + &H2E, 8))
    End Sub
End Class
