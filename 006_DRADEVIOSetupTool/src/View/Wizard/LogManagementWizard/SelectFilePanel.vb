' Saves the logs of the folders ticked on the previous page and can then clear them from the
' server. When the panel loads, it takes the selection once. The user picks a target folder, and
' Next runs doLogProcessing. For each ticked folder, that method logs in to the folder's server,
' downloads every file in NIF/<folder> to a local temporary path, and joins their text inside one
' ArrayOfNif XML wrapper. It then writes one .xml file per folder to the chosen folder. Saving
' finishes for every folder before any deletion starts, and the first failure stops the run and
' keeps the wizard on this page.
Imports DRADEVIO.Framework.Utilities
Imports System.IO
Imports System.Text
Imports DRADEVIO.SetupTool.RightFax

Namespace View.Wizard.LogManagementWizard
Public Class SelectFilePanel

#Region "Declarations"

    ''' <summary>LogManagementファイル名</summary>
    Private Const FILE_LOGMANAGEMENT As String = "Logmanagement.log"


    ''' <summary>
    ''' Snapshot of the ticked folders, taken at load. All saving and deleting works on this list.
    ''' </summary>
    Private selectedFolderList As DeviceFolderList

    ''' <summary>
    ''' Target folder for the .xml files. It is empty until the user picks one in the folder dialog.
    ''' </summary>
    Private savePath As String = ""

#End Region


#Region " Constructors "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' The selection is read once here, so this panel uses the ticks as they were when it loaded.
    ''' </summary>
    Private Sub SelectFilePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'チェックされているデータのリストを取得
        selectedFolderList = createSelectedLogList()

    End Sub
    ''' <summary>
    ''' 保存先フォルダの選択: Next is on once a folder is chosen.
    ''' </summary>
    Private Sub btnBrows_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows_AcsD.Click
        ' The Using block disposes the dialog after it closes, whatever the result.
        Using dlg As New FolderBrowserDialog
            ' The dialog opens at the previous choice, if there is one.
            dlg.SelectedPath = savePath
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                savePath = dlg.SelectedPath
                txtFile_No.Text = savePath
                ' Next is enabled only after a folder has been chosen, and cancelling the dialog
                ' leaves the earlier choice unchanged.
                ChangeNextButtonStatus(True)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Saves the logs of the ticked folders, then deletes them on the server unless they are to
    ''' be left there.
    ''' </summary>
    Private Function doLogProcessing() As Boolean
        ' The Finally block restores the cursor on every return path.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A failed save returns at once, so no server file is deleted unless every folder was
            ' saved.
            If Not saveLogData() Then
                Return False
            End If
            ' Files are deleted only when this check box is clear. When it is checked, the files
            ' are left on the server.
            If Not chkFileDelete_Acs.Checked Then
                Return deleteLogFromServer(selectedFolderList)
            End If
            Return True
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' 次パネルに遷移可能かを確認します。
    ''' </summary>
    ''' <returns>次パネルへの遷移可否</returns>
    ''' <remarks></remarks>
    Public Overrides Function CanMoveNext() As CanMoveResult

        ' A failure while saving or deleting gives the same message id.
        If Not doLogProcessing() Then
            Dim ret As New CanMoveResult
            With ret
                .CanMoveNext = False
                .ErrorMessageId = "Error.RightFaxServer"
            End With
            Return ret
        Else

            Return New CanMoveResult

        End If

    End Function

    ''' <summary>
    ''' ファイルに格納されたログ情報をサーバから取得する
    ''' </summary>
    ''' <param name="ftpClient">ログインキャパシティを持つFTPオブジェクト</param>
    ''' <param name="fileList">ログにリストアップされているフルパス</param>
    ''' <remarks></remarks>
    Private Function downloadFileFromServer(ByVal ftpClient As RightFaxClient, ByVal fileList() As String) As StringBuilder

        Dim counter As Integer = 0
        Dim reader As StreamReader = Nothing
        ' The capacity of 3000 is only an initial size, and the builder grows as files are
        ' appended.
        Dim tempStr As New StringBuilder(3000)

        ' A UTF-8 XML declaration and an ArrayOfNif root element wrap the downloaded files. Each
        ' file's text is appended as it is, without parsing, followed by a line break.
        tempStr.Append("<?xml version=""1.0"" encoding=""UTF-8""?>")
        tempStr.Append(vbCrLf)
        tempStr.Append("<ArrayOfNif xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
        tempStr.Append(vbCrLf)

        '数分回し終了ループ
        For counter = 0 To fileList.GetUpperBound(0) - 1
            ' Only the file name is kept, and getSystemDataPath gives the local location for the
            ' temporary copy.
            Dim localPath As String = getSystemDataPath(Path.GetFileName(fileList(counter)))

            'ファイルをローカルにダウンロード
            ftpClient.DownloadFile(fileList(counter), localPath)

            'データを読み出す用のストリーム生成
            Try
                reader = New StreamReader(localPath)

                tempStr.Append(reader.ReadToEnd())
                tempStr.Append(vbCrLf)
            Finally
                'データを読み出している物を閉じる
                reader.Close()
                reader = Nothing

            End Try

            '読み込みファイルを削除する
            File.Delete(localPath)

        Next

        ' The root element is closed after the last file, so a folder with no files gives just the
        ' empty wrapper.
        tempStr.Append("</ArrayOfNif>")

        Return tempStr

    End Function

    ''' <summary>
    ''' ログ保存用のファイル名を作成して返す
    ''' </summary>
    ''' <param name="folder">ファイル名の生成に必要なフォルダ情報</param>
    ''' <param name="nowDataTime">生成された時間</param>
    ''' <returns>生成されたファイル名</returns>
    ''' <remarks></remarks>
    Private Function getFileNameForSaveLog(ByVal folder As DeviceFolderData, ByVal nowDataTime As String) As String

        'NIFフォルダの名称を格納する
        Dim tempFolder As String = Path.GetFileName(folder.DeviceFolderName.Trim())

        ' The name is the server name, the folder's last path part after trimming, and the run
        ' timestamp, joined by underscores. For example, server SRV1, folder " dev01 " and
        ' timestamp T give "SRV1_dev01_T.xml".
        Return myServerList.Item(folder.ServerIndex).ServerName & "_" & tempFolder & "_" & nowDataTime & ".xml"

    End Function

    ''' <summary>
    ''' ユーザログ保存用のフルパスを作成して返す
    ''' </summary>
    ''' <param name="folder">ログの生成に必要なフォルダのデータ</param>
    ''' <param name="nowDataTime">作成対象の時間文字列</param>
    ''' <returns>作成されたファイル名</returns>
    ''' <remarks></remarks>
    Private Function getPathForSaveLog(ByVal folder As DeviceFolderData, ByVal nowDataTime As String) As String

        ' Places the file in the folder chosen with the browse button.
        Return Path.Combine(savePath, getFileNameForSaveLog(folder, nowDataTime))

    End Function

    ''' <summary>
    ''' NIFファイル群をダウンロードしてサーバに取得する
    ''' </summary>
    ''' <param name="folder">NIF群を保持しているユーザ情報</param>
    ''' <param name="builder">生成された文字列が格納されるオブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNifFiles(ByVal folder As DeviceFolderData, ByRef builder As StringBuilder) As Boolean

        Dim counter As Integer = 0
        Dim fileList() As String
        Dim rightFaxClient As RightFaxClient = Nothing

        Try
            'サーバに接続する
            rightFaxClient = New RightFaxClient(myServerList.Item(folder.ServerIndex))

            'ログインしてディレクトリを変更する
            With rightFaxClient

                'ログイン
                If Not .Login Then
                    ' When login fails, False is returned before any directory change, and builder
                    ' keeps its previous content.
                    Return False

                Else

                    'NIFディレクトリに変更する
                    .ChangeDirectory("NIF")


                    'ユーザフォルダに移動
                    .ChangeDirectory(folder.DeviceFolderName)

                    'ftp処理をバイナリ処理に変更する
                    .SetBinaryMode(True)


                    'サーバに所属するファイルの一覧を取得する
                    fileList = .GetFileList("")

                    '一覧分ログのダウンロードを処理する
                    'ログファイルの作成（読み込み）
                    builder = downloadFileFromServer(rightFaxClient, fileList)

                End If

            End With

            Return True

        Catch ex As Exception
            ' Any exception, including a failed download, becomes False. No message is shown here;
            ' CanMoveNext reports the error.
            Return False
        Finally

            '後処理
            If rightFaxClient.IsConnected Then
                rightFaxClient.CloseConnection()

            End If

        End Try

    End Function

    ''' <summary>
    ''' ログをウィザードで選択されたサーバのファイルの配置場所から消去する
    ''' </summary>
    ''' <param name="ftpClient">有効なログインを持っているFTPオブジェクト</param>
    ''' <param name="fileList">消去するフルパスのファイルリスト</param>
    ''' <remarks></remarks>
    Private Sub deleteFileFromServer(ByVal ftpClient As RightFaxClient, ByVal fileList() As String)

        Dim counter As Integer = 0

        '数分回し終了ループ
        For counter = 0 To fileList.GetUpperBound(0) - 1
            ' The files are deleted by name in the current directory, which is the device folder.
            ftpClient.DeleteFile(fileList(counter))
        Next

    End Sub

    ''' <summary>
    ''' サーバが持っているログを全て削除する
    ''' </summary>
    ''' <param name="dirList">消去するデータ群を保持するオブジェクト</param>
    ''' <returns>有効な操作を行ったかどうか</returns>
    ''' <remarks></remarks>
    Private Function deleteLogFromServer(ByVal dirList As DeviceFolderList) As Boolean

        Dim counter As Integer
        Dim fileList() As String

        Dim rightFaxClient As RightFaxClient = Nothing

        Try

            ' A new client is opened for each folder, using the server index stored on that
            ' folder.
            For counter = 0 To dirList.Count - 1

                'サーバに接続する
                rightFaxClient = New RightFaxClient(myServerList.Item(dirList(counter).ServerIndex))


                'ログインしてディレクトリを変更する
                With rightFaxClient

                    'ログイン
                    .Login()

                    'NIFディレクトリに変更する
                    .ChangeDirectory("NIF")

                    'ユーザフォルダに移動
                    .ChangeDirectory(dirList(counter).DeviceFolderName)

                    'ftp処理をバイナリ処理に変更する
                    .SetBinaryMode(True)

                End With

                'サーバに所属するファイルの一覧を取得する
                fileList = rightFaxClient.GetFileList("")

                '消去を行う
                deleteFileFromServer(rightFaxClient, fileList)

                'ディレクトリを上に戻す
                rightFaxClient.ChangeDirectory("..")

                'ユーザフォルダー消去
                rightFaxClient.RemoveDirectory(dirList(counter).DeviceFolderName)

            Next

            ' Every folder was cleared and removed. On an exception the loop stops, and folders
            ' handled before it stay deleted.
            Return True
        Catch ex As Exception
            Return False
        Finally

            '後処理
            If rightFaxClient.IsConnected Then
                rightFaxClient.CloseConnection()

            End If

        End Try

    End Function

    ''' <summary>
    ''' ログを選択された内容に従ってファイル処理する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function saveLogData() As Boolean


        ' One timestamp is used for the whole run, so all files saved together share it.
        Dim nowDataTime As String = CDateTimeUtil.GetTimeStamp()

        ' getNifFiles replaces this builder for each folder, so each file holds only its own
        ' folder's logs.
        Dim builder As New StringBuilder
        Dim counter As Integer = 0

        Dim writer As StreamWriter = Nothing

        '選択された数分ループ開始
        For counter = 0 To selectedFolderList.Count - 1

            'ファイルをダウンロードしてログーカルに作成
            If Not getNifFiles(selectedFolderList.Item(counter), builder) Then
                ' The run stops at the first folder that cannot be read. Files already written
                ' stay, and because False is returned, doLogProcessing deletes nothing.
                Return False

            End If

            'ログファイルをローカルに作成
            'データライター
            Try
                '書き込み用のファイルを生成する
                writer = New StreamWriter(getPathForSaveLog(selectedFolderList.Item(counter), nowDataTime))
                ' 書き込みを行なう
                writer.Write(builder.ToString())


            Finally
                '書き込み用のファイルを閉じる
                writer.Close()
                writer = Nothing
            End Try

        Next

        ' Every ticked folder has been saved, so deletion may now run.
        Return True

    End Function


End Class

End Namespace
