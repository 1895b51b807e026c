Imports DRADEVIO.SetupTool.Device

Namespace View

    ''' <summary>
    ''' 1パネル分の設定状態を保持するオブジェクトの基となる、基底クラス。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ViewStatusBase

    End Class
End Namespace
