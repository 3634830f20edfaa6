''' <summary>
''' An example host: "register <code file>" checks the licence and activates it when needed,
''' "report" sends an error report. App.config points the library at stubs/RegServer.
''' </summary>
Module Program

    ''' <summary>
    ''' These values are passed to the splash screen, the activation dialog and AppStart alike, so
    ''' all three identify the same application.
    ''' </summary>
    Const AppID As String = "4711"
    Const AppName As String = "Beispiel"
    Const AppVersion As String = "1.0"

    ''' <summary>
    ''' The splash screen and dialogs are Windows Forms, which need a single-threaded apartment
    ''' thread.
    ''' </summary>
    <STAThread>
    Sub Main(args() As String)
        If args.Length = 2 AndAlso args(0) = "register" Then
            Register(IO.Path.GetFullPath(args(1)))
        ElseIf args.Length = 1 AndAlso args(0) = "report" Then
            Try
                ' Throwing and catching gives the exception a real stack trace for the report.
                Throw New InvalidOperationException("Beispielfehler")
            Catch ex As Exception
                ' In ServerTests, True shows the send dialog before uploading. The empty argument
                ' keeps its default.
                ErrorReporting.ErrorReporting.SendErrorMessage(True, ex, "Beispielkunde", , AppName)
                Console.WriteLine("Fehlerbericht erledigt")
            End Try
        Else
            Console.WriteLine("Example.exe register <code file> | report")
        End If
    End Sub

    Sub Register(codeFile As String)
        SplashScreen.ShowSplash(AppName, AppID, AppVersion, "Lizenz wird geprüft ...")
        ' Waits for the splash screen to close. DoEvents keeps the forms' messages flowing, and
        ' Sleep stops the loop from spinning.
        Do While Application.OpenForms.OfType(Of FSplash)().Any()
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Dim info As CodeInfo = Registration.Registration.CheckCodeFromFile(codeFile)
        Console.WriteLine("Code OK: " & info.CodeOK)
        If Not info.CodeOK Then
            Dim codeVals As String = "Rechner: " & Environment.MachineName & ";Benutzer: " & Environment.UserName
            ' doWebregister can return Nothing, for example on cancel, which the next line
            ' handles.
            info = F_Message.doWebregister(AppID, AppName, "", AppVersion, codeVals, codeFile, Environment.MachineName, "", False, False)
            Console.WriteLine("Aktivierung: " & If(info Is Nothing, "ohne Code", "Code OK: " & info.CodeOK))
        End If
        ' AppStart is reported whether or not the licence was confirmed.
        Call New WebRegister_online.Reg().AppStart(AppID, AppVersion, AppName)
        Console.WriteLine("AppStart gemeldet")
    End Sub

End Module
