''' <summary>
''' デバイスのライフサイクルを監視するイベントを発生する
''' </summary>
''' <remarks></remarks>
Public MustInherit Class DeviceLifeMonitorBase
    Implements IDisposable
    ''' <summary>
    ''' デバイスの電源オフ時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event DevicePowerOff(ByVal sender As Object, ByVal e As DeviceEventArgsBase)

    ''' <summary>
    ''' デバイスの電源オン時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event DevicePowerOn(ByVal sender As Object, ByVal e As DeviceEventArgsBase)

    ''' <summary>
    ''' The body is empty, so Dispose releases nothing and leaves event subscribers attached.
    ''' Because it is not Overridable, derived monitors cannot replace it.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose

    End Sub

    ''' <summary>
    ''' Derived monitors call these to fire the events, since VB lets only the declaring class use
    ''' RaiseEvent. Because they are Overridable, overrides can add steps around the raise.
    ''' </summary>
    Protected Overridable Sub raiseDevicePowerOn(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent DevicePowerOn(sender, e)
    End Sub

    Protected Overridable Sub raiseDevicePowerOff(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent DevicePowerOff(sender, e)
    End Sub

    Protected MustOverride Function getDeviceId() As DeviceIdentity

End Class
