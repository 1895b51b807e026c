' Writes debug output two ways: quoted comma-separated lines appended to a named file under the
' data folder's Log directory, and one XML file per XmlLog call in a timestamped subfolder fixed
' at construction. The constructor creates both folders and opens the line log, log writes and
' flushes each line, and Close releases the writer. Once Close has run, log throws because the
' writer is Nothing. The other ILogger members are empty or return an empty string.
Imports System.IO

Namespace Logger
Public Class CDebugLogger
    Implements ILogger

    Private out As StreamWriter
    Private sClassName As String
    Private SequenceNumber As Integer = 0
    Private LOG_DIR As String = CConstDefine.MFP_DATA_FOLDER & "\Log"
    Private xmlLogDir As String

    ''' <summary>
    ''' Kept private so every instance must be given a log file name.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Sub New(ByVal sFileName As String)
        If Not Directory.Exists(LOG_DIR) Then
            Directory.CreateDirectory(LOG_DIR)
        End If
        ' The XML subfolder is chosen once per instance, so all XmlLog files from one logger share
        ' it.
        xmlLogDir = LOG_DIR & "\" & DRADEVIO.Framework.Utilities.CDateTimeUtil.GetTimeStamp()
        If Not Directory.Exists(xmlLogDir) Then
            Directory.CreateDirectory(xmlLogDir)
        End If
        Dim logPath As String = LOG_DIR & "\" & sFileName
        ' True opens in append mode, so reusing a file name keeps earlier lines.
        out = New StreamWriter(logPath, True)
    End Sub

    Public Property ClassName() As String Implements ILogger.ClassName
        Get
            Return sClassName
        End Get
        Set(ByVal Value As String)
            sClassName = Value
        End Set
    End Property

    Public Sub log(ByVal logLevel As String, ByVal sMethodName As String, ByVal sLog As String) Implements ILogger.log
        ' Every field is wrapped in double quotes with inner quotes doubled, so a message a"b is
        ' written as "a""b".
        Dim line As String = ""
        line = line & """" & Now.ToString() & """"
        line = line & ",""" & Replace(logLevel, """", """""") & """"
        line = line & ",""" & Replace(sClassName, """", """""") & """"
        line = line & ",""" & Replace(sMethodName, """", """""") & """"
        line = line & ",""" & Replace(sLog, """", """""") & """"
        out.WriteLine(line)
        ' Flushing per line keeps entries on disk even if Close is never called.
        out.Flush()
    End Sub

    Public Sub XmlLog(ByVal sMethodName As String, ByVal sMessage As String) Implements ILogger.XmlLog
        SequenceNumber = SequenceNumber + 1
        ' The counter starts at 1 per instance; method Save on the third call gives Save plus 36
        ' underscores then 0003.xml, and names over 40 characters are not truncated.
        Dim xmlFileName As String = sMethodName.PadRight(40, "_"c) & SequenceNumber.ToString().PadLeft(4, "0"c) & ".xml"
        ' Opened without append, so an existing file of the same name is overwritten.
        Dim writer As New StreamWriter(xmlLogDir & "\" & xmlFileName)
        writer.WriteLine(sMessage)
        writer.Close()
    End Sub

    Public Sub Close() Implements ILogger.Close
        ' Errors while closing are swallowed, and clearing out makes a second Close do nothing.
        Try
            If Not out Is Nothing Then
                out.Close()
                out = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Intentionally empty, as are LogHeader, LogFooter and the three-argument XmlLog, so those
    ''' calls have no effect on this logger.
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

    Public Sub XmlLog(ByVal sServiceName As String, ByVal sRequest As String, ByVal sResponse As String) Implements ILogger.XmlLog
    End Sub

End Class
End Namespace
