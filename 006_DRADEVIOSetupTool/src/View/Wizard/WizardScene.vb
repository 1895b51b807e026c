' Carries the settings for one wizard step and does nothing itself. WizardBaseForm's startScene
' reads all of them each time the step opens. It uses them to fill the header and explanation
' labels and to enable or disable the Back, Next and Cancel buttons. It also uses them to pick the
' Next caption and to request the step's panel by key. The setters do no checks, so a change made
' while the step is showing has no effect until the step is opened again.
Namespace View.Wizard
''' <summary>
''' シーン
''' </summary>
''' <remarks></remarks>
Public Class WizardScene

    ''' <summary>
    ''' ヘッダーテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HeaderText() As String
        Get
            Return headTxt
        End Get
        Set(ByVal value As String)
            headTxt = value
        End Set
    End Property
    Private headTxt As String = ""

    ''' <summary>
    ''' 戻るボタンの表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Property BackButtonEnabled() As Boolean
        Get
            Return backEnable
        End Get
        Set(ByVal value As Boolean)
            backEnable = value
        End Set
    End Property
    ''' <summary>
    ''' Back starts disabled, so a scene must opt in; the first scene keeps it off because Back
    ''' lowers the form's scene index by one.
    ''' </summary>
    Private backEnable As Boolean = False

    ''' <summary>
    ''' 次へボタンの表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Property NextButtonEnabled() As Boolean
        Get
            Return nextEnable
        End Get
        Set(ByVal value As Boolean)
            nextEnable = value
        End Set
    End Property
    ''' <summary>
    ''' Next also starts disabled; a stage can still enable it later through the form's
    ''' ChangeViewState.
    ''' </summary>
    Private nextEnable As Boolean = False

    ''' <summary>
    ''' パネル識別キー
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PanelTypeKey() As String
        Get
            Return panelKey
        End Get
        Set(ByVal value As String)
            panelKey = value
        End Set
    End Property
    ''' <summary>
    ''' The key goes to the form's getStage, which builds the panel shown for this scene.
    ''' </summary>
    Private panelKey As String = ""

    ''' <summary>
    ''' 次へボタンのテキスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property NextButtonText() As String
        Get
            Return nextText
        End Get
        Set(ByVal value As String)
            nextText = value
        End Set
    End Property
    ''' <summary>
    ''' When the text is empty, the form falls back to the Next caption it read at load. For
    ''' example, if the last scene sets a finish caption and the user goes back, the previous scene
    ''' shows the default caption again.
    ''' </summary>
    Private nextText As String = ""

    ''' <summary>
    ''' キャンセルボタンの表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CancelButtonEnabled() As Boolean
        Get
            Return cancelEnable
        End Get
        Set(ByVal value As Boolean)
            cancelEnable = value
        End Set
    End Property
    ''' <summary>
    ''' Cancel defaults to enabled, unlike Back and Next.
    ''' </summary>
    Private cancelEnable As Boolean = True


    ''' <summary>
    ''' ステージ遷移時の初期フォーカス移動の有無
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsInitialFocusToStage() As Boolean
        Get
            Return initFocus
        End Get
        Set(ByVal value As Boolean)
            initFocus = value
        End Set
    End Property
    ''' <summary>
    ''' True by default, so the form focuses the new stage right after showing it.
    ''' </summary>
    Private initFocus As Boolean = True

    ''' <summary>
    ''' 説明テキスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ExplanationText() As String
        Get
            Return explanation
        End Get
        Set(ByVal value As String)
            explanation = value
        End Set
    End Property
    Private explanation As String = ""

End Class
End Namespace
