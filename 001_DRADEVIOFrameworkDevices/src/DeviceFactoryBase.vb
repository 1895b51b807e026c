' Hands out device objects built by derived factories and counts their holders. GetDevice takes an
' object from getDeviceInstance, stamps it with the caller's identity and raises its refCounter.
' DisposeDevice lowers that count, so each GetDevice needs one matching DisposeDevice.
Imports System.Collections

''' <summary>
''' デバイス生成の機能のインタフェース
''' </summary>
''' <remarks></remarks>
Public MustInherit Class DeviceFactoryBase
    ''' <summary>
    ''' デバイスのコレクション
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared devList As New Hashtable
    ''' <summary>
    ''' メッセージの発行を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected myResMan As DRADEVIO.Framework.Utilities.ResourceManagerWrapper

    ''' <summary>
    ''' デバイスを取得する
    ''' </summary>
    ''' <param name="id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDevice(ByVal id As DeviceIdentity) As DeviceBaseInformation


        Dim base As DeviceBaseInformation = getDeviceInstance(id)
        base.Id = id
        base.refCounter += 1
        Return base
    End Function

    Public Sub ConnectDevice(ByVal id As DeviceIdentity)
        connectDev(id)
    End Sub

    ''' <summary>
    ''' デバイスを再利用可能にする
    ''' </summary>
    ''' <param name="dev"></param>
    ''' <remarks></remarks>
    Public Sub DisposeDevice(ByVal dev As DeviceBaseInformation)

        dev.refCounter -= 1
        ' Only the last release removes the entry, keyed by MacAddress, from the table that all
        ' factories share. Two GetDevice calls on one object give a count of 2, and only the
        ' second disposal reaches 0.
        If dev.refCounter = 0 Then
            devList.Remove(dev.Id.MacAddress)
        End If

    End Sub

    Protected MustOverride Function getDeviceInstance(ByVal id As DeviceIdentity) As DeviceBaseInformation
    Protected MustOverride Sub connectDev(ByVal id As DeviceIdentity)

End Class
