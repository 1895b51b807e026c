' Holds a start and end IP address set from strings and renders them as one line joined by a
' configurable separator. Setters use IPAddress.Parse, so malformed text throws FormatException
' and Nothing throws ArgumentNullException, leaving the old value in place. An unset end reads as
' an empty string, and the separator defaults to space-dash-space.
Imports System.Net

Namespace Network
Public Class IpAddressRange
    Implements ICloneable

    Private startIp As IPAddress
    Private endIp As IPAddress
    Private sep As String = " - "

    Public Property StartAddress() As String
        Get
            If IsNothing(startIp) Then Return ""
            Return startIp.ToString()
        End Get
        Set(ByVal Value As String)
            startIp = System.Net.IPAddress.Parse(Value)
        End Set
    End Property

    Public Property EndAddress() As String
        Get
            If IsNothing(endIp) Then Return ""
            Return endIp.ToString()
        End Get
        Set(ByVal Value As String)
            endIp = System.Net.IPAddress.Parse(Value)
        End Set
    End Property

    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        ' Shallow copy: the clone refers to the same IPAddress objects and separator string.
        Return MemberwiseClone()
    End Function

    Public Shadows Function Clone() As IpAddressRange
        Return CType(CloneSetting(), IpAddressRange)
    End Function

    Public Property Separator() As String
        Get
            Return sep
        End Get
        Set(ByVal Value As String)
            ' Read as (Value.Length = 0) = False, so an empty separator is ignored and the old one
            ' kept; Nothing throws NullReferenceException.
            If Value.Length = 0 = False Then
                sep = Value
            End If
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' With only the start set, the result ends in the separator, because EndAddress returns an
        ' empty string.
        Return StartAddress & sep & EndAddress
    End Function
End Class
End Namespace
