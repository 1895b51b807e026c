Imports System.IO
Imports System.Net
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace RightFax

''' <summary>
''' FTP client to a RightFax server (its SIF and NIF folders), on FtpWebRequest. Each command is one
''' request on the server's address, port and FTP path, in the folder ChangeDirectory moved to.
''' </summary>
Public Class RightFaxClient

    Private server As FtpServerSetting
    Private dirs As New List(Of String)
    Private binary As Boolean = True
    Private connected As Boolean = False

    Public Sub New(ByVal setting As FtpServerSetting)
        server = setting
    End Sub

    ''' <summary>Logs in. False when the server refuses the account; SeverConnectException when it cannot be reached.</summary>
    Public Function Login() As Boolean
        Try
            getResponse(createRequest("", WebRequestMethods.Ftp.ListDirectory)).Close()
        Catch ex As WebException When ex.Status = WebExceptionStatus.ProtocolError
            Return False
        Catch ex As WebException
            Throw New SeverConnectException(ex.Message, ex)
        End Try
        connected = True
        Return True
    End Function

    Public Sub ChangeDirectory(ByVal dir As String)
        If dir = ".." Then
            If dirs.Count > 0 Then dirs.RemoveAt(dirs.Count - 1)
        Else
            dirs.Add(dir.Trim("/"c))
        End If
    End Sub

    Public Sub SetBinaryMode(ByVal mode As Boolean)
        binary = mode
    End Sub

    Public Sub DownloadFile(ByVal remoteFile As String, ByVal localPath As String)
        Using res As FtpWebResponse = getResponse(createRequest(remoteFile, WebRequestMethods.Ftp.DownloadFile)), _
              local As New FileStream(localPath, FileMode.Create, FileAccess.Write)
            res.GetResponseStream().CopyTo(local)
        End Using
    End Sub

    Public Sub DeleteFile(ByVal remoteFile As String)
        getResponse(createRequest(remoteFile, WebRequestMethods.Ftp.DeleteFile)).Close()
    End Sub

    Public Sub RemoveDirectory(ByVal dir As String)
        getResponse(createRequest(dir, WebRequestMethods.Ftp.RemoveDirectory)).Close()
    End Sub

    ''' <summary>
    ''' Names in the current folder matching mask ("" for all), one per line of the server's answer;
    ''' the answer ends with a line break, so the last element is the empty rest after it.
    ''' </summary>
    Public Function GetFileList(ByVal mask As String) As String()
        Using res As FtpWebResponse = getResponse(createRequest(mask, WebRequestMethods.Ftp.ListDirectory)), _
              reader As New StreamReader(res.GetResponseStream())
            Return reader.ReadToEnd().Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        End Using
    End Function

    Public Sub CloseConnection()
        connected = False
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return connected
        End Get
    End Property

    Private Function createRequest(ByVal name As String, ByVal method As String) As FtpWebRequest
        Dim parts As New List(Of String)
        parts.Add(server.DataTxAddress.Trim("/"c))
        parts.AddRange(dirs)
        parts.Add(name)
        parts.RemoveAll(Function(p) p.Length = 0)
        Dim target As String = String.Join("/", parts.ToArray())
        ' A folder is addressed with a trailing "/", so the listing runs inside it.
        If name.Length = 0 AndAlso target.Length > 0 Then target &= "/"
        Dim req As FtpWebRequest = CType(WebRequest.Create("ftp://" & server.Address & ":" & server.Port & "/" & target), FtpWebRequest)
        With req
            .Method = method
            .UseBinary = binary
            .UsePassive = server.IsPassiveMode
            .KeepAlive = False
            If server.AnonymouseAccess Then
                .Credentials = New NetworkCredential("anonymous", "anonymous@")
            Else
                .Credentials = New NetworkCredential(server.LoginId, server.LoginPassword)
            End If
            If Not server.UseProxy Then
                .Proxy = Nothing
            End If
        End With
        Return req
    End Function

    Private Function getResponse(ByVal req As FtpWebRequest) As FtpWebResponse
        Return CType(req.GetResponse(), FtpWebResponse)
    End Function

End Class

''' <summary>The RightFax server cannot be reached.</summary>
Public Class SeverConnectException
    Inherits ApplicationException

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

End Namespace
