Imports System.Net
Imports System.IO

Public Class Updateing

    Dim url As String = ""
    Dim path As String = ""
    Dim success As String = ""
    Dim length As Long = 1

    ''' <summary>
    ''' Zeigt den Downloadfortschritt an.
    ''' </summary>
    ''' <param name="url">Die URL, von der Downloaded werden soll.</param>
    ''' <param name="path">Der lokale Speicherpfad.</param>
    ''' <param name="Info">Ein beschreibender Text bei Start des Downloads.</param>
    ''' <param name="successmsg">Eine Info bei Abschluss des Downloads.</param>
    ''' <remarks>List: path muss gesetzt sein, ansonsten Abbruch.</remarks>
    Sub start_bgdownload(ByVal url As String, ByVal path As String, ByVal Info As String, ByVal successmsg As String)
        Show()
        Me.url = url
        Me.path = path
        Me.success = successmsg
        ' The designer sets Marquee; Blocks is needed so that Value shows the real fraction.
        ProgressBar1.Style = ProgressBarStyle.Blocks
        Label1.Text = Info
        BackgroundWorker1.RunWorkerAsync()
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles BackgroundWorker1.DoWork
        ' Both url and path must be non-empty, otherwise nothing is downloaded.
        If url <> "" And path <> "" Then
            Dim buffer(1023) As Byte
            Dim reader As BinaryReader = Nothing
            Dim writer As BinaryWriter = Nothing
            Dim readLen As Integer
            Dim copied As Long = 0

            Try
                Dim req As HttpWebRequest = WebRequest.Create(url)
                Dim resp As HttpWebResponse = req.GetResponse()
                Dim fStream As New FileStream(path, FileMode.Create)

                reader = New BinaryReader(resp.GetResponseStream())
                writer = New BinaryWriter(fStream)
                Me.length = resp.ContentLength
                Do
                    readLen = reader.Read(buffer, 0, buffer.Length)
                    writer.Write(buffer, 0, readLen)
                    copied += readLen
                    ' A server may send no length or a wrong one; the last report uses the real size.
                    If readLen = 0 Then Me.length = copied
                    BackgroundWorker1.ReportProgress(copied)
                Loop While (readLen <> 0)
                writer.Close()
                reader.Close()
                fStream.Close()
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation, "Error")
            Finally
                If writer IsNot Nothing Then writer.Close()
                If reader IsNot Nothing Then reader.Close()
            End Try

        End If
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
        Handles BackgroundWorker1.ProgressChanged
        With ProgressBar1
            ' The progress value is the byte count copied so far; 512 of 2048 bytes gives 25. Until
            ' the last report the length may be unknown (-1) or too small, so the bar stays in range.
            .Value = Math.Min(Math.Max(Int(e.ProgressPercentage / length * 100), 0), .Maximum)
        End With
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles BackgroundWorker1.RunWorkerCompleted

        ' Success is reported only when the bar reached its Maximum (100 by default), so a failed,
        ' skipped or short download closes the window without the message.
        If Not ProgressBar1.Value <> ProgressBar1.Maximum Then
            MsgBox(success, vbInformation, "Info")
        End If

        ' The window closes in every case, including after an error.
        Close()

    End Sub

End Class
