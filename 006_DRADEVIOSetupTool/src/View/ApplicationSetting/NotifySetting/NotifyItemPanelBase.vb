Imports DRADEVIO.Common.Windows.Forms
Imports DRADEVIO.Framework.Core
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Address
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.SetupTool.Model


Namespace View.ApplicationSetting.NotifySetting

    ''' <summary>
    ''' Base for the notification setting panels. It holds the shared notification list and supplies
    ''' helpers for finding an entry, showing and reading the timing radio buttons, and marking
    ''' validation results.
    ''' </summary>
    Public Class NotifyItemPanelBase
        Inherits SettingPanelBase

        'アプリケーション情報を保持する基本データ
        Protected myNotifyList As NotificationInformationList


        Public Property NotifySettingData() As NotificationInformationList
            Get
                ' Every read runs setEditNotifyData first, so overriding panels write their edits
                ' into the list before the caller gets it. Reading before setting passes Nothing.
                setEditNotifyData(myNotifyList)
                Return myNotifyList
            End Get
            Set(ByVal Value As NotificationInformationList)
                '自身の領域にコピーする
                myNotifyList = Value
            End Set
        End Property

        ''' <summary>
        ''' Does nothing here, so a panel that does not override it returns the list unchanged.
        ''' </summary>
        Protected Overridable Sub setEditNotifyData(ByVal notify As NotificationInformationList)
            'ReadOnlyﾊﾟﾈﾙからの場合ここで更新する
        End Sub

        ''' <summary>
        ''' 一覧の中の指定された種類（クラス名）の通知のインデックス。無い場合は0
        ''' </summary>
        Protected Function getNotifyIndex(ByVal typeName As String) As Integer
            ' Starting at 0 means a missing type and a match at the first entry both return 0. The
            ' loop never stops early, so the last match wins: for types [A, B, A], looking up A
            ' gives 2.
            Dim index As Integer = 0
            For i As Integer = 0 To myNotifyList.Count - 1
                If myNotifyList(i).GetType().Name.Equals(typeName) Then
                    index = i
                End If
            Next
            Return index
        End Function

        ''' <summary>
        ''' 通知のタイミングをラジオボタンに表示する
        ''' </summary>
        Protected Sub showTiming(ByVal timing As NotificationTimings, ByVal rdoSuccess As RadioButton, _
                                 ByVal rdoAlways As RadioButton, ByVal rdoError As RadioButton)
            ' Any timing other than Successful or Always, including ErrorOnly, checks rdoError.
            ' This mirrors the fallback in getTiming.
            Select Case timing
                Case NotificationTimings.Successful
                    rdoSuccess.Checked = True
                Case NotificationTimings.Always
                    rdoAlways.Checked = True
                Case Else
                    rdoError.Checked = True
            End Select
        End Sub

        ''' <summary>
        ''' ラジオボタンで選ばれた通知のタイミング
        ''' </summary>
        Protected Function getTiming(ByVal rdoSuccess As RadioButton, ByVal rdoAlways As RadioButton) As NotificationTimings
            ' No error radio button is passed in because ErrorOnly is the result whenever neither
            ' of the other two is checked.
            If rdoSuccess.Checked Then
                Return NotificationTimings.Successful
            ElseIf rdoAlways.Checked Then
                Return NotificationTimings.Always
            End If
            Return NotificationTimings.ErrorOnly
        End Function

        ''' <summary>
        ''' 入力検査の結果を通知のデータ状態に反映する
        ''' </summary>
        Protected Sub setNotifyDataStatus(ByVal notify As FileNotification, ByVal hasError As Boolean)
            ' A passing check only clears the invalid state, setting it to crean. Any other status
            ' is left unchanged, so a valid entry keeps whatever state it already had.
            If hasError Then
                notify.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid
            ElseIf notify.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid Then
                notify.DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.crean
            End If
        End Sub


        Public Sub New()
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

    End Class
End Namespace
