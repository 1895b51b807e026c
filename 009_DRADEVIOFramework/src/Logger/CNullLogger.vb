Namespace Logger
''' <summary>
''' Discards all output. Only ClassName keeps a value, and FileName always returns an empty string.
''' </summary>
Public Class CNullLogger
    Implements ILogger

    ''' <summary>
    ''' Starts as Nothing, so reading ClassName before any assignment returns Nothing rather than an
    ''' empty string.
    ''' </summary>
    Private sClassName As String

    Public Property ClassName() As String Implements ILogger.ClassName
        Get
            Return sClassName
        End Get
        Set(ByVal Value As String)
            ' The value is stored as given with no check, so Nothing or an empty name is kept as
            ' is.
            sClassName = Value
        End Set
    End Property

    ''' <summary>
    ''' Close holds no resource, so callers can call it any number of times, before or after
    ''' logging, with no effect.
    ''' </summary>
    Public Sub Close() Implements ILogger.Close
    End Sub

    Public Sub log(ByVal logLevel As String, ByVal sMethodName As String, ByVal sLog As String) Implements ILogger.log
    End Sub

    Public Sub XmlLog(ByVal sMethodName As String, ByVal sMessage As String) Implements ILogger.XmlLog
    End Sub

    ''' <summary>
    ''' Level defaults to "I" when omitted, but nothing here reads it.
    ''' </summary>
    Public Sub UserLog(ByVal IPAddress As String, ByVal DeviceName As String, ByVal sLog As String, Optional ByVal Level As String = "I") Implements ILogger.UserLog
    End Sub

    Public Sub LogHeader(ByVal sMessage As String) Implements ILogger.LogHeader
    End Sub

    Public Sub LogFooter(ByVal sMessage As String) Implements ILogger.LogFooter
    End Sub

    Public ReadOnly Property FileName() As String Implements ILogger.FileName
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' This second XmlLog overload also drops its request and response.
    ''' </summary>
    Public Sub XmlLog(ByVal sServiceName As String, ByVal sRequest As String, ByVal sResponse As String) Implements ILogger.XmlLog
    End Sub

End Class
End Namespace
