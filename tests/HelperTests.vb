''' <summary>
''' Tests the file-encoding, update-result, remote-support download and start, and web-client
''' helpers one at a time. Files go to temporary paths or to folders from NewFolder, and downloads
''' use file URIs only, so no network is needed. Drive is used only where a started tool is waited
''' for, so that a form the tool opens would still be closed.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub GetEncoding_BomThenUtf8ThenLatin1()
        Dim file As String = Path.GetTempFileName()
        ' FF FE is the UTF-16 little-endian byte order mark, which is expected to give
        ' Encoding.Unicode.
        IO.File.WriteAllBytes(file, New Byte() {&HFF, &HFE, &H41, 0})
        Assert.Equal(Encoding.Unicode, FileHelper.GetEncoding(file))
        ' 00 00 FE FF is the UTF-32 big-endian byte order mark.
        IO.File.WriteAllBytes(file, New Byte() {0, 0, &HFE, &HFF, 0, 0, 0, &H41})
        Assert.Equal("utf-32BE", FileHelper.GetEncoding(file).WebName)
        ' Without a mark, valid multi-byte UTF-8 (the umlaut and ß take two bytes each) is
        ' expected to be detected as UTF-8.
        IO.File.WriteAllBytes(file, Encoding.UTF8.GetBytes("Grüße"))
        Assert.Equal(Encoding.UTF8.WebName, FileHelper.GetEncoding(file).WebName)
        ' In Latin-1 the same characters are single bytes that are invalid as UTF-8, so detection
        ' is expected to fall back to iso-8859-1.
        IO.File.WriteAllBytes(file, Encoding.GetEncoding("iso-8859-1").GetBytes("Grüße"))
        Assert.Equal("iso-8859-1", FileHelper.GetEncoding(file).WebName)
    End Sub

    <Fact>
    Public Sub AddErg_AddsAndKeepsFailure()
        Dim total As New DBUpdateErg
        total.processedFiles.Add("a.sql")
        Dim other As New DBUpdateErg With {.successful = False}
        other.processedFiles.Add("b.sql")
        other.processedSQLs.Add("UPDATE x")
        ' The lists are appended in order. The failed result makes the total fail, and adding a
        ' fresh result afterwards must not reset successful to True.
        total.addErg(other)
        total.addErg(New DBUpdateErg)
        Assert.Equal({"a.sql", "b.sql"}, total.processedFiles.Cast(Of String)())
        Assert.Equal({"UPDATE x"}, total.processedSQLs.Cast(Of String)())
        Assert.False(total.successful)
    End Sub

    <Fact>
    Public Sub DownloadFernwartung_DecodesBase64_BadAddressFails()
        Dim dir As String = NewFolder()
        Dim source As String = Path.Combine(dir, "tool.b64")
        ' The source holds Base64 text, and the target file is expected to contain the decoded
        ' bytes "tool". An unreachable source returns False instead of throwing.
        IO.File.WriteAllText(source, Convert.ToBase64String(Encoding.ASCII.GetBytes("tool")))
        Assert.True(Fernwartung.DownloadFernwartung(dir, "tool.exe", New Uri(source).AbsoluteUri))
        Assert.Equal("tool", IO.File.ReadAllText(Path.Combine(dir, "tool.exe")))
        Assert.False(Fernwartung.DownloadFernwartung(dir, "other.exe", "file:///nonexistent/tool.b64"))
    End Sub

    <Fact>
    Public Sub StartFernwartung_StartsExistingTool()
        Dim dir As String = NewFolder()
        Dim tool As String = Path.Combine(dir, "fvw.sh")
        ' The script only touches a marker file. The chmod is needed because a script without the
        ' execute bit cannot be started on Unix.
        IO.File.WriteAllText(tool, "#!/bin/sh" & vbLf & "touch '" & dir & "/started'" & vbLf)
        Process.Start("chmod", "+x " & tool).WaitForExit()
        ' With no steps, Drive only closes any form left open after 15 s. WaitUntil handles
        ' messages for up to 5 s until the marker appears.
        Drive(Function()
                  Fernwartung.StartFernwartung(dir, "fvw.sh")
                  WaitUntil(Function() IO.File.Exists(Path.Combine(dir, "started")), 5)
                  Return True
              End Function)
        Assert.True(IO.File.Exists(Path.Combine(dir, "started")))
    End Sub

    <Fact>
    Public Sub GetWebClient_UsesSystemProxyWithUserCredentials()
        Dim file As String = Path.Combine(NewFolder(), "page.txt")
        IO.File.WriteAllText(file, "Inhalt")
        Using client As Net.WebClient = SplashScreen.GetWebClient()
            Assert.Same(Net.CredentialCache.DefaultCredentials, client.Proxy.Credentials)
            Assert.Equal("Inhalt", client.DownloadString(New Uri(file).AbsoluteUri))
        End Using
    End Sub

End Class
