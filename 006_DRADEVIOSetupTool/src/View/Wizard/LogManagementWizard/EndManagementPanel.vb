' Final wizard page; it only builds its designer-made controls.
Namespace View.Wizard.LogManagementWizard
Public Class EndManagementPanel
    Inherits LogManagementPanelBase

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
