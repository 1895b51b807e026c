Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports System.Resources
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Model.ApplicationSetting


Namespace View.ApplicationSetting
Partial Public Class SelectTypeEditor
    Inherits SettingPanelBase

#Region "宣言"
    Private scrn As SetupChildScreen
    Private typeItem As SelectTypeItem
    Private sorter As ListViewItemComparer

    Private defIndex As Integer = 0
    Private index As Integer = 0
    Private Const DEFAULT_ITEM_STRING As String = _
        "DRADEVIO.SetupTool.View.ApplicationSetting.SelectTypeEditor.DefaultItem"
#End Region

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached after InitializeComponent because the controls are created there.
        AddHandler Me.Load, AddressOf SelectTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
        AddHandler btnDefault_Acs.Click, AddressOf btnDefault_Click
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

#Region "イベント処理"

    ''' <summary>
    ''' Counts the Available choices of the item at the index field, not at any argument. That
    ''' item's Value must be a SelectTypeItem or DirectCast throws. Returns zero when no choice is
    ''' available.
    ''' </summary>
    Private Function getAvailableChoiceCount(ByVal targetScrn As  _
            SetupChildScreen) As Integer
        Dim j As Integer
        Dim cnt As Integer = 0
        For j = 0 To DirectCast(targetScrn.Items(index).Value, _
            SelectTypeItem).Choices.Count - 1
            If DirectCast(targetScrn.Items(index).Value, _
                SelectTypeItem).Choices(j).Available = True Then
                cnt += 1
            End If
        Next
        Return cnt
    End Function

#End Region

End Class
End Namespace
