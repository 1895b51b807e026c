''' <summary>
''' ログインユーザーの種類を表す定数
''' </summary>
Public Enum LoginUserType
    ''' <summary>
    ''' ログインしていない状態
    ''' </summary>
    NoneLogin = -1
    ''' <summary>
    ''' 一般ユーザー(Scan Activation Kitライセンスが有効なユーザー)
    ''' 管理者ではないが、特殊なユーザリストからログインし、
    ''' スキャナ機能の操作のみが許可されるユーザー
    ''' </summary>
    UserLogin

    ''' <summary>
    ''' 管理者ログイン
    ''' UseJobRelation=True の時、業務対象となるユーザーのログインID, Password を保持します。
    ''' </summary>
    AdminLogin

    ''' <summary>
    ''' ログインタイプを持たない一般公開ボックス
    ''' </summary>
    PublicLogin

    ''' <summary>
    ''' BOX ADMIN ログイン
    ''' </summary>
    BoxAdminLogin

    ''' <summary>
    ''' Name the setup tool uses for the administrator.
    ''' </summary>
    Administrator = AdminLogin
End Enum
