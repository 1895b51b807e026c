Imports DRADEVIO.Framework.Devices.Job

Namespace Job

''' <summary>
''' OpenApi のJOB実行命令として必要なパラメータ
''' </summary>
''' <remarks></remarks>
Public MustInherit Class JobWatchConditionBase

    ''' <summary>
    ''' 実行を開始するパラメータを収集するJOBId
    ''' </summary>
    ''' <remarks></remarks>
    Private id As Integer = 0


    ''' <summary>
    ''' 実行を開始するパラメータを収集するJOBId
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property JobId() As Integer
        Get
            ' Defaults to 0 until set; no range check is made on the job id.
            Return id
        End Get
        Set(ByVal value As Integer)
            id = value
        End Set
    End Property

End Class

End Namespace
