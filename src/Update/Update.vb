Namespace Update
    Public Module Update
        ''' <summary>
        ''' A host sets this while it updates; the splash screen stays open meanwhile.
        ''' </summary>
        Public IsActive As Boolean = False
    End Module
End Namespace
