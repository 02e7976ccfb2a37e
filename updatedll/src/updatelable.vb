Imports System.IO
Imports System.ComponentModel
Imports System.Text.RegularExpressions.Match

''' <summary>
''' Checks an info file on the update site against UserToolVersion and offers the newer file for
''' download. CheckforUpdates must run first, because only it fills dlurl, which the link needs
''' before it opens an Updateing window that saves to SP.
''' </summary>
Public Class updatelable
    Enum Updatetypes
        Anwendung = 0
        Archiv = 1
        Patch = 2
        Anderes = 3

    End Enum
    Enum Languages
        Deutsch = 0
        English = 1
    End Enum
#Region "Gloable Variablen"
    ''' <summary>
    ''' Appended unchanged to the fixed site address in CheckforUpdates, so it is a relative path
    ''' such as "DNS.txt".
    ''' </summary>
    Dim InfoURL As String = ""
    Public UType As Updatetypes = Updatetypes.Archiv
    ''' <summary>
    ''' Third line of the info file, set only when a newer version was found and cleared when that
    ''' line is no address. While it is empty, LinkLabel1 does nothing.
    ''' </summary>
    Dim dlurl As String = ""
    Dim UTV As String = ""
    Dim Toolname As String = ""
    ''' <summary>
    ''' Target file. When it is empty or its directory does not exist, the link asks for one, and
    ''' the chosen name stays here for later clicks.
    ''' </summary>
    Dim SP As String = ""
    Public L As Languages = Languages.English
    Dim SN As String = ""
#End Region
#Region "Eigenschaften"
    <System.ComponentModel.Description("URL, relativ zu http://www.toolupdates.example/, die auf die Infodatei für die Updates verweist.")> _
    Public Property URL() As String
        Get
            Return InfoURL

        End Get
        Set(ByVal value As String)
            InfoURL = value
        End Set
    End Property
    <System.ComponentModel.Description("Soll der Button angezeigt werden?")> _
    Public Property showButton() As Boolean
        Get
            ' CheckforUpdates hides Button1 on each run, so this reads False after a search even
            ' if it was set True.
            Return Button1.Visible
        End Get
        Set(ByVal value As Boolean)
            Button1.Visible = value
        End Set
    End Property
    <System.ComponentModel.Description("Art der Datei, die herruntergeladen werden soll.")> _
    Public Property UpdateType() As Updatetypes
        Get
            Return UType
        End Get
        Set(ByVal value As Updatetypes)
            UType = value
        End Set
    End Property
    <System.ComponentModel.Description("Version des benutztenden Tools. Abzurufen z.B. über Application.ProductVersion")> _
    Public Property UserToolVersion() As String
        Get
            Return UTV
        End Get
        Set(ByVal value As String)
            UTV = value
        End Set
    End Property
    <System.ComponentModel.Description("Ort, an dem die neue Version gespeichert werden soll. Wenn nichts angegeben wird, muss der Benutzer einen Speicherort bestimmen.")> _
    Public Property SavePath() As String
        Get
            Return SP
        End Get
        Set(ByVal value As String)
            SP = value
        End Set
    End Property
    <System.ComponentModel.Description("Sprache in der die Ausgaben ausgegeben werden sollen.")> _
    Public Property Language() As Languages
        Get
            Return L
        End Get
        Set(ByVal value As Languages)
            L = value
        End Set
    End Property
    <System.ComponentModel.Description("Speichername mit Endung. Wird nur benötigt, wenn kein SavePath angegeben wird.")> _
    Public Property SaveName() As String
        Get
            Return SN
        End Get
        Set(ByVal value As String)
            SN = value
        End Set
    End Property
#End Region
#Region "Private"
    ''' <summary>
    ''' Expects the info file as lines split on vbNewLine: a header in brackets, the new version,
    ''' then the download address. Fewer than three lines, or a UserToolVersion of four characters
    ''' or fewer such as "1.0", means no check is possible; an empty download result gives one line.
    ''' </summary>
    Public Sub CheckforUpdates()
        Dim FileData As String
        Dim lines() As String
        Button1.Visible = False
        If L = Languages.Deutsch Then
            Label4.Text = "Suche nach Updates..."
        ElseIf L = Languages.English Then
            Label4.Text = "Searching..."
        End If

        FileData = download.DownloadDatatoString("http://www.toolupdates.example/" & InfoURL)
        lines = Split(FileData, vbNewLine)

        If lines.Length > 2 And UTV.Length > 4 Then
            ' The pattern needs a "[" followed later by a "]". "[DNS]" passes, while "DNS" counts
            ' as a failure and is shown as it is in a message box.
            If Not lines(0) Like "*[[]*]*" Then

                If L = Languages.Deutsch Then
                    Label4.Text = "Es konnte nicht nach einem Update" & vbCr & "geprüft werden."
                ElseIf L = Languages.English Then
                    Label4.Text = "Can't search for Updates."
                End If
                MsgBox(lines(0))
            ElseIf lines(2) Like "http://*" Then
                If checknew(UTV, lines(1)) = True Then
                    dlurl = lines(2)
                    ' Strips the first and last characters of the header: "[DNS]" has length 5, so
                    ' Mid from 2 for 3 characters gives "DNS".
                    Toolname = Mid(lines(0), 2, lines(0).Length - 2)
                    If L = Languages.Deutsch Then
                        Label4.Text = "Eine neue Version " & lines(1) & vbCr & "ist nun Verfügbar!"
                    ElseIf L = Languages.English Then
                        Label4.Text = "A new version " & lines(1) & vbCr & "is downloadable!"
                    End If

                    Me.LinkLabel1.Visible = True

                Else
                    If L = Languages.Deutsch Then
                        Label4.Text = "Keine neue Version verfügbar."
                    ElseIf L = Languages.English Then
                        Label4.Text = "There isn't a new version."
                    End If

                End If

            Else
                MsgBox(lines(2), MsgBoxStyle.Information, "Info")
                dlurl = ""
                Label4.Text = "-"
            End If
        Else
            If L = Languages.Deutsch Then
                Label4.Text = "Es konnte nicht nach einem Update" & vbCr & "geprüft werden."
            ElseIf L = Languages.English Then
                Label4.Text = "Can't search for Updates."
            End If
        End If
    End Sub

    Private Function checknew(ByVal toolVersion As String, ByVal newtoolVersion As String) As Boolean
        Dim toolParts() As String
        Dim newParts() As String
        toolParts = Split(toolVersion, ".")
        newParts = Split(newtoolVersion, ".")
        ' A part that a version leaves out counts as 0.
        ReDim Preserve toolParts(3), newParts(3)
        'Major
        If Val(toolParts(0)) < Val(newParts(0)) Then
            Return True
        End If
        'Minor
        If Val(toolParts(1)) < Val(newParts(1)) And Val(toolParts(0)) = Val(newParts(0)) Then
            Return True
        End If

        'Build
        If Val(toolParts(2)) < Val(newParts(2)) And Val(toolParts(1)) = Val(newParts(1)) And Val(toolParts(0)) = Val(newParts(0)) Then
            Return True
        End If
        'Revision
        If Val(toolParts(3)) < Val(newParts(3)) And Val(toolParts(2)) = Val(newParts(2)) And Val(toolParts(1)) = Val(newParts(1)) And Val(toolParts(0)) = Val(newParts(0)) Then
            Return True
        End If
        Return False
    End Function


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If dlurl <> "" Then
            ' Path.GetDirectoryName of a bare file name is empty, and Directory.Exists of that is
            ' False, so such an SP also opens the dialog. Cancelling exits with the link still
            ' visible.
            If SP = "" OrElse Not Directory.Exists(Path.GetDirectoryName(SP)) Then
                Dim sfd As New SaveFileDialog

                With sfd
                    .Filter = "Update File|*.*"
                    .FileName = SN
                    If L = Languages.Deutsch Then
                        .Title = "Wo soll die neue Version gespeichert werden?"
                    ElseIf L = Languages.English Then
                        .Title = "Select the direction where the new Version should be saved."
                    End If
                End With

                If sfd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                SP = sfd.FileName
            End If
            ' Hidden before the download starts, so another click cannot open a second window for
            ' the same file.
            Me.LinkLabel1.Visible = False
            ' Updateing runs the download in the background and closes itself; its success message
            ' includes SP.
            Dim dlw As New Updateing
            If L = Languages.Deutsch Then
                dlw.start_bgdownload(dlurl, SP, "Downloade die neue Version...", "Neue Version gedownloaded!" & vbCr & "Bitte schließe nun das Tool und ersetzte die alten Dateien durch die Gedownloadeten." & vbCr & "Gedownloadetes gespeichert unter" & vbCr & SP)
            ElseIf L = Languages.English Then
                dlw.start_bgdownload(dlurl, SP, "Downloading new Version...", "New version downloaded!" & vbCr & "Please close this Tool and replace the old Files with the new ones." & vbCr & "File saved:" & vbCr & SP)
            End If

        End If
    End Sub

    Private Sub updatelable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only English replaces Button1's text; Deutsch keeps the designer's text.
        If L = Languages.English Then
            Button1.Text = "Search for Updates"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CheckforUpdates()
    End Sub
#End Region

    
End Class
