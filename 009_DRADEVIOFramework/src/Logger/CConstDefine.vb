' Shared settings for the application: an application ID, a registry subkey path, folder paths
' under the executable's startup folder, and the backup file extension and file-dialog filter.
Namespace Logger
Public Class CConstDefine

    Public Const APP_ID As String = "PSDA"
    Public Const REDISTRY_DIR As String = "Software\DRADEVIO\PSDA"
    ''' <summary>
    ''' These are Shared fields, not Const, because Application.StartupPath is only known at run
    ''' time.
    ''' </summary>
    Public Shared MFP_DATA_FOLDER As String = System.Windows.Forms.Application.StartupPath & "\data"
    Public Shared INSTALL_SYSTEM_FOLDER As String = System.Windows.Forms.Application.StartupPath & "\SystemData"
    Public Shared INSTALL_TEMPLATE_FOLDER As String = System.Windows.Forms.Application.StartupPath & "\SystemData\InstallTemplates"
    Public Shared OPEN_API_SPACE As String = "\0"
    Public Shared MFP_FILE_EXT As String = "bin"
    ''' <summary>
    ''' Uses the file-dialog filter form of description, a pipe, then the pattern.
    ''' </summary>
    Public Shared MFP_FILE_FILTER As String = "MFP Backup File (*.bin)|*.bin"

End Class
End Namespace
