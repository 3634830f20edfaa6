Imports System.IO

Public Class Fernwartung
    ''' <summary>
    ''' Returns True only if the file exists after the call. An existing file is never downloaded
    ''' again. Any exception before the final check leaves the result False.
    ''' </summary>
    Public Shared Function DownloadFernwartung(path As String, Optional fileName As String = "fvw_kV3.exe", Optional downloadPath As String = "https://download.vendor.example/download/fvw_kV3.b64") As Boolean
        Dim bRet As Boolean = False

        Try


            Dim fileName_full As String = System.IO.Path.Combine(path, fileName)
            If Not File.Exists(fileName_full) Then
                ' overWrite is True, but this branch runs only when the target is absent anyway.
                Fernwartung.DownlaodBase64File(downloadPath, fileName_full, True)
            End If

            bRet = File.Exists(fileName_full)

        Catch ex As Exception

        End Try

        Return bRet
    End Function

    Public Shared Sub StartFernwartung(Optional folder As String = "", Optional fileName As String = "fvw_kV3.exe")

        Try

            If folder = "" Then
                ' The default folder sits under the current user's profile directory.
                folder = System.IO.Path.Combine(Environment.GetEnvironmentVariable("UserProfile"), "Beispiel Technik\Fernwartung\")
            End If

            Dim fileName_full As String = System.IO.Path.Combine(folder, fileName)

            ' The download result is ignored; whether the file exists afterwards decides the
            ' launch.
            Fernwartung.DownloadFernwartung(folder, fileName)

            If File.Exists(fileName_full) Then
                Process.Start(fileName_full)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Public Shared Function DownlaodBase64File(from As String, fileTo As String, Optional overWrite As Boolean = False) As Boolean
        Dim bRet As Boolean = False



        Try
            ' Or evaluates both operands; an existing target is replaced only when overWrite is
            ' set.
            If Not File.Exists(fileTo) Or overWrite Then

                ' The download lands in a temporary .b64 file beside the target, which is decoded
                ' and then deleted.
                Dim fnTmp As String = fileTo & ".b64"
                ' Delete failures are ignored, so a locked old file only surfaces later at the
                ' write.
                Try
                    File.Delete(fnTmp)
                    File.Delete(fileTo)
                Catch ex As Exception

                End Try

                My.Computer.Network.DownloadFile(from, fnTmp)
                If File.Exists(fnTmp) Then
                    Dim fileContent As String = System.IO.File.ReadAllText(fnTmp)
                    Dim bytes As Byte() = FromBase64(fileContent)
                    IO.File.WriteAllBytes(fileTo, bytes)
                    File.Delete(fnTmp)
                End If
            End If
            bRet = File.Exists(fileTo)
        Catch ex As Exception


        End Try


        Return bRet
    End Function

    ''' <summary>
    ''' Invalid Base64 throws a FormatException, which the caller's Catch swallows.
    ''' </summary>
    Public Shared Function FromBase64(ByVal base64 As String) As Byte()
        Return Convert.FromBase64String(base64)
    End Function

End Class
