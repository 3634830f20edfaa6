' Shows a splash form with the application name, id, version and optional registration text, and
' closes it after about three seconds using a one-second timer. The timer keeps ticking past that
' while Update.Update.IsActive is true, and it stops once the form closes. GetWebClient returns a
' WebClient that uses the system default proxy with the current user's credentials.
Imports System.Runtime.InteropServices
Imports System.Net

Public Module SplashScreen

	Private timShowSplash As Timer
	Private tShowTime As Integer
	Private tSplashForm As FSplash

	Private Structure RECT
		Dim left As Integer
		Dim top As Integer
		Dim right As Integer
		Dim bottom As Integer
	End Structure
	<DllImport("user32.dll", SetLastError:=True)>
	Private Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
	End Function

	Function GetWebClient() As WebClient
		Dim tWebClient As New WebClient()
		tWebClient.Proxy = WebRequest.DefaultWebProxy()
		tWebClient.Proxy.Credentials = CredentialCache.DefaultCredentials
		Return tWebClient
	End Function
	Public Sub ShowSplash(ByVal AppName As String, ByVal AppID As String, ByVal AppVer As String, Optional ByVal Registertext As String = "")
		Try
			tSplashForm = New FSplash
			tSplashForm.lbl_TXT1.Text = AppName & " (" & AppID & ")" & vbCrLf & "Version " & AppVer
			tSplashForm.lbl_TXT2.Text = Registertext
			tSplashForm.Show()
			tShowTime = 3
			timShowSplash = New Timer With {.Interval = 1000}
			AddHandler timShowSplash.Tick, Sub() SplashTimer()
			AddHandler tSplashForm.FormClosed, Sub() timShowSplash.Stop()
			timShowSplash.Start()
		Catch ex As Exception
			If tSplashForm IsNot Nothing Then
				tSplashForm.Close()
			End If
		End Try
	End Sub

	Public Sub SplashTimer()
		' tShowTime starts at 3, so the third tick brings it to 0; from then on each tick closes
		' the form as soon as no update is active.
		tShowTime = tShowTime - 1
		tSplashForm.BringToFront()
		If tShowTime <= 0 AndAlso Not Update.Update.IsActive Then
			tSplashForm.Close()
		End If
	End Sub

End Module
