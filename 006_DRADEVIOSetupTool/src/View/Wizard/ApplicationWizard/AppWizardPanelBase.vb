' Base class for the application-wizard panels. It holds the application being built, the template
' list, the index pack and the use-template flag, and the owning wizard assigns all four through
' the public properties each time it creates a panel. Derived panels read and change these shared
' values. They can also call the two factory helpers to start a new application with default scan
' settings and a default set of notifications.
Option Strict On
Option Explicit On

Imports DRADEVIO.Framework.Devices.ScanSetting
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared


Namespace View.Wizard.ApplicationWizard
Public Class AppWizardPanelBase
    Inherits SceneStageBase

    'メンバ変数の定義
    Protected app As ApplicationInformation
    Protected templates As ApplicationList
    Protected indexPack As ApplicationIndexPack
    ''' <summary>
    ''' Defaults to False here, but every panel built by ApplicationWizardBase.getStage is given the
    ''' wizard's value, which starts as True.
    ''' </summary>
    Protected useTemplate As Boolean = False

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The wizard reads this back from a TemplatePanel when that stage is disposed, so the template
    ''' panel's value is the one later panels receive.
    ''' </summary>
    Public Property AddApplicationData() As ApplicationInformation
        Get
            Return app
        End Get
        Set(ByVal Value As ApplicationInformation)
            app = Value

        End Set
    End Property

    ''' <summary>
    ''' スキャン設定新規作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function createNewScanData() As FaxSetupInformation

        ' Each call returns a new object, set to TIFF output at fine resolution with both settings
        ' switched on.
        Dim newScanData As New FaxSetupInformation

        With newScanData
            .FileFormatEnabled = True
            .FileFormat = FileFormatTypes.tiff
            .ResolutionEnabled = True
            .Resolution = FaxSetupResolutionTypes.fine

        End With

        Return newScanData

    End Function

    ''' <summary>
    ''' 通知設定新規作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function createNewNotifyList() As NotificationInformationList

        ' The list is filled in a fixed order: print, then email, then file. Only the print entry
        ' is configured; the email and file entries keep whatever their constructors set.
        Dim newNotifyList As New NotificationInformationList

        '　RightFax
        Dim printNotification As New PrintNotification

        With printNotification
            .Enabled = True
            .UsePort = True
            .Parameter = "9100"
        End With

        With newNotifyList
            .Add(printNotification)
            .Add(New EmailNotification)
            .Add(New FileNotification)
        End With

        Return newNotifyList

    End Function

    Public Property IsUseTemplate As Boolean
        Get
            Return useTemplate
        End Get
        Set(value As Boolean)
            useTemplate = value
        End Set
    End Property

    Public Property TargetIndexPack() As ApplicationIndexPack
        Get
            Return indexPack
        End Get
        Set(valu As ApplicationIndexPack)
            indexPack = valu
        End Set
    End Property

    ''' <summary>
    ''' テンプレートリストプロパティ設定
    ''' </summary>
    ''' <value>テンプレートリスト</value>
    Public Property TemplateList() As ApplicationList
        Get
            Return templates
        End Get
        Set(valu As ApplicationList)
            templates = valu
        End Set
    End Property
End Class
End Namespace
