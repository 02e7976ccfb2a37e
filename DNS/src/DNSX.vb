''' <summary>
''' The day/night evolution window. DneEngineInserter writes to its default instance, My.Forms.DNSX.
''' </summary>
Public Class DNSX
    ' SetJumpForRom sets the jump that insertDNE uses, so both run on this one instance.
    Private DNE As New DneEngineInserter

    Private Sub DNSX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DNE.SetJumpForRom()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DNS.Report(DNE.insertDNE(TextBox1.Text))
    End Sub
End Class
