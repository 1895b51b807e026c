<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "アプリケーションリスト作成"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "デバイス通信テスト"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(16, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "sifファイル読込みテスト"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(16, 172)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(148, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "sifファイル書込みテスト"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(208, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(136, 24)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "禁則リスト作成"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(208, 68)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(140, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "OIDファイル作成"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(208, 120)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(140, 32)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "TemplateHlder型テンプレート作成"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(208, 172)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(140, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Button8"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(376, 28)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(172, 20)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Ph3対応実機 OIDファイル作成"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(376, 68)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(172, 20)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "バージョンファイル作成"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(660, 509)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
