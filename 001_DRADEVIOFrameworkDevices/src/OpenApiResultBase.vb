''' <summary>
''' OpenApiの実行の結果を表すオブジェクト
''' </summary>
''' <remarks></remarks>
Public MustInherit Class OpenApiResultBase
    ''' <summary>
    ''' OpenApiの実行の結果を表す．捕捉情報は，派生クラスにて取得する.
    ''' </summary>
    ''' <remarks></remarks>
    Private ret As Boolean = False

    ''' <summary>
    ''' OpenApiの実行の結果を表す．捕捉情報は，派生クラスにて取得する.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Result() As Boolean
        Get
            ' Defaults to False, so a result never set reads as failure; details come from derived
            ' classes.
            Return ret
        End Get
        Set(ByVal value As Boolean)
            ret = value
        End Set
    End Property
End Class
