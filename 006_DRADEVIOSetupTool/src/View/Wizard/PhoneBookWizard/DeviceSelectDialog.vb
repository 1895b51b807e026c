' Modal dialog that lists the devices handed in through TargetDeviceList and lets the user confirm
' or cancel. The constructor wires the load and help-link handlers by hand. Load fills one row per
' device with its address, model and nickname, keeps the device object in the row's Tag,
' preselects the first row and positions the dialog. The OK and Cancel buttons only set
' DialogResult, which ends the modal display.
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.utilities

Namespace View.Wizard.PhoneBookWizard

#Region " DeviceSelectDialog "
Public Class DeviceSelectDialog

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        AddHandler Load, AddressOf DeviceSelectDialog_Load
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
    End Sub

    Private Sub btnCancel_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Lists the registered devices (address, model, nickname), the device in the row's Tag.
    ''' </summary>
    Private Sub DeviceSelectDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As ListViewItem
        Dim i As Integer = 0

        Me.setListViewColumnResource(lvwDeviceList_No)
        ' TargetDeviceList must be set before the dialog loads, since this loop reads devList
        ' directly.
        For i = 0 To devList.Count - 1
            item = New ListViewItem(devList(i).IpAddress, 0)
            item.SubItems.Add(devList(i).ProductName)
            item.SubItems.Add(devList(i).SysName)
            item.Tag = devList(i)
            lvwDeviceList_No.Items.Add(item)
        Next
        ' With at least one device, a row is already selected even if the user presses OK without
        ' clicking a row.
        If lvwDeviceList_No.Items.Count > 0 Then
            lvwDeviceList_No.Items(0).Selected = True
        End If
        Me.showDialogPosition()
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    '/ ソート用オブジェクト
    Dim devList As DeviceIdList
    Dim sorter As ListViewItemComparer

    ''' <summary>
    ''' Holds the list object the caller passes in and hands back that same object.
    ''' </summary>
    Public Property TargetDeviceList() As DeviceIdList
        Get
            Return devList
        End Get
        Set(ByVal Value As DeviceIdList)
            devList = Value
        End Set
    End Property

    Private Sub DeviceSelectDialog_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        sorter = Nothing
    End Sub
End Class
#End Region

End Namespace
