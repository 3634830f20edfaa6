' A modal form collects licence registration details, builds a registration text from them and
' activates the application either with a code typed by the user or through an online request.
' doWebregister is the entry point: it creates the form, fills its fields and, where it can,
' prefills the contact fields from an earlier code file, then either shows the dialog or calls
' ActivateSilent. Both the send button and ActivateSilent build a comment string and call
' TORTERIO_Register. TORTERIO_Register writes a REG_ copy of the request and the code file, and
' its result is stored in the public CodeInfo field. doWebregister reads that field after the form
' closes and returns it.
Imports System.Windows.Forms
Imports TORTERIO.TORTERIOTools
Imports TORTERIO.RegUpdate.Registration

Public Class F_Message

    ''' <summary>
    ''' Keys for the "key: value" lines of the registration text that TORTERIO_Register builds.
    ''' </summary>
    Const Reg_AppNum As String = "Applicationnumber"
    Const Reg_name As String = "Name"
    Const Reg_Version As String = "Version"
    Const Reg_EndDate As String = "Ablaufdatum"
    Const Reg_Schutz As String = "Schutz"
    Const REg_CalcNR As String = "NR"
    Const REg_CODE As String = "CODE"
    Const REg_LicensenR As String = "LicenseNr"
    Const Reg_Comment As String = "TORTERIOComment:"

    ''' <summary>
    ''' Chooses what the send button does; doWebregister sets it to Registration.
    ''' </summary>
    Private TypeOfMessage As messagetype

    Private Enum messagetype
        message
        Registration
    End Enum

    ''' <summary>
    ''' Semicolon-separated registration values passed in by doWebregister, used as the NR lines of
    ''' the registration text.
    ''' </summary>
    Private RegVals As String = ""
    Private CodeFileName As String = ""
    Public CodeInfo As CodeInfo = Nothing
    Public MSNum As String
    Public HDDNum As String
    Public pAppName As String
    Public AllowTestCode As Boolean

    ''' <summary>
    ''' Clearing CodeInfo makes doWebregister return Nothing when the dialog is cancelled.
    ''' </summary>
    Private Sub cmd_Cancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmd_Cancel.Click
        CodeInfo = Nothing
        Me.Close()
    End Sub

    Private Sub cmd_send_Click(eventSender As Object, eventArgs As EventArgs) Handles cmd_send.Click
        If CheckIsAllfilled() Then
            If TypeOfMessage = messagetype.message Then
            Else
                txt_company.Text = txt_company.Text.ToUpper
                ' The "Anwender:", "eMail:" and "Tel.:" prefixes match the lines that
                ' doWebregister parses when it prefills a later dialog, so the contact data
                ' round-trips through the code file.
                Dim Comments As String = "Anwender: " & txt_name.Text & ";eMail: " & txt_email.Text & ";Tel.:" & txt_tel.Text & ";Kommentar: " & txt_kommentar.Text
                CodeInfo = TORTERIO_Register(RegVals, pAppName, txt_AppID.Text, txt_version.Text, txt_company.Text, txt_name.Text, Reg_Schutz, Comments, MSNum, HDDNum, txt_Code.Text, False)
                ' The form stays open when the user has asked to retry, so the fields can be
                ' edited and sent again.
                If CodeInfo Is Nothing OrElse CodeInfo.RetryActivation = False Then Me.Close()
            End If
        Else
            MsgBox("Bitte füllen Sie die mit (*) gekennzeichneten Felder aus.", MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' This does the same work as the send button, but without the required-field check and with
    ''' Silent set to True, so no retry question is asked.
    ''' </summary>
    Public Sub ActivateSilent()
        txt_company.Text = txt_company.Text.ToUpper
        Dim Comments As String = "Anwender: " & txt_name.Text & ";eMail: " & txt_email.Text & ";Tel.:" & txt_tel.Text & ";Kommentar: " & txt_kommentar.Text
        CodeInfo = TORTERIO_Register(RegVals, pAppName, txt_AppID.Text, txt_version.Text, txt_company.Text, txt_name.Text, Reg_Schutz, Comments, MSNum, HDDNum, txt_Code.Text, True)
    End Sub
    ''' <summary>
    ''' A field that holds only whitespace counts as empty.
    ''' </summary>
    Private Function CheckIsAllfilled() As Boolean

        Dim retval As Boolean = True
        If txt_Application.Text.Trim = String.Empty Then retval = False
        If txt_company.Text.Trim = String.Empty Then retval = False
        If txt_name.Text.Trim = String.Empty Then retval = False

        Return retval
    End Function

    Private Sub F_Message_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub F_Message_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' The returned CodeInfo is whatever the form's CodeInfo field holds after registration. It is
    ''' Nothing if the dialog was cancelled.
    ''' </summary>
    Public Shared Function doWebregister(AppID As String, AppName As String, Customername As String, AppVersion As String, codeVals As String, tcodefileName As String, MS_Num As String, HDNum As String, allowTestcode As Boolean, DoSilent As Boolean) As CodeInfo
        'Aktivieren!
        Dim frm As New F_Message
        frm.txt_AppID.Text = AppID
        frm.txt_AppID.Enabled = False
        frm.txt_Application.Text = AppName & "(" & AppID & ")"
        frm.txt_Application.Enabled = False
        frm.txt_date.Text = Now.ToString("yyyy.MM.dd HH:mm")
        frm.txt_version.Text = AppVersion
        frm.txt_version.Enabled = False
        frm.RegVals = codeVals
        frm.CodeFileName = tcodefileName
        frm.TypeOfMessage = TORTERIO.RegUpdate.F_Message.messagetype.Registration
        ' The semicolon-separated values are shown one per line, for display and for the offline
        ' clipboard text.
        frm.txtCodes.Text = codeVals.Replace(";", vbCrLf)
        frm.MSNum = MS_Num
        frm.HDDNum = HDNum
        frm.pAppName = AppName
        frm.txt_company.Text = Customername
        frm.AllowTestCode = allowTestcode
        Try
            ' For C:\x\app.cod this gives C:\x\REG_app.cod, the request copy written by
            ' TORTERIO_Register.
            Dim outputFile As String = System.IO.Path.GetDirectoryName(tcodefileName) & "\REG_" & System.IO.Path.GetFileName(tcodefileName)
            Dim fileVals() As String = Nothing
            If System.IO.File.Exists(tcodefileName) Then
                fileVals = System.IO.File.ReadAllLines(tcodefileName)
            ElseIf System.IO.File.Exists(outputFile) Then
                fileVals = System.IO.File.ReadAllLines(outputFile)
            Else
                ' As a last resort, this searches the sibling folders of the code file's folder
                ' and reads the first *.TORTERIOCod found. Prefilling is best effort, since any
                ' exception here is ignored.
                Dim pDirInfo As New IO.DirectoryInfo(System.IO.Directory.GetParent(System.IO.Path.GetDirectoryName(tcodefileName)).FullName)
                If pDirInfo IsNot Nothing AndAlso pDirInfo.Exists Then
                    For Each SubDir In pDirInfo.GetDirectories
                        If SubDir IsNot Nothing Then
                            Dim CodFiles() As IO.FileInfo = SubDir.GetFiles("*.TORTERIOCod")
                            If CodFiles IsNot Nothing AndAlso CodFiles.Length > 0 Then
                                fileVals = System.IO.File.ReadAllLines(CodFiles(0).FullName)
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            If fileVals IsNot Nothing Then
                For Each String_val In fileVals
                    ' Split(":")(1) keeps only the text between the first and second colons, so
                    ' "'eMail: a@b" yields "a@b".
                    If (String_val.StartsWith("'Anwender:")) Then frm.txt_name.Text = String_val.Split("" & ":")(1).Trim
                    If String_val.StartsWith("'eMail:") Then frm.txt_email.Text = String_val.Split("" & ":")(1).Trim
                    If String_val.StartsWith("'Tel.:") Then frm.txt_tel.Text = String_val.Split("" & ":")(1).Trim
                    ' This matches the "Name: " line that TORTERIO_Register writes, which holds
                    ' the company.
                    If String_val.StartsWith("Name:") Then frm.txt_company.Text = String_val.Split("" & ":")(1).Trim
                Next
            End If
        Catch ex As Exception

        End Try
        If DoSilent = False Then
            'Normaldialog anzeigen
            frm.cmd_send.Text = "Online Aktivieren"
            frm.cmd_CopyClipboard.Text = "Offline aktivieren"
            frm.ShowDialog()
        Else
            frm.ActivateSilent()
        End If
        ' CodeInfo is read before Dispose, while the closed form still holds it.
        Dim result As CodeInfo = frm.CodeInfo
        frm.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' The code file gets a "CODE:" line, the registration text and the NR values. The returned
    ''' object carries RetryActivation = True when the user asks to try again; otherwise it is the
    ''' form's CodeInfo field.
    ''' </summary>
    Public Function TORTERIO_Register(ByVal regnumbers As String, AppName As String, ByRef Appnumber As String, ByRef Version As String, ByRef Regname As String, InfoName As String, ByRef Schutz As String, ByRef extComments As String, MS_Num As String, HDNum As String, Code As String, Silent As Boolean) As CodeInfo
        Dim newCodeinfo As New CodeInfo("", "", "")
        Try
            regnumbers = regnumbers.Trim
            ' Only one trailing semicolon is removed. For example, "A;B;" becomes "A;B".
            If regnumbers.EndsWith(";") Then regnumbers = regnumbers.Substring(0, regnumbers.Length - 1)
            ' With two parts or fewer, the company is appended as a further value, so "A;B"
            ' becomes "A;B;ACME".
            If regnumbers.Split(";").Length <= 2 Then
                regnumbers = regnumbers & ";" & Regname
            End If
            Dim aktRegstring As String = ""

            aktRegstring = aktRegstring & Reg_AppNum & ": " & Appnumber & vbCrLf
            ' This pads to four characters from the right: "2.1" becomes " 2.1", and longer
            ' versions keep only their last four characters.
            aktRegstring = aktRegstring & Reg_Version & ": " & Microsoft.VisualBasic.Right("    " & Version, 4) & vbCrLf
            aktRegstring = aktRegstring & Reg_EndDate & ": " & vbCrLf
            aktRegstring = aktRegstring & Reg_Schutz & ": " & Schutz & vbCrLf
            aktRegstring = aktRegstring & Reg_name & ": " & Regname & vbCrLf
            If Len(Trim(extComments)) > 0 Then
                Dim tmpString() As String = Split(extComments, ";")
                For i As Integer = LBound(tmpString) To UBound(tmpString)
                    ' Each comment part becomes its own line starting with an apostrophe, and
                    ' embedded line breaks get the same prefix, so every resulting line stays
                    ' marked.
                    aktRegstring = aktRegstring & "'" & Replace(tmpString(i), vbCrLf, vbCrLf & "'") & vbCrLf
                Next i
            End If
            ' The snapshot is taken before the NR lines are added, so the code file gets the
            ' header and comments plus the cleaned RegCalc lines instead of the raw NR lines.
            Dim StringtoCrypt As String = aktRegstring
            Dim RegCalc As String = ""
            If Len(Trim(regnumbers)) > 0 Then
                Dim regs() As String = Split(regnumbers, ";")
                For k As Integer = LBound(regs) To UBound(regs)
                    aktRegstring = aktRegstring & REg_CalcNR & ": " & regs(k) & vbCrLf
                    If regs(k).Contains(":") Then
                        ' Text up to the first colon is dropped: "HD: 1234" gives "NR: 1234" here,
                        ' while the REG_ copy keeps "NR: HD: 1234".
                        RegCalc = RegCalc & REg_CalcNR & ": " & regs(k).Substring(regs(k).IndexOf(":") + 1).Trim & vbCrLf
                    Else
                        RegCalc = RegCalc & REg_CalcNR & ": " & regs(k) & vbCrLf
                    End If
                Next
            End If
            ''Datei schreiben
            Dim outputFile As String = System.IO.Path.GetDirectoryName(CodeFileName) & "\REG_" & System.IO.Path.GetFileName(CodeFileName)
            Dim inputfile As String = CodeFileName
            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(inputfile)) Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(inputfile))
            Try
                ' A failed write of the REG_ copy is only logged, and activation continues.
                IO.File.WriteAllText(outputFile, aktRegstring)
            Catch ex As Exception
                TORTERIOMessaging.MessageAdd("Fehler beim schreiben der Registrierungsdatei(" & CodeFileName & ")", "F_Message-->TORTERIO_Register", TORTERIOMessaging.MsgTypes.Fehler, TORTERIOMessaging.MsgTypes.Fehler, False, Nothing)
            End Try
            ' A code whose trimmed length is not 47 is not used directly; an online code is
            ' requested instead. An empty code skips the warning.
            If Code.Trim.Length <> 47 Then
                If Code = String.Empty Then

                Else

                    MsgBox("Codeformat ungültig. Versuche korrekten Code online zu bekommen")
                End If
                Dim webregresult = Registration.Registration.TORTERIO_WebRegister(Appnumber, AppName, Version, Regname, MS_Num, HDNum, InfoName, extComments, Environment.UserName, Environment.MachineName)
                ' Index 0 of the reply holds the status, index 1 the code and index 2 the failure
                ' cause.
                If webregresult(0) = "OK" Then
                    Dim fileval As String = "CODE:" & webregresult(1) & vbCrLf
                    fileval = fileval & StringtoCrypt
                    fileval = fileval & RegCalc
                    IO.File.WriteAllText(inputfile, fileval)
                    CodeInfo = New CodeInfo(webregresult(1), "", "")
                    ' Re-reading the written file makes the stored CodeInfo reflect what the file
                    ' actually validates to.
                    CodeInfo = Registration.Registration.CheckCodeFromFile(CodeFileName)
                ElseIf webregresult(0) = "TESTCODE" AndAlso AllowTestCode = True Then
                    Dim fileval As String = "CODE:" & webregresult(1) & vbCrLf
                    fileval = fileval & StringtoCrypt
                    fileval = fileval & RegCalc
                    ' A TESTCODE marker is appended after a blank line, and it is only accepted
                    ' when AllowTestCode is set.
                    fileval = fileval & vbCrLf & "TESTCODE"
                    IO.File.WriteAllText(inputfile, fileval)
                    If Regname <> "TRIAL" AndAlso Silent = False Then
                        MsgBox(My.Resources.msgRegTestVersion)
                    End If
                Else
                    ' A retry is only offered interactively; in silent mode RetryActivation is set
                    ' to False.
                    If Silent = False AndAlso MsgBox(My.Resources.msgRegNotSuccessful.Replace("%CAUSE", webregresult(2)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        newCodeinfo.RetryActivation = True
                    Else
                        newCodeinfo.RetryActivation = False
                    End If
                End If
            Else
                Dim fileval As String = "CODE:" & Code & vbCrLf
                fileval = fileval & StringtoCrypt
                fileval = fileval & RegCalc
                IO.File.WriteAllText(inputfile, fileval)
                Dim CI As CodeInfo = Registration.Registration.CheckCodeFromFile(inputfile)
                ' The typed code is only judged after it has been written to the file, by checking
                ' that file.
                If CI.CodeOK = True Then
                    MsgBox(My.Resources.msgRegSuccessfull)
                Else
                    If Silent = False Then
                        If MsgBox(My.Resources.msgRegNotSuccessful.Replace("%CAUSE", "Code nicht OK"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            newCodeinfo.RetryActivation = True
                        Else
                            newCodeinfo.RetryActivation = False
                        End If
                    End If
                End If
            End If
            ' Without a retry, the caller receives the form's CodeInfo field.
            If Not newCodeinfo.RetryActivation Then newCodeinfo = CodeInfo
        Catch ex As Exception
            ' Any exception is logged and the method returns newCodeinfo as it stands at that
            ' point.
            TORTERIOMessaging.MessageAdd("Fehler bei der Lizenzanfrage", "F_Message-->TORTERIO_Register", ex, TORTERIOMessaging.MsgTypes.Fehler, False, Nothing)
        End Try
        Return newCodeinfo
    End Function

    Private Sub cmd_CopyClipboard_Click(sender As Object, e As EventArgs) Handles cmd_CopyClipboard.Click
        ' Line breaks in the comment become the token VBCRLF, so the comment stays on a single
        ' line in the copied text.
        Dim codeVals As String = "APPNAME: " & txt_Application.Text & vbCrLf & "APPID: " & txt_AppID.Text & vbCrLf & "APPVERS: " & txt_version.Text & vbCrLf & "USERNAME: " & txt_name.Text & vbCrLf & "EMAIL: " & txt_email.Text & vbCrLf & "TEL: " & txt_tel.Text & vbCrLf & "COMPANY: " & txt_company.Text & vbCrLf & "COMMENT: " & txt_kommentar.Text.Replace(vbCrLf, "VBCRLF") & vbCrLf & txtCodes.Text
        Clipboard.SetText(codeVals)
        MsgBox(My.Resources.msgCopyToClipboard)
    End Sub

    Private Sub cmdRequestCompanyID_Click(sender As Object, e As EventArgs) Handles cmdRequestCompanyID.Click
        Dim body As String = ""
        Dim MailTo As String = "register@vendor.example"
        body = MailTo & "?subject=" & My.Resources.eMailCompanyRequestSubject & txt_Application.Text & "(" & txt_AppID.Text & ")&body=" & My.Resources.eMailCompanyRequestBody
        ' UseShellExecute lets the mailto URI open in the system's default mail handler.
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("mailto: " & body) With {.UseShellExecute = True})
    End Sub
End Class
