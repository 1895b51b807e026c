Imports System.Windows.Forms

Namespace View.Wizard
Public Partial Class WizardBaseForm
    Inherits DRADEVIO.SetupTool.View.BaseForm

    ''' <summary>
    ''' シナリオ
    ''' </summary>
    ''' <remarks></remarks>
    Private wizScenario As WizardScenario

    ''' <summary>
    ''' 現在シーン
    ''' </summary>
    ''' <remarks></remarks>
    Private currIndex As Integer = -1

    ''' <summary>
    ''' 現在ステージ
    ''' </summary>
    ''' <remarks></remarks>
    Private currStage As New SceneStageBase

    ''' <summary>
    ''' 次へのボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Private nextText As String = ""

    ''' <summary>
    ''' The panels exist only after InitializeComponent runs, so their Paint handlers are attached
    ''' after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler pnlTop_No.Paint, AddressOf pnlTop_Paint
        AddHandler pnlBottom_No.Paint, AddressOf pnlBottum_Paint
    End Sub


    '----------------------------------------------------------
    'イベントハンドル
    '----------------------------------------------------------
    '----------------------------------------------------------
    '[関数] WizardBaseForm_Load
    '[機能] シナリオを取得し、最初のシーンを開始する
    '----------------------------------------------------------
    Private Sub WizardBaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Next text from the resources is kept for scenes that give no text of their own.
        nextText = btnNext_Acs.Text
        wizScenario = getScenario()
        currIndex = 0
        startScene(currIndex)
    End Sub

    Private Sub pnlTop_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' An etched line along the bottom edge sets the header off from the client area.
        ControlPaint.DrawBorder3D(e.Graphics, 0, pnlTop_No.Height - 2, pnlTop_No.Width, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    Private Sub pnlBottum_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' An etched line along the top edge sets the button bar off from the client area.
        ControlPaint.DrawBorder3D(e.Graphics, 0, 0, pnlBottom_No.Width, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    '----------------------------------------------------------
    '[関数] btnBack_Click
    '[機能] 戻る実行
    '----------------------------------------------------------
    Private Sub btnBack_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack_Acs.Click

        ' The index is changed before startScene, so the shown scene and currIndex stay in step.
        currIndex -= 1
        startScene(currIndex)
    End Sub

    '----------------------------------------------------------
    '[関数] btnNext_Click
    '[機能] 次へ実行
    '----------------------------------------------------------
    Private Sub btnNext_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext_Acs.Click

        ' Next on the last scene closes the wizard instead of advancing. With 4 scenes, index 3
        ' sets DialogResult OK without asking the stage. wizScenario must be assigned before the
        ' first click.
        If currIndex < wizScenario.Count - 1 Then
            ' If the stage refuses, currIndex is left unchanged and the current scene stays on
            ' screen.
            If Not checkCanNextStage() Then
                Return
            End If
            currIndex += 1
            startScene(currIndex)
        Else
            'Wizardのシーンの一番後ろで次へが押された場合は閉じる
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    '----------------------------------------------------------
    '[関数] checkCanNextStage
    '[機能] ステージの遷移可否チェック
    '----------------------------------------------------------
    Private Function checkCanNextStage() As Boolean
        ' currStage starts as a new SceneStageBase, so it is not Nothing before the first scene
        ' starts.
        Dim nextRes As CanMoveResult = currStage.CanMoveNext()
        If nextRes.CanMoveNext Then
            Return True
        Else
            ' The message id comes from the stage, and the wizard stays on the same step.
            ShowErrorMessage(nextRes.ErrorMessageId, "")
            Return False
        End If
    End Function

    '----------------------------------------------------------
    '[関数] startScene
    '[機能] 指定されたシーンを開始する
    '----------------------------------------------------------
    Private Sub startScene(ByVal index As Integer)
        Dim scene As WizardScene = wizScenario(index)
        ' The leaving stage's result goes to the next stage (the last page tells success or error).
        Dim wizardRef As Boolean = currStage.WizardRaf

        ' The leaving stage hands its data to the wizard before it is disposed, so getStage can
        ' pass it on.
        disposeStage(currStage)
        currStage = getStage(scene.PanelTypeKey, wizardRef)

        With scene
            lblTitle_No.Text = .HeaderText
            lblExplanation_No.Text = .ExplanationText
            lblProcess_No.Text = String.Format("{0}/{1}", index + 1, wizScenario.Count)
            btnBack_Acs.Enabled = .BackButtonEnabled
            btnNext_Acs.Enabled = .NextButtonEnabled
            btnCancel_Acs.Enabled = .CancelButtonEnabled
            If .NextButtonText.Length > 0 Then
                btnNext_Acs.Text = .NextButtonText
            Else
                btnNext_Acs.Text = nextText
            End If
        End With

        currStage.Show(pnlClient_No, Me)
        If scene.IsInitialFocusToStage Then
            currStage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A stage turns the Next button on or off through SceneStageBase.ChangeNextButtonStatus.
    ''' </summary>
    Public Overrides Sub ChangeViewState(ByVal state As ViewStatusBase)
        btnNext_Acs.Enabled = DirectCast(state, WizardViewStatus).NextButtonEnabled
    End Sub

    '----------------------------------------------------------
    '[関数] disposeStage
    '[機能]  指定されたステージを破棄する
    '----------------------------------------------------------
    Protected Overridable Sub disposeStage(ByVal stage As SceneStageBase)
    End Sub

    '----------------------------------------------------------
    '[関数] getScenario
    '[機能]  シナリオを取得する
    '----------------------------------------------------------
    Protected Overridable Function getScenario() As WizardScenario
        ' Derived wizards override this to supply the ordered scene list; the base returns
        ' Nothing.
        Return Nothing
    End Function

    '----------------------------------------------------------
    '[関数] getStage
    '[機能]  ステージを取得する
    '----------------------------------------------------------
    Protected Overridable Function getStage(ByVal key As String, ByVal myWizardref As Boolean) As SceneStageBase
        ' Derived wizards override this to build a stage; the base returns Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' The help link only delegates, so each wizard decides what help to show.
    ''' </summary>
    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklHelp_Acs.LinkClicked
        clickLinkHelp()
    End Sub

    ''' <summary>
    ''' The base does nothing; override to react to the help link.
    ''' </summary>
    Protected Overridable Sub clickLinkHelp()
    End Sub

End Class
End Namespace
