' Holds the search conditions of one search in an untyped CollectionBase list and hands them out
' cast to IDeviceSearchCondition. It also maps each condition kind to a bit flag.
' DeviceExplorer.Search walks this list to fill the SDK parameters and, when configuration data is
' requested, ORs the GetDiscoveryType flags together.
Imports System.Collections
Imports System.Collections.Generic

Imports DRADEVIO.OpenApiSDKv3
Imports DRADEVIO.Framework.Utilities

''' <summary>
''' デバイスを検索するときに使う検索条件のリストを定義するクラス
''' </summary>
''' <remarks>デバイスを検索するときに使う検索条件のリストを定義するクラス</remarks>
Public Class DeviceSearchConditionList
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' デバイス検索条件をリストに追加します
    ''' </summary>
    ''' <remarks>デバイス検索条件をリストに追加する</remarks>
    Public Function Add(ByVal item As Object) As Int32
        ' Any object is accepted here. An item that does not implement IDeviceSearchCondition
        ' makes the DirectCast in the indexer throw InvalidCastException when it is read.
        Return List.Add(item)
    End Function

    ''' <summary>
    ''' Each kind gets its own bit (1, 2, 4, 8, 16), so OR-ing the results keeps every kind visible.
    ''' For example, a SnmpV1Ping plus a Upnp condition gives 1 Or 4 = 5. Filtering matches no case,
    ''' so the function returns 0, which leaves an OR unchanged.
    ''' </summary>
    Public Function GetDiscoveryType(ByVal index As Integer) As Integer

        Select Case Me(index).ConditionType
            Case SearchConditionTypes.SnmpV1Ping
                Return 1
            Case SearchConditionTypes.SnmpV1Broadcast
                Return 2
            Case SearchConditionTypes.Upnp
                Return 4
            Case SearchConditionTypes.SnmpV3Ping
                Return 8
            Case SearchConditionTypes.SnmpV3Broadcast
                Return 16
        End Select

    End Function

    ''' <summary>
    ''' 並びの順番のindex番目の検索条件を取得します
    ''' </summary>
    ''' <remarks>並びの順番のindex番目の検索条件を取得する</remarks>
    Default Public Property Item(ByVal index As Int32) As IDeviceSearchCondition
        Get
            Return DirectCast(List.Item(index), IDeviceSearchCondition)
        End Get
        Set(ByVal value As IDeviceSearchCondition)
            List.Item(index) = value
        End Set
    End Property

End Class
