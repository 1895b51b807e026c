Namespace PanelLink

''' <summary>
''' Panel Link 情報の基底クラス
''' </summary>
Public Class PanelLinkInformationBase

#Region "メンバー変数"

    ''' <summary>
    ''' Starts at 0, and the setter stores any value without a range check.
    ''' </summary>
    Private port As Integer = 0

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Panel Link に使うポート番号を取得/設定します。
    ''' </summary>
    Public Property ListenPort() As Integer
        Get
            Return port
        End Get
        Set(ByVal value As Integer)
            port = value
        End Set
    End Property

#End Region

End Class

End Namespace
