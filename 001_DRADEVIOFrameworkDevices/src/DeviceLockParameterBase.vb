''' <summary>
''' デバイスロックに必要なパラメータ
''' </summary>
''' <remarks></remarks>
Public Class DeviceLockParameterBase
    ''' <summary>
    ''' ロックのタイムアウト時間
    ''' </summary>
    ''' <remarks></remarks>
    Private lockTime As Integer = 0

    ''' <summary>
    ''' ロックのタイムアウト時間
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LockTimeOut() As Integer
        Get
            ' Defaults to 0; the unit and meaning of 0 are left to the EnterDeviceLock
            ' implementation.
            Return lockTime
        End Get
        Set(ByVal value As Integer)
            lockTime = value
        End Set
    End Property
End Class
