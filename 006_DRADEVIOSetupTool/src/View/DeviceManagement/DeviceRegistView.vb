' A Windows Forms dialog for managing the registered device list held in devList. Devices are
' added through an IP-entry dialog or a search dialog, changed through an editor dialog, or
' removed, and each change writes the whole list to DeviceListFileName via XmlSerializeUtility and
' rebuilds the ListView from devList. TargetDeviceList must be assigned before the form loads,
' because Load fills the ListView from it. While the form is open, the Application.Idle handler
' keeps the Edit and Delete commands in step with the selection. On close, DialogResult reports
' whether anything was changed.
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Devices
Imports ContentAlignment = System.Drawing.ContentAlignment
Namespace View.DeviceManagement
Public Class DeviceRegistView

    Private devList As Device.DeviceIdList
    ''' <summary>
    ''' Set by every successful add, edit or delete; the Closed handler turns it into DialogResult
    ''' OK, otherwise Cancel.
    ''' </summary>
    Private isUpDate As Boolean = False
    ''' <summary>
    ''' Created on the first column click and cleared by the Close button, so the next click starts
    ''' again with an ascending sort.
    ''' </summary>
    Private sorter As Utilities.ListViewItemComparer
    Private sorterIndex As Integer = 0

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加してください。
        AddHandler lvwDeviceList_No.ColumnClick, AddressOf lvwDeviceList_No_ColumnClick
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
        AddHandler btnIp_AcsD.Click, AddressOf btnIp_AcsD_Click
        AddHandler Load, AddressOf DeviceRegistView_Load

    End Sub

    Public Property SortIndex() As Integer
        Get
            Return sorterIndex
        End Get
        Set(ByVal Value As Integer)
            sorterIndex = Value
        End Set
    End Property

    Private Sub addIpAppointDevice()

        Dim target As DeviceIpAppointView = New DeviceIpAppointView()
        Dim index As Integer = 0

        target.ResourceManager = myResMan
        ' The dialog receives the current list, not a copy made here.
        target.TargetDeviceList = devList

        Try
            If target.ShowDialog(Me) = DialogResult.OK Then
                Dim temp As Device.DeviceId = target.AddNewDevice
                ' 重複・編集チェック後の追加
                devList.Add(temp)
                saveDeviceListToFile()
                Me.SetDeviceListView(devList)
                isUpDate = True
            End If
        Finally
            target.Dispose()
            target = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Appends each entry of addList in order without checking for duplicates; the search handler
    ''' checks MAC addresses before calling this.
    ''' </summary>
    Private Sub addSearchDevices(ByVal addList As Device.DeviceIdList)
        Dim index As Integer = 0

        For index = 0 To addList.Count - 1
            devList.Add(addList(index))

        Next


    End Sub

    Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
        sorter = Nothing
        Me.Close()
    End Sub

    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        deleteDeviceData()
    End Sub

    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
        editDeviceData()
    End Sub

    Private Sub btnSearch_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch_AcsD.Click

        Dim target As DeviceSearchView = New DeviceSearchView

        target.ResourceManager = myResMan
        target.TargetDeviceList = devList

        Try

            If target.ShowDialog(Me) = DialogResult.OK Then
                Dim temp As Device.DeviceIdList = target.AddSearchedDevice

                Dim tempDevice As Device.DeviceId = New Device.DeviceId
                Dim compDevice As Device.DeviceId = New Device.DeviceId

                ' Any single MAC address match between a found device and a registered one rejects
                ' the whole batch. Nothing is added and nothing is saved.
                For Each tempDevice In temp
                    For Each compDevice In devList
                        If tempDevice.MacAddress.Equals(compDevice.MacAddress) Then
                            Me.ShowErrorMessage("Error.SameDevice", "")
                            Return
                        End If
                    Next
                Next

                ' 重複・編集チェック後の追加
                addSearchDevices(temp)
                ' Passwords are encoded only for the write. The Finally block decodes them again
                ' so the in-memory list stays usable even if Save throws.
                encodingDevicePassword(devList)
                Try
                    Utilities.XmlSerializeUtility.Save(Me.DeviceListFileName, devList)
                Finally
                    decodingDevicePassowrd(devList)
                End Try

                Me.SetDeviceListView(devList)
                isUpDate = True
            End If

        Finally
            target.Dispose()
            target = Nothing
        End Try

    End Sub

    Private Sub ctmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
        editDeviceData()
    End Sub
    Private Sub ctmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmDelete.Click
        deleteDeviceData()
    End Sub

    Private Sub ctmRegist_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmRegist.Popup
        ' Runs the same enable logic as the Idle handler so the menu items match the selection at
        ' the moment the menu opens.
        myIdle(Me, e)
    End Sub

    ''' <summary>
    ''' Despite its name, this only finds a device: it returns the index of the first device whose
    ''' IpAddress equals the argument, or -1. For IPs A, B, C, looking up B returns 1. Rows are
    ''' matched by IP text because after a column sort the row order no longer follows devList
    ''' order.
    ''' </summary>
    Private Function deleteDeviceList(ByVal Ipaddress As String) As Integer

        Dim index As Integer = 0

        For index = 0 To devList.Count - 1
            If devList(index).IpAddress = Ipaddress Then
                Return index
            End If
        Next
        Return -1
    End Function

    Private Sub saveDeviceListToFile()

        ' Same encode, save, decode sequence as the search handler, so the file holds encoded
        ' passwords while devList keeps decoded ones.
        encodingDevicePassword(devList)
        Try
            Utilities.XmlSerializeUtility.Save(Me.DeviceListFileName, devList)
        Finally
            decodingDevicePassowrd(devList)
        End Try

    End Sub

    Private Sub DeviceRegistView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.setListViewColumnResource(Me.lvwDeviceList_No)
        Me.SetDeviceListView(devList)
        ' Subscribed here and removed in the Closed handler. Without the removal, the
        ' application-wide Idle event would keep calling into a closed form.
        AddHandler Application.Idle, AddressOf myIdle
    End Sub

    ''' <summary>
    ''' Lists the given devices: address, model name, registered name, nickname (sysName).
    ''' </summary>
    Private Sub SetDeviceListView(ByVal list As Device.DeviceIdList)
        Dim index As Integer = 0
        Dim item As ListViewItem

        Me.lvwDeviceList_No.BeginUpdate()
        Me.lvwDeviceList_No.Items.Clear()
        For index = 0 To list.Count - 1
            item = New ListViewItem(list(index).IpAddress, 0)
            item.SubItems.Add(list(index).ProductName)
            item.SubItems.Add(list(index).RegistName)
            item.SubItems.Add(list(index).SysName)
            ' The device is kept on the row, but editing and deleting look devices up by the row's
            ' IP text rather than by this tag.
            item.Tag = list(index)
            Me.lvwDeviceList_No.Items.Add(item)
        Next
        Me.lvwDeviceList_No.EndUpdate()
    End Sub

    ''' <summary>
    ''' Edits the first selected device in DeviceEditorView; OK replaces it and rewrites the file.
    ''' </summary>
    Private Sub editDeviceData()
        If Me.lvwDeviceList_No.SelectedItems.Count = 0 Then
            Return
        End If

        ' The first row's text is its IP address, taken from the first column set in
        ' SetDeviceListView.
        Dim index As Integer = deleteDeviceList(Me.lvwDeviceList_No.SelectedItems(0).Text)
        Dim target As DeviceEditorView = New DeviceEditorView

        target.ResourceManager = myResMan
        ' The editor works on a clone, so Cancel leaves the stored device untouched; OK swaps in
        ' the dialog's object.
        target.TargetDevice = CType(devList(index).Clone(), Device.DeviceId)
        Try
            If target.ShowDialog(Me) = DialogResult.OK Then
                devList(index) = target.TargetDevice
                saveDeviceListToFile()
                Me.SetDeviceListView(devList)
                isUpDate = True
            End If
        Finally
            target.Dispose()
            target = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected devices after the confirmation and rewrites the file.
    ''' </summary>
    Private Sub deleteDeviceData()
        If Me.lvwDeviceList_No.SelectedItems.Count = 0 Then
            Return
        End If
        If Me.ShowQuestionMessage("Question.Delete", "") <> DialogResult.Yes Then
            Return
        End If

        Dim item As ListViewItem
        ' Removal touches devList only, so the SelectedItems collection being enumerated does not
        ' change. Each pass looks up the index again, so earlier removals cannot shift later
        ' targets.
        For Each item In Me.lvwDeviceList_No.SelectedItems
            devList.RemoveAt(deleteDeviceList(item.Text))
        Next
        saveDeviceListToFile()
        Me.SetDeviceListView(devList)
        isUpDate = True
    End Sub

    ''' <summary>
    ''' Edit works on one selected device, Delete on one or more.
    ''' </summary>
    Private Sub myIdle(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim count As Integer = Me.lvwDeviceList_No.SelectedItems.Count
        Me.btnEdit_AcsD.Enabled = (count = 1)
        Me.ctmEdit.Enabled = (count = 1)
        Me.btnDelete_Acs.Enabled = (count > 0)
        Me.ctmDelete.Enabled = (count > 0)
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column; a second click on the same column reverses the order.
    ''' </summary>
    Private Sub lvwDeviceList_No_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' Trace: clicking column 1 sorts ascending; clicking it again sorts descending; a third
        ' click falls to the Else branch and sorts ascending. Clicking column 2 at any point sorts
        ' column 2 ascending.
        If sorter Is Nothing Then
            sorter = New Utilities.ListViewItemComparer(e.Column)
            sorter.Order = SortOrder.Ascending
        ElseIf sorter.SortCol = e.Column AndAlso sorter.Order = SortOrder.Ascending Then
            sorter.Order = SortOrder.Descending
        Else
            sorter.SortCol = e.Column
            sorter.Order = SortOrder.Ascending
        End If
        ' Kept so SortIndex can report the last clicked column; it does not change the sort
        ' itself.
        sorterIndex = e.Column
        Me.lvwDeviceList_No.ListViewItemSorter = sorter
        Me.lvwDeviceList_No.Sort()
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    Private Sub btnIp_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        addIpAppointDevice()
    End Sub

    ''' <summary>
    ''' The form reads and changes the list it is given here, and that list is what gets saved.
    ''' </summary>
    Public Property TargetDeviceList() As Device.DeviceIdList
        Get
            Return devList
        End Get
        Set(ByVal Value As Device.DeviceIdList)
            devList = Value
        End Set
    End Property

    Private Sub DeviceRegistView_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler Application.Idle, AddressOf myIdle
        If Me.isUpDate Then
            ' Closing by any route sets the result, so callers can refresh only when the list was
            ' changed.
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub

End Class
End Namespace
