' Stand-in for TORTERIOMessaging of the maker's TORTERIOTools library, which can't be had here.
' It holds only what TORTERIO.RegUpdate calls and writes each message to the error output.
Public Class TORTERIOMessaging

    Public Enum MsgTypes
        Fehler
    End Enum

    Public Shared Sub MessageAdd(text As String, source As String, type As MsgTypes, displayType As MsgTypes, show As Boolean, owner As Object)
        Console.Error.WriteLine(type.ToString & ": " & text & " (" & source & ")")
    End Sub

    Public Shared Sub MessageAdd(text As String, source As String, ex As Exception, displayType As MsgTypes, show As Boolean, owner As Object)
        Console.Error.WriteLine(displayType.ToString & ": " & text & " (" & source & ")" & Environment.NewLine & ex.ToString)
    End Sub

End Class
