Imports System.Windows.Forms
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting
''' <summary>
''' Applicationを追加する際の基本情報を提供する
''' </summary>
''' <remarks></remarks>
Partial Public Class ApplicactionRootPanel
    Inherits SettingPanelBase

    ''' <summary>
    ''' Load and TextChanged are wired here, while the buttons use Handles; adding Handles to these
    ''' two handlers as well would make each of them run twice.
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
        ' The click passes an empty EventArgs, so no node index or application data comes from
        ' this panel.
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
            ' Servers are matched by Address with case-sensitive String.Equals, and the first
            ' match wins. If nothing matches, Nothing is returned, so callers must handle a
            ' missing name.
            For i As Integer = 0 To Me.myServerList.Count - 1
                If Me.myServerList.Item(i).Address.Equals(server.Address) Then
                    Return Me.myServerList.Item(i).ServerName
                End If
            Next

            Return Nothing
        End Function
#End Region

End Class
End Namespace
