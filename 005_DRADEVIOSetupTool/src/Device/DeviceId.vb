' Identifies a device by extending DeviceIdentity with its own copy and comparison steps.
' cloneImple makes a shallow copy and gives it a separate DeviceOperator, and Equals matches two
' ids on host name, IP address, MAC address and product id.
Option Explicit On
Option Strict On
Imports DRADEVIO.Framework.Devices
Namespace Device
    ''' <summary>
    ''' デバイスを特定する為の情報を持つクラス.
    ''' </summary>
    Public Class DeviceId
        Inherits DeviceIdentity


        ''' <summary>
        ''' 再帰的に呼ばれるclone実行関数.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides Function cloneImple() As DeviceIdentity
            Dim copyInstance As DeviceId
            copyInstance = CType(Me.MemberwiseClone(), DeviceId)

            ' MemberwiseClone copies only the reference, so without this line the copy and the
            ' source would share one DeviceOperator.
            copyInstance.DeviceOperator = Me.DeviceOperator.Clone()

            Return copyInstance
        End Function

        ''' <summary>
        ''' インスタンス同士の比較.
        ''' </summary>
        ''' <param name="id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function Equals(ByVal id As DeviceId) As Boolean
            ' Stops at the first field that differs, and DeviceOperator plays no part in the
            ' match.
            If (Not Me.HostName.Equals(id.HostName)) Then
                Return False
            End If
            If (Not Me.IpAddress.Equals(id.IpAddress)) Then
                Return False
            End If
            If (Not Me.MacAddress.Equals(id.MacAddress)) Then
                Return False
            End If
            If (Not Me.ProductId.Equals(id.ProductId)) Then
                Return False
            End If

            Return True
        End Function

    End Class
End Namespace
