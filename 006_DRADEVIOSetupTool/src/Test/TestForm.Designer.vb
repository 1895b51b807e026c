Namespace Test

    Partial Class TestForm
        Inherits DRADEVIO.SetupTool.View.BaseForm

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更してください。  
        'コード エディタを使って変更しないでください。
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents Button7 As System.Windows.Forms.Button
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
        Friend WithEvents Button8 As System.Windows.Forms.Button
        Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
        Friend WithEvents Button9 As System.Windows.Forms.Button
        Friend WithEvents Button10 As System.Windows.Forms.Button
        Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
        Friend WithEvents Button11 As System.Windows.Forms.Button
        Friend WithEvents Button1 As System.Windows.Forms.Button
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.Button1 = New System.Windows.Forms.Button
            Me.Button2 = New System.Windows.Forms.Button
            Me.Button3 = New System.Windows.Forms.Button
            Me.Button4 = New System.Windows.Forms.Button
            Me.Button5 = New System.Windows.Forms.Button
            Me.Button6 = New System.Windows.Forms.Button
            Me.TextBox1 = New System.Windows.Forms.TextBox
            Me.Button7 = New System.Windows.Forms.Button
            Me.TextBox2 = New System.Windows.Forms.TextBox
            Me.TextBox3 = New System.Windows.Forms.TextBox
            Me.Label1 = New System.Windows.Forms.Label
            Me.TextBox4 = New System.Windows.Forms.TextBox
            Me.Button8 = New System.Windows.Forms.Button
            Me.TextBox5 = New System.Windows.Forms.TextBox
            Me.TextBox6 = New System.Windows.Forms.TextBox
            Me.Button9 = New System.Windows.Forms.Button
            Me.Button10 = New System.Windows.Forms.Button
            Me.TextBox7 = New System.Windows.Forms.TextBox
            Me.TextBox8 = New System.Windows.Forms.TextBox
            Me.TextBox9 = New System.Windows.Forms.TextBox
            Me.TextBox10 = New System.Windows.Forms.TextBox
            Me.TextBox11 = New System.Windows.Forms.TextBox
            Me.TextBox12 = New System.Windows.Forms.TextBox
            Me.TextBox13 = New System.Windows.Forms.TextBox
            Me.Button11 = New System.Windows.Forms.Button
            Me.SuspendLayout()
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(13, 8)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(96, 32)
            Me.Button1.TabIndex = 0
            Me.Button1.Text = "Configファイル書き込み"
            '
            'Button2
            '
            Me.Button2.Location = New System.Drawing.Point(27, 55)
            Me.Button2.Name = "Button2"
            Me.Button2.TabIndex = 1
            Me.Button2.Text = "IP範囲表示"
            '
            'Button3
            '
            Me.Button3.Location = New System.Drawing.Point(13, 86)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(100, 40)
            Me.Button3.TabIndex = 2
            Me.Button3.Text = "IPAddressクラス書き込み"
            '
            'Button4
            '
            Me.Button4.Location = New System.Drawing.Point(23, 137)
            Me.Button4.Name = "Button4"
            Me.Button4.Size = New System.Drawing.Size(76, 23)
            Me.Button4.TabIndex = 3
            Me.Button4.Text = "デバイス検索"
            '
            'Button5
            '
            Me.Button5.Location = New System.Drawing.Point(13, 168)
            Me.Button5.Name = "Button5"
            Me.Button5.Size = New System.Drawing.Size(104, 36)
            Me.Button5.TabIndex = 4
            Me.Button5.Text = "デバイスリストファイル作成"
            '
            'Button6
            '
            Me.Button6.Location = New System.Drawing.Point(30, 257)
            Me.Button6.Name = "Button6"
            Me.Button6.Size = New System.Drawing.Size(62, 20)
            Me.Button6.TabIndex = 5
            Me.Button6.Text = "暗号化"
            '
            'TextBox1
            '
            Me.TextBox1.Location = New System.Drawing.Point(130, 257)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Size = New System.Drawing.Size(70, 19)
            Me.TextBox1.TabIndex = 6
            Me.TextBox1.Text = ""
            '
            'Button7
            '
            Me.Button7.Location = New System.Drawing.Point(30, 298)
            Me.Button7.Name = "Button7"
            Me.Button7.Size = New System.Drawing.Size(62, 20)
            Me.Button7.TabIndex = 7
            Me.Button7.Text = "暗号復元"
            '
            'TextBox2
            '
            Me.TextBox2.Location = New System.Drawing.Point(130, 298)
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.Size = New System.Drawing.Size(70, 19)
            Me.TextBox2.TabIndex = 8
            Me.TextBox2.Text = ""
            '
            'TextBox3
            '
            Me.TextBox3.Location = New System.Drawing.Point(220, 298)
            Me.TextBox3.Name = "TextBox3"
            Me.TextBox3.Size = New System.Drawing.Size(63, 19)
            Me.TextBox3.TabIndex = 9
            Me.TextBox3.Text = ""
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(220, 243)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(40, 14)
            Me.Label1.TabIndex = 10
            Me.Label1.Text = "key"
            '
            'TextBox4
            '
            Me.TextBox4.Location = New System.Drawing.Point(220, 257)
            Me.TextBox4.Name = "TextBox4"
            Me.TextBox4.Size = New System.Drawing.Size(63, 19)
            Me.TextBox4.TabIndex = 11
            Me.TextBox4.Text = ""
            '
            'Button8
            '
            Me.Button8.Location = New System.Drawing.Point(17, 216)
            Me.Button8.Name = "Button8"
            Me.Button8.Size = New System.Drawing.Size(100, 36)
            Me.Button8.TabIndex = 12
            Me.Button8.Text = "デバイスファイルから読込"
            '
            'TextBox5
            '
            Me.TextBox5.Location = New System.Drawing.Point(130, 195)
            Me.TextBox5.Name = "TextBox5"
            Me.TextBox5.Size = New System.Drawing.Size(73, 19)
            Me.TextBox5.TabIndex = 13
            Me.TextBox5.Text = ""
            '
            'TextBox6
            '
            Me.TextBox6.Location = New System.Drawing.Point(220, 195)
            Me.TextBox6.Name = "TextBox6"
            Me.TextBox6.Size = New System.Drawing.Size(67, 19)
            Me.TextBox6.TabIndex = 14
            Me.TextBox6.Text = ""
            '
            'Button9
            '
            Me.Button9.Location = New System.Drawing.Point(137, 12)
            Me.Button9.Name = "Button9"
            Me.Button9.Size = New System.Drawing.Size(76, 32)
            Me.Button9.TabIndex = 15
            Me.Button9.Text = "Macアドレスをデバッグに表示"
            '
            'Button10
            '
            Me.Button10.Location = New System.Drawing.Point(140, 58)
            Me.Button10.Name = "Button10"
            Me.Button10.Size = New System.Drawing.Size(73, 31)
            Me.Button10.TabIndex = 16
            Me.Button10.Text = "ローカルPC情報表示"
            '
            'TextBox7
            '
            Me.TextBox7.Location = New System.Drawing.Point(250, 72)
            Me.TextBox7.Name = "TextBox7"
            Me.TextBox7.Size = New System.Drawing.Size(90, 19)
            Me.TextBox7.TabIndex = 17
            Me.TextBox7.Text = ""
            '
            'TextBox8
            '
            Me.TextBox8.Location = New System.Drawing.Point(353, 72)
            Me.TextBox8.Name = "TextBox8"
            Me.TextBox8.Size = New System.Drawing.Size(90, 19)
            Me.TextBox8.TabIndex = 18
            Me.TextBox8.Text = ""
            '
            'TextBox9
            '
            Me.TextBox9.Location = New System.Drawing.Point(453, 72)
            Me.TextBox9.Name = "TextBox9"
            Me.TextBox9.Size = New System.Drawing.Size(90, 19)
            Me.TextBox9.TabIndex = 19
            Me.TextBox9.Text = ""
            '
            'TextBox10
            '
            Me.TextBox10.Location = New System.Drawing.Point(297, 99)
            Me.TextBox10.Name = "TextBox10"
            Me.TextBox10.Size = New System.Drawing.Size(90, 19)
            Me.TextBox10.TabIndex = 20
            Me.TextBox10.Text = ""
            '
            'TextBox11
            '
            Me.TextBox11.Location = New System.Drawing.Point(400, 99)
            Me.TextBox11.Name = "TextBox11"
            Me.TextBox11.Size = New System.Drawing.Size(90, 19)
            Me.TextBox11.TabIndex = 21
            Me.TextBox11.Text = ""
            '
            'TextBox12
            '
            Me.TextBox12.Location = New System.Drawing.Point(297, 123)
            Me.TextBox12.Name = "TextBox12"
            Me.TextBox12.Size = New System.Drawing.Size(90, 19)
            Me.TextBox12.TabIndex = 22
            Me.TextBox12.Text = ""
            '
            'TextBox13
            '
            Me.TextBox13.Location = New System.Drawing.Point(400, 123)
            Me.TextBox13.Name = "TextBox13"
            Me.TextBox13.Size = New System.Drawing.Size(90, 19)
            Me.TextBox13.TabIndex = 23
            Me.TextBox13.Text = ""
            '
            'Button11
            '
            Me.Button11.Location = New System.Drawing.Point(310, 168)
            Me.Button11.Name = "Button11"
            Me.Button11.Size = New System.Drawing.Size(93, 31)
            Me.Button11.TabIndex = 24
            Me.Button11.Text = "Applicationファイル作成"
            '
            'TestForm
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(559, 329)
            Me.Controls.Add(Me.Button11)
            Me.Controls.Add(Me.TextBox13)
            Me.Controls.Add(Me.TextBox12)
            Me.Controls.Add(Me.TextBox11)
            Me.Controls.Add(Me.TextBox10)
            Me.Controls.Add(Me.TextBox9)
            Me.Controls.Add(Me.TextBox8)
            Me.Controls.Add(Me.TextBox7)
            Me.Controls.Add(Me.TextBox6)
            Me.Controls.Add(Me.TextBox5)
            Me.Controls.Add(Me.TextBox4)
            Me.Controls.Add(Me.TextBox3)
            Me.Controls.Add(Me.TextBox2)
            Me.Controls.Add(Me.TextBox1)
            Me.Controls.Add(Me.Button10)
            Me.Controls.Add(Me.Button9)
            Me.Controls.Add(Me.Button8)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.Button7)
            Me.Controls.Add(Me.Button6)
            Me.Controls.Add(Me.Button5)
            Me.Controls.Add(Me.Button4)
            Me.Controls.Add(Me.Button3)
            Me.Controls.Add(Me.Button2)
            Me.Controls.Add(Me.Button1)
            Me.Name = "TestForm"
            Me.ShowInTaskbar = True
            Me.Text = "TestForm"
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
