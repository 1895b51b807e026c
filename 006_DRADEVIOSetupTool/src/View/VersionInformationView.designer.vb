Namespace View
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersionInformationView
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents lblProduceName_No As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblProductVersion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ptbLogo As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(VersionInformationView))
        Me.lblProduceName_No = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lblProductVersion = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ptbLogo = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProduceName_No
        '
        Me.lblProduceName_No.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduceName_No.Location = New System.Drawing.Point(6, 52)
        Me.lblProduceName_No.Name = "lblProduceName_No"
        Me.lblProduceName_No.Size = New System.Drawing.Size(454, 62)
        Me.lblProduceName_No.TabIndex = 16
        Me.lblProduceName_No.Text = "Setup Tool"
        Me.lblProduceName_No.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Location = New System.Drawing.Point(2, 186)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(460, 36)
        Me.lblCopyRight.TabIndex = 15
        Me.lblCopyRight.Text = "Copy Right"
        Me.lblCopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProductVersion
        '
        Me.lblProductVersion.Location = New System.Drawing.Point(2, 158)
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(460, 23)
        Me.lblProductVersion.TabIndex = 14
        Me.lblProductVersion.Text = "Product Version"
        Me.lblProductVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(190, 272)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 23)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "オーケー"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ptbLogo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(464, 152)
        Me.Panel1.TabIndex = 17
        '
        'ptbLogo
        '
        Me.ptbLogo.BackgroundImage = CType(resources.GetObject("ptbLogo.BackgroundImage"), System.Drawing.Image)
        Me.ptbLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ptbLogo.Location = New System.Drawing.Point(0, 0)
        Me.ptbLogo.Name = "ptbLogo"
        Me.ptbLogo.Size = New System.Drawing.Size(464, 152)
        Me.ptbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ptbLogo.TabIndex = 18
        Me.ptbLogo.TabStop = False
        Me.ptbLogo.Visible = False
        '
        'VersionInformationView
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(464, 313)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblProduceName_No)
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.lblProductVersion)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VersionInformationView"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
