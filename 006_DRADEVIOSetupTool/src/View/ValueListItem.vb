' Pairs display text with an arbitrary value, for example as an entry in a list control.
Namespace View
Public Class ValueListItem

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Here the value is a String, but the Value property accepts any Object.
    ''' </summary>
    Public Sub New(ByVal val As String, ByVal txt As String)
        Me.txt = txt
        Me.val = val
    End Sub

    ''' <summary>
    ''' With the parameterless constructor, Text starts empty and Value starts as Nothing.
    ''' </summary>
    Private txt As String = ""
    Public Property Text() As String
        Get
            Return txt
        End Get
        Set(ByVal value As String)
            txt = value
        End Set
    End Property

    Private val As Object
    Public Property Value() As Object
        Get
            Return val
        End Get
        Set(ByVal value As Object)
            val = value
        End Set
    End Property

End Class
End Namespace
