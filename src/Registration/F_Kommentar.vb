Namespace Registration
    ''' <summary>
    ''' Empty; a distinct type from the TORTERIO.RegUpdate dialog of the same name.
    ''' </summary>
    Public Class F_Kommentar

    End Class
End Namespace
