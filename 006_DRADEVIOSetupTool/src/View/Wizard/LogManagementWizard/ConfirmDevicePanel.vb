' Shows the folders ticked in the shared folder list as a list for confirmation, and lets the user
' untick some of them before going on. On load it pulls the selected folders and matches each one
' to device details by address. It also looks up the server name and tags each row with its folder
' object. Deleting a row then clears the selected flag on that same object.
Imports DRADEVIO.Framework.Utilities

Namespace View.Wizard.LogManagementWizard
Public Class ConfirmDevicePanel
    Inherits LogManagementPanelBase

    Private folderList As DeviceFolderList
    Private sorter As ListViewItemComparer

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf ConfirmDevicePanel_Load
        AddHandler btnDelete_Acs.Click, AddressOf btnDelete_Acs_Click
    End Sub

    ''' <summary>
    ''' Lists the ticked folders: registered name, nickname, address, model and server.
    ''' </summary>
    Private Sub ConfirmDevicePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dev As SetupTool.Device.DeviceId
        Dim item As ListViewItem
        Dim i As Integer = 0

        myOwner.SetPanelColumnResource(lvwDevice_No, getClassFullPath())
        folderList = createSelectedLogList()
        For i = 0 To folderList.Count - 1
            ' The folder name is compared against device IP addresses; a folder with no match gets
            ' a blank DeviceId, so its name and model columns come from that empty object.
            dev = getDeviceInformationInSetupTool(folderList(i).DeviceFolderName)
            item = New ListViewItem(dev.RegistName, 0)
            item.SubItems.Add(dev.SysName)
            item.SubItems.Add(folderList(i).DeviceFolderName)
            item.SubItems.Add(dev.ProductName)
            ' ServerIndex is used directly as a position in the server list, so it must be within
            ' that list's range.
            item.SubItems.Add(myServerList(folderList(i).ServerIndex).ServerName)
            item.Tag = folderList(i)
            lvwDevice_No.Items.Add(item)
        Next
        lblCount_No.Text = folderList.Count.ToString()
    End Sub

    ''' <summary>
    ''' Drops the selected folders from the selection; the folder list itself is kept.
    ''' </summary>
    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        While lvwDevice_No.SelectedItems.Count > 0
            ' SelectedItems shrinks as each row is removed, so index 0 is read on each pass until
            ' none remain. The tag is the same object held in the shared folder list, so the
            ' untick reaches later pages.
            CType(lvwDevice_No.SelectedItems(0).Tag, DeviceFolderData).IsSelected = False
            lvwDevice_No.SelectedItems(0).Remove()
        End While
        lblCount_No.Text = lvwDevice_No.Items.Count.ToString()
    End Sub

    Private Sub ConfirmDevicePanel_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        sorter = Nothing
    End Sub

End Class
End Namespace
