''' <summary>Starts stubs/RegServer on the port and with the credentials of App.config.</summary>
Public Class RegServerFixture
    Implements IDisposable

    ''' <summary>
    ''' The server saves uploaded reports into this folder, which is where LandedZip looks for them.
    ''' </summary>
    Public ReadOnly Folder As String = NewFolder()
    Private ReadOnly output As New Text.StringBuilder
    Private ReadOnly server As Process

    Public Sub New()
        UseTestConfig()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegServer.exe")
        ' The port and the user and password must match App.config. UseShellExecute False is
        ' required to redirect the server's output.
        server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 18733 """ & Folder & """ tester geheim") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output lines arrive on another thread, so appending here and reading in Printed both
        ' lock the builder.
        AddHandler server.OutputDataReceived, Sub(s, e)
                                                  SyncLock output
                                                      output.AppendLine(e.Data)
                                                  End SyncLock
                                              End Sub
        server.BeginOutputReadLine()
        ' Blocks until the listener has started, so no test reaches the server before it accepts
        ' connections.
        WaitFor("listening")
    End Sub

    ''' <summary>Waits until the server has printed the text.</summary>
    Public Sub WaitFor(text As String)
        ' WaitUntil handles messages for its default 10 s. The Assert then fails and names the
        ' text if it was never printed.
        WaitUntil(Function() Printed().Contains(text))
        Assert.Contains(text, Printed())
    End Sub

    Private Function Printed() As String
        SyncLock output
            Return output.ToString()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server loops forever, so it can only be stopped by killing it.
        server.Kill()
        server.WaitForExit()
    End Sub
End Class

Public Class ServerTests
    Implements IClassFixture(Of RegServerFixture)

    Private ReadOnly server As RegServerFixture

    Public Sub New(server As RegServerFixture)
        Me.server = server
    End Sub

    Private Function LandedZip() As String()
        ' Exactly one zip is expected; Single throws on none or several.
        Dim file As String = Directory.GetFiles(server.Folder, "*.zip").Single()
        ' The server creates the file before copying the body into it, so the test waits for its
        ' "saved" line before reading.
        server.WaitFor("saved " & Path.GetFileName(file))
        Dim extensions() As String
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(file)
            Dim report As String = New StreamReader(zip.Entries.First(Function(e) e.FileName.EndsWith(".xml")).OpenReader()).ReadToEnd()
            Dim root As Xml.Linq.XElement = Xml.Linq.XDocument.Parse(report).Root
            Assert.Equal("Message", root.Name.LocalName)
            ' AppModuleDate is expected to equal the library assembly's last write time, formatted
            ' with DateFormat.
            Assert.Equal(IO.File.GetLastWriteTime(GetType(F_Message).Assembly.Location).ToString(Registration.Registration.DateFormat), root.Descendants().Single(Function(e) e.Name.LocalName = "AppModuleDate").Value)
            extensions = zip.Entries.Select(Function(e) Path.GetExtension(e.FileName)).OrderBy(Function(n) n).ToArray()
        End Using
        ' The zip is deleted so the next call again finds exactly one file.
        IO.File.Delete(file)
        Return extensions
    End Function

    <Fact>
    Public Sub SendErrorMessage_UploadsReport_WithScreenshotWhenAsked()
        ' False sends without a dialog, and the final True asks for a screenshot, which gives the
        ' .jpg entry below.
        ErrorReporting.ErrorReporting.SendErrorMessage(False, New InvalidOperationException("kaputt"), "Kunde", , "App", True)
        ' The report's XML file is closed once the report is sent.
        Dim openReports As Process = Process.Start(New ProcessStartInfo("find", "/proc/" & Process.GetCurrentProcess().Id & "/fd -lname *.tmp.xml*") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Equal("", openReports.StandardOutput.ReadToEnd())
        Assert.Equal({".jpg", ".xml"}, LandedZip())
        ' True shows the send dialog, which the step confirms. The final False leaves out the
        ' screenshot, so only the .xml entry is expected.
        Drive(Function()
                  ErrorReporting.ErrorReporting.SendErrorMessage(True, New InvalidOperationException("kaputt"), "Kunde", , "App", False)
                  Return True
              End Function, OnForm(Of ErrorReporting.F_SendErrReport)(Sub(f) CType(f.Controls("cmd_SendReport"), Button).PerformClick()))
        Assert.Equal({".xml"}, LandedZip())
    End Sub

    <Fact>
    Public Sub RegistrationService_Refuses_AndRecordsStarts()
        ' The stub builds this cause from the request's AppID, AppVersion and Customername fields.
        Dim cause As String = "Keine Lizenz für Anwendung 4711, Version 1.0, Kunde FIRMA"
        Assert.Equal({"REFUSED", "", cause}, Registration.Registration.TORTERIO_WebRegister("4711", "App", "1.0", "FIRMA", "MS", "HD", "Max", "Kommentar", "user", "pc"))
        ' The logged arguments show that TORTERIO_WebRegister sends InfoName as Anwendername and
        ' packs the other fields into otherInfos.
        server.WaitFor("Anwendername=Max, otherInfos=AppName: App;Comments: Kommentar;UserName: user;MachineName: pc)")
        Dim reg As New WebRegister_online.Reg()
        reg.AppStart("4711", "1.0", "FIRMA")
        server.WaitFor("AppStart(AppID=4711, AppVersion=1.0, Customername=FIRMA)")
        Dim asyncResult() As String = Nothing
        ' The asynchronous result arrives only through this event, and WaitUntil keeps handling
        ' messages while it waits.
        AddHandler reg.RegisterProductCompleted, Sub(s, e) asyncResult = e.Result
        reg.RegisterProductAsync("4711", "1.0", "FIRMA", "MS", "HD", "Max", "")
        WaitUntil(Function() asyncResult IsNot Nothing)
        ' The result of FunctionStartAsync is not awaited; only the server's log line confirms
        ' that the call arrived.
        reg.FunctionStartAsync("4711", "1.0", "FIRMA", "Export")
        server.WaitFor("FunctionStart(AppID=4711, AppVersion=1.0, Customername=FIRMA, Functionname=Export)")
        Assert.Equal({"REFUSED", "", cause}, asyncResult)
    End Sub

    <Fact>
    Public Sub OnlineActivation_ShowsRefusalCause_NoCloses()
        Dim message As String = ""
        ' Filling the name and sending calls the service, which refuses. The box is expected to
        ' show the refusal cause with the customer upper-cased, and No ends the dialog with
        ' Nothing.
        Assert.Null(Drive(Function() F_Message.doWebregister("4711", "App", "Firma", "1.0", "MS: 11;HD: 22", Path.Combine(NewFolder(), "app.TORTERIOCod"), "MS", "HD", False, False),
                          OnForm(Of F_Message)(Sub(f)
                                                   f.txt_name.Text = "Max"
                                                   f.cmd_send.PerformClick()
                                               End Sub),
                          OnMsgBox(Function(text)
                                       message = text
                                       Return "No"
                                   End Function)))
        Assert.Contains("Keine Lizenz für Anwendung 4711, Version 1.0, Kunde FIRMA", message)
    End Sub

End Class
