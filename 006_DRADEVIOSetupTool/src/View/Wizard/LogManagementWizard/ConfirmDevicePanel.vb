Imports DRADEVIO.Framework.Utilities

Namespace View.Wizard.LogManagementWizard
Public Class ConfirmDevicePanel
    Inherits LogManagementPanelBase

    Private folderList As DeviceFolderList
    Private sorter As ListViewItemComparer

    ''' <summary>
    ''' The Load and Delete handlers are wired here by AddHandler, not through Handles clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf ConfirmDevicePanel_Load
        AddHandler btnDelete_Acs.Click, AddressOf btnDelete_Acs_Click
    End Sub

    ''' <summary>
    ''' Drops the comparer reference when the panel is disposed.
    ''' </summary>
    Private Sub ConfirmDevicePanel_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        sorter = Nothing
    End Sub

End Class
End Namespace
