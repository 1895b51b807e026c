' Event data naming which setup tool view is requested; RequestedView stays ViewNone until it is
' set.
Namespace View
Public Class SetupToolChangeViewRequestEventArgs

    Private view As SetupToolTypes = SetupToolTypes.ViewNone

    Public Property RequestedView() As SetupToolTypes
        Get
            Return Me.view
        End Get
        Set(ByVal value As SetupToolTypes)
            Me.view = value
        End Set
    End Property

End Class
End Namespace
