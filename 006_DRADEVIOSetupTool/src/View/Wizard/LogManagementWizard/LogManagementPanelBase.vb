' Base class for the log management wizard pages. It gives them helpers over the shared folder
' list and the device list that the wizard assigns to each page.
Namespace View.Wizard.LogManagementWizard
Public Class LogManagementPanelBase
    Inherits SceneStageBase

    Public Sub New()
        InitializeComponent()
    End Sub

    '' 接続されているFTPサーバーのインデックスリストを生成するルーチン
    Protected Sub createConnectedServerIndexList(ByVal connectedIndexList As ArrayList)
        Dim i As Integer = 0
        ' Walks every folder, selected or not, and appends each server index not yet present;
        ' entries already in the caller's list are kept. For folder indices 0, 1, 0, an empty list
        ' ends as 0, 1.
        For i = 0 To Me.myFolderList.Count - 1
            If Not (connectedIndexList.Contains(Me.myFolderList(i).ServerIndex)) Then
                connectedIndexList.Add(Me.myFolderList(i).ServerIndex)
            End If
        Next

    End Sub

    ''' <summary>選択されたフォルダデータの抽出ルーチン</summary>
    Protected Function createSelectedLogList() As DeviceFolderList

        '' DeviceFolderListへのカウンタースタート
        Dim i As Integer = 0

        Dim list As New DeviceFolderList

        For i = 0 To Me.myFolderList.Count - 1
            If Me.myFolderList(i).IsSelected Then
                ' Adds the same DeviceFolderData objects, not copies, so changes made through the
                ' returned list show up in the shared folder list.
                list.Add(Me.myFolderList(i))
            End If
        Next

        Return list

    End Function

    ''' <summary>
    ''' 選択されたフォルダ名に該当するデバイス情報を取得
    ''' </summary>
    Protected Function getDeviceInformationInSetupTool(ByVal folderName As String) As DRADEVIO.SetupTool.Device.DeviceId

        Dim i As Integer = 0
        '' 選択されたフォルダーの中でSRFT管理下にあり、かつ、ログ管理対象となっているものが登録されているか
        For i = 0 To Me.myDevList.Count - 1
            '' SRFT管理下にログ管理対象デバイスが存在したら
            If Me.myDevList.Item(i).IpAddress.Equals(folderName) Then
                '' デバイス情報を戻す
                Return Me.myDevList.Item(i)
            End If
        Next

        ' Returned when no device has an IP address equal to the folder name; otherwise the first
        ' match is returned.
        Return New SetupTool.Device.DeviceId

    End Function

    '' 文字列の長さを１低減するルーチン
    Protected Function processStringLength(ByVal str As String) As String
        Dim len As Int32 = str.Length
        Dim str2 As String = ""
        ' Drops the last character, so "abc" becomes "ab"; an empty string makes Remove throw
        ' ArgumentOutOfRangeException.
        str2 = str.Remove(str.Length - 1, 1)
        Return str2
    End Function


End Class
End Namespace
