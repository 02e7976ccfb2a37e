''' <summary>
''' The main window. It holds the opened ROM and every setting that DanPatcher, SeasonRomPatcher,
''' DneEngineInserter and eraseoldDAN read and write through My.Forms.DNS.
''' </summary>
Public Class DNS
    Public ROM As Byte()
    Public ROMCODE As String
    Public NVAL As Long
    Public BVAL As Long
    ' Opening a ROM sets the patch points of these two, and inserting reads them.
    Private DAN As New DanPatcher
    Private Seasons As New SeasonRomPatcher

    Private Sub DNS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' ComboBox1-5 store the index plus one, ComboBox6-8 the index itself.
        For i = 1 To 24
            ComboBox1.Items.Add(i)
            ComboBox2.Items.Add(i)
            ComboBox3.Items.Add(i)
            ComboBox4.Items.Add(i)
            ComboBox5.Items.Add(i)
            ComboBox6.Items.Add(i - 1)
            ComboBox7.Items.Add(i - 1)
            ComboBox8.Items.Add(i - 1)
        Next
        For i = 0 To 11
            ComboBox9.Items.Add(SeasonRomPatcher.numtomonth(i))
            ComboBox10.Items.Add(SeasonRomPatcher.numtomonth(i))
        Next
        ' insertDAN and insertS cannot store an index of -1.
        For Each box As ComboBox In New ComboBox() {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox6,
                                                    ComboBox7, ComboBox8, ComboBox9, ComboBox10, ComboBox11, ComboBox12}
            box.SelectedIndex = 0
        Next
        Updatelable1.UserToolVersion = My.Application.Info.Version.ToString()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "GBA ROM|*.gba"
        If ofd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        OpenROM(ofd.FileName)
    End Sub

    Public Sub OpenROM(ByVal FileName As String)
        ROM = IO.File.ReadAllBytes(FileName)
        ' The game code stands at &HAC of the GBA header, for example "BPRE".
        ROMCODE = System.Text.Encoding.ASCII.GetString(ROM, &HAC, 4)
        Me.Text = "DNS - " & ROMCODE
        Button2.Enabled = True
        Button7.Enabled = True
        GroupBox1.Enabled = True
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Fills the settings from the ROM. LoadFromRom disables GroupBox2 and shows Button3 again
    ''' when it finds an old system.
    ''' </summary>
    Private Sub LoadSettings()
        GroupBox2.Enabled = True
        Button3.Visible = False
        DAN.LoadFromRom()
        Seasons.cROM()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "GBA ROM|*.gba"
        If sfd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        SaveROM(sfd.FileName)
    End Sub

    Public Sub SaveROM(ByVal FileName As String)
        IO.File.WriteAllBytes(FileName, ROM)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim eraser As New eraseoldDAN()
        LoadSettings()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Report(DAN.insertDAN(TextBox2.Text))
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Report(DAN.eraseDAN(TextBox2.Text))
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Report(Seasons.insertS(TextBox10.Text))
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        DNSX.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        About.ShowDialog()
    End Sub

    Friend Shared Sub Report(ByVal Success As Boolean)
        If Success Then
            MsgBox("Done!", MsgBoxStyle.Information, "Info")
        Else
            MsgBox("Failed!", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub
End Class
