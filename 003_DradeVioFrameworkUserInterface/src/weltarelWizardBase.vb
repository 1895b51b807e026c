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
