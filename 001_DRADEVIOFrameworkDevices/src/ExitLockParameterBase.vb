''' <summary>
''' デバイスロックを解除するために必要なパラメータ
''' </summary>
''' <remarks></remarks>
Public Class ExitLockParameterBase
End Class
