' Pairs a display text with an index into an application list. ToString returns that text, so an
' instance added to a list or combo box is shown as its text.
Namespace Device.Applications
    ''' <summary>
    ''' 初期アプリ情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DefaultApplicationInformation

        Private text As String = ""
        ''' <summary>
        ''' Defaults to 0, the same value as the first real position, so an index that was never set
        ''' reads as the first entry.
        ''' </summary>
        Private index As Integer = 0

        Public Overrides Function ToString() As String
            Return text
        End Function

        Public Property ItemText() As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = value
            End Set
        End Property
        Public Property IndexInApplicationList() As Integer
            Get
                Return index
            End Get
            Set(ByVal value As Integer)
                index = value
            End Set
        End Property
    End Class

End Namespace
