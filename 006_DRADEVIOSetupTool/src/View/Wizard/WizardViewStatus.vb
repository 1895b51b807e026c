' Carries the button states a stage sends to the wizard; the form applies only NextButtonEnabled.
Namespace View.Wizard
''' <summary>
''' ウィザードの表示状態
''' </summary>
''' <remarks></remarks>
Public Class WizardViewStatus
    Inherits DRADEVIO.SetupTool.View.ViewStatusBase

    Public CancelButtonEnabled As Boolean = False

    Public NextButtonEnabled As Boolean = False

End Class
End Namespace
