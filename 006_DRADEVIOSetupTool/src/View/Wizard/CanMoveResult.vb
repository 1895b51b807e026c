' Carries a stage's answer to a wizard move request: a flag that permits or refuses the move and,
' when the move is refused, an error message id.
Namespace View.Wizard

    ''' <summary>
    ''' stageの移動に対して、どのような返答をするか。
    ''' </summary>
    Public Class CanMoveResult
        ''' <summary>
        ''' Defaults to True, so a new result permits the move until a stage sets it otherwise.
        ''' </summary>
        Private canNext As Boolean = True
        Private id As String = ""

        '''<summary>stage移動を許可するか。許可するならtrueを、不許可ならfalseを設定する。</summary>
        Public Property CanMoveNext() As Boolean
            Get
                Return Me.canNext
            End Get
            Set(ByVal value As Boolean)
                Me.canNext = value
            End Set
        End Property

        '''<summary>移動に失敗した場合、その理由をエラーメッセージに書き込む（移動を許可する場合はNothing)</summary>
        Public Property ErrorMessageId() As String
            Get
                Return Me.id
            End Get
            Set(ByVal value As String)
                Me.id = value
            End Set
        End Property

    End Class

End Namespace
