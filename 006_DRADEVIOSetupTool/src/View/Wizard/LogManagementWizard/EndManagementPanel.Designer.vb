Namespace View.Wizard.LogManagementWizard
Partial Class EndManagementPanel
    Inherits LogManagementPanelBase

    'メモ: 以降のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使って変更してください。
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(40, 20)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(512, 92)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "保存が完了しました。  A push on the ""Finish"" button ends a wizard."
        '
        'EndManagementPanel
        '
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "EndManagementPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
