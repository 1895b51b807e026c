' Final wizard page whose message depends on the flag passed to the constructor. When it is False,
' Load replaces the designer's text with the wizard error string from resources.
Namespace View.Wizard.PhoneBookWizard

#Region " EndWizardPanel "
Public Class EndWizardPanel

#Region " Private Members "
    Private myWizardref As Boolean

#End Region
    Private Sub EndWizardPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not myWizardref Then

            lblMessage.Text = myResMan.GetString("DRADEVIO_SetupTool_Message_WizardError")
        End If
    End Sub
#Region " Public Constructor "
    Public Sub New(ByVal Wizardref As Boolean)
        MyBase.New()

        ' Stored before InitializeComponent and read only in Load.
        myWizardref = Wizardref
        '/ この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region

End Class
#End Region

End Namespace
