Namespace View.Wizard.ApplicationWizard
Public Class TemplatePanel
    Inherits AppWizardPanelBase

    ''' <summary>
    ''' Handlers are attached after InitializeComponent, once the controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf TemplatePanel_Load
        AddHandler rdoTemplate_Acs.CheckedChanged, AddressOf rdoTemplate_Acs_CheckedChanged
    End Sub

End Class
End Namespace
