Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions.Match


''' <summary>
''' Copies the response body of url into the file at Path, creating or overwriting it, in chunks of
''' up to 1024 bytes. If the request, the file or the copy fails, it shows the message and returns
''' False instead of throwing.
''' </summary>
Public NotInheritable Class download
    Public Shared Function Downloaddata(ByVal url As String, ByVal Path As String) As Boolean

        Dim reader As BinaryReader = Nothing
        Dim Data(1023) As Byte
        Dim writer As BinaryWriter = Nothing
        Dim bytesread As Integer

        Try

            Dim webreq As HttpWebRequest = WebRequest.Create(url)
            Dim webresp As HttpWebResponse = webreq.GetResponse
            Dim fstream As New FileStream(Path, FileMode.Create)

            reader = New BinaryReader(webresp.GetResponseStream)
            writer = New BinaryWriter(fstream)

            Do
                ' A read of 0 bytes marks the end of the body. Writing those zero bytes changes
                ' nothing, so the loop can test after the write.
                bytesread = reader.Read(Data, 0, Data.Length)
                writer.Write(Data, 0, bytesread)

            Loop Until bytesread = 0
            writer.Close()
            reader.Close()
            fstream.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        Finally
            If writer IsNot Nothing Then writer.Close()
            If reader IsNot Nothing Then reader.Close()
        End Try

    End Function
    ''' <summary>
    ''' Reads the whole body as ASCII text, appending each chunk. On failure it shows the message
    ''' and returns an empty string, which CheckforUpdates splits into a single line and so reports
    ''' as a failed search.
    ''' </summary>
    Public Shared Function DownloadDatatoString(ByVal url As String) As String
        Dim reader As BinaryReader = Nothing
        Dim Data(1023) As Char
        Dim bytesread As Integer
        Dim str As String = ""
        Try
            Dim webreq As HttpWebRequest = WebRequest.Create(url)
            Dim webresp As HttpWebResponse = webreq.GetResponse
            reader = New BinaryReader(webresp.GetResponseStream, System.Text.Encoding.ASCII)

            Do
                bytesread = reader.Read(Data, 0, Data.Length)
                str = str + New String(Data, 0, bytesread)
            Loop Until bytesread = 0
            reader.Close()
            Return str

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return ""
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
End Class
