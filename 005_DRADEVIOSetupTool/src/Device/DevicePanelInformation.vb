' Holds a device's panel details as three strings, IP address, product name and system name, each
' starting as an empty string and exposed through plain get/set properties.
Option Explicit On
Option Strict On
Imports System
Namespace Device
    ''' <summary>デバイスのパネル情報格納クラス</summary>
    ''' <remarks></remarks>
    Public Class DevicePanelInformation

        ''' <summary>IPアドレス</summary>
        Private ip As String = ""
        ''' <summary>製品名</summary>
        Private p_name As String = ""
        ''' <summary>システム名</summary>
        Private s_name As String = ""

        ''' <summary>IPアドレス取得設定</summary>
        ''' <remarks></remarks>
        Public Property IpAddress() As String
            Get
                Return ip
            End Get
            Set(ByVal value As String)
                ' No format or length check is made here or in the other setters, so Nothing or
                ' any text is stored as given.
                ip = value
            End Set
        End Property

        ''' <summary>
        ''' 製品名取得設定
        ''' </summary>
        ''' <remarks></remarks>
        Public Property ProductName() As String
            Get
                Return p_name
            End Get
            Set(ByVal value As String)
                p_name = value
            End Set
        End Property

        ''' <summary>システム名取得設定</summary>
        ''' <remarks></remarks>
        Public Property SysName() As String
            Get
                Return s_name
            End Get
            Set(ByVal value As String)
                s_name = value
            End Set
        End Property
    End Class
End Namespace
