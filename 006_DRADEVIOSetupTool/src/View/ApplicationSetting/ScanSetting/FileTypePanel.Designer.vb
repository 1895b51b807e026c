Namespace View.ApplicationSetting.ScanSetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileTypePanel
    Inherits DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting.ScanItemPanelBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkVisible_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents cmbValue_No As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemName_Acs As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkVisible_Acs = New System.Windows.Forms.CheckBox()
        Me.cmbValue_No = New System.Windows.Forms.ComboBox()
        Me.lblItemName_Acs = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkVisible_Acs
        '
        Me.chkVisible_Acs.Location = New System.Drawing.Point(6, 16)
        Me.chkVisible_Acs.Name = "chkVisible_Acs"
        Me.chkVisible_Acs.Size = New System.Drawing.Size(180, 20)
        Me.chkVisible_Acs.TabIndex = 0
        Me.chkVisible_Acs.Text = "CheckBox1"
        '
        'cmbValue_No
        '
        Me.cmbValue_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbValue_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValue_No.DropDownWidth = 236
        Me.cmbValue_No.Location = New System.Drawing.Point(184, 49)
        Me.cmbValue_No.Name = "cmbValue_No"
        Me.cmbValue_No.Size = New System.Drawing.Size(236, 20)
        Me.cmbValue_No.TabIndex = 2
        '
        'lblItemName_Acs
        '
        Me.lblItemName_Acs.Location = New System.Drawing.Point(8, 50)
        Me.lblItemName_Acs.Name = "lblItemName_Acs"
        Me.lblItemName_Acs.Size = New System.Drawing.Size(179, 16)
        Me.lblItemName_Acs.TabIndex = 1
        '
        'FileTypePanel
        '
        Me.Controls.Add(Me.chkVisible_Acs)
        Me.Controls.Add(Me.cmbValue_No)
        Me.Controls.Add(Me.lblItemName_Acs)
        Me.Name = "FileTypePanel"
        Me.Size = New System.Drawing.Size(442, 105)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
