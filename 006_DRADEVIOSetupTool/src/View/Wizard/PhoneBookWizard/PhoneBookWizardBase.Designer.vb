Namespace View.Wizard.PhoneBookWizard

    Partial Class PhoneBookWizardBase
        Inherits WizardBaseForm

        Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        '注意: この手順は、Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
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
            'PhoneBookWizardBase
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(594, 415)
            Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_ImportAddress.html")
            Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
            Me.Name = "PhoneBookWizardBase"
            Me.HelpProvider1.SetShowHelp(Me, True)
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
