' Builds a confirmation list of every phone book entry marked as selected across the loaded SIF
' data, and lets the user drop entries before the wizard goes on. Load walks the SIF list user by
' user and entry by entry into addrList, shows one row per entry and attaches a column sorter. The
' delete handler clears each removed entry's selection flag and takes it out of both addrList and
' the view. The count label is refreshed at the end of both handlers, so it follows addrList.
Imports DRADEVIO.RightFaxLibrary
Imports DRADEVIO.RightFaxLibrary.Sif
Imports DRADEVIO.Framework.Resources
Imports DRADEVIO.SetupTool.PhoneBook
Imports DRADEVIO.SetupTool.PhoneBook.Biz
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.utilities
Imports Address = DRADEVIO.RightFaxLibrary.Sif.PhoneBookEntryType

Namespace View.Wizard.PhoneBookWizard

#Region " ConfirmAddressPanel "
Public Class ConfirmAddressPanel

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    '/ ソート用オブジェクト
    Dim addrList As AddressCollection
    Dim sorter As ListViewItemComparer

    Private Sub ConfirmAddressPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim macIndex As Integer = 0
        Dim userIndex As Integer = 0
        Dim i As Integer = 0

        If addrList Is Nothing Then
            addrList = New AddressCollection
        End If

        ' Entries are gathered in SIF order, then user, then entry index. UserList and PhoneBook
        ' are arrays, so an empty one has upper bound -1 and its loop is skipped.
        For macIndex = 0 To mySifList.Count - 1
            For userIndex = 0 To mySifList(macIndex).UserList.GetUpperBound(0)
                For i = 0 To mySifList(macIndex).UserList(userIndex).PhoneBook.GetUpperBound(0)
                    If mySifList(macIndex).UserList(userIndex).PhoneBook(i).IsSelected Then
                        addrList.Add(mySifList(macIndex).UserList(userIndex).PhoneBook(i))
                    End If
                Next i
            Next userIndex
        Next macIndex

        ' The sorter below reorders the rows, so each row carries its entry for the delete handler.
        For Each user As Address In addrList
            Dim lvwitem As New ListViewItem(user.Id)
            lvwitem.Tag = user
            '/ Type
            lvwitem.SubItems.Add(user.Type.ToString)
            '/ Address
            lvwitem.SubItems.Add(user.Address)
            '/ Name
            lvwitem.SubItems.Add(user.Name)
            Me.lvwAddress_No.Items.Add(lvwitem)
        Next user

        '/ ソート用オブジェクトの生成と設定
        sorter = New ListViewItemComparer(lvwAddress_No)
        ' Every column, the Id included, compares as text, so ids 9 and 10 sort as "10" before
        ' "9".
        sorter.ColumnModes(0) = ComparerMode.String
        sorter.ColumnModes(1) = ComparerMode.String
        sorter.ColumnModes(2) = ComparerMode.String
        sorter.ColumnModes(3) = ComparerMode.String
        ' From here the ListView orders its rows with this comparer.
        Me.lvwAddress_No.ListViewItemSorter = sorter

        Me.col0.Text = My.Resources.ItemId
        Me.col1.Text = My.Resources.ItemType
        Me.col2.Text = My.Resources.ItemAddress
        Me.col3.Text = My.Resources.ItemName

        ' Header widths are set only after the headers have their resource text.
        Call modResources.SetListViewHeaderSize(lvwAddress_No)
        Me.lblCount_No.Text = addrList.Count.ToString()
    End Sub

    ''' <summary>
    ''' Each pass removes the first selected row and its entry, which is no longer selected for the
    ''' next steps.
    ''' </summary>
    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        While lvwAddress_No.SelectedItems.Count > 0
            ' The entry is read from the Tag before the row goes, because removing the row drops
            ' it from SelectedItems and Item(0) then points at the next selected row.
            DirectCast(lvwAddress_No.SelectedItems.Item(0).Tag, Address).IsSelected = False
            ' Removal goes through IList with the entry object kept in the row's Tag.
            DirectCast(addrList, IList).Remove(lvwAddress_No.SelectedItems.Item(0).Tag)
            lvwAddress_No.SelectedItems.Item(0).Remove()
        End While
        ' The label shows how many entries are left.
        Me.lblCount_No.Text = addrList.Count.ToString()

    End Sub

End Class
#End Region

End Namespace
