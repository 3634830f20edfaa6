''' <summary>
''' Drives the modal dialogs a test opens: each step waits until the top open form is the one it
''' expects, then runs on it (posted, so that a dialog it opens does not block the next step).
''' After 15 s without a step every open form is closed, so a test fails instead of waiting.
''' </summary>
Friend Module Dialogs

    Friend Function OnForm(Of T As Form)(act As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If Not TypeOf f Is T Then Return False
                   f.BeginInvoke(Sub() act(CType(f, T)))
                   Return True
               End Function
    End Function

    ''' <summary>A MsgBox: its text goes to answer, which names the button to click.</summary>
    Friend Function OnMsgBox(answer As Func(Of String, String)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   Dim text As String = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                   Dim name As String = answer(text)
                   Dim button As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = name)
                   If button Is Nothing Then Return False
                   f.BeginInvoke(Sub() button.PerformClick())
                   Return True
               End Function
    End Function

    ''' <summary>Runs the call while the steps drive its dialogs; fails when a step was not reached.</summary>
    Friend Function Drive(Of T)(run As Func(Of T), ParamArray steps() As Func(Of Form, Boolean)) As T
        Dim queue As New Queue(Of Func(Of Form, Boolean))(steps)
        Dim started As DateTime = Now
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                                   If top IsNot Nothing AndAlso queue.Count > 0 AndAlso queue.Peek()(top) Then
                                       queue.Dequeue()
                                       started = Now
                                   ElseIf (Now - started).TotalSeconds > 15 Then
                                       started = Now
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           f.Close()
                                       Next
                                   End If
                               End Sub
        timer.Start()
        Dim result As T = run()
        timer.Stop()
        Assert.True(queue.Count = 0, queue.Count & " dialog step(s) not reached")
        Return result
    End Function

    ''' <summary>Handles the messages of the forms until done or until the seconds are over.</summary>
    Friend Sub WaitUntil(done As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim until As DateTime = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module

Friend Module TestFiles

    ''' <summary>A new folder for one test, inside a folder of its own.</summary>
    Friend Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "app")).FullName
    End Function

    ''' <summary>47 characters in the code format that decode to nothing valid.</summary>
    Friend Const WrongCode As String = "00 11 22 33 44 55 66 77 88 99 AA BB CC DD EE FF"

End Module

Friend Module TestConfig

    ''' <summary>
    ''' Mono's settings provider reads the entry assembly's config, and the test host has none,
    ''' so the library's settings are set here, once, from this project's App.config.
    ''' </summary>
    Private applied As Boolean = False

    Friend Sub UseTestConfig()
        If applied Then Return
        applied = True
        Dim section = CType(Configuration.ConfigurationManager.GetSection("applicationSettings/TORTERIO.RegUpdate.My.MySettings"), Configuration.ClientSettingsSection)
        Dim settings = CType(GetType(TORTERIO.RegUpdate.FileHelper).Assembly.GetType("TORTERIO.RegUpdate.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        For Each setting As Configuration.SettingElement In section.Settings
            settings(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub

End Module
