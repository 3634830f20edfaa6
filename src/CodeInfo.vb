''' <summary>
''' Splits a decoded code string into its fields: the last 8 characters become EndDat, the 4 before
''' them Version, and the rest AppNr. An empty string only sets EndDat to "0". For example, "AB0001"
''' followed by "20301231" gives AppNr "AB" and Version "0001".
''' </summary>
Public Class CodeInfo
    Public EndDat As String
    Public Comment As String
    Public LicenseNR As String
    Public AppNr As String
    Public Version As String
    Public Customername As String
    Public AnwenderName As String
    Public RetryActivation As Boolean
    Public isTestCode As Boolean

    Sub New(codestr As String, tLicenseNR As String, tComment As String)
        If codestr = "" Then
            EndDat = CStr(0)
        Else
            EndDat = Right(codestr, 8)
            Version = Mid(codestr, Len(codestr) - 8 - 4 + 1, 4)
            AppNr = Left(codestr, Len(codestr) - 8 - 4)
            LicenseNR = tLicenseNR
            Comment = tComment
        End If
    End Sub

    Public Sub New()
        EndDat = "19000101"
    End Sub

    Public ReadOnly Property CodeOK As Boolean
        Get
            ' Val turns both yyyyMMdd strings into comparable numbers, so a code counts as OK only
            ' while its end date is strictly after today.
            Return Val(EndDat) > Val(Now.ToString("yyyyMMdd"))
        End Get
    End Property
End Class
