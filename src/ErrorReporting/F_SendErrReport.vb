' Modal dialog that shows the error message and lets the user choose whether the report is sent.
' Ask4Send opens it and returns that choice. Only the send button sets DoSend to True, so closing
' the window any other way counts as declining. Button1 copies the whole serialized report to the
' clipboard.
Namespace ErrorReporting
    Public Class F_SendErrReport
        Dim DoSend As Boolean = False
        Dim msg As MSGClasses.Message

        Public Shared Function Ask4Send(ByVal err As Exception, ByVal tmsg As MSGClasses.Message) As Boolean
            Using ES As New F_SendErrReport()

                If err IsNot Nothing Then
                    ES.lbl_ErrorDetail.Text = err.Message
                Else
                    ' Without an exception there is no detail text, so the checkbox that reveals
                    ' it is hidden.
                    ES.chk_ShowDetail.Visible = False
                End If

                ES.msg = tmsg
                ' ShowDialog blocks until a button handler or the user closes the form, and DoSend
                ' is read before Using disposes the form.
                ES.ShowDialog()

                Return ES.DoSend
            End Using
        End Function

        Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            Dim msgText As String = ""
            Try
                Dim x As New System.IO.MemoryStream
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(MSGClasses.Message), "Message")
                xs.Serialize(x, msg)
                ' Serializing leaves the stream positioned at its end, so it is rewound to let the
                ' reader see the XML.
                x.Position = 0
                Dim r As New System.IO.StreamReader(x)
                msgText = r.ReadToEnd
                My.Computer.Clipboard.SetText(msgText)
            Catch ex As Exception
                ' Shows the serialization error and copies it to the clipboard together with the
                ' stored exception text. If that also fails, the message box shows whatever XML
                ' text had been read, which may be empty.
                Try
                    MsgBox("Fehler beim Auswerten der Fehlerinformationen! Der Feher wurde in die Zwischenablage kopiert." & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "Fehler...")
                    Dim errTxt As String = ex.ToString
                    errTxt = errTxt & vbCrLf & vbCrLf & msg.pEventInfo.exceptionStr
                    My.Computer.Clipboard.SetText(errTxt)
                Catch
                    MsgBox(msgText, MsgBoxStyle.Exclamation, "Fehler...")
                End Try
            End Try
        End Sub

        Private Sub cmd_DoNotSend_Click(sender As Object, e As EventArgs) Handles cmd_DoNotSend.Click
            DoSend = False
            Me.Close()
        End Sub

        Private Sub cmd_SendReport_Click(sender As Object, e As EventArgs) Handles cmd_SendReport.Click
            DoSend = True
            Me.Close()
        End Sub

        Private Sub chk_ShowDetail_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ShowDetail.CheckedChanged
            Me.lbl_ErrorDetail.Visible = chk_ShowDetail.Checked
        End Sub
    End Class
End Namespace
