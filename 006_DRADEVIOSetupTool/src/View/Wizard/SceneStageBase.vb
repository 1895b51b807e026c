' Base for wizard scene panels. The wizard passes in shared lists (phonebook entries, target
' devices, log folders) through the properties. WizardRaf is a flag a scene clears to report a
' failed step. The default CanMoveNext always allows moving on, and two helpers build system-data
' paths and switch the owner's Next button.
Imports System.IO

Namespace View.Wizard
''' <summary>
''' シーン個別ベースクラス
''' </summary>
''' <remarks>
''' ウィザード内のシーン用スーパークラス
''' </remarks>
Partial Public Class SceneStageBase
    Inherits SwitchableViewBase

#Region "コンパイラ制約事項"
    ''' <summary>
    ''' CLSコンプライアンス対応
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()


    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Starts as True, so a scene that never sets it reports success.
    ''' </summary>
    Private myWizardref As Boolean = True
    Public Property WizardRaf() As Boolean
        Get
            Return myWizardref
        End Get
        Set(ByVal Value As Boolean)
            myWizardref = Value
        End Set
    End Property


#End Region

#Region "クラス変数"
    Protected mySifList As RightFaxLibrary.Sif.SifCollection
    Protected myDevList As Device.DeviceIdList
    Protected myFolderList As SetupTool.View.Wizard.LogManagementWizard.DeviceFolderList
#End Region

    ''' <summary>
    ''' Scenes override this to do their work when Next is pressed; the base version returns a
    ''' default result.
    ''' </summary>
    Public Overridable Function CanMoveNext() As CanMoveResult
        Return New CanMoveResult
    End Function

    Protected Function getSystemDataPath(ByVal fileName As String) As String
        ' Trimming first means " book.csv " resolves to book.csv inside the owner's system data
        ' directory.
        fileName = fileName.Trim
        Return Path.Combine(Me.myOwner.SystemDataDirectory, fileName)
    End Function

    Public Sub ChangeNextButtonStatus(ByVal buttonState As Boolean)
        ' Builds a status with only NextButtonEnabled set and hands it to the owner to apply.
        Dim state As New WizardViewStatus
        state.NextButtonEnabled = buttonState
        myOwner.ChangeViewState(state)
    End Sub

    Public Property FolderListData() As SetupTool.View.Wizard.LogManagementWizard.DeviceFolderList
        Get
            Return Me.myFolderList
        End Get
        Set(ByVal Value As SetupTool.View.Wizard.LogManagementWizard.DeviceFolderList)
            Me.myFolderList = Value
        End Set
    End Property


    Public Property AddressListData() As RightFaxLibrary.Sif.SifCollection
        Get
            Return Me.mySifList
        End Get
        Set(ByVal Value As RightFaxLibrary.Sif.SifCollection)
            Me.mySifList = Value
        End Set
    End Property

    Public Property TargetDeviceList() As Device.DeviceIdList
        Get
            Return Me.myDevList
        End Get
        Set(ByVal Value As Device.DeviceIdList)
            Me.myDevList = Value
        End Set
    End Property

End Class
End Namespace
