' A plain holder for three panel indices used when the wizard works out how far to step back. All
' three start at 0, and it has no logic of its own: callers compute any difference between them.
Imports System.Windows.Forms

Namespace View.Wizard.ApplicationWizard
''' <summary>
''' アプリケーションのPanelIndexを何Panel戻すか決定するクラス
''' </summary>
''' <remarks></remarks>
Public Class ApplicationIndexPack

    Public Sub New()

    End Sub
    ''' <summary>アプリケーションのIndex</summary>
    ''' <remarks></remarks>
    Private a_Index As Int32 = 0
    ''' <summary>
    ''' Any Int32, including negative values, is accepted; nothing checks it against the other two
    ''' indices.
    ''' </summary>
    Public Property ApplicationIndex() As Int32
        Get
            Return a_Index
        End Get
        Set(ByVal Value As Int32)
            a_Index = Value
        End Set
    End Property

    ''' <summary>アプリケーションの現在のIndex</summary>
    ''' <remarks></remarks>
    Private n_Index As Int32 = 0
    ''' <summary>
    ''' Kept separately from ApplicationIndex, so a caller can compare the current position with the
    ''' application's index.
    ''' </summary>
    Public Property NowIndex() As Int32
        Get
            Return n_Index
        End Get
        Set(ByVal Value As Int32)
            n_Index = Value
        End Set
    End Property

    ''' <summary>アプリケーションの登録予定のIndex</summary>
    ''' <remarks></remarks>
    Private i_Index As Int32 = 0
    ''' <summary>
    ''' Defaults to 0 like the others, so a caller that never sets it reads the first position.
    ''' </summary>
    Public Property InitIndex() As Int32
        Get
            Return i_Index
        End Get
        Set(ByVal Value As Int32)
            i_Index = Value
        End Set
    End Property

End Class
End Namespace
