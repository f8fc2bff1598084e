' TEMPORARY compile placeholders (not to be committed in the end): each is replaced by its real code.
Module Web_update
    Sub Main()
    End Sub
End Module
Module Web_Update_AtLoad
    Sub Main()
    End Sub
End Module
