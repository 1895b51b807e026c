' Lets the user add, edit and delete server entries shown in a list view, keeping the inherited
' myServerList, the rows and the saved file in step. Each change goes to the in-memory list first,
' then saveServerList writes the whole list to ServerFilePath, then setListView rebuilds every row
' from the list, so row index i matches list index i. Add and edit open a ServerSettingView as a
' modal dialog, and delete asks for confirmation. An Application.Idle handler enables edit and
' delete from the current selection, and isUpdata records whether anything was saved so closing
' reports OK or Cancel.
Namespace View.Server
''' <summary>
''' サーバーリスト画面モジュール
''' </summary>
''' <remarks>サーバーリストの操作を行うモジュールです</remarks>
Public Class ServerListView
    Inherits ServerListViewBase

#Region " フィールド "
    '   リソースは全てServerListViewBaseに移動

    Private isUpdata As Boolean = False

#End Region '<-- フィールド

    ''' <summary>初期化処理</summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で、初期化を追加 

    End Sub

#Region "イベント"
    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    Private Sub ServerListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'リストビュー設定
        Me.setListViewColumnResource(lvwServerList_No)
        ' Each row's Tag holds the server at the same position in myServerList, which the edit and
        ' delete paths rely on when they index the list by row index.
        Me.setListView()

        If lvwServerList_No.Items.Count > 0 Then
            lvwServerList_No.Items(0).Selected = True
        End If

        ' After loading, the button and menu states are recomputed from the selection whenever the
        ' application goes idle.
        AddHandler Application.Idle, AddressOf Me.myIdle
    End Sub


    ''' <summary>
    ''' サーバー追加処理
    ''' </summary>
    Private Sub btnAdd_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_AcsD.Click
        ' The row count taken before the dialog shows whether a server was added; a cancelled
        ' dialog leaves the counts equal and the selection alone.
        Dim itmCount As Integer = Me.lvwServerList_No.Items.Count
        Dim itmLastcount As Integer = 0
        '   サーバー設定画面呼び出し(追加)
        Me.showServerSettingView(False)
        itmLastcount = Me.lvwServerList_No.Items.Count
        If itmCount <> itmLastcount Then
            ' A new server is appended to the list, so after the rebuild it is the last row.
            lvwServerList_No.Items(lvwServerList_No.Items.Count - 1).Selected = True
        End If
    End Sub
    Private Sub btnClose_Acs_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
        ' Reports OK to the caller if at least one add, edit or delete was saved while this dialog
        ' was open; setting DialogResult closes the modal form.
        If Me.isUpdata = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    ''' <summary>
    ''' サーバー削除処理
    ''' </summary>
    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        '   サーバー削除
        Me.deleteServerData()
    End Sub

    ''' <summary>
    ''' サーバー編集処理
    ''' </summary>
    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
        '   サーバー設定画面呼び出し(編集)
        Me.editServerData()
    End Sub

    ''' <summary>
    ''' ContextMenu内「追加」クリック処理
    ''' </summary>
    Private Sub ctmAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmAdd.Click
        '   サーバー設定画面呼び出し(追加)
        Me.showServerSettingView(False)
        ' Unlike the button path, this selects the last row whenever any rows exist, even if the
        ' dialog was cancelled.
        If lvwServerList_No.Items.Count > 0 Then
            lvwServerList_No.Items(lvwServerList_No.Items.Count - 1).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' ContextMenu内「削除」クリック処理
    ''' </summary>
    Private Sub ctmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmDelete.Click
        '   サーバー設定削除
        Me.deleteServerData()
    End Sub

    ''' <summary>
    ''' ContextMenu内「編集」クリック処理
    ''' </summary>
    Private Sub ctmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
        '   サーバー設定画面呼び出し(編集)
        Me.editServerData()
    End Sub

    ''' <summary>
    ''' ContextMenu呼び出し時処理
    ''' </summary>
    Private Sub ctmServer_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmServer.Popup
        '   項目選択中処理実行
        Me.myIdle(Me, e)

    End Sub
#End Region

#Region "サーバデータ編集処理"
    ''' <summary>
    ''' サーバー削除
    ''' </summary>
    Private Sub deleteServerFromMyList()

        ' Only a Yes answer deletes anything; any other answer leaves the list, file and rows
        ' untouched.
        If Me.ShowQuestionMessage("Question.Delete", "") = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer = 0

            ' Removes from the highest selected index down so earlier removals don't shift later
            ' ones: with rows 1 and 3 selected, 3 goes first, then 1. The rows are not rebuilt
            ' until after the loop, so SelectedIndices still matches the list's original
            ' positions.
            For i = Me.lvwServerList_No.SelectedItems.Count - 1 To 0 Step -1
                '(2007/09/19)サーバー削除時、削除対象をサーバリストから削除
                Me.myServerList.RemoveAt(Me.lvwServerList_No.SelectedIndices(i))
            Next

            ''リストを書き込む(パスワードは暗号化して)
            Me.saveServerList()

            '一覧再取得
            Me.setListView()

            Me.isUpdata = True
        End If
    End Sub


#End Region

#Region "サーバー設定画面呼び出し処理"
    ''' <summary>
    ''' サーバーデータ削除
    ''' </summary>
    Private Sub deleteServerData()
        '(2007/09/19)サーバー削除時、サーバーリストから該当項目を削除する様に変更
        Me.deleteServerFromMyList()
        ' Runs whether or not the deletion was confirmed.
        If Me.lvwServerList_No.Items.Count > 0 Then
            Me.lvwServerList_No.Items(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' サーバー設定画面呼び出し(編集)
    ''' </summary>
    Private Sub editServerData()
        ' Needs at least one selected row, and myIdle enables edit only when exactly one is
        ' selected. The index is kept because setListView rebuilds the rows and drops the
        ' selection.
        Dim targetIndex As Integer = lvwServerList_No.SelectedIndices(0)
        '(2007/09/19)サーバー編集(項目式で作成しているため)
        Me.showServerSettingView(True)
        ' Editing replaces a list slot in place, so the row count is unchanged and the saved index
        ' is still valid.
        lvwServerList_No.Items(targetIndex).Selected = True
    End Sub


#End Region

#Region "private"
    ''' <summary>
    ''' 項目選択中処理: edit needs exactly one selected row, delete at least one.
    ''' </summary>
    Private Sub myIdle(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Also called from the context menu's Popup, so its items reflect the selection when the
        ' menu opens.
        Dim count As Integer = Me.lvwServerList_No.SelectedItems.Count
        Me.btnEdit_AcsD.Enabled = (count = 1)
        Me.ctmEdit.Enabled = (count = 1)
        Me.btnDelete_Acs.Enabled = (count > 0)
        Me.ctmDelete.Enabled = (count > 0)
    End Sub

    ''' <summary>
    ''' リストに保存
    ''' </summary>
    Private Sub saveServerList()
        '----------------------------------------------
        'エンコーディング用一時リストを転送
        '----------------------------------------------
        Me.encodingServerPassword(Me.myServerList)

        Try
            ''リストを書き込む
            DRADEVIO.Framework.Utilities.XmlSerializeUtility.Save(Me.ServerFilePath, Me.myServerList)
        Finally
            '----------------------------------------------
            'デコーディング用一時リストを転送
            '----------------------------------------------
            Me.decodingServerPassword(Me.myServerList)
        End Try
    End Sub

    ''' <summary>
    ''' サーバー設定画面呼び出し
    ''' </summary>
    ''' <param name="isEdit">true or false  編集中フラグ</param>
    Private Sub showServerSettingView(ByVal isEdit As Boolean)
        Dim ssv As New ServerSettingView
        Dim targetIndex As Integer = 0
        With ssv
            .ResourceManager = Me.myResMan
            .ServerList = Me.myServerList
            .IsEditSetting = isEdit
        End With
        If isEdit = True Then
            'RFサーバーのコピーをセットする
            ssv.TargetServer = CType((Me.lvwServerList_No.SelectedItems(0).Tag), DRADEVIO.Framework.Devices.Mosel.PanelApplications.FtpServerSetting).Clone
            targetIndex = Me.lvwServerList_No.SelectedIndices(0)
        End If


        Try
            If ssv.ShowDialog(Me) = DialogResult.OK Then
                'TargetServerから情報を取得し、サーバーリストを更新する
                Dim server As DRADEVIO.Framework.Devices.Mosel.PanelApplications.FtpServerSetting = ssv.TargetServer

                If isEdit Then
                    ' Overwrites the slot at the index captured before the dialog opened.
                    Me.myServerList.Item(targetIndex) = server
                Else
                    'リストに追加
                    Me.myServerList.Add(server)
                End If

                'リストに保存
                Me.saveServerList()

                '一覧再取得
                Me.setListView()
                Me.isUpdata = True
            End If
        Finally
            ' A form shown with ShowDialog isn't disposed when it closes, so it is disposed here
            ' even if saving or refreshing throws.
            ssv.Dispose()
            ssv = Nothing
        End Try
    End Sub

#End Region


End Class
End Namespace
