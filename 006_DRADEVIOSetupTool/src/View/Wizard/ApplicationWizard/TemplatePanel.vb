Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.Factory
Namespace View.Wizard.ApplicationWizard
Public Class TemplatePanel
    Inherits AppWizardPanelBase

    ''' <summary>
    ''' Handlers are attached after InitializeComponent, once the controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf TemplatePanel_Load
        AddHandler rdoTemplate_Acs.CheckedChanged, AddressOf rdoTemplate_Acs_CheckedChanged
    End Sub

    ''' <summary>
    ''' テンプレートの一覧を表示する
    ''' </summary>
    Private Sub TemplatePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing first keeps the list from doubling if Load runs more than once.
        cmbTemplate_No.Items.Clear()
        For Each item As ValueListItem In DRADEVIO.SetupTool.Device.DeviceSetting.creatInstance(myResMan).getTemplateItem()
            cmbTemplate_No.Items.Add(item.Text)
        Next
        If cmbTemplate_No.Items.Count > 0 Then
            ' With no templates, SelectedIndex stays -1, so CanMoveNext builds a manual
            ' application even when the template radio is checked.
            cmbTemplate_No.SelectedIndex = 0
        End If
        ' Both radios come from the stored useTemplate, which CanMoveNext writes from the radio.
        rdoTemplate_Acs.Checked = useTemplate
        rdoManual_Acs.Checked = Not useTemplate
        cmbTemplate_No.Enabled = rdoTemplate_Acs.Checked
    End Sub

    ''' <summary>
    ''' テンプレートを使う場合だけテンプレートを選べる
    ''' </summary>
    Private Sub rdoTemplate_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cmbTemplate_No.Enabled = rdoTemplate_Acs.Checked
    End Sub

    ''' <summary>
    ''' 選んだテンプレートの複製、または手動設定用の新しいアプリケーションを作成する
    ''' </summary>
    Public Overrides Function CanMoveNext() As CanMoveResult
        useTemplate = rdoTemplate_Acs.Checked
        ' The combo index also indexes templates, so both lists must share order; any index
        ' outside templates takes the manual branch.
        If useTemplate AndAlso Not templates Is Nothing AndAlso cmbTemplate_No.SelectedIndex >= 0 _
           AndAlso cmbTemplate_No.SelectedIndex < templates.Count Then
            app = templates(cmbTemplate_No.SelectedIndex).Clone()
        Else
            ' A manual application starts from defaults plus new FTP server, first-screen, fax and
            ' notification settings.
            app = New ApplicationInformation
            With app
                .SetDefaultParameter()
                .ServerSetting = New FtpServerSetting
                .PanelFirstScreen = ElementFactory.CreatInstance(myResMan).GetAllExtensionItemData()
                .FaxSetting = createNewScanData()
                .RightFaxNotifications = createNewNotifyList()
            End With
        End If
        ' Both branches mark the result as not blank, and CanMoveNext always returns a new
        ' CanMoveResult, so this page never blocks moving on.
        app.IsBlank = False
        Return New CanMoveResult
    End Function

End Class
End Namespace
