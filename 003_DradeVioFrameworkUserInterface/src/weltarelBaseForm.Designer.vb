Partial Public Class WeltarelBaseForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'Overrides
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()

                If Not IsNothing(currView) Then
                    myMenu.Dispose()
                    myMenu = Nothing
                    currView.Dispose()
                    currView = Nothing
                End If
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    'Component Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'WeltarelBaseForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Name = "WeltarelBaseForm"

    End Sub

End Class
