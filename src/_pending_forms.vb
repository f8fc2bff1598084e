' TEMPORARY compile placeholders (not to be committed in the end): each is replaced by its real code.
Public Class frm_adduser
    Inherits Form
    Friend TabControl1 As New TabControl
End Class
Public Class table_new
    Inherits Form
End Class
Public Class About
    Inherits Form
End Class
Public Class frmHello
    Inherits Form
End Class
