' Wizard form for log management that defines four scenes in order: device selection,
' confirmation, file and finished. It builds the page for each scene key and hands that page the
' server list, the folder list and the target device list. When the device selection or
' confirmation page is disposed, its folder list is read back and passed to the next page built.
' That is how the user's ticks carry from page to page.
Imports DRADEVIO.SetupTool.Device

Namespace View.Wizard.LogManagementWizard
Public Class LogManagementWizardBase
    Inherits WizardBaseForm

    Private devList As DeviceIdList
    Private folders As DeviceFolderList

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property TargetDeviceList() As DeviceIdList
        Get
            Return Me.devList
        End Get
        Set(ByVal Value As DeviceIdList)
            Me.devList = Value
        End Set
    End Property

    ''' <summary>ヘルプリンク: the wizard's help topic.</summary>
    Protected Overrides Sub clickLinkHelp()
        Me.showHelp(Me.HelpProvider1)
    End Sub

    ''' <summary>破棄する時の処理
    ''' </summary>
    Protected Overrides Sub disposeStage(ByVal stage As SceneStageBase)
        '' 03/04/17 つじつま合わせ
        If TypeOf stage Is SelectDevicePanel Or TypeOf stage Is ConfirmDevicePanel Then
            ' Keeps the folder list of the page being left so getStage can hand it to the next
            ' page; other page types leave the stored list unchanged.
            Me.folders = stage.FolderListData
        End If

        stage.Dispose()
        stage = Nothing
    End Sub

    ''' <summary>
    ''' シナリオを獲得
    ''' </summary>
    Protected Overrides Function getScenario() As WizardScenario

        ' Uses the runtime type's namespace, e.g.
        ' "DRADEVIO.SetupTool.View.Wizard.LogManagementWizard.DeviceSelect.Head"; a subclass in
        ' another namespace looks up other keys.
        Dim reskey As String = Me.GetType.Namespace & "."
        Dim stage As WizardScenario = New WizardScenario

        Dim scene0 As New WizardScene
        With scene0
            .HeaderText = myResMan.GetString(reskey & "DeviceSelect.Head")
            .ExplanationText = myResMan.GetString(reskey & "DeviceSelect.Explanation")

            .NextButtonEnabled = True
            ' The PanelTypeKey values must match the Case labels in getStage, which builds the
            ' page for each scene.
            .PanelTypeKey = "DeviceSelect"
            .IsInitialFocusToStage = False
        End With
        stage.Add(scene0)

        Dim scene1 As New WizardScene
        With scene1
            .HeaderText = myResMan.GetString(reskey & "Confirm.Head")
            .ExplanationText = myResMan.GetString(reskey & "Confirm.Explanation")

            .NextButtonEnabled = True
            .BackButtonEnabled = True
            .PanelTypeKey = "Confirm"
            .IsInitialFocusToStage = False
        End With
        stage.Add(scene1)

        Dim scene2 As New WizardScene
        With scene2
            .HeaderText = myResMan.GetString(reskey & "File.Head")
            .ExplanationText = myResMan.GetString(reskey & "File.Explanation")

            ' Next and Back both start disabled on this scene, and IsInitialFocusToStage is left
            ' at its default.
            .NextButtonEnabled = False
            .BackButtonEnabled = False
            .PanelTypeKey = "File"
        End With
        stage.Add(scene2)

        Dim scene3 As New WizardScene
        With scene3
            .HeaderText = myResMan.GetString(reskey & "Finished.Head")
            .ExplanationText = myResMan.GetString(reskey & "Finished.Explanation")

            .NextButtonText = myResMan.GetString(reskey & "Finished.NextButton")
            .NextButtonEnabled = True
            .BackButtonEnabled = False
            .PanelTypeKey = "Finished"
            .IsInitialFocusToStage = False
            ' The last scene disables Back and Cancel and takes its Next button label from
            ' resources.
            .CancelButtonEnabled = False
        End With
        stage.Add(scene3)

        Return stage

    End Function

    Protected Overrides Function getStage(ByVal key As String, ByVal myWizardref As Boolean) As SceneStageBase

        Dim result As LogManagementPanelBase = Nothing

        Select Case key
            Case "DeviceSelect"
                result = New SelectDevicePanel
                result.ServerList = Me.myServerList
                ' Before any page has been disposed, this field is still Nothing.
                result.FolderListData = Me.folders
                result.TargetDeviceList = Me.devList

            Case "Confirm"
                result = New ConfirmDevicePanel
                result.ServerList = Me.myServerList
                result.FolderListData = Me.folders
                result.TargetDeviceList = Me.devList

            Case "File"
                result = New SelectFilePanel
                result.ServerList = Me.myServerList
                ' The file page gets no target device list, and the finished page below gets none
                ' of the lists.
                result.FolderListData = Me.folders

            Case "Finished"
                result = New EndManagementPanel

        End Select

        ' A key outside the four cases leaves result as Nothing, and this line then throws
        ' NullReferenceException.
        result.ResourceManager = Me.myResMan

        Return result

    End Function

End Class
End Namespace
