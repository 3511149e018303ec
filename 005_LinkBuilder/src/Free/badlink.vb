' Declares the badlink class in the Free namespace, with no members here.
Namespace Free
Public Class badlink

End Class
End Namespace
