Namespace LinkBuilder
Public Class badlink

End Class
End Namespace
