' Drives the phonebook wizard through four pages in a fixed order: address selection,
' confirmation, destination and finish, each built from its panel type key. The form carries the
' phonebook data from page to page. When a selection or confirmation panel is disposed, its
' AddressListData is copied into sifList. Each selection, confirmation or destination panel
' created afterwards is handed that same object, so checks made on one page are seen on the next.
' The device list set through TargetDeviceList goes only to the destination panel.
Namespace View.Wizard.PhoneBookWizard

    Public Class PhoneBookWizardBase
        Inherits WizardBaseForm

        ''' <summary>
        ''' Read when the destination panel is created, so TargetDeviceList must be set before the
        ''' wizard reaches that page.
        ''' </summary>
        Private devList As Device.DeviceIdList
        ''' <summary>
        ''' Phonebook data shared by the pages; Nothing until the first selection or confirmation
        ''' panel is disposed, so the first selection panel receives Nothing.
        ''' </summary>
        Private sifList As RightFaxLibrary.Sif.SifCollection

        Public Sub New()
            MyBase.New()

            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
        End Sub

#Region "スーパークラス(WizardBaseForm)のオーバーライドメソッド群です"
        ''' <summary>ヘルプリンク: the wizard's help topic.</summary>
        Protected Overrides Sub clickLinkHelp()
            Me.showHelp(Me.HelpProvider1)
        End Sub

        '-------------------------------------------------------------------------
        ' 機能 : ステージを破棄します。
        ' 引数 : ARG1 - stage : ステージ情報
        ' 戻値 : なし
        ' 機能説明 :
        '   アドレス一覧を扱うステージの場合は、アドレス一覧データを保持してから
        '   ステージを破棄します。
        ' 備考 :
        '-------------------------------------------------------------------------
        Protected Overrides Sub disposeStage(ByVal stage As SceneStageBase)
            ' Only these two panel types are read back; the destination panel's data is not
            ' stored.
            If TypeOf stage Is SelectAddressPanel Or TypeOf stage Is ConfirmAddressPanel Then
                sifList = stage.AddressListData
            End If
            ' The data is taken before Dispose, so nothing is read from a disposed panel.
            stage.Dispose()
            stage = Nothing
        End Sub

        '-------------------------------------------------------------------------
        ' 機能 : シナリオ情報を取得します。
        ' 引数 : なし
        ' 戻値 : WizardScenario : シナリオ情報
        ' 機能説明 :
        '   ウィザードシナリオインスタンスを生成し、シナリオのシーン情報を
        '   必要なプロパティもセットし、返します。
        ' 備考 :
        '-------------------------------------------------------------------------
        Protected Overrides Function getScenario() As WizardScenario
            'リソース文字列にアクセスするためのキー
            Dim h As String = Me.GetType.Namespace & "."
            'シナリオを生成する。
            Dim sc As New WizardScenario
            'シーン1
            Dim sn As WizardScene

            'シーン1を生成する。
            sn = New WizardScene
            'シーン1のプロパティを設定する。
            With sn
                ' Resource keys are the form's namespace, a dot, then the scene key, e.g.
                ' DRADEVIO.SetupTool.View.Wizard.PhoneBookWizard.SelectAddress.Head.
                .HeaderText = myResMan.GetString(h & "SelectAddress.Head")
                .ExplanationText = myResMan.GetString(h & "SelectAddress.Explanation")
                .NextButtonEnabled = True
                .PanelTypeKey = "SelectAddress"
                .IsInitialFocusToStage = False
            End With
            'シーン1をシナリオに追加する。
            sc.Add(sn)
            'シーン2
            sn = New WizardScene
            ' The confirmation page is the only one that allows going back, here to address
            ' selection.
            With sn
                .HeaderText = myResMan.GetString(h & "Confirm.Head")
                .ExplanationText = myResMan.GetString(h & "Confirm.Explanation")
                .NextButtonEnabled = True
                .BackButtonEnabled = True
                .PanelTypeKey = "Confirm"
                .IsInitialFocusToStage = False
            End With
            'シーン2をシナリオに追加する。
            sc.Add(sn)
            'シーン3
            sn = New WizardScene
            ' No IsInitialFocusToStage is set here, so this page keeps the scene's default focus,
            ' unlike the other three.
            With sn
                .HeaderText = myResMan.GetString(h & "Destination.Head")
                .ExplanationText = myResMan.GetString(h & "Destination.Explanation")
                .NextButtonEnabled = False
                .BackButtonEnabled = False
                .PanelTypeKey = "Destination"
            End With
            'シーン3をシナリオに追加する。
            sc.Add(sn)
            'シーン4
            sn = New WizardScene
            With sn
                .HeaderText = myResMan.GetString(h & "Finished.Head")
                .ExplanationText = myResMan.GetString(h & "Finished.Explanation")
                ' The finish page gets its own Next caption and disables Back and Cancel, so that
                ' button is the only way out.
                .NextButtonText = myResMan.GetString(h & "Finished.NextButton")
                .NextButtonEnabled = True
                .BackButtonEnabled = False
                .CancelButtonEnabled = False
                .IsInitialFocusToStage = False
                .PanelTypeKey = "Finished"
            End With
            'シーン4をシナリオに追加する。
            sc.Add(sn)

            'シナリオ情報を返す。
            Return sc

        End Function

        '-------------------------------------------------------------------------
        ' 機能 : 現在のステージ情報を取得します。
        ' 引数 : ARG1 - key           : ステージキー
        '		 ARG2 - myWizardref   : ウィザードを起動するかどうか
        ' 戻値 : SceneStageBase : ステージ情報
        ' 機能説明 :
        '   ウィザードステージインスタンスをキーに基づき生成し
        '   必要なプロパティもセットし、返します。
        ' 備考 :
        '-------------------------------------------------------------------------
        Protected Overrides Function getStage( _
                ByVal key As String, _
                ByVal myWizardref As Boolean) As SceneStageBase
            'ステージ
            Dim stage As SceneStageBase = Nothing

            ' key is expected to be one of the four PanelTypeKey values from getScenario. Each
            ' panel gets only the shared data it uses: the server list for selection, the device
            ' list for destination.
            Select Case key
                Case "SelectAddress"
                    stage = New SelectAddressPanel
                    stage.ServerList = myServerList
                    stage.AddressListData = sifList

                Case "Confirm"
                    stage = New ConfirmAddressPanel
                    stage.AddressListData = sifList

                Case "Destination"
                    stage = New SelectDestination
                    stage.TargetDeviceList = devList
                    stage.AddressListData = sifList

                Case "Finished"
                    ' The finish panel receives only the flag for starting the wizard and no
                    ' phonebook data.
                    stage = New EndWizardPanel(myWizardref)

            End Select

            'リソースマネージャを設定する。
            stage.ResourceManager = myResMan

            'ステージを返す。
            Return stage

        End Function
#End Region

        ''' <summary>
        ''' Stored only; it takes effect when the destination panel is next created.
        ''' </summary>
        Public Property TargetDeviceList() As Device.DeviceIdList
            Set(ByVal Value As Device.DeviceIdList)
                devList = Value
            End Set
            Get
                Return devList
            End Get
        End Property
    End Class

End Namespace
