''' <summary>
''' Splash form that, when clicked, opens InfoLink through the shell if a link has been set.
''' </summary>
Public Class FSplash
    
    Public InfoLink As String = ""
    
    Private Sub FSplash_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub FSplash_Click(sender As Object, e As EventArgs) Handles Me.Click
        If InfoLink <> String.Empty Then
            Process.Start(InfoLink)
        End If
    End Sub
End Class
