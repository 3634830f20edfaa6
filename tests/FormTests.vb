''' <summary>
''' Drives the registration, code-entry and error-report dialogs through the Dialogs helpers and
''' checks what they show, return and write to disk. Each test builds its expected dialog sequence
''' as steps for Drive, which must match the order in which the dialogs appear; otherwise Drive
''' closes every form after 15 s and its unreached-step assertion fails. Code files go into a fresh
''' folder per test, so no test sees another's code or request file.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so this runs before every one; the flag inside
    ''' UseTestConfig lets only the first call copy the settings.
    ''' </summary>
    Public Sub New()
        UseTestConfig()
    End Sub

    ''' <summary>
    ''' Only a path is returned and the file is not created, so each test starts with neither a code
    ''' file nor a REG_ request file beside it.
    ''' </summary>
    Private Shared Function CodeFile() As String
        Return Path.Combine(NewFolder(), "app.TORTERIOCod")
    End Function

    <Fact>
    Public Sub DoWebregister_Silent_WritesRequestWithoutDialog()
        Dim file As String = CodeFile()
        ' The last argument True runs without a dialog. The test expects Nothing back, a request
        ' file named REG_ plus the code file's name in the same folder, and no code file.
        Assert.Null(F_Message.doWebregister("4711", "App", "Firma", "1.0", "MS: 11;HD: 22", file, "MS", "HD", False, True))
        Dim request As String = IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "REG_app.TORTERIOCod"))
        Assert.Contains("Applicationnumber: 4711" & vbCrLf & "Version:  1.0", request)
        ' The customer name passed as mixed case is expected upper-cased, and the empty user field
        ' still gets its own line.
        Assert.Contains("Name: FIRMA" & vbCrLf & "'Anwender: " & vbCrLf, request)
        ' The values "MS: 11;HD: 22" split at ';' into two NR lines, followed by the upper-cased
        ' name as a third. CheckCodeFromFile joins these same NR lines when it reads a code file.
        Assert.EndsWith("NR: MS: 11" & vbCrLf & "NR: HD: 22" & vbCrLf & "NR: FIRMA" & vbCrLf, request)
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub Dialog_AsksForStarredFields_RetryKeepsIt_CancelGivesNothing()
        Dim file As String = CodeFile()
        Dim messages As New List(Of String)
        ' Builds a MsgBox step that records the box's text and clicks the named button, so
        ' messages(0) and messages(1) hold the boxes in the order they appeared.
        Dim reply = Function(answer As String) OnMsgBox(Function(text)
                                                            messages.Add(text)
                                                            Return answer
                                                        End Function)
        ' The expected sequence is: send with the starred fields empty, then OK on the warning.
        ' The dialog stays open, so the fields are filled and a wrong code is sent. Yes on the
        ' retry box keeps the dialog open, and Cancel then ends it with Nothing.
        Assert.Null(Drive(Function() F_Message.doWebregister("4711", "App", "", "1.0", "MS: 11;HD: 22", file, "MS", "HD", False, False),
                          OnForm(Of F_Message)(Sub(f) f.cmd_send.PerformClick()),
                          reply("OK"),
                          OnForm(Of F_Message)(Sub(f)
                                                   f.txt_name.Text = "Max"
                                                   f.txt_company.Text = "Firma"
                                                   f.txt_Code.Text = WrongCode
                                                   f.cmd_send.PerformClick()
                                               End Sub),
                          reply("Yes"),
                          OnForm(Of F_Message)(Sub(f) f.cmd_Cancel.PerformClick())))
        Assert.Contains("(*)", messages(0))
        Assert.Contains("Code nicht OK", messages(1))
        ' The code file is written even though the code was rejected. It starts with the CODE and
        ' Applicationnumber lines that CheckCodeFromFile parses.
        Assert.StartsWith("CODE:" & WrongCode & vbCrLf & "Applicationnumber: 4711", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub Dialog_PrefilledFromRequest_OfflineCopiesIt_NoCloses()
        Dim file As String = CodeFile()
        ' A request file written beforehand should prefill the dialog, and the assertion below
        ' expects its values in the clipboard text.
        IO.File.WriteAllText(Path.Combine(Path.GetDirectoryName(file), "REG_app.TORTERIOCod"), "Name: FIRMA" & vbCrLf & "'Anwender: Max" & vbCrLf & "'eMail: max@firma.example" & vbCrLf & "'Tel.: 0123" & vbCrLf)
        Dim copied As String = ""
        Dim closed As Boolean = False
        ' The steps are: copy, then OK on the confirmation, then read the clipboard and send a
        ' wrong code. Answering No is expected to close the dialog instead of offering a retry.
        Assert.Null(Drive(Function() F_Message.doWebregister("4711", "App", "", "1.0", "MS: 11;HD: 22", file, "MS", "HD", False, False),
                          OnForm(Of F_Message)(Sub(f) CType(f.Controls("cmd_CopyClipboard"), Button).PerformClick()),
                          OnMsgBox(Function(text) "OK"),
                          OnForm(Of F_Message)(Sub(f)
                                                   copied = Clipboard.GetText()
                                                   f.txt_Code.Text = WrongCode
                                                   ' Subscribed before sending, so closed proves that
                                                   ' the No answer closed this form rather than the
                                                   ' step timing out.
                                                   AddHandler f.FormClosed, Sub() closed = True
                                                   f.cmd_send.PerformClick()
                                               End Sub),
                          OnMsgBox(Function(text) "No")))
        Assert.True(closed)
        ' The copied text lists the application fields, then the fields taken from the request
        ' file, and ends with the NR values one per line.
        Assert.Contains("APPID: 4711" & vbCrLf & "APPVERS: 1.0" & vbCrLf & "USERNAME: Max" & vbCrLf & "EMAIL: max@firma.example" & vbCrLf & "TEL: 0123" & vbCrLf & "COMPANY: FIRMA", copied)
        Assert.EndsWith("MS: 11" & vbCrLf & "HD: 22", copied)
    End Sub

    <Fact>
    Public Sub EnterRegCode_WrongCodeReopens_ShortCodeOrCancelGiveEmpty()
        Dim shown As String = ""
        ' The argument "A;B;Name" is expected to show every part but the last one per line in
        ' txtCodes, and the last part in txtName. The wrong code reopens the dialog for the second
        ' step, and the nine-character code then ends it.
        Dim ci As CodeInfo = Drive(Function() F_EnterRegCode.CheckCode("A;B;Name"),
                                   OnForm(Of F_EnterRegCode)(Sub(f)
                                                                 shown = f.txtCodes.Text & "|" & f.txtName.Text
                                                                 f.txtCode.Text = WrongCode
                                                                 f.cmd_Activate.PerformClick()
                                                             End Sub),
                                   OnForm(Of F_EnterRegCode)(Sub(f)
                                                                 f.txtCode.Text = "123456789"
                                                                 f.cmd_Activate.PerformClick()
                                                             End Sub))
        Assert.Equal("A" & vbNewLine & "B" & vbNewLine & "|Name", shown)
        Assert.Null(ci.AppNr)
        ' Cancel is expected to return a CodeInfo whose AppNr is Nothing, not Nothing itself.
        ' Reading .AppNr on a Nothing result would throw.
        Assert.Null(Drive(Function() F_EnterRegCode.CheckCode("A;B"), OnForm(Of F_EnterRegCode)(Sub(f) f.cmd_Cancel.PerformClick())).AppNr)
    End Sub

    <Fact>
    Public Sub Ask4Send_SendenOnly_DetailsWithException()
        Dim ex As New InvalidOperationException("kaputt")
        Dim msg As New MSGClasses.Message(New MSGClasses.AppInfo("Kunde", "App"), New MSGClasses.EventInfo(ex), New MSGClasses.Systeminfo())
        Dim detail As String = ""
        Dim copied As String = ""
        ' With an exception, checking the detail box should show its message. Button1 copies a
        ' text containing the report XML, and sending returns True.
        Assert.True(Drive(Function() F_SendErrReport.Ask4Send(ex, msg),
                          OnForm(Of F_SendErrReport)(Sub(f)
                                                         CType(f.Controls("chk_ShowDetail"), CheckBox).Checked = True
                                                         ' The text is read only if the label is visible, so
                                                         ' detail stays "" and the assertion fails when
                                                         ' checking the box does not reveal it.
                                                         If f.Controls("lbl_ErrorDetail").Visible Then detail = f.Controls("lbl_ErrorDetail").Text
                                                         CType(f.Controls("Button1"), Button).PerformClick()
                                                         copied = Clipboard.GetText()
                                                         CType(f.Controls("cmd_SendReport"), Button).PerformClick()
                                                     End Sub)))
        Assert.Equal("kaputt", detail)
        Assert.Contains("<pAppInfo>", copied)
        ' This starts as True so that the assertion proves the step actually ran and read a hidden
        ' checkbox.
        Dim detailsShown As Boolean = True
        ' Without an exception the detail checkbox is expected hidden, and Do Not Send returns
        ' False.
        Assert.False(Drive(Function() F_SendErrReport.Ask4Send(Nothing, msg),
                           OnForm(Of F_SendErrReport)(Sub(f)
                                                          detailsShown = f.Controls("chk_ShowDetail").Visible
                                                          CType(f.Controls("cmd_DoNotSend"), Button).PerformClick()
                                                      End Sub)))
        Assert.False(detailsShown)
    End Sub

End Class
