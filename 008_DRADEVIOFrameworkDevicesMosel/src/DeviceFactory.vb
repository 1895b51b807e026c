' Briefly connects to a device through the OpenAPI SDK to copy its product ID into the given
' identity, then disconnects and returns a StandardModel built on the stored resource manager;
' both base-class hooks run this routine.
Imports kmds = DRADEVIO.OpenApiSDKv3.Outer

''' <summary>
''' Implement for Mosel
''' </summary>
Public Class DeviceFactory
    Inherits DeviceFactoryBase

    Private WithEvents sdk As kmds.OpenApiSDKv3

    Private Function conDev(ByVal id As DeviceIdentity) As DeviceBaseInformation
        ' Each call replaces the SDK object held in the field with a new, initialized one.
        sdk = New kmds.OpenApiSDKv3
        sdk.Initialize()

        Dim conf As kmds.Struct.cConnectionInf
        Dim data As kmds.Struct.cConnectOPData
        Dim errInfo As Integer = -1
        Dim res As Integer = 0

        conf.IPAddress = id.IpAddress
        conf.ComInf.UserName = id.OpenApiSetting.Account
        conf.ComInf.Password = id.OpenApiSetting.Password
        conf.ComInf.TimeOut = id.OpenApiSetting.TimeOut

        res = sdk.Connect(conf, data, errInfo)

        ' The SDK reports failure with 0; errInfo then carries the error code.
        If res = 0 Then errorHandle(errInfo)

        ' Changes the caller's identity object.
        id.ProductId = data.ComInf.ProductID

        res = sdk.DisConnect(errInfo)

        If res = 0 Then errorHandle(errInfo)

        ' The model gets only the resource manager.
        Return New StandardModel(myResMan)
    End Function

    Protected Overrides Sub connectDev(id As DeviceIdentity)
        conDev(id)
    End Sub

    Protected Overrides Function getDeviceInstance(ByVal id As DeviceIdentity) As DeviceBaseInformation
        Return conDev(id)
    End Function

    Public Sub New(resMan As Utilities.ResourceManagerWrapper)
        myResMan = resMan
    End Sub

    ''' <summary>
    ''' Throws the exception of an SDK error code, as StandardModel.errorHandler does.
    ''' </summary>
    Private Sub errorHandle(ByVal errCode As Integer)
        StandardModel.throwError(errCode, Nothing)
    End Sub
End Class
