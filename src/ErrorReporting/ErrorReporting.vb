' Builds an error report from an exception and from the current application and machine state,
' zips it in the temp folder and uploads it with an HTTP PUT. SendErrorMessage serializes a
' MSGClasses.Message to XML, optionally adds a screenshot from GetScreenshot, and zips the files.
' It then asks the user through F_SendErrReport when ShowForm is set. All temp files are written
' before the user is asked, so they exist even when the user declines, and the Finally block
' removes them either way.
Imports System.IO

Namespace ErrorReporting

	Public Module ErrorReporting

        Public Sub SendErrorMessage(Optional ByVal ShowForm As Boolean = False, Optional ByVal ex As Exception = Nothing,
                                Optional ByVal Customername As String = "", Optional ByVal Assembly As System.Reflection.Assembly = Nothing,
                                Optional ByVal ApplicationName As String = "", Optional ByVal SendScreenshot As Boolean = True)
			Dim ainfo As New MSGClasses.AppInfo(Customername, ApplicationName)
			Dim einfo As New MSGClasses.EventInfo(ex)
			Dim sinfo As New MSGClasses.Systeminfo
			Dim msginfo As New MSGClasses.Message(ainfo, einfo, sinfo)
			Dim msginfoPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.IO.Path.GetTempFileName + ".xml")
			Dim screenshotPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.IO.Path.GetTempFileName + ".jpg")
			Dim ZipPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, System.IO.Path.GetTempFileName + ".zip")
			Using x As New System.IO.FileStream(msginfoPath, System.IO.FileMode.Create)
				Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(MSGClasses.Message), "Message")
				xs.Serialize(x, msginfo)
			End Using

            If SendScreenshot Then
				' The screenshot is taken before the dialog below opens, so it shows the screen as
				' it was when the report was built.
				Using bmp As System.Drawing.Bitmap = GetScreenshot()
					bmp.Save(screenshotPath, System.Drawing.Imaging.ImageFormat.Jpeg)
				End Using
			End If

			Using zip As New Ionic.Zip.ZipFile(ZipPath)
				zip.AddFile(msginfoPath, "")
				If SendScreenshot Then zip.AddFile(screenshotPath, "")

				zip.FlattenFoldersOnExtract = True
				zip.Save(ZipPath)
			End Using

			' The server-side name is the assembly name, an underscore and the local time to the
			' second, so two reports within the same second get the same name.
			Dim FTPFileName As String = ainfo.name & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".zip"

			Dim wclient As New Net.WebClient

			Dim DoSend As Boolean = True
			If ShowForm Then
				DoSend = F_SendErrReport.Ask4Send(ex, msginfo)
			End If

            Try
                If DoSend Then
                    wclient.UseDefaultCredentials = False
                    wclient.Credentials = New System.Net.NetworkCredential(My.Settings.as_UploadUser, My.Settings.as_UploadPwd)
                    ' The file name is appended straight to the URL setting, so that setting must
                    ' already end with a path separator.
                    wclient.UploadFile(My.Settings.as_UploadUrl & FTPFileName, "PUT", ZipPath)
                End If
            Finally
                ' Deletes the three files and the empty files GetTempFileName made, their paths without the extension,
                ' also when the upload fails.
                For Each tmpPath As String In {msginfoPath, screenshotPath, ZipPath}
                    System.IO.File.Delete(tmpPath)
                    System.IO.File.Delete(System.IO.Path.ChangeExtension(tmpPath, Nothing))
                Next
            End Try
        End Sub

		''' <summary>
		''' Captures the whole virtual screen, spanning all monitors, into a new bitmap that the
		''' caller must dispose. VirtualScreen.Left and Top are negative when a monitor lies left of
		''' or above the primary one, so the copy starts there and lands at the bitmap's origin.
		''' </summary>
		Private Function GetScreenshot() As Bitmap
			Dim bmp As New Bitmap(SystemInformation.VirtualScreen.Width, SystemInformation.VirtualScreen.Height)
			Dim myGraphics As Graphics = Graphics.FromImage(bmp)
			myGraphics.CopyFromScreen(SystemInformation.VirtualScreen.Left, SystemInformation.VirtualScreen.Top, Nothing, Nothing, bmp.Size)
			myGraphics.Dispose()
			Return bmp
		End Function

    End Module
End Namespace
