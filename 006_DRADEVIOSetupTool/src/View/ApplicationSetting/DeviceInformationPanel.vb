Imports DRADEVIO.SetupTool.Model
Imports DRADEVIO.SetupTool.Controller
Imports DRADEVIO.Framework.Devices.PanelCustomize

Namespace View.ApplicationSetting
Public Class DeviceInformationPanel

    Private Sub DeviceInformationPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 初期化処理
        Me.initValidation()

		' テキストボックスの初期化
		Me.initTextBox()

		' コンボボックスの初期化
		Me.initComboBox()
	End Sub

    ''' <summary>
    ''' アプリケーション一覧のすべてのアプリケーションが空かどうかチェックする
    ''' </summary>
    ''' <returns>True:すべて空、False：空でないものがある</returns>
    ''' <remarks></remarks>
    Private Function isBlankApplicationList() As Boolean
        For iLoop As Integer = 0 To appList.Count - 1
            ' The first non-blank entry ends the scan; CType throws if an item is not an
            ' ApplicationBasicInformation.
            If CType(appList.Item(iLoop), ApplicationBasicInformation).IsBlank = False Then
                Return False
            End If
        Next

        ' An empty appList also returns True.
        Return True
    End Function

End Class
End Namespace
