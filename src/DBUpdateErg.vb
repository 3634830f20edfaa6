Option Explicit On

''' <summary>
''' Collects the outcome of a database update run: the files, SQL statements, versions and folders
''' it processed, plus an overall success flag and exception.
''' </summary>
Public Class DBUpdateErg
    Public processedFiles As New System.Collections.Specialized.StringCollection
    Public processedSQLs As New System.Collections.Specialized.StringCollection
    Public processedVersions As New List(Of Version)
    Public processedFolders As New System.Collections.Specialized.StringCollection

    Public successful As Boolean = True
    Public Ex As Exception = Nothing

    ''' <summary>
    ''' Folds a sub-result into this one. Failure is sticky: once any merged result failed,
    ''' successful stays False, and Ex keeps the first exception recorded. Entries are appended in
    ''' merge order and duplicates are kept.
    ''' </summary>
    Sub addErg(erg As DBUpdateErg)
        If Not erg.successful Then
            successful = erg.successful
            If Ex Is Nothing Then Ex = erg.Ex
        End If

        If erg.processedFiles IsNot Nothing AndAlso erg.processedFiles.Count > 0 Then
            For Each pf As String In erg.processedFiles
                processedFiles.Add(pf)
            Next
        End If
        If erg.processedSQLs IsNot Nothing AndAlso erg.processedSQLs.Count > 0 Then
            For Each pf As String In erg.processedSQLs
                processedSQLs.Add(pf)
            Next
        End If
        ' processedVersions is a generic List, so AddRange suffices here.
        If erg.processedVersions IsNot Nothing Then processedVersions.AddRange(erg.processedVersions)
        If erg.processedFolders IsNot Nothing AndAlso erg.processedFolders.Count > 0 Then
            For Each pf As String In erg.processedFolders
                processedFolders.Add(pf)
            Next
        End If
    End Sub

End Class
