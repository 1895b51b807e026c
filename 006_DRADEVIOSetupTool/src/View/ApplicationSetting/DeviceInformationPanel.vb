Imports DRADEVIO.SetupTool.Model
Imports DRADEVIO.SetupTool.Controller
Imports DRADEVIO.Framework.Devices.PanelCustomize

Namespace View.ApplicationSetting
Public Class DeviceInformationPanel

    ''' <summary>
    ''' Load runs initValidation first, so vali is set before setEditAppData checks the button name
    ''' with it.
    ''' </summary>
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

    ''' <summary>ボタン名の入力規則</summary>
    Private vali As Validation.StringTypeValidation

    ''' <summary>
    ''' Define.xml からボタン名の入力規則を取得する
    ''' </summary>
    Private Sub initValidation()
        ' The same rule object is passed to InitStringTypeTextBox here and to HasStringTypeError
        ' later, so the text box setup and the final check use one rule.
        vali = getStringValidation(txtButtonName_No)
        myOwner.InitStringTypeTextBox(lblButtonName_Acs, txtButtonName_No, lblTitleMax, vali)
    End Sub

    ''' <summary>
    ''' デバイス情報とボタン名を表示する
    ''' </summary>
    Private Sub initTextBox()
        ' CType throws an InvalidCastException if myOwner is not an ApplicationViewBase.
        Dim dev As DRADEVIO.Framework.Devices.DeviceBaseInformation = CType(myOwner, ApplicationViewBase).DeviceInformation
        txtIp_No.Text = dev.Id.IpAddress
        txtModelName_No.Text = dev.Id.ProductName
        txtNickName_No.Text = dev.Id.SysName
        txtButtonName_No.Text = appList.ButtonName
    End Sub

    ''' <summary>
    ''' 登録されているアプリケーションをデフォルトの候補にする
    ''' </summary>
    Private Sub initComboBox()
        Dim item As DRADEVIO.SetupTool.Device.Applications.DefaultApplicationInformation
        cmbDefault_No.Items.Clear()
        ' Only non-blank entries are added, so a combo position can differ from the list position,
        ' and IndexInApplicationList keeps the real one. For example, if entry 2 is named Scan, it
        ' shows as "03 Scan" with index 2.
        For i As Integer = 0 To appList.Count - 1
            If Not appList.Item(i).IsBlank Then
                item = New DRADEVIO.SetupTool.Device.Applications.DefaultApplicationInformation
                item.ItemText = (i + 1).ToString("00") & " " & appList.Item(i).Name
                item.IndexInApplicationList = i
                cmbDefault_No.Items.Add(item)
                ' If DefaultIndex points at a blank entry or is out of range, no item is selected.
                If i = appList.DefaultIndex Then
                    cmbDefault_No.SelectedItem = item
                End If
            End If
        Next
        ' This disables the combo exactly when the loop added no items.
        cmbDefault_No.Enabled = Not isBlankApplicationList()
    End Sub

    ''' <summary>
    ''' ボタン名とデフォルトのアプリケーションを確定する
    ''' </summary>
    Public Overrides Sub setEditAppData()
        ' The button name is stored even when it breaks the rule; the check below only raises the
        ' error state.
        appList.ButtonName = txtButtonName_No.Text
        ' With no selection, DefaultIndex keeps its previous value.
        If Not cmbDefault_No.SelectedItem Is Nothing Then
            appList.DefaultIndex = CType(cmbDefault_No.SelectedItem, DRADEVIO.SetupTool.Device.Applications.DefaultApplicationInformation).IndexInApplicationList
        End If
        ' No state change is raised when the name passes.
        If myOwner.HasStringTypeError(txtButtonName_No, vali, True) Then
            raiseDataStateChanged(DRADEVIO.SetupTool.Device.Applications.DataStateTypes.ErrorDataExist)
        End If
    End Sub

End Class
End Namespace
