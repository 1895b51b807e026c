' Base form for the setup tool's windows. At load it fills the form's, child controls' and menus'
' text from the resource manager, using keys built from the namespace and control names. It shows
' resource-keyed message boxes and checks text boxes against number and string validation rules.
' It encodes and decodes stored passwords, keyed on MAC addresses. It tests a device connection
' and matches the device against an Oid.xml list, and it saves or restores window bounds in a
' shared collection. myResMan must be assigned before OnLoad runs with resources on, and before
' any message or connection call, because all of them read it.
Imports System
Imports System.Text
Imports System.ComponentModel
Imports System.Collections
Imports System.Resources
Imports System.Threading
Imports System.IO
Imports System.Text.RegularExpressions

Imports DRADEVIO.SetupTool.Constants
Imports DRADEVIO.SetupTool.CommonUtility
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.Model
Imports DRADEVIO.SetupTool.Devices.Common
Imports DRADEVIO.SetupTool.Virtual
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Infrastructure
Imports DRADEVIO.Framework.Security
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.UserInterface.Styles
Imports DRADEVIO.SetupTool.Validation
Imports DRADEVIO.SetupTool.Configuration
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.OpenApi
Imports System.Management
Imports System.Security.Cryptography

'-----------------------------------------------------------------------------
' Name    : DRADEVIO.SetupTool.View.BaseForm
' Summary : Form の基本クラス
'-----------------------------------------------------------------------------
Namespace View
Public Class BaseForm

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Appended to a control's resource key to form its tooltip key, e.g. "X.View.Main.btnOk"
    ''' becomes "X.View.Main.btnOk.ToolTip".
    ''' </summary>
    Private Const TOOL_TIP_NAMESPACE As String = ".ToolTip"

    Private Const ROOT_NAME_SPACE As String = "DRADEVIO.SetupTool"

    '''' <summary>例外処理を行うかどうかを設定するフラグ</summary> 
    Private exception As Boolean = False

    '''' <summary>リソース ファイルの名前</summary> 
    Private base As String = ""

    '''' <summary>リソース ファイルのディレクトリ</summary> 
    Private dir As String = ""

    '''' <summary>リソース初期化済みフラグ</summary> 
    Private firstAct As Boolean = False
    ''' <summary>
    ''' Filled in OnLoad from getToolTip, so it stays Nothing unless a derived form overrides that
    ''' function.
    ''' </summary>
    Private ttip As ToolTip

    ''' <summary>
    ''' Backing field for IsRestoreStyle.
    ''' </summary>
    Private isRestore As Boolean = False
    ''' <summary>
    ''' This flag and the next two are set by getDeviceGeneral from the connected device and read
    ''' back through IsFax, IsPrefixSuffix and IsHdd.
    ''' </summary>
    Private bIsFax As Boolean = False         'FAX 使用可能/否フラグ
    Private bIsPrefixSuffix As Boolean = False 'Prefix/Suffix 使用可能/否フラグ
    Private bIsHdd As Boolean = False         'HDD 搭載/無フラグ

    Public Const COUNT_APP As Integer = 4

    ''' <summary>並べ替えの対象列</summary>
    Private Shared selectSortColum As eSortColum
    ''' <summary>昇順で並べ替えるかどうか</summary>
    Private bIsAscending As Boolean

    ''' <summary>
    ''' Empty hook that derived forms override to react to a view state change.
    ''' </summary>
    Public Overridable Sub ChangeViewState(ByVal state As ViewStatusBase)

    End Sub

    ''' <summary>
    ''' Empty hook; ClearApplication forwards to it so outside callers reach a derived form's
    ''' override.
    ''' </summary>
    Protected Overridable Sub clearApp(ByVal index As Integer)
    End Sub


    Public Sub ClearApplication(ByVal index As Integer)
        clearApp(index)
    End Sub

    Const CONNECT_DEFAULT_ACCOUNT As String = ""
    Const CONNECT_DEFAULT_PASSWORD As String = ""
    Const CONNECT_DEFAULT_PORT As Integer = 21
    ''' <summary>
    ''' Relative to Application.StartupPath; showHelp combines the two.
    ''' </summary>
    Const HELP_FILE_NAME As String = "Help\MFPSetupRF.chm"

    ''' <summary>
    ''' Builds the device object through DeviceFactory and then calls isSupportedDevice. That call
    ''' connects, logs in, reads the general settings and matches the product ID against Oid.xml.
    ''' Connection and login exceptions are not caught here; they reach the caller, as
    ''' ShowConnectTestResult expects.
    ''' </summary>
    Public Function ConnectTestToDevice(ByVal devId As DeviceId) As Boolean

        Dim f As DeviceFactory

        ' Address-only IDs get their OpenAPI timeout set to 18000 before the device object is
        ' created, so the value is already in place when the connection is made.
        If devId.IsAddressOnly Then
            With devId.OpenApiSetting
                .TimeOut = 18000 'Openapi
            End With
        End If

        ' The factory receives myResMan, which must already be assigned.
        f = New DeviceFactory(myResMan)

        Return isSupportedDevice(f.GetDevice(devId))

    End Function

    ''' <summary>
    ''' 接続確認: runs ConnectTestToDevice and tells the user whether the model is supported, or why
    ''' the connection failed.
    ''' </summary>
    Protected Sub ShowConnectTestResult(ByVal devId As DeviceId)
        Try
            ' The wait cursor is reset in Finally, so it also clears when an exception type not
            ' listed below escapes.
            Cursor.Current = Cursors.WaitCursor
            If ConnectTestToDevice(devId) Then
                ShowInfoMessage("Information.ConnectSuccess", "")
            Else
                ShowErrorMessage("Error.NotSupportedDevice", "")
            End If
        Catch ex As DeviceConnectTimeOutException
            ShowErrorMessage("DeviceTimeOut", "")
        Catch ex As PasswordErrorException
            ShowErrorMessage("Error.Password", "")
        Catch ex As DeviceAuthenticationFailureException
            ShowErrorMessage("Error.Password", "")
        Catch ex As OpenApi.OpenApiException
            ShowErrorMessage("Error.Password", "")
        Catch ex As ApplicationException
            ShowErrorMessage("Error.Connect", "")
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '''<summary>デバイスパスワードのデコードを行う</summary>
    Protected Sub decodingDevicePassowrd(ByVal devList As DeviceIdList)
        ' Decodes each device's operator and OpenAPI passwords in place, using that device's own
        ' MAC address as the key. This is the reverse of encodingDevicePassword. Unlike the server
        ' variant, a CryptographicException here is not caught and ends the loop.
        Dim index As Integer
        Dim count As Integer

        ' デバイスパスワードのデコード処理
        count = devList.Count
        For index = 0 To (count - 1)
            With devList(index)
                .DeviceOperator.Password = Me.Decoding(.MacAddress, .DeviceOperator.Password)
                .OpenApiSetting.Password = Me.Decoding(.MacAddress, .OpenApiSetting.Password)
            End With
        Next index
    End Sub

    '''<summary>サーバーパスワードのデコードを行う</summary>
    Protected Sub decodingServerPassword(ByVal serverList As FtpServerSettingList)

        Dim count As Integer
        Dim index As Integer
        Dim decStr As String = ""

        ' サーバーパスワードのデコード処理
        count = serverList.Count
        ' The key is the first MAC address reported on this machine, queried again for each
        ' entry; a value encoded on another machine or under another first adapter will not decode
        ' to the original.
        For index = 0 To (count - 1)
            '暗号化されていない場合は、復号時の例外を無視してサーバーパスワードを設定しない 
            decStr = ""
            With serverList(index)
                Try
                    decStr = Me.Decoding(getLocalMacAddress, .LoginPassword)
                Catch ex As CryptographicException
                    decStr = ""
                End Try
                ' Written back even when decoding failed, so an entry that cannot be decoded holds
                ' an empty password afterwards.
                .LoginPassword = decStr
            End With
        Next index
    End Sub

    ''' <summary>
    ''' DeviceList.xml under the per-user SystemDataDirectory.
    ''' </summary>
    Protected ReadOnly Property DeviceListFileName() As String
        Get
            Return Path.Combine(Me.SystemDataDirectory, "DeviceList.xml")
        End Get
    End Property


    ''' <summary>
    ''' Thin wrapper over CryptoRijndael: key first, then the text. Encoding below takes the same
    ''' argument order, and a value only decodes with the key it was encoded with.
    ''' </summary>
    Protected Function Decoding(ByVal key As String, ByVal str As String) As String
        Return CryptoRijndael.Decode(key, str)
    End Function

    Protected Function Encoding(ByVal key As String, ByVal str As String) As String
        Return CryptoRijndael.Encode(key, str)
    End Function

    '''<summary>デバイスパスワードのエンコードを行う</summary>
    Protected Sub encodingDevicePassword(ByVal devList As DeviceIdList)
        Dim index As Integer
        Dim count As Integer

        ' デバイスパスワードのエンコード処理
        count = devList.Count
        For index = 0 To (count - 1)
            With devList(index)
                .DeviceOperator.Password = Me.Encoding(.MacAddress, .DeviceOperator.Password)
                .OpenApiSetting.Password = Me.Encoding(.MacAddress, .OpenApiSetting.Password)
            End With
        Next index
    End Sub

    '''<summary>サーバーパスワードのエンコードを行う</summary>
    Protected Sub encodingServerPassword(ByVal serverList As FtpServerSettingList)

        Dim count As Integer
        Dim index As Integer

        ' サーバーパスワードのエンコード処理
        count = serverList.Count
        For index = 0 To (count - 1)
            With serverList(index)
                ' getLocalMacAddress is queried for every entry, so all entries share the first
                ' adapter's address as key.
                .LoginPassword = Me.Encoding(getLocalMacAddress, .LoginPassword)
            End With
        Next index
    End Sub

    Public Shared Property SortColum() As eSortColum
        Get
            Return selectSortColum
        End Get
        Set(ByVal Value As eSortColum)
            selectSortColum = Value
        End Set
    End Property

    ''' <summary>
    ''' Sort direction for this form only; the column is held in the shared SortColum.
    ''' </summary>
    Public Property IsAscending() As Boolean
        Get
            Return bIsAscending
        End Get
        Set(ByVal Value As Boolean)
            bIsAscending = Value
        End Set
    End Property


    ''''<summary>スタイル復元キー格納/取得</summary>
    Public Property FormStyleKey() As String
        Get
            Return myStyleKey
        End Get
        Set(ByVal value As String)
            myStyleKey = value

        End Set
    End Property

    ''' <summary>
    ''' Casts to StandardModel, so any other DeviceBaseInformation type throws InvalidCastException.
    ''' The nested Try blocks mean disconnect always follows connect, even when login fails. Logout
    ''' runs only after a successful login. Both calls pass account index 0.
    ''' </summary>
    Protected Sub getDeviceGeneral(ByVal dev As DeviceBaseInformation)

        Dim work As StandardModel
        Dim accountIndex As Integer = 0

        work = DirectCast(dev, StandardModel)

        ' デバイス接続処理
        work.ConnectDevice()

        Try
            ' デバイスログイン処理
            work.Login(DirectCast(work.Id, DeviceId).DeviceOperator)

            Try

                ' Capability flags are captured before Get_Device_General and stay on the form
                ' after the device is disconnected.
                bIsFax = work.getIsFax
                bIsPrefixSuffix = work.getIsPrefixSuffix
                bIsHdd = work.getIsHdd

                work.Get_Device_General()


            Finally

                ' デバイスログアウト処理
                work.logoutDevice(accountIndex)

            End Try

        Finally

            ' デバイス切断処理
            work.disconnectDevice(accountIndex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the MAC address of the first non-loopback adapter that has one, or Nothing when
    ''' there is none. The result is the encryption key for server passwords, so the adapter that
    ''' comes first decides whether stored passwords decode.
    ''' </summary>
    Protected Function getLocalMacAddress() As String

        Dim nic As System.Net.NetworkInformation.NetworkInterface
        Dim sLocalMacAddress As String

        For Each nic In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Bytes are written as hex pairs joined with colons, e.g. six bytes give the
            ' "AA:BB:CC:DD:EE:FF" form. An adapter with no physical address gives "" and is
            ' skipped by the test below.
            sLocalMacAddress = BitConverter.ToString(nic.GetPhysicalAddress().GetAddressBytes()).Replace("-", ":")
            ' Adapters are tried in the order GetAllNetworkInterfaces returns them, so a change in
            ' that order changes the key.
            If nic.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback AndAlso sLocalMacAddress.Length > 0 Then Return sLocalMacAddress
        Next

        Return Nothing

    End Function

    Protected Overridable Function getToolTip() As ToolTip
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks only the required-input rule. It returns False for empty text when the rule marks the
    ''' field required. The message and focus happen only when blnMsg is True.
    ''' </summary>
    Private Function hasInputText(ByVal txt As TextBox, ByVal vali As ValidateInformationBase, ByVal blnMsg As Boolean) As Boolean

        '必須入力のチェック
        If vali.IsNecessary AndAlso txt.Text.Length = 0 Then
            If blnMsg Then
                ' 必須入力 メッセージを表示
                Me.ShowNecessaryInputErrorMessage()
                txt.Focus()
            End If
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when there is an error, the opposite sense of hasInputText. The checks run in
    ''' order: required, empty optional passes, digits only, fits in Integer, inside the range. The
    ''' first failure shows its message when blnMsg is True and focuses the box.
    ''' </summary>
    Public Function HasNumberTypeError( _
ByVal txt As TextBox, ByVal vali As NumberTypeValidation, ByVal blnMsg As Boolean) As Boolean

        If Not Me.hasInputText(txt, vali, blnMsg) Then
            Return True
        End If

        ' An optional box left empty has no number to check.
        If txt.Text.Length = 0 Then
            Return False
        End If

        Dim val As Integer = 0

        '数値チェック
        If Not StringUtils.IsNumberOnly(txt.Text) Then
            If blnMsg Then
                ShowErrorMessage("Warning.ForbidChar", String.Empty)
                txt.Focus()
            End If
            Return True
        End If

        'データ型チェック
        Try
            ' Catches digit strings too large for Integer, e.g. "3000000000" is above
            ' 2,147,483,647 and fails here even though it passed the digit check.
            val = Integer.Parse(txt.Text)
        Catch ex As System.Exception

            If blnMsg Then
                ShowErrorMessage("Warning.ForbidChar", String.Empty)
                txt.Focus()
            End If

            Return True
        End Try

        '数値範囲チェック
        If val < vali.MinValue OrElse vali.MaxValue < val Then

            If blnMsg Then
                ShowErrorMessage("Warning.NumberRangeOver", String.Empty)
                txt.Focus()
            End If

            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns True on error. It checks required input first, then the byte length, then
    ''' ASCII-only. Empty optional text passes the byte test with length 0, and the ASCII test skips
    ''' it.
    ''' </summary>
    Public Function HasStringTypeError( _
ByVal txt As TextBox, ByVal vali As StringTypeValidation, ByVal blnMsg As Boolean) As Boolean

        If Not Me.hasInputText(txt, vali, blnMsg) Then
            Return True
        End If

        '文字列範囲チェック
        'レジストリのサイトコードは内部的に含めないので＋１は不要です
        If vali.MaxByteLength < StringUtils.GetShiftJisByteLength(txt.Text) Then

            If blnMsg Then
                ShowErrorMessage("Warning.StringLengthOver", "")
                txt.Focus()
            End If

            Return True

        End If

        '英数字チェック
        If vali.AsciiOnlyString Then
            If txt.Text.Length <> 0 Then
                If Not StringUtils.IsAsciiOnly(txt.Text) Then
                    If blnMsg Then
                        ShowErrorMessage("Warning.ForbidChar", "")
                        txt.Focus()
                    End If

                    Return True

                End If
            End If
        End If

        Return False

    End Function

    Protected ReadOnly Property HeaderColor() As Color
        Get
            ' A fixed blue: red 0, green 102, blue 204.
            Return Color.FromArgb(0, 102, 204)
        End Get
    End Property


    ''' <summary>
    ''' Marks the label as required when needed, caps the box at vali.MaxLength characters and
    ''' writes MinValue and MaxValue into {0} and {1} of the limit label. The label is formatted in
    ''' place, so a second call finds no placeholders left.
    ''' </summary>
    Public Sub InitNumberTypeTextBox(ByVal lbl As Label, ByVal txt As TextBox, ByVal limitLbl As Control, ByVal vali As NumberTypeValidation)

        setNecessaryMark(lbl, vali)

        If Not txt Is Nothing Then
            txt.MaxLength = vali.MaxLength
        End If

        If Not limitLbl Is Nothing Then
            limitLbl.Text = String.Format(limitLbl.Text, vali.MinValue, vali.MaxValue)
        End If

    End Sub

    ''' <summary>
    ''' Same as the number version, but the limit label gets only MaxByteLength in {0}. MaxLength
    ''' caps characters, while HasStringTypeError checks bytes, so full-width text can fit the box
    ''' and still fail.
    ''' </summary>
    Public Sub InitStringTypeTextBox(ByVal lbl As Label, ByVal txt As TextBox, ByVal limitLbl As Control, ByVal vali As StringTypeValidation)

        setNecessaryMark(lbl, vali)

        If Not txt Is Nothing Then
            txt.MaxLength = vali.MaxLength
        End If

        If Not limitLbl Is Nothing Then
            limitLbl.Text = String.Format(limitLbl.Text, vali.MaxByteLength)
        End If

    End Sub

    ''' <summary>
    ''' スタイル復元が完了したか設定/取得
    ''' </summary>
    Public Property IsRestoreStyle() As Boolean
        Get
            Return Me.isRestore
        End Get
        Set(ByVal value As Boolean)
            Me.isRestore = value
        End Set
    End Property


    ''' <summary>
    ''' Contacts the device first through getDeviceGeneral, then reads Oid.xml from the application
    ''' folder; the string overload below reads the per-user folder instead. Each entry has every
    ''' "*" removed and is tested as a substring of ProductId, e.g. "ABC*" becomes "ABC" and matches
    ''' "XABCY". An entry that is empty after removal matches any ID, because IndexOf("") returns 0.
    ''' </summary>
    Protected Function isSupportedDevice(ByVal dev As DeviceBaseInformation) As Boolean

        Dim i As Integer
        Dim str As String

        getDeviceGeneral(dev)

        Dim A As ArrayList = DirectCast(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load(Path.Combine(Me.SystemDataDirectory_DocumentsAndSettings, "Oid.xml"), GetType(ArrayList)), ArrayList)

        For i = 0 To A.Count - 1
            str = (DirectCast(A(i), String)).Replace("*", Nothing)

            If dev.Id.ProductId.IndexOf(str) >= 0 Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Same substring match against the given OID string, with no device contact; the list comes
    ''' from SystemDataDirectory.
    ''' </summary>
    Protected Function isSupportedDevice(ByVal sOid As String) As Boolean

        Dim i As Integer
        Dim str As String

        Dim A As ArrayList = DirectCast(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load(Path.Combine(Me.SystemDataDirectory, "Oid.xml"), GetType(ArrayList)), ArrayList)


        For i = 0 To A.Count - 1
            str = (DirectCast(A(i), String)).Replace("*", Nothing)

            If sOid.IndexOf(str) >= 0 Then
                Return True
            End If
        Next

        Return False

    End Function


    Protected ReadOnly Property LogsDirectory() As String
        Get
            ' Logs folder under the application's start-up directory.
            Return Path.Combine(Application.StartupPath, "Logs")
        End Get
    End Property

    Public Event FirstActivate(ByVal sender As Object, ByVal e As System.EventArgs)

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        ' Only the first activation raises FirstActivate. The base handler runs every time.
        If Not Me.firstAct Then
            RaiseEvent FirstActivate(Me, e)
            Me.firstAct = True
        End If

        MyBase.OnActivated(e)

    End Sub

    '''<summary>Alt-F4 キーを無効にするフラグ</summary>
    '''<remarks>ByRef にするためにメンバ変数で</remarks>
    Protected IgnoreAltF4 As Boolean = False

    ''' <summary>
    ''' With IgnoreAltF4 set, Alt+F4 is marked handled and the base handler is skipped; every other
    ''' key goes to the base handler.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If Me.IgnoreAltF4 AndAlso e.KeyCode = Keys.F4 AndAlso e.Alt Then
            e.Handled = True
        Else
            MyBase.OnKeyDown(e)
        End If
    End Sub

    ''' <summary>リソースマネージャーラッパークラスクラス</summary>
    Protected myResMan As ResourceManagerWrapper

    Protected myServerList As FtpServerSettingList

    ''' <summary>
    ''' When False, OnLoad skips all resource text, so controls keep their designer text.
    ''' </summary>
    Protected myUsedResource As Boolean = True

    ''' <summary>
    ''' Set in OnLoad to the runtime type's namespace; setListViewColumnResource reads it, so it
    ''' must run after OnLoad.
    ''' </summary>
    Protected myRootNameSpace As String = ""

    Protected myStyleKey As String = ""

    ''' <summary>
    ''' Skipped in the designer. The form's text is keyed "&lt;namespace&gt;.&lt;FormName&gt;".
    ''' Child controls and menu items are keyed
    ''' "&lt;namespace&gt;.&lt;FormName&gt;.&lt;ControlName&gt;", e.g. "X.View.Main.btnOk".
    ''' MyBase.OnLoad runs last, so Load handlers see the localized text.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        If Not Me.DesignMode Then

            Me.myRootNameSpace = Me.GetType.Namespace

            If Me.myUsedResource Then
                Dim [nameSpace] As String = Me.GetType.Namespace
                Dim midx As Integer = 0
                'ツールチップ設定(2005/06/15)
                ttip = getToolTip()
                Me.setResText(Me, [nameSpace], ttip)
                ' setChildControlText does not set text on a Form container, so the form's own
                ' text, already set above, is not looked up again.
                Me.setChildControlText(Me, [nameSpace] & "." & Me.Name, ttip)

                If Me.Menu IsNot Nothing Then
                    For midx = 0 To Me.Menu.MenuItems.Count - 1
                        ' Top menu items are keyed by their current Text, not their Name; see
                        ' setMenuItemText.
                        Me.setMenuItemText(Me.Menu.MenuItems(midx), [nameSpace] & "." & Me.Name)
                    Next
                End If
            End If
        End If

        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' Raises FirstActivate again with any sender, without checking or changing firstAct.
    ''' </summary>
    Protected Sub raiseFirstActivate(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent FirstActivate(sender, e)
    End Sub

    '''<summary>リソース ファイルの名前を取得または設定します。</summary> 
    Protected Property ResourceBaseName() As String
        Get
            Return Me.base
        End Get
        Set(ByVal value As String)
            ' Empty names are rejected; Nothing fails at .Length with a NullReferenceException.
            If value.Length = 0 Then
                Throw New ApplicationException("ResourceBaseNameは空白を指定できません。")
            End If

            Me.base = value
        End Set
    End Property

    '''<summary>リソース ファイルのディレクトリを取得または設定します。</summary> 
    Protected Property ResourceFileDirectory() As String
        Get
            Return Me.dir
        End Get
        Set(ByVal value As String)
            If value.Length = 0 Then
                Throw New ApplicationException("ResourceFileDirectoryは空白を指定できません。")
            End If

            Me.dir = value
        End Set
    End Property

    '''<summary>リソースマネージャーラッパークラスオブジェクト取得\設定</summary>
    Public Property ResourceManager() As ResourceManagerWrapper
        Get
            Return Me.myResMan
        End Get
        Set(ByVal Value As ResourceManagerWrapper)
            myResMan = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns without change when there is no key, no shared collection or no saved entry.
    ''' StartPosition is set to Manual so the stored Location is used when the form is shown.
    ''' </summary>
    Protected Sub restoreFormStyle()

        Dim key As String
        Dim formStyle As FormFeature

        key = Me.FormStyleKey

        If key.Length = 0 Then
            Return
        End If

        If SetupToolShared.FormFeatures Is Nothing Then
            Return
        End If

        formStyle = SetupToolShared.FormFeatures.GetItemByKey(key)

        If formStyle Is Nothing Then
            Return
        End If

        '復元処理
        Me.WindowState = formStyle.FormState
        With Me
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(formStyle.Left, formStyle.Top)
            .Size = New Size(formStyle.Width, formStyle.Height)
        End With

    End Sub

    ''' <summary>
    ''' Minimized forms are not saved. The shared collection is created on first use. An existing
    ''' entry for myStyleKey is overwritten with the current state, location and size; otherwise a
    ''' new one is added.
    ''' </summary>
    Protected Sub saveFormStyle()

        Dim formStyle As FormFeature

        If Me.WindowState = FormWindowState.Minimized Then
            Return
        End If

        If SetupToolShared.FormFeatures Is Nothing Then
            SetupToolShared.FormFeatures = New FormFeatureCollection
        End If

        formStyle = SetupToolShared.FormFeatures.GetItemByKey(Me.myStyleKey)

        If formStyle Is Nothing Then
            formStyle = New FormFeature
            With formStyle
                .FormState = Me.WindowState
                .Height = Me.Height
                .Key = Me.myStyleKey
                .Left = Me.Left
                .Top = Me.Top
                .Width = Me.Width
            End With
            SetupToolShared.FormFeatures.Add(formStyle)
        Else
            With formStyle
                .FormState = Me.WindowState
                .Height = Me.Height
                .Key = Me.myStyleKey
                .Left = Me.Left
                .Top = Me.Top
                .Width = Me.Width
            End With
        End If

    End Sub

    ''' <summary>
    ''' The base getter has no Return, so it yields 0; the setter ignores the value. Derived forms
    ''' override both.
    ''' </summary>
    Public Overridable Property SelectedNodeIndex() As Integer
        Get
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property


    Public ReadOnly Property ServerFilePath() As String
        Get
            ' ServerList.xml under the per-user SystemDataDirectory.
            Return Path.Combine(Me.SystemDataDirectory, "ServerList.xml")
        End Get
    End Property

    Public Property ServerList() As FtpServerSettingList
        Get
            Return myServerList
        End Get
        Set(ByVal value As FtpServerSettingList)
            myServerList = value
        End Set
    End Property

    ''' <summary>
    ''' Column headers are looked up as "&lt;root&gt;.&lt;Form&gt;.&lt;ListView&gt;.col0", "...col1"
    ''' and so on by position, so reordering columns changes which text each one gets.
    ''' </summary>
    Protected Sub setListViewColumnResource(ByVal lvw As ListView)

        Dim cIndex As Integer = 0
        Dim lvwNameSpace As String = Me.myRootNameSpace & "." & Me.Name & "." & lvw.Name & "."


        For cIndex = 0 To lvw.Columns.Count - 1
            lvw.Columns.Item(cIndex).Text = Me.myResMan.GetString(lvwNameSpace & "col" & cIndex.ToString(), String.Empty)
        Next

    End Sub

    ''' <summary>
    ''' Inserts a star before a trailing colon, e.g. "Name:" becomes "Name*:" and "Name" becomes
    ''' "Name*:". A second call on "Name*:" gives "Name**:".
    ''' </summary>
    Private Sub setNecessaryMark(ByVal lbl As Control, ByVal vali As ValidateInformationBase)

        If Not lbl Is Nothing AndAlso vali.IsNecessary Then

            If Regex.IsMatch(lbl.Text, ":$") Then
                lbl.Text = Regex.Replace(lbl.Text, ":$", "*:")
            Else
                lbl.Text &= "*:"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Like setListViewColumnResource, but the caller supplies the prefix, e.g. pnl "X.View.Panel1"
    ''' gives "X.View.Panel1.lvw.col0".
    ''' </summary>
    Public Sub SetPanelColumnResource(ByVal lvw As ListView, ByVal pnl As String)

        Dim cIndex As Integer = 0
        Dim lvwNameSpace As String = pnl & "." & lvw.Name & "."

        For cIndex = 0 To lvw.Columns.Count - 1
            lvw.Columns.Item(cIndex).Text = Me.myResMan.GetString(lvwNameSpace & "col" & cIndex.ToString(), String.Empty)
        Next

    End Sub

    ''' <summary>
    ''' Panels are keyed by their own namespace and name, with the panel's own tooltip, because
    ''' setChildControlText skips UserControl children when it walks a form.
    ''' </summary>
    Public Sub SetResourceToPanel(ByVal pnl As SwitchableViewBase)
        Dim [nameSpace] As String = pnl.GetType.Namespace & "." & pnl.Name
        'ツールチップ設定(2005/06/15)
        Dim tip As ToolTip = pnl.GetToolTipControl
        Me.setChildControlText(pnl, pnl.GetType.Namespace & "." & pnl.Name, tip)

    End Sub

    ''' <summary>
    ''' Keys are not extended as it recurses: a button inside a GroupBox is still keyed
    ''' "&lt;prefix&gt;.btnOk". Controls with children are entered, except NumericUpDown, which is
    ''' treated as a single control. UserControl children are skipped entirely, including their
    ''' context menus.
    ''' </summary>
    Protected Sub setChildControlText(ByVal container As Control, ByVal nSpace As String, ByVal tip As ToolTip)
        If Not TypeOf container Is Form AndAlso _
           Not TypeOf container Is System.Windows.Forms.Panel AndAlso _
           Not TypeOf container Is UserControl Then
            'ツールチップ設定(2005/06/15)
            Me.setResText(container, nSpace, tip)
        End If
        Dim ctrl As Control
        Dim cIndex As Integer = 0
        For Each ctrl In container.Controls
            If Not TypeOf ctrl Is UserControl Then
                If ctrl.Controls.Count > 0 AndAlso Not TypeOf ctrl Is NumericUpDown Then
                    'ツールチップ設定(2005/06/15)
                    Me.setChildControlText(ctrl, nSpace, tip)
                Else
                    'ツールチップ設定(2005/06/15)
                    Me.setResText(ctrl, nSpace, tip)
                End If
                If Not ctrl.ContextMenu Is Nothing Then
                    For cIndex = 0 To ctrl.ContextMenu.MenuItems.Count - 1
                        Me.setMenuItemText(ctrl.ContextMenu.MenuItems(cIndex), nSpace & "." & ctrl.Name)
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The key uses the item's current Text, so the designer text must be the key suffix, e.g.
    ''' "mnuFile" becomes "X.View.Main.mnuFile". Calling it twice looks up the translated text as a
    ''' key. Submenu items reuse the form prefix, not their parent item's key.
    ''' </summary>
    Private Sub setMenuItemText(ByVal mnu As MenuItem, ByVal formNameSpace As String)

        Dim cIndex As Integer = 0
        Dim mnuNameSpace As String = formNameSpace & "." & mnu.Text

        mnu.Text = Me.myResMan.GetString(mnuNameSpace)

        If mnu.MenuItems.Count > 0 Then
            For cIndex = 0 To mnu.MenuItems.Count - 1
                Me.setMenuItemText(mnu.MenuItems(cIndex), formNameSpace)
            Next
        End If

    End Sub

    Private Sub setResText(ByVal ctrl As Control, ByVal nSpace As String, ByVal tip As ToolTip)

        Dim resKey As String = nSpace & "." & ctrl.Name

        With ctrl

            ' Controls whose Name ends in "_No" keep their designer text; the tooltip call below
            ' still runs for them.
            If Not Regex.IsMatch(.Name, "_No$") Then
                .Text = Me.myResMan.GetString(resKey)
            End If

            'ツールチップの設定
            Me.setToolTipText(tip, ctrl, resKey & TOOL_TIP_NAMESPACE)

        End With

    End Sub

    Private Sub setToolTipText(ByVal tip As ToolTip, ByVal ctrl As Control, ByVal resKey As String)
    End Sub

    Protected Sub showDialogPosition()
        ' Places the dialog 6 pixels right and 12 pixels down from its owner, keeping its size;
        ' Owner must be set first, or this throws a NullReferenceException.
        Me.SetBounds(Me.Owner.Location.X + 6, Me.Owner.Location.Y + 12, Me.Width, Me.Height)
    End Sub


    ''' <summary>
    ''' id is relative to "DRADEVIO.SetupTool.Message.", e.g. "Error.Connect"; def is passed to
    ''' GetString as its second argument.
    ''' </summary>
    Public Function ShowErrorMessage(ByVal id As String, ByVal def As String) As System.Windows.Forms.DialogResult
        Return showMessage(id, def, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Function


    ''' <summary>
    ''' Does nothing without a provider or with an empty help keyword for this form; otherwise it
    ''' opens the CHM in topic mode at that keyword.
    ''' </summary>
    Protected Sub showHelp(ByVal helpProv As HelpProvider)

        Dim keyword As String = ""

        Dim fullPath As String = Path.Combine(Application.StartupPath, HELP_FILE_NAME)

        ' ヘルププロバイダ "helpProv" がセットされていない場合、ヘルプは起動しない
        If Not helpProv Is Nothing Then
            With helpProv
                ' ヘルプナビゲーションをトピックモードにセットする
                .SetHelpNavigator(Me, HelpNavigator.Topic)

                ' キーワードの取得
                keyword = .GetHelpKeyword(Me)

                ' キーワードが設定されている場合、ヘルプを起動する
                If keyword.Length <> 0 Then
                    Help.ShowHelp(Me, fullPath, .GetHelpNavigator(Me), keyword)
                End If
            End With
        End If

    End Sub

    Public Function ShowInfoMessage(ByVal id As String, ByVal msg As String) As System.Windows.Forms.DialogResult
        Return showMessage(id, msg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function

    Public Function ShowNecessaryInputErrorMessage() As System.Windows.Forms.DialogResult
        ' Goes through the overload that does not pass this form as owner of the message box.
        Return showMessage("Error.RequiredInput", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Function


    Private Function showMessage(ByVal id As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

        Dim resKey As String = "DRADEVIO.SetupTool.Message." & id
        Return MessageBox.Show(Me.myResMan.GetString(resKey), "Setup Utility for RightFax", buttons, icon)

    End Function


    Private Function showMessage(ByVal id As String, ByVal msg As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

        Dim resKey As String = "DRADEVIO.SetupTool.Message." & id
        Return MessageBox.Show(Me, Me.myResMan.GetString(resKey, msg), "Setup Utility for RightFax", buttons, icon)

    End Function


    Public Function ShowStringRangeOverMessage() As System.Windows.Forms.DialogResult
        Return showMessage("Warning.StringLengthOver", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Function

    Public Function ShowQuestionMessage(ByVal id As String, ByVal def As String) As System.Windows.Forms.DialogResult
        Return showMessage(id, def, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function


    ''' <summary>
    ''' The resource text is a format string whose {0} receives repStr, e.g. "File {0} not found"
    ''' with "a.xml". It uses the Error icon, where ShowErrorMessage uses Exclamation.
    ''' </summary>
    Public Function ShowReplaceErrorMessage(ByVal id As String, ByVal repStr As String) As System.Windows.Forms.DialogResult
        Dim resKey As String = "DRADEVIO.SetupTool.Message." & id
        Dim msg As String = String.Format(Me.myResMan.GetString(resKey), repStr)
        Return MessageBox.Show(Me, msg, "Setup Utility for RightFax", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function

    Protected ReadOnly Property SystemConfig() As Config
        Get
            ' SetupTool.config in the per-user SystemDataDirectory; Config.GetInstance is called
            ' on every read of this property.
            Return Config.GetInstance(Path.Combine(Me.SystemDataDirectory, "SetupTool.config"))
        End Get
    End Property

    Public ReadOnly Property SystemDataDirectory() As String
        Get
            ' Per-user folder LocalApplicationData\DRADEVIO\RfSetupTool\SystemData.
            ' DeviceList.xml, ServerList.xml, SetupTool.config and the Oid.xml used by the string
            ' overload of isSupportedDevice all resolve here.
            Return Path.Combine(Path.Combine(Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "DRADEVIO"), "RfSetupTool"), "SystemData")
        End Get
    End Property

    Public ReadOnly Property SystemDataDirectory_DocumentsAndSettings() As String
        Get
            ' Resolves under the folder of the running application's assembly; it holds the
            ' Oid.xml used by the device overload of isSupportedDevice.
            Return Path.Combine(My.Application.Info.DirectoryPath, "SystemData")
        End Get
    End Property

    Protected Property ThrowResourceException() As Boolean
        Get
            Return Me.exception
        End Get
        Set(ByVal Value As Boolean)
            Me.exception = Value
        End Set
    End Property

    Protected Property ToolTip() As ToolTip
        Get
            Return Me.ttip
        End Get
        Set(ByVal Value As ToolTip)
            Me.ttip = Value
        End Set
    End Property

    Protected Property IsFax() As Boolean
        Get
            Return Me.bIsFax
        End Get
        Set(ByVal Value As Boolean)
            Me.bIsFax = Value
        End Set
    End Property

    Protected Property IsPrefixSuffix() As Boolean
        Get
            Return Me.bIsPrefixSuffix
        End Get
        Set(ByVal Value As Boolean)
            Me.bIsPrefixSuffix = Value
        End Set
    End Property

    Protected Property IsHdd() As Boolean
        Get
            Return Me.bIsHdd
        End Get
        Set(ByVal Value As Boolean)
            Me.bIsHdd = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer values 0 to 3 name the sortable columns used through SortColum.
    ''' </summary>
    Public Enum eSortColum As Integer
        NickName = 0          'ニックネームの列
        RegistrationName = 1  'デバイス登録名の列
        IpAddress = 2         'IPアドレスの列
        ModelName = 3         'モデル名の列
    End Enum

End Class

End Namespace
