Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ScanItemPanelBase

#Region " Windows フォーム デザイナで生成されたコード "

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
#End Region

        Private components As System.ComponentModel.IContainer

        'デザイナで必要です。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
        End Sub

    End Class
End Namespace
