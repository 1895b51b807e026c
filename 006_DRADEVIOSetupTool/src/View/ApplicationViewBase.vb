' Carries one DeviceBaseInformation object for a designer-built view, exposed through the
' DeviceInformation property. The constructor runs InitializeComponent before anything else. The
' property stores and returns whatever was last assigned.
Imports System
Imports System.Resources

Imports DRADEVIO.SetupTool.Constants
Imports DRADEVIO.SetupTool.CommonUtility
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.Model
Imports DRADEVIO.SetupTool.Devices.Common
Imports DRADEVIO.SetupTool.Virtual
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Infrastructure
Imports System.Windows.Forms

'-----------------------------------------------------------------------------
' Name    : DRADEVIO.SetupTool.View.ApplicationViewBase
' Summary : 「実行内容」の表示欄クラス
'-----------------------------------------------------------------------------
Namespace View
Public Class ApplicationViewBase

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '''' <summary>ApplicationView で必要な処理を行います。</summary>
    Private devInf As DeviceBaseInformation

    '''' <summary>
    '''' デバイス情報を取得します。
    '''' </summary>
    Public Property DeviceInformation() As DeviceBaseInformation
        Get
            ' Returns Nothing until a value has been assigned. The setter does no check, so
            ' Nothing can also be assigned back.
            Return devInf
        End Get
        Set(ByVal Value As DeviceBaseInformation)
            devInf = Value
        End Set
    End Property

End Class

End Namespace
