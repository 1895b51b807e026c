Option Strict On
Option Explicit On

Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Device


Namespace View.Wizard.ApplicationWizard
''' <summary>
''' Wizard step listing extension items with check boxes; getStage supplies the list through
''' ExtensionElementList.
''' </summary>
Public Class ExtensionPanel
    Inherits AppWizardPanelBase

    ''' <summary>
    ''' Set in Load and reused by CanMoveNext. Each list view row i stands for screen.Items(i).
    ''' </summary>
    Private screen As SetupChildScreen
    Private sorter As ListViewItemComparer

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        AddHandler Me.Load, AddressOf ExtensionPanel_Load

    End Sub

    ''' <summary>
    ''' アプリケーションの拡張アイテムを、使用するかどうかのチェック付きで表示する
    ''' </summary>
    Private Sub ExtensionPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DirectCast throws InvalidCastException if the first screen is not a SetupChildScreen.
        screen = DirectCast(app.PanelFirstScreen, SetupChildScreen)
        myOwner.SetPanelColumnResource(lvwItems_No, getClassFullPath())
        ' Clearing before refilling keeps a repeated Load from adding duplicate rows. It also
        ' keeps row positions aligned with screen.Items, which CanMoveNext depends on.
        lvwItems_No.Items.Clear()
        For i As Integer = 0 To screen.Items.Count - 1
            Dim item As SetupItem = screen.Items(i)
            ' The first column has empty text and only holds the check box. The name, text and
            ' value follow as sub-items in that order.
            Dim lvi As New ListViewItem("")
            lvi.Checked = item.Enabled
            lvi.SubItems.Add(getItemName(item.TagName))
            lvi.SubItems.Add(item.Text)
            lvi.SubItems.Add(getItemValueString(item.Value))
            lvwItems_No.Items.Add(lvi)
        Next
    End Sub

    ''' <summary>
    ''' タグ名に対応する拡張アイテムの名前
    ''' </summary>
    Private Function getItemName(ByVal tagName As String) As String
        ' This is a linear search where the first match wins. A tag with no entry in
        ' ExtensionElementList is shown as the raw tag name.
        For i As Integer = 0 To ExtensionElementList.Count - 1
            If ExtensionElementList(i).TagName.Equals(tagName) Then
                Return ExtensionElementList(i).ElementName
            End If
        Next
        Return tagName
    End Function

    ''' <summary>
    ''' アイテムの設定値を表示用の文字列にする
    ''' </summary>
    Private Function getItemValueString(ByVal value As SetupItemTypeBase) As String
        If TypeOf value Is StringTypeItem Then
            Return DirectCast(value, StringTypeItem).DefaultValue
        ElseIf TypeOf value Is SelectTypeItem Then
            Dim sel As SelectTypeItem = DirectCast(value, SelectTypeItem)
            ' An out-of-range DefaultIndex, such as -1, or 3 when there are 3 choices, falls
            ' through to the empty string.
            If sel.DefaultIndex >= 0 AndAlso sel.DefaultIndex < sel.Choices.Count Then
                Return sel.Choices(sel.DefaultIndex).Name
            End If
        ElseIf TypeOf value Is DateTimeTypeItem Then
            Return getDateTimeTypeValueString(DirectCast(value, DateTimeTypeItem).DisplayType)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' チェックしたアイテムを使用する
    ''' </summary>
    Public Overrides Function CanMoveNext() As Wizard.CanMoveResult
        ' Values are copied back by position, so row count and row order must still match
        ' screen.Items. An unchecked row disables its item. This step never blocks moving on.
        For i As Integer = 0 To lvwItems_No.Items.Count - 1
            screen.Items(i).Enabled = lvwItems_No.Items(i).Checked
        Next
        Return New Wizard.CanMoveResult
    End Function

    ''' <summary>
    ''' 日付形式：型定数を形式文字列へ変換
    ''' </summary>
    ''' <param name="value">型定数(DateTimeDisplayFormatTypes)</param>
    ''' <returns>日付形式：文字列</returns>
    ''' <remarks></remarks>
    Private Function getDateTimeTypeValueString(ByVal value As DateTimeDisplayFormatTypes) As String

        ' The value list is fetched again on every call, through DeviceSetting.creatInstance with
        ' the panel's myResMan.
        Dim list As ArrayList = DeviceSetting.creatInstance(myResMan).getDateTimeValue

        Select Case value
            Case DateTimeDisplayFormatTypes.yyyymmddhhmm
                ' Takes the display text of the list's first entry, so that entry must be the
                ' yyyymmddhhmm format.
                Return CType(list.Item(0), ValueListItem).Text
            Case DateTimeDisplayFormatTypes.yyyymmdd
            Case DateTimeDisplayFormatTypes.mmddyyyy
        End Select

        Return ""

    End Function
End Class
End Namespace
