Namespace View.Wizard.PhoneBookWizard

Partial Class EndWizardPanel
    Inherits PhonebookPanelBase

#Region " Windows フォーム デザイナ サポート用のコード "
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblMessage As System.Windows.Forms.Label
#End Region

#Region " "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(40, 20)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(512, 92)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "書込み終了。"
        '
        'EndWizardPanel
        '
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "EndWizardPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

End Namespace
