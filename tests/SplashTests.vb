''' <summary>
''' Checks that the splash screen shows the application name, number, version and message, and that
''' it closes only after Update.IsActive is cleared. With the flag set, the splash must stay visible
''' through 5 s of message handling, and once cleared it must be disposed within 3 s. The Finally
''' clears the shared flag even if an assertion fails.
''' </summary>
Public Class SplashTests

    <Fact>
    Public Sub ShowSplash_ShowsTexts_StaysDuringUpdate_ThenCloses()
        Update.Update.IsActive = True
        Try
            SplashScreen.ShowSplash("App", "4711", "1.0", "Registriert für FIRMA")
            Dim splash As FSplash = Application.OpenForms.OfType(Of FSplash)().Single()
            Assert.Equal(FormBorderStyle.None, splash.FormBorderStyle)
            Assert.Equal("App (4711)" & vbCrLf & "Version 1.0", splash.Controls("lbl_TXT1").Text)
            Assert.Equal("Registriert für FIRMA", splash.Controls("lbl_TXT2").Text)
            WaitUntil(Function() False, 5)
            Assert.True(splash.Visible)
            Update.Update.IsActive = False
            WaitUntil(Function() splash.IsDisposed, 3)
            Assert.True(splash.IsDisposed)
        Finally
            Update.Update.IsActive = False
        End Try
    End Sub

End Class
