Namespace View.Wizard.ApplicationWizard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationEndPanel
    Inherits AppWizardPanelBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(40, 20)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(512, 92)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "アプリケーション登録に必要な情報の設定が終了しました。「Finish」ボタンを押すとアプリケーションを登録しウィザー" & _
            "ドを終了します。"
        '
        'ApplicationEndPanel
        '
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "ApplicationEndPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
