Imports DRADEVIO.Framework.Utilities

Namespace View.Server
''' <summary>
''' サーバーリスト画面モジュール
''' </summary>
''' <remarks>サーバーリストの操作を行うモジュールです</remarks>
Public Class ServerListViewBase
    Inherits BaseForm

#Region " フィールド "


    'ListView1のアイテムソート用コンパレータ
    Private sorter As ListViewItemComparer

#End Region

#Region " 生成 "
    ''' <summary>初期化処理</summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で、初期化を追加 
        AddHandler Me.Load, AddressOf Me.ServerListViewBase_Load
        ' These handlers are added in the base constructor, so the base Load handler runs before
        ' the derived form's Load handler.
        AddHandler Me.lklHelp_Acs.LinkClicked, AddressOf Me.lklHelp_Acs_LinkClicked
    End Sub
#End Region

#Region " イベント "
    Private Sub ServerListViewBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' 画面表示位置を決める
        Me.showDialogPosition()
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub
#End Region

    ''' <summary>
    ''' サーバーリストを一覧に表示する: one row per server in list order (number, name), the
    ''' server in the row's Tag.
    ''' </summary>
    Protected Sub setListView()
        Dim item As ListViewItem
        Me.lvwServerList_No.Items.Clear()
        For i As Integer = 0 To Me.myServerList.Count - 1
            item = New ListViewItem((i + 1).ToString(), 0)
            item.SubItems.Add(Me.myServerList(i).ServerName)
            item.Tag = Me.myServerList(i)
            Me.lvwServerList_No.Items.Add(item)
        Next
    End Sub


End Class
End Namespace
