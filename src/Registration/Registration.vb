Namespace Registration

    Public Module Registration

        ''' <summary>
        ''' The date and time format of the error report.
        ''' </summary>
        Public Const DateFormat As String = "yyyy.MM.dd HH:mm:ss"

        ''' <summary>
        ''' Asks the registration service. Returns its array (0 status, 1 code, 2 cause), or
        ''' {"ERROR", "", cause} when the call fails.
        ''' </summary>
        Public Function TORTERIO_WebRegister(Appnumber As String, AppName As String, Version As String, Regname As String, MS_Num As String, HDNum As String, InfoName As String, extComments As String, UserName As String, MachineName As String) As String()
            Try
                Dim otherInfos As String = "AppName: " & AppName & ";Comments: " & extComments & ";UserName: " & UserName & ";MachineName: " & MachineName
                Return New WebRegister_online.Reg().RegisterProduct(Appnumber, Version, Regname, MS_Num, HDNum, InfoName, otherInfos)
            Catch ex As Exception
                Return New String() {"ERROR", "", ex.Message}
            End Try
        End Function

        ''' <summary>
        ''' Reads the code file written by F_Message.TORTERIO_Register and checks its code against
        ''' its NR values. A missing or unreadable file, or a code that does not decode to the
        ''' file's application number, gives a CodeInfo whose CodeOK is False.
        ''' </summary>
        Public Function CheckCodeFromFile(CodeFileName As String) As CodeInfo
            Dim result As New CodeInfo()
            Try
                Dim lines() As String = IO.File.ReadAllLines(CodeFileName)
                Dim code As String = ""
                Dim appNr As String = ""
                Dim nrs As New List(Of String)
                For Each line As String In lines
                    If line.StartsWith("CODE:") Then code = line.Substring(5).Trim
                    If line.StartsWith("Applicationnumber:") Then appNr = line.Substring(18).Trim
                    If line.StartsWith("NR:") Then nrs.Add(line.Substring(3).Trim)
                Next
                Dim ci As CodeInfo = New CodeGen().ReadCode(code, String.Join(";", nrs))
                If ci.AppNr IsNot Nothing AndAlso appNr <> "" AndAlso ci.AppNr.Trim = appNr Then result = ci
                result.isTestCode = lines.Length > 0 AndAlso lines(lines.Length - 1).Trim = "TESTCODE"
            Catch ex As Exception
            End Try
            Return result
        End Function

    End Module
End Namespace
