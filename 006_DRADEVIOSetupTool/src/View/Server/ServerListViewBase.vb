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


End Class
End Namespace
