' Runs the add-application wizard through four scenes (Template, AppInfo, Extension, Finished),
' which getScenario defines and getStage builds from the same keys. On load it reads the template
' list from Template.xml. Every stage it creates is handed the shared application, index pack,
' template list and use-template flag. When the template stage is disposed, its chosen application
' and flag are copied back, so later stages and NewApplication see that choice. The index pack and
' extension item list come from outside through their properties.
Option Strict On
Option Explicit On

Imports DRADEVIO.SetupTool.Device.Applications
Imports DRADEVIO.SetupTool.RightFax
Imports DRADEVIO.SetupTool.View.Wizard
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports System.IO
Imports System.ComponentModel
Imports ApplicationInformation = DRADEVIO.Framework.Devices.Mosel.PanelApplications.ApplicationInformation

Namespace View.Wizard.ApplicationWizard
Public Class ApplicationWizardBase
    Inherits WizardBaseForm

    'メンバ変数の定義
    Private app As ApplicationInformation
    Private templates As ApplicationList
    Private exItemList As FunctionGroupList
    ''' <summary>
    ''' Starts True here; getStage passes it to every panel, and it is replaced only when the
    ''' TemplatePanel stage is disposed.
    ''' </summary>
    Private useTemplate As Boolean = True
    Private indexPack As ApplicationIndexPack

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' 指定されたステージを破棄する
    ''' </summary>
    ''' <param name="stage">ステージ</param>
    Protected Overrides Sub disposeStage(ByVal stage As SceneStageBase)

        'テンプレート設定画面の場合、選択したテンプレート内容を保持
        If TypeOf stage Is TemplatePanel Then

            ' Only the template stage's values are read back, so the app field changes nowhere
            ' else in this class.
            app = DirectCast(stage, TemplatePanel).AddApplicationData
            useTemplate = DirectCast(stage, TemplatePanel).IsUseTemplate

        End If

        ' The panel's properties are read before it is disposed.
        stage.Dispose()
        stage = Nothing

    End Sub

    ''' <summary>
    ''' 拡張アイテムリストプロパティ
    ''' </summary>
    ''' <value>FunctionGroupList</value>
    Public Property ExtensionElementList() As FunctionGroupList
        Get
            Return exItemList
        End Get

        Set(ByVal Value As FunctionGroupList)
            exItemList = Value
        End Set
    End Property

    ''' <summary>
    ''' シナリオを取得する
    ''' </summary>
    ''' <returns>ウィザードシナリオ</returns>
    Protected Overrides Function getScenario() As Wizard.WizardScenario

        ' Resource keys are namespace-qualified, e.g. ns + "Template.Head" gives
        ' "DRADEVIO.SetupTool.View.Wizard.ApplicationWizard.Template.Head".
        Dim ns As String = Me.GetType().Namespace + "."

        ' Scenes are added in display order, and each PanelTypeKey must match a Case in getStage.
        Dim myScenario As WizardScenario = New WizardScenario()

        Dim myScene As WizardScene

        'テンプレート
        myScene = New WizardScene()

        With myScene
            .HeaderText = myResMan.GetString(ns + "Template.Head")
            .ExplanationText = myResMan.GetString(ns + "Template.Explanation")
            .NextButtonEnabled = True
            .PanelTypeKey = "Template"
            .IsInitialFocusToStage = False

        End With

        myScenario.Add(myScene)

        '名前設定
        myScene = New WizardScene()

        With myScene
            .HeaderText = myResMan.GetString(ns + "AppInfo.Head")
            .ExplanationText = myResMan.GetString(ns + "AppInfo.Explanation")
            .BackButtonEnabled = True

            .NextButtonEnabled = True
            .PanelTypeKey = "AppInfo"
            .IsInitialFocusToStage = True

        End With

        myScenario.Add(myScene)

        '拡張アイテム
        myScene = New WizardScene()

        With myScene
            .HeaderText = myResMan.GetString(ns + "Extension.Head")
            .ExplanationText = myResMan.GetString(ns + "Extension.Explanation")
            .BackButtonEnabled = True
            .NextButtonEnabled = True
            .PanelTypeKey = "Extension"
            .IsInitialFocusToStage = False

        End With

        myScenario.Add(myScene)

        '設定終了画面
        myScene = New WizardScene()

        With myScene
            .HeaderText = myResMan.GetString(ns + "Finished.Head")
            .ExplanationText = myResMan.GetString(ns + "Finished.Explanation")
            ' The closing scene turns off Back and Cancel, leaving only Next, whose caption comes
            ' from the Finished.NextButton resource.
            .BackButtonEnabled = False
            .NextButtonEnabled = True
            .NextButtonText = myResMan.GetString(ns + "Finished.NextButton")
            .PanelTypeKey = "Finished"
            .IsInitialFocusToStage = False
            .CancelButtonEnabled = False
        End With

        myScenario.Add(myScene)

        Return myScenario

    End Function

    ''' <summary>
    ''' 指定されたキーのステージを返す
    ''' </summary>
    ''' <param name="key">キー</param>
    ''' <returns>ステージ</returns>
    Protected Overrides Function getStage(ByVal key As String, ByVal myWizardref As Boolean) As SceneStageBase

        ' The key must be one of the four PanelTypeKey values from getScenario, otherwise panel
        ' stays Nothing when the With block uses it.
        Dim panel As AppWizardPanelBase = Nothing

        Select Case key
            Case "Template"
                panel = New TemplatePanel()

            Case "AppInfo"
                panel = New ApplicationInfoPanel()
                ' Only the AppInfo panel receives the server list, and only the Extension panel
                ' receives the extension item list.
                panel.ServerList = myServerList

            Case "Extension"
                panel = New ExtensionPanel()
                DirectCast(panel, ExtensionPanel).ExtensionElementList = exItemList

            Case "Finished"
                panel = New ApplicationEndPanel()

        End Select

        ' Every panel, whatever its key, gets the same shared state, so a value captured from the
        ' template stage flows into all stages built after it.
        With panel
            .ResourceManager = myResMan
            .AddApplicationData = app
            .TargetIndexPack = indexPack
            .IsUseTemplate = useTemplate
            .TemplateList = templates
        End With

        Return panel

    End Function


    ''' <summary>
    ''' Nothing until a TemplatePanel stage has been disposed, after which it is that panel's
    ''' application.
    ''' </summary>
    Public ReadOnly Property NewApplication() As ApplicationInformation
        Get
            Return app
        End Get

    End Property

    ''' <summary>
    ''' テンプレートリスト生成
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' Loaded before MyBase.OnLoad runs, so templates is already set when the base load logic
        ' proceeds.
        Dim template As TemplateHolder = CType(XmlSerializeUtility.Load(Path.Combine(SystemDataDirectory, "Template.xml"), GetType(TemplateHolder)), TemplateHolder)
        templates = template.TemplateData

        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' ヘルプを表示する
    ''' </summary>
    Protected Overrides Sub clickLinkHelp()
        showHelp(HelpProvider1)
    End Sub

    ''' <summary>
    ''' indexパックプロパティ
    ''' </summary>
    ''' <value>フォルダIndexリスト</value>
    Public Property TargetIndexPack() As ApplicationIndexPack
        Get
            ' Not read by this class except to forward it to each panel in getStage.
            Return indexPack
        End Get
        Set(ByVal Value As ApplicationIndexPack)
            indexPack = value
        End Set
    End Property

End Class
End Namespace
