<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time under the assembly attribute above. The RegServer fixture of ServerTests
''' is killed once that class finishes, so it never runs while WebRegister_NoService expects no
''' service.
''' </summary>
Public Class RegistrationTests

    Public Sub New()
        UseTestConfig()
    End Sub

    <Fact>
    Public Sub CheckCodeFromFile_WrongOrMissing_IsNotOK()
        Dim dir As String = NewFolder()
        Dim file As String = Path.Combine(dir, "app.TORTERIOCod")
        ' The file ends with an empty line and then TESTCODE, and only the last line decides
        ' isTestCode.
        IO.File.WriteAllText(file, "CODE:00 11 22 33 44 55 66 77 88 99 AA BB CC DD EE FF" & vbCrLf &
                             "Applicationnumber: 4711" & vbCrLf & "Name: FIRMA" & vbCrLf & "NR: 123" & vbCrLf & "NR: FIRMA" & vbCrLf & vbCrLf & "TESTCODE")
        Dim ci As CodeInfo = Registration.Registration.CheckCodeFromFile(file)
        Assert.False(ci.CodeOK)
        ' The code does not decode, so CodeOK is False. isTestCode is still True because
        ' CheckCodeFromFile sets it separately from the code check.
        Assert.True(ci.isTestCode)
        ' The missing file throws inside CheckCodeFromFile, which swallows the exception and
        ' returns a default CodeInfo.
        Assert.False(Registration.Registration.CheckCodeFromFile(Path.Combine(dir, "missing.TORTERIOCod")).CodeOK)
    End Sub

    <Fact>
    Public Sub CodeOK_FollowsEndDate()
        ' The two strings differ only in their last eight characters; the first is expected to
        ' give CodeOK True, the second False.
        Assert.True(New CodeInfo("4711 1.020991231", "", "").CodeOK)
        Assert.False(New CodeInfo("4711 1.020000101", "", "").CodeOK)
    End Sub

    <Fact>
    Public Sub WebRegister_NoService_ReturnsError()
        ' TORTERIO_WebRegister catches the failed connection and returns {"ERROR", "", message},
        ' and the message is expected to name ConnectFailure.
        Dim result() As String = Registration.Registration.TORTERIO_WebRegister("4711", "App", "1.0", "FIRMA", "MS", "HD", "Name", "", "user", "pc")
        Assert.Equal("ERROR", result(0))
        Assert.Equal("", result(1))
        Assert.Contains("ConnectFailure", result(2))
    End Sub

End Class
