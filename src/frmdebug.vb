''' <summary>
''' Declares frmdebug with an empty body; it adds no members or behavior here.
''' </summary>
Public Class frmdebug

End Class
