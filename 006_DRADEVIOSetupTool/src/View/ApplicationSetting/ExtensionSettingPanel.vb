Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Utils
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.Device.Utils

Namespace View.ApplicationSetting
    Partial Public Class ExtensionSettingPanel
        Inherits SettingPanelBase

        ''' <summary>
        ''' Resource keys for the first column's text, looked up through myResMan in the Load
        ''' handler: one key when an item is enabled and the other when it is disabled.
        ''' </summary>
        Private Const ENABLE_ITEM_STRING As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ExtensionItemPanel.EnableItem"
        Private Const DISABLE_ITEM_STRING As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ExtensionItemPanel.DisableItem"

        Private before As Integer = -1
        Private control As SettingPanelBase

        ''' <summary>
        ''' Set in the Load handler from the edited application's first panel screen. Its Items
        ''' supply the rows of the list.
        ''' </summary>
        Private scrn As SetupChildScreen
        Private sorter As ListViewItemComparer

        ''' <summary>
        ''' InitializeComponent must run first, because the handlers below reference lvwItemList_No,
        ''' which is Nothing until then.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            AddHandler Load, AddressOf ExtensionSettingPanel_Load
            AddHandler lvwItemList_No.DoubleClick, AddressOf lvwItemList_No_DoubleClick
        End Sub

        ''' <summary>
        ''' Only DateFirst yields text, the first entry of the device's date-time list; every other
        ''' value returns an empty string.
        ''' </summary>
        Private Function getDateTimeTypeValueString(ByVal value As DateTimeDisplayFormatTypes) As String
            Dim lis As ArrayList
            ' Builds the device setting and fetches the date-time list again on every call, so
            ' each DateTime row repeats this work.
            Dim device As DeviceSetting = DeviceSetting.creatInstance(myResMan)
            lis = device.getDateTimeValue()
            Select Case (value)
                Case DateTimeDisplayFormatTypes.DateFirst
                    ' Throws if the list is empty or its first entry is not a ValueListItem.
                    Return (CType(lis(0), ValueListItem)).Text
                Case DateTimeDisplayFormatTypes.DateTime
                    Return ""
                Case DateTimeDisplayFormatTypes.TimeDate
                    Return ""
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' アプリケーションの拡張アイテムを一覧に表示する
        ''' </summary>
        Private Sub ExtensionSettingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim lvi As ListViewItem
            ' The cast throws if PanelFirstScreen is not a SetupChildScreen.
            scrn = CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen)
            myOwner.SetPanelColumnResource(lvwItemList_No, getClassFullPath())
            ' The list is cleared so that running Load again rebuilds the rows instead of adding
            ' duplicates.
            lvwItemList_No.Items.Clear()
            ' scrn.Items and ExtensionElementList share the index i, so ExtensionElementList needs
            ' at least as many entries as scrn.Items. For example, three items give rows 0 to 2,
            ' each with status, element name, text and value columns.
            For i As Integer = 0 To scrn.Items.Count - 1
                With scrn.Items(i)
                    If .Enabled Then
                        lvi = New ListViewItem(myResMan.GetString(ENABLE_ITEM_STRING))
                    Else
                        lvi = New ListViewItem(myResMan.GetString(DISABLE_ITEM_STRING))
                    End If
                    lvi.SubItems.Add(ExtensionElementList(i).ElementName)
                    lvi.SubItems.Add(.Text)
                    lvi.SubItems.Add(getItemValueString(.Value))
                End With
                lvwItemList_No.Items.Add(lvi)
            Next
        End Sub

        ''' <summary>
        ''' ダブルクリックしたアイテムの編集パネルへ移る（ツリーの対応ノードを選択）
        ''' </summary>
        Private Sub lvwItemList_No_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Double-clicking with no row selected does nothing.
            If lvwItemList_No.SelectedIndices.Count = 0 Then
                Return
            End If
            ' Only the first selected row counts. Its index is used directly as the tree node
            ' index, so rows must stay in the same order as the owner's nodes.
            myOwner.SelectedNodeIndex = lvwItemList_No.SelectedIndices(0)
        End Sub

        ''' <summary>
        ''' アイテムの設定値を表示用の文字列にする
        ''' </summary>
        Private Function getItemValueString(ByVal value As SetupItemTypeBase) As String
            ' Each type is tested in turn, and a value of any other type falls through to the
            ' empty string at the end.
            If TypeOf value Is StringTypeItem Then
                Return CType(value, StringTypeItem).DefaultValue
            ElseIf TypeOf value Is NumberTypeItem Then
                Return CType(value, NumberTypeItem).DefaultValue.ToString()
            ElseIf TypeOf value Is SelectTypeItem Then
                With CType(value, SelectTypeItem)
                    ' An out-of-range DefaultIndex gives an empty string and does not throw. With
                    ' three choices, both -1 and 3 end up there.
                    If .DefaultIndex >= 0 AndAlso .DefaultIndex < .Choices.Count Then
                        Return .Choices(.DefaultIndex).Name
                    End If
                End With
            ElseIf TypeOf value Is DateTimeTypeItem Then
                ' Only the DisplayType is used, so the text depends on the format and not on any
                ' stored date.
                Return getDateTimeTypeValueString(CType(value, DateTimeTypeItem).DisplayType)
            End If
            Return ""
        End Function
    End Class
End Namespace
