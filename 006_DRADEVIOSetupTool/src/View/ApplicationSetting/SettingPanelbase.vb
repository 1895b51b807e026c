' Base panel that the application-setting editors build on: it holds the application data pack,
' the node being edited, the application list and the initial button name and default index, and
' it offers protected helpers to derived panels. The node's FunctionGroupType is mapped by
' setItemIndex to a slot number, which selects both the SetupItem in the first screen and its
' entry in ExtensionElementList. showItemCommon fills the shared controls from an item, and
' setItemCommon writes them back and validates them against Define.xml rules. setItemDataStatus
' turns that result into the item's DataStatus and raises DateStateChanged so listeners can update
' the tree. FunctionNodeInfo and ApplicationDataPack must be assigned before any of these helpers
' run.
Imports DRADEVIO.SetupTool.Device.Applications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting
Public Class SettingPanelBase
    Inherits SwitchableViewBase

    ''' <summary>アプリケーションデータ</summary>
    Protected myAppPck As ApplicationDataPack
    ''' <summary>機能詳細設定項目情報</summary>
    Protected myItemInf As SetupItemTypeBase
    ''' <summary>機能情報の操作対象Node情報</summary>
    Protected myNodeInfo As NodeInformation
    ''' <summary>アプリケーション一覧</summary>
    Protected appList As Framework.Devices.Mosel.PanelApplications.ApplicationList

    ''' <summary>機能初期化時のデフォルトアプリケーション名を格納する変数</summary>
    Protected initDevButtonName As String
    ''' <summary>機能初期化時のアプリケーションDefault値を格納する変数</summary>
    Protected initDevDefaultIdx As Integer

    'アプリケーションが追加された場合に発生するイベント
    Public Event AddedApplication(ByVal sender As Object, ByVal e As System.EventArgs)
    'アプリケーション一覧から項目がクリアされた場合に発生するイベント
    Public Event ClearedApplication(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Carries the parent application index, node type and new data status. Derived panels raise it
    ''' through raiseDataStateChanged, which fills these values from myNodeInfo.
    ''' </summary>
    Public Event DateStateChanged(ByVal sender As Object, ByVal e As DateStateChangedEventArgs)
    Public Event EditApplicationName(ByVal sender As Object, ByVal e As EditApplicationNameEventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property ApplicationDataPack() As ApplicationDataPack
        Get
            '画面の内容を格納
            setEditAppData()
            ' setEditAppData runs before the return, so every read first pulls the current screen
            ' contents into myAppPck.
            Return myAppPck
        End Get
        Set(ByVal value As ApplicationDataPack)
            ' Only stores the reference and does not refresh the controls; a derived panel must
            ' redisplay the data itself.
            myAppPck = value
        End Set
    End Property

    Public Property ApplicationList() As Framework.Devices.Mosel.PanelApplications.ApplicationList
        Get
            Return appList
        End Get
        Set(ByVal value As Framework.Devices.Mosel.PanelApplications.ApplicationList)
            appList = value
        End Set
    End Property
    Public Property FunctionNodeInfo() As NodeInformation
        Get
            Return myNodeInfo
        End Get
        Set(ByVal value As NodeInformation)
            myNodeInfo = value
        End Set
    End Property

    Public Property InitDeviceButtonName() As String
        Get
            Return initDevButtonName
        End Get
        Set(ByVal value As String)
            initDevButtonName = value
        End Set
    End Property
    Public Property InitDeviceDefaultIndex() As Integer
        Get
            Return initDevDefaultIdx
        End Get
        Set(ByVal value As Integer)
            initDevDefaultIdx = value
        End Set
    End Property

    'AddedApplicationイベントを発生させる
    Protected Sub raiseAddedApplicationEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent AddedApplication(sender, e)
    End Sub

    'ClearedApplicationイベントを発生させる
    Protected Sub raiseClearedApplicationEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ClearedApplication(sender, e)
    End Sub

    ''' <summary>
    ''' DateStateChangedイベント発生メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub raiseDateStateChangedEvent(ByVal sender As Object, ByVal e As DateStateChangedEventArgs)
        RaiseEvent DateStateChanged(sender, e)
    End Sub

    ''' <summary>
    ''' EditApplicationNameイベント発生メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub raiseEditApplicationNameEvent(ByVal sender As Object, ByVal e As EditApplicationNameEventArgs)
        RaiseEvent EditApplicationName(sender, e)
    End Sub

    ''' <summary>
    ''' Empty here. Derived panels override it to copy control values into myAppPck, and it runs on
    ''' every read of ApplicationDataPack.
    ''' </summary>
    Public Overridable Sub setEditAppData()

    End Sub

    ''' <summary>
    ''' Define.xml の文字列入力規則を取得する（キーは「名前空間.パネル名.コントロール名」）
    ''' </summary>
    Protected Function getStringValidation(ByVal ctrl As Control) As Validation.StringTypeValidation
        ' The lookup key is the panel's full path plus the control name. For example, if
        ' getClassFullPath() returns "X.Panel" and the control is txtMessage, the key is
        ' "X.Panel.txtMessage", so renaming a control changes which rule it gets.
        Return SetupToolShared.DefineList.GetStringTypeValidation(getClassFullPath() & "." & ctrl.Name)
    End Function

    ''' <summary>
    ''' Define.xml の数値入力規則を取得する
    ''' </summary>
    Protected Function getNumberValidation(ByVal ctrl As Control) As Validation.NumberTypeValidation
        ' Uses the same key scheme as getStringValidation, but reads the numeric rule table.
        Return SetupToolShared.DefineList.GetNumberTypeValidation(getClassFullPath() & "." & ctrl.Name)
    End Function

    ''' <summary>
    ''' 編集中ノードのデータ状態の変更を通知する
    ''' </summary>
    Protected Sub raiseDataStateChanged(ByVal state As DataStateTypes)
        ' myNodeInfo must already be set through FunctionNodeInfo. The index and node type come
        ' from it, so the event always describes the node being edited.
        Dim args As New DateStateChangedEventArgs
        With args
            .AppIndex = myNodeInfo.ParentApplicationIndex
            .TargetNodeType = myNodeInfo.NodeType
            .DataStatus = state
        End With
        raiseDateStateChangedEvent(Me, args)
    End Sub

    ''' <summary>
    ''' 編集中の拡張アイテム
    ''' </summary>
    Protected Function getEditItem() As SetupItem
        ' Assumes PanelFirstScreen is a SetupChildScreen. The slot comes from setItemIndex; for
        ' example, a NameItem node reads Items(1).
        Return CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen).Items(setItemIndex(myNodeInfo.NodeType))
    End Function

    ''' <summary>
    ''' 拡張アイテム編集パネル共通：有効、アイテム名、ボタン名、ボタン種類、メッセージを表示する
    ''' </summary>
    Protected Sub showItemCommon(ByVal item As SetupItem, ByVal chkEnable As CheckBox, ByVal txtItemName As TextBox, _
                                 ByVal txtButtonName As TextBox, ByVal cmbButtonKind As ComboBox, ByVal txtMessage As TextBox)
        ' The list is cleared before it is refilled, so calling this again does not duplicate the
        ' button kinds.
        cmbButtonKind.Items.Clear()
        For Each kind As ValueListItem In DRADEVIO.SetupTool.Device.DeviceSetting.creatInstance(myResMan).getButtonShowType()
            cmbButtonKind.Items.Add(kind.Text)
        Next
        ' OperationType is used directly as a list position. It is applied only when it is in
        ' range; for example, a value of 3 with three entries leaves the previous selection in
        ' place.
        If CInt(item.OperationType) < cmbButtonKind.Items.Count Then
            cmbButtonKind.SelectedIndex = CInt(item.OperationType)
        End If
        chkEnable.Checked = item.Enabled
        ' The item name is taken from ExtensionElementList at the same slot as the item, not from
        ' the item itself.
        txtItemName.Text = ExtensionElementList(setItemIndex(myNodeInfo.NodeType)).ElementName
        txtButtonName.Text = item.Text
        txtMessage.Text = item.Value.Message
    End Sub

    ''' <summary>
    ''' 拡張アイテム編集パネル共通の項目を確定する。有効なアイテムは Define.xml の規則で調べる
    ''' </summary>
    ''' <returns>True: 規則に反する入力がある</returns>
    Protected Function setItemCommon(ByVal item As SetupItem, ByVal chkEnable As CheckBox, _
                                     ByVal txtButtonName As TextBox, ByVal cmbButtonKind As ComboBox, ByVal txtMessage As TextBox) As Boolean
        ' All fields are written back before validation, so input that fails the rules is still
        ' kept in the item.
        item.Enabled = chkEnable.Checked
        item.Text = txtButtonName.Text
        ' When nothing is selected (SelectedIndex -1), the item's existing OperationType is kept.
        If cmbButtonKind.SelectedIndex >= 0 Then
            item.OperationType = CType(cmbButtonKind.SelectedIndex, SetupItemOperationType)
        End If
        item.Value.Message = txtMessage.Text
        ' A disabled item is not validated and always reports no error.
        If Not item.Enabled Then
            Return False
        End If
        ' OrElse stops at the first failure, so the message is checked only when the button name
        ' passes.
        Return myOwner.HasStringTypeError(txtButtonName, getStringValidation(txtButtonName), True) _
            OrElse myOwner.HasStringTypeError(txtMessage, getStringValidation(txtMessage), True)
    End Function

    ''' <summary>
    ''' 入力検査の結果をアイテム（またはサーバ設定）のデータ状態に反映し、ツリーへ通知する
    ''' </summary>
    Protected Sub setItemDataStatus(ByVal item As Object, ByVal hasError As Boolean)
        ' item is late-bound and needs only a DataStatus member, which lets the same routine serve
        ' items and server settings.
        If hasError Then
            item.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid
            raiseDataStateChanged(DataStateTypes.ErrorDataExist)
        ElseIf item.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid Then
            item.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.crean
            raiseDataStateChanged(DataStateTypes.NoUpdateData)
        End If
    End Sub

    ''' <summary>
    ''' Index取得
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function setItemIndex(ByVal itemType As FunctionGroupType) As Integer
        ' The numbers are positions in both the first screen's Items and ExtensionElementList. Any
        ' type not listed reaches End Function and returns Integer's default of 0, which is the
        ' same slot as IdItem.
        Select Case itemType
            Case FunctionGroupType.IdItem
                Return 0
            Case FunctionGroupType.NameItem
                Return 1
            Case FunctionGroupType.GeneralFaxNumItem
                Return 2
            Case FunctionGroupType.GeneralVoiceNumItem
                Return 3
            Case FunctionGroupType.PersonalFaxNumItem
                Return 4
            Case FunctionGroupType.PersonalVoiceNumItem
                Return 5
            Case FunctionGroupType.PasswordItem
                Return 6
            Case FunctionGroupType.AuthenticationItem
                Return 7
            Case FunctionGroupType.DeliveryItem
                Return 8
            Case FunctionGroupType.SubjectItem
                Return 9
            Case FunctionGroupType.DelaySendItem
                Return 10
            Case FunctionGroupType.BillingCode1Item
                Return 11
            Case FunctionGroupType.BillingCode2Item
                Return 12
            Case FunctionGroupType.CoverSheetItem
                Return 13
            Case FunctionGroupType.DocumentPasswordItem
                Return 14
            Case FunctionGroupType.HoldForPreviewItem
                Return 15
            Case FunctionGroupType.TimeoutDateTime
                Return 16
        End Select
    End Function

End Class
End Namespace
