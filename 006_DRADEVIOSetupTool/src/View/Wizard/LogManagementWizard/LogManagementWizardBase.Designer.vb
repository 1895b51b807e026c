Namespace View.Wizard.LogManagementWizard
Partial Class LogManagementWizardBase
    Inherits WizardBaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'メモ: 以降のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使って変更してください。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'pnlClient_No
        '
        Me.pnlClient_No.Name = "pnlClient_No"
        '
        'pnlTop_No
        '
        Me.pnlTop_No.Name = "pnlTop_No"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'LogManagementWizardBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_ImportLog.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "LogManagementWizardBase"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
