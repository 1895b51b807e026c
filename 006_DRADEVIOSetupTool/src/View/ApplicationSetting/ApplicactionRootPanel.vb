' Shows and edits the name of the application in the slot held by myAppPck.EditAppData. A blank
' slot offers only an Add button. A filled slot offers a Clear button and an editable name box.
' Button clicks and each keystroke in the name box are passed on as events for the owner to
' handle. setEditAppData writes the name back and reports a validation error through the
' data-state event.
Imports System.Windows.Forms
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Device.Applications

Namespace View.ApplicationSetting
''' <summary>
''' Applicationを追加する際の基本情報を提供する
''' </summary>
''' <remarks></remarks>
Partial Public Class ApplicactionRootPanel
    Inherits SettingPanelBase

    ''' <summary>
    ''' The TextChanged handler is attached here, before Load, so setting the name text during Load
    ''' already raises the edit-name event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf ApplicactionRootPanel_Load
        AddHandler Me.txtAppliName_No.TextChanged, AddressOf txtAppliName_No_TextChanged
    End Sub

#Region "Method"

        ''' <summary>
        ''' アプリケーションの追加ボタンクリック時発生する
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
    Private Sub btnAddApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddApp_AcsD.Click
        Me.raiseAddedApplicationEvent(Me, New System.EventArgs)
    End Sub

        ''' <summary>
        ''' 選択されているアプリケーションを初期化する
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
    Private Sub btnClrAppli_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrAppli_Acs.Click
        Me.raiseClearedApplicationEvent(Me, New System.EventArgs)
    End Sub

        ''' <summary>
        ''' FTPサーバのアドレスからサーバ名を取得する
        ''' </summary>
        ''' <param name="server"></param>
        ''' <returns>サーバ名</returns>
        ''' <remarks></remarks>
    Private Function getServerName(ByVal server As FtpServerSetting) As String
            ' Matches servers by address only and returns the first match's display name.
            For i As Integer = 0 To Me.myServerList.Count - 1
                If Me.myServerList.Item(i).Address.Equals(server.Address) Then
                    Return Me.myServerList.Item(i).ServerName
                End If
            Next

            ' Callers then fall back to showing the raw address.
            Return Nothing
        End Function
        ''' <summary>
        ''' アプリケーション名と通信サーバを表示する。空きスロットでは追加だけができる
        ''' </summary>
    Private Sub ApplicactionRootPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Everything shown is read from the slot currently being edited.
        Dim app As ApplicationInformation = myAppPck.EditAppData
        Dim name As String

        myOwner.InitStringTypeTextBox(lblAppliName_Acs, txtAppliName_No, lblMaxStr, getStringValidation(txtAppliName_No))
        txtAppliName_No.Text = app.Name
        If Not app.ServerSetting Is Nothing Then
            name = getServerName(CType(app.ServerSetting, FtpServerSetting))
            If name Is Nothing Then
                name = app.ServerSetting.Address
            End If
            txtTergetServer_No.Text = name
        End If

        ' Blank slot: the name box and Clear are disabled and hidden, and Add is shown. A filled
        ' slot gets the reverse.
        txtAppliName_No.Enabled = Not app.IsBlank
        btnClrAppli_Acs.Enabled = Not app.IsBlank
        btnAddApp_AcsD.Enabled = app.IsBlank
        btnClrAppli_Acs.Visible = Not app.IsBlank
        btnAddApp_AcsD.Visible = app.IsBlank
    End Sub

        ''' <summary>
        ''' 入力中のアプリケーション名をツリーへ通知する
        ''' </summary>
    Private Sub txtAppliName_No_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim args As New EditApplicationNameEventArgs
        ' A blank slot has no name to report, which also covers the Text assignment made during
        ' Load.
        If myAppPck.EditAppData.IsBlank Then
            Return
        End If
        args.ApplicationName = txtAppliName_No.Text
        Me.raiseEditApplicationNameEvent(Me, args)
    End Sub

        ''' <summary>
        ''' アプリケーション名を確定する（Define.xml の規則に反する場合はメッセージを表示）
        ''' </summary>
    Public Overrides Sub setEditAppData()
        If myAppPck.EditAppData.IsBlank Then
            Return
        End If
        ' The name is stored before it is checked, so an invalid name is still kept in the data
        ' and only the error state is raised.
        myAppPck.EditAppData.Name = txtAppliName_No.Text
        If myOwner.HasStringTypeError(txtAppliName_No, getStringValidation(txtAppliName_No), True) Then
            raiseDataStateChanged(DataStateTypes.ErrorDataExist)
        End If
    End Sub
#End Region

End Class
End Namespace
