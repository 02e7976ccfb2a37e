''' <summary>
''' Opens ROM images that the tests build in memory in the DNS window, the default instance that
''' the patchers read and write, as the program does. Dialogs answers every modal window that a test
''' opens; the windows are closed after each test.
''' </summary>
Public MustInherit Class WindowTest
    Implements IDisposable

    Protected Const DANJUMP As Integer = &H70496
    Protected Const DNEJUMP As Integer = &H42F9A
    Protected ReadOnly Dialogs As New ModalDialogs

    Protected ReadOnly Property Window As Global.DNS.DNS
        Get
            Return Global.DNS.My.MyProject.Forms.DNS
        End Get
    End Property

    ''' <summary>
    ''' 16 MiB of &amp;HFF with the game code at &amp;HAC and the clean bytes the patchers look for:
    ''' the day-and-night hook, &amp;HB5 after the first seasons patch point and the pointers into the
    ''' game's code that the evolution jump holds.
    ''' </summary>
    Protected Shared Function CleanRom(ByVal Code As String) As Byte()
        Dim rom(&HFFFFFF) As Byte
        For i As Integer = 0 To rom.Length - 1
            rom(i) = &HFF
        Next
        Text.Encoding.ASCII.GetBytes(Code).CopyTo(rom, &HAC)
        Dim hook As Integer = If(Code = "BPRE", DANJUMP, &H73B02)
        rom(hook) = &H81
        rom(hook + 1) = &H60
        Dim jumpFrom() As Byte = {0, 2, 0, &H80}
        jumpFrom.CopyTo(rom, hook + &H32)
        rom(If(Code = "BPRE", &H59A55, &H56D29)) = &HB5
        Dim jump As Integer = If(Code = "BPRE", DNEJUMP, &H3F562)
        BitConverter.GetBytes(&H8042F01).CopyTo(rom, jump + &H2A)
        BitConverter.GetBytes(&H8042F41).CopyTo(rom, jump + &H2E)
        Return rom
    End Function

    Protected Function Open(ByVal Rom As Byte()) As Global.DNS.DNS
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(file, Rom)
        Window.Show()
        Window.OpenROM(file)
        IO.File.Delete(file)
        Return Window
    End Function

    ''' <summary>
    ''' Saves the ROM and opens the file in a new DNS window, so every setting shown comes from it.
    ''' </summary>
    Protected Function Reopen() As Global.DNS.DNS
        Dim rom As Byte() = Window.ROM
        Global.DNS.My.MyProject.Forms.DNS = Nothing
        Return Open(rom)
    End Function

    Protected Function Bytes(ByVal Offset As Integer, ByVal Count As Integer) As Byte()
        Bytes = New Byte(Count - 1) {}
        Array.Copy(Window.ROM, Offset, Bytes, 0, Count)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialogs.Dispose()
        Global.DNS.My.MyProject.Forms.DNSX = Nothing
        Global.DNS.My.MyProject.Forms.DNS = Nothing
    End Sub
End Class
