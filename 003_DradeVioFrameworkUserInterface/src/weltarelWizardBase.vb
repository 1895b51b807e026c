Imports System.Windows.Forms

Partial Public Class WeltarelWizardBase

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        AddHandler pnlTop.Paint, AddressOf pnlTop_Paint
        AddHandler pnlBottom.Paint, AddressOf pnlBottum_Paint
        AddHandler lklHelp.LinkClicked, AddressOf lklHelp_LinkClicked
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' btnCancel also has DialogResult Cancel and is the CancelButton, so Esc closes the
        ' dialog the same way.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub pnlTop_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' An etched line along the bottom edge sets the header off from the client area.
        ControlPaint.DrawBorder3D(e.Graphics, 0, pnlTop.Height - 2, pnlTop.Width, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    Private Sub pnlBottum_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' An etched line along the top edge sets the button bar off from the client area.
        ControlPaint.DrawBorder3D(e.Graphics, 0, 0, pnlBottom.Width, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    Private Sub lklHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)
    End Sub

    'Me Properties copy
    Protected ReadOnly Property ClientArea() As Panel
        Get
            ' The panel sits between the 60-pixel header and the button bar. Its size is
            ' 496x216.
            Return Me.pnlClient
        End Get
    End Property

    Protected ReadOnly Property ButtonNext() As Button
        Get
            Return Me.btnNext
        End Get
    End Property
    Protected ReadOnly Property ButtonBack() As Button
        Get
            Return Me.btnBack
        End Get
    End Property

End Class
