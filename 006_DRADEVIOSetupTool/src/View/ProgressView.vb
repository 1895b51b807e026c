' Declares an empty View class with no members of its own.
Namespace View
Public Class ProgressView

End Class
End Namespace
