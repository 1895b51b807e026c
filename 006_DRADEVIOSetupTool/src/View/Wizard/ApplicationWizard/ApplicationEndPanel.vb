' The wizard's final panel; it asks app to set its data status whenever the panel's parent
' changes.
Imports DRADEVIO.SetupTool.Device.Applications


Namespace View.Wizard.ApplicationWizard
''' <summary>
''' ApplicationWizardの登録完了パネル
''' </summary>
''' <remarks></remarks>
Public Class ApplicationEndPanel
    Inherits AppWizardPanelBase


    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        ' ParentChanged occurs on both attach and detach, so this can run more than once per
        ' wizard pass.
        app.SetDataStatus()
    End Sub

End Class
End Namespace
