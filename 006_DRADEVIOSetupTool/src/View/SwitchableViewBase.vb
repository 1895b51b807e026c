' A base UserControl for a single panel view that fills its host inside a BaseForm. The host
' assigns ResourceManager, ServerList and ExtensionElementList, then calls Show(parent, owner).
' Show asks the owner to apply resources to the panel, but only on the first call, and then docks
' the panel to fill the parent. Subclasses supply behaviour through AddApplication,
' ClearApplication and getToolTip, and use the protected helpers for data directories and
' appending text to files. OnLoad records the control's namespace, which getClassFullPath depends
' on.
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Device.Applications

Imports System.Windows.Forms
Imports System.Text
Imports System.IO


Namespace View

    ''' <summary>
    ''' 1パネル分の設定状態を表示するビュークラスの基となる、基底クラス。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SwitchableViewBase
        Inherits UserControl

        ''' <summary>ツールチップの名前空間名</summary>
        Private Const TOOL_TIP_NAMESPACE As String = ".ToolTip"

        Private exItemList As Device.Applications.FunctionGroupList

        Private tip As ToolTip

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' 表示に必要な文字列を取得するためのリソースマネージャーを設定します。
        ''' </summary>
        ''' <value>リソースマネージャー</value>
        ''' <remarks></remarks>
        Public Property ResourceManager() As Framework.Utilities.ResourceManagerWrapper
            Get
                Return myResMan
            End Get
            Set(ByVal Value As Framework.Utilities.ResourceManagerWrapper)
                myResMan = Value
            End Set
        End Property
        ''' <summary>リソースマネージャー</summary>
        Protected myResMan As ResourceManagerWrapper

        Protected myServerList As FtpServerSettingList

        Public Property ServerList() As FtpServerSettingList
            Get
                Return myServerList
            End Get
            Set(ByVal Value As FtpServerSettingList)
                myServerList = Value
            End Set
        End Property

        ''' <summary>表示を管理するビュー</summary>
        Protected myOwner As BaseForm

        ''' <summary>リソースを使用したかどうか</summary>
        Protected myUsedResource As Boolean = True

        ''' <summary>リソースマネージャー生成などに使用する名前空間（Namespace）</summary>
        Protected myRootNameSpace As String = ""

        ''' <summary>
        ''' 初期表示に必要な処理を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Sub Show(ByVal parent As Control, ByVal owner As BaseForm)
            ' The owner is replaced on every call, but resources are applied only through the
            ' first owner because myUsedResource starts True and is cleared below.
            myOwner = owner

            '最初の1回だけ実行
            If (myUsedResource) Then
                myOwner.SetResourceToPanel(Me)
                myUsedResource = False
            End If

            ' Suspending layout batches the Parent and Dock changes into one layout pass. The
            ' Finally block resumes layout even if showing throws, so the control is not left
            ' suspended.
            Me.SuspendLayout()
            Try
                Me.Parent = parent
                Me.Dock = DockStyle.Fill
                MyBase.Show()
            Finally
                Me.ResumeLayout()
            End Try
        End Sub


        ''' <summary>
        ''' ファイルへ書き込みをします
        ''' </summary>
        ''' <param name="filePath">ファイルパス</param>
        ''' <param name="logText">書き込む文字列</param>
        ''' <remarks></remarks>
        Protected Sub exportToFile(ByVal filePath As String, ByVal logText As StringBuilder)
            ' FileMode.Append creates the file if it is missing and otherwise writes after the
            ' existing content. The directory must already exist.
            Dim fsLog As New FileStream(filePath, FileMode.Append, FileAccess.Write)
            ' Encoding.Default is the system's ANSI code page, so the file's bytes depend on the
            ' machine's regional settings.
            Dim logWriter As New StreamWriter(fsLog, System.Text.Encoding.Default)
            Try
                logWriter.Write(logText.ToString)
            Finally
                ' Closing the writer also closes the underlying FileStream.
                logWriter.Close()
                logWriter = Nothing
            End Try
        End Sub

        Public Overridable Sub AddApplication()
        End Sub

        Public Overridable Sub ClearApplication()
        End Sub

        ''' <summary>機能情報を設定します</summary>
        Public Property ExtensionElementList() As FunctionGroupList
            Get
                Return exItemList
            End Get
            Set(ByVal Value As FunctionGroupList)
                exItemList = Value
            End Set
        End Property


#Region "-- ファイル系 ------------------------------------------------------------------"

        ''' <summary>
        ''' myRootNameSpace stays empty until OnLoad runs, so a call before load yields "." + Name.
        ''' After load, namespace "A.B" and Name "panel1" give "A.B.panel1".
        ''' </summary>
        Protected Function getClassFullPath() As String
            Return myRootNameSpace + "." + Me.Name
        End Function

        Protected Function getDataDirectoryPath() As String
            ' The path is resolved against the executable's folder rather than the current
            ' directory, so it stays stable however the program is started.
            Return Path.Combine(Application.StartupPath, "data")
        End Function

        Protected Function getFtpLogDirectoryPath() As String
            Return Path.Combine(getDataDirectoryPath(), "FtpLog")
        End Function

        ''' <summary>
        ''' By default the panel has no tooltip; subclasses override this, and GetToolTipControl
        ''' exposes the result publicly.
        ''' </summary>
        Protected Overridable Function getToolTip() As ToolTip
            Return Nothing
        End Function

        Public Function GetToolTipControl() As ToolTip
            Return getToolTip()
        End Function

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            ' Set before the base OnLoad raises the Load event, so Load handlers can already use
            ' getClassFullPath.
            myRootNameSpace = Me.GetType().Namespace
            MyBase.OnLoad(e)
        End Sub

#End Region


    End Class
End Namespace
