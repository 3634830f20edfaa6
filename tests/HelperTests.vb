Imports System.Text
Imports TORTERIO.RegUpdate

Public Class HelperTests

    <Fact>
    Public Sub GetEncoding_BomThenUtf8ThenLatin1()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllBytes(file, New Byte() {&HFF, &HFE, &H41, 0})
        Assert.Equal(Encoding.Unicode, FileHelper.GetEncoding(file))
        IO.File.WriteAllBytes(file, Encoding.UTF8.GetBytes("Grüße"))
        Assert.Equal(Encoding.UTF8.WebName, FileHelper.GetEncoding(file).WebName)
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
        IO.File.WriteAllText(source, Convert.ToBase64String(Encoding.ASCII.GetBytes("tool")))
        Assert.True(Fernwartung.DownloadFernwartung(dir, "tool.exe", New Uri(source).AbsoluteUri))
        Assert.Equal("tool", IO.File.ReadAllText(Path.Combine(dir, "tool.exe")))
        Assert.False(Fernwartung.DownloadFernwartung(dir, "other.exe", "file:///nonexistent/tool.b64"))
    End Sub

End Class
