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

    Private screen As SetupChildScreen
    Private sorter As ListViewItemComparer

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' 日付形式：型定数を形式文字列へ変換
    ''' </summary>
    ''' <param name="value">型定数(DateTimeDisplayFormatTypes)</param>
    ''' <returns>日付形式：文字列</returns>
    ''' <remarks></remarks>
    Private Function getDateTimeTypeValueString(ByVal value As DateTimeDisplayFormatTypes) As String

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
