Imports DRADEVIO.Framework.Devices
Namespace Global.DRADEVIO.Framework.Infrastructure
''' <summary>
''' Ftp の認証タイプを表す定数
''' </summary>
Public Enum FtpCertificationTypes
    ''' <summary>
    ''' Values are implicit from 0, so BasicMode is the default, and inserting a member renumbers
    ''' the later ones.
    ''' </summary>
    BasicMode
    KerberosV5Mode
    NtlmV1Mode
    NtlmV2Mode
    NdsMode
    ''' <summary>
    ''' Names the device model and the setup tool use. Normal and Anonymous are the basic mode
    ''' (anonymous access itself is FtpServer.AnonymouseAccess); Auto lets the server choose.
    ''' </summary>
    Normal = BasicMode
    Anonymous = BasicMode
    Auto = NdsMode + 1
End Enum
End Namespace
