' Wizard page that chooses where the selected phonebook entries go: a device's address book or a
' file. The checkbox switches which picker is active, and Next is enabled only once the target for
' the active mode has been chosen. The chosen path and filter index, or the chosen DeviceId, are
' kept in fields until CanMoveNext. CanMoveNext turns the on-screen selection into an address list
' and then either writes it as CSV or tab-separated text, or registers it on the device through a
' device factory and application editor. The node classes at the end hold a node type and a
' has-data flag, plus either a Hashtable of groups or a user phonebook.
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.PhoneBook
Imports DRADEVIO.RightFaxLibrary

Namespace View.Wizard.PhoneBookWizard
''' <summary>
''' VIEW : 書込み先選択画面
''' </summary>
''' <remarks></remarks>
Public Class SelectDestination
    Inherits PhonebookPanelBase

    ' saveAsFile部分
    Private devId As DeviceId   ' 書込み対象機器
    ''' <summary>
    ''' Stays empty until a file is picked in the save dialog, so in file mode the Next button stays
    ''' disabled until then.
    ''' </summary>
    Private path As String = ""
    ''' <summary>
    ''' Holds the save dialog's FilterIndex after a save is chosen (0 before that); CanMoveNext
    ''' writes tab-separated text for 2 and CSV for any other value.
    ''' </summary>
    Private saveFormatIndex As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "IWizardDevelopment" '全体に必要な情報
#End Region
    ''' <summary>
    ''' Runs the checkbox handler once, so the button states and the Next state match the checkbox's
    ''' initial value before the user changes anything.
    ''' </summary>
    Private Sub SelectDestination_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.chkIsSaveFile_Acs_CheckedChanged(Me, e)
    End Sub

    ''' <summary>
    ''' The destination is a device or, when checked, a file; Next needs the chosen one.
    ''' </summary>
    Private Sub chkIsSaveFile_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsSaveFile_Acs.CheckedChanged
        ' The file button is usable only in file mode, and the device button and password box only
        ' in device mode.
        btnFile_AcsD.Enabled = chkIsSaveFile_Acs.Checked
        btnDevice_AcsD.Enabled = Not chkIsSaveFile_Acs.Checked
        txtPassword_No.Enabled = Not chkIsSaveFile_Acs.Checked
        If chkIsSaveFile_Acs.Checked Then
            ' Next is recomputed from the target of the now-active mode, so switching back keeps a
            ' file or device picked earlier.
            ChangeNextButtonStatus(path.Length > 0)
        Else
            ChangeNextButtonStatus(devId IsNot Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 書込み先デバイスの選択: the admin password is asked when it is not saved with the device.
    ''' </summary>
    Private Sub btnDevice_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevice_AcsD.Click
        Dim dev As DeviceId
        Using dlg As New DeviceSelectDialog
            dlg.ResourceManager = myResMan
            dlg.TargetDeviceList = myDevList
            ' Checking the selection count covers OK pressed with no row selected; the chosen
            ' DeviceId is carried in the row's Tag.
            If dlg.ShowDialog(myOwner) = DialogResult.OK AndAlso dlg.lvwDeviceList_No.SelectedItems.Count > 0 Then
                dev = CType(dlg.lvwDeviceList_No.SelectedItems(0).Tag, DeviceId)
                ' OrElse short-circuits, so the password dialog appears only when no password is
                ' saved; cancelling it leaves the previous devId and Next state unchanged.
                If dev.IsDevicePasswordSave OrElse showPasswordView(dev) Then
                    devId = dev
                    txtDevice_No.Text = devId.IpAddress
                    ' CanMoveNext copies this text box back into DeviceOperator.Password, so an
                    ' edit made here replaces the stored password before registration.
                    txtPassword_No.Text = devId.DeviceOperator.Password
                    ChangeNextButtonStatus(True)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 保存先ファイルの選択: the filter index chosen (1 CSV, 2 text) decides the format.
    ''' </summary>
    Private Sub btnFile_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile_AcsD.Click
        Using dlg As New SaveFileDialog
            ' The filter string comes from a resource key built from this panel's namespace and
            ' name.
            dlg.Filter = myResMan.GetString(Me.GetType.Namespace & "." & Me.Name & ".String.FileFilter")
            dlg.FilterIndex = saveFormatIndex
            If dlg.ShowDialog(myOwner) = DialogResult.OK Then
                path = dlg.FileName
                ' Remembering FilterIndex makes the next dialog preselect the same format and
                ' tells CanMoveNext which writer to use.
                saveFormatIndex = dlg.FilterIndex
                txtFile_No.Text = path
                ChangeNextButtonStatus(True)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes the confirmed entries to the file, or registers them in the device's address book.
    ''' A failed registration goes on to the wizard's error page.
    ''' </summary>
    Public Overrides Function CanMoveNext() As CanMoveResult
        Dim addrs As New UserSetting.AddressInformationBaseList
        ' Fills addrs from the current on-screen selection, so both the file writers and the
        ' device registration work from the same list.
        setSelectedAddressList(addrs)
        If chkIsSaveFile_Acs.Checked Then
            ' exportToFile appends, so an existing file is replaced first.
            IO.File.Delete(path)
            ' For example, picking the second filter (index 2) writes tab-separated text; picking
            ' the first (index 1) writes CSV.
            If saveFormatIndex = 2 Then
                exportToFile(path, getExportTextData(addrs))
            Else
                exportToFile(path, getExportCsvData(addrs))
            End If
        Else
            ' The typed password is applied to the device operator before connecting, so the box's
            ' current value is what the device sees.
            devId.DeviceOperator.Password = txtPassword_No.Text
            ' AddressRegistration returns Nothing when every entry is registered.
            Me.WizardRaf = addressRegisterToDevice(addrs) Is Nothing
        End If
        ' The result is the same in both modes; in device mode success or failure is carried only
        ' through WizardRaf, and file mode leaves WizardRaf as it was.
        Return New CanMoveResult
    End Function
    ''' <summary>
    ''' Only OpenApiException, DeviceConnectTimeOutException, PasswordErrorException and ApplicationException are caught;
    ''' each shows its message and returns an empty SpeedDialRegistResult. Other exceptions reach
    ''' the caller. The Finally block restores the cursor on every path.
    ''' </summary>
    Private Function addressRegisterToDevice(ByVal addrs As UserSetting.AddressInformationBaseList) As Mosel.PanelApplications.SpeedDialRegistResult
        Try
            ' Shows the wait cursor while the device call blocks.
            Cursor.Current = Cursors.WaitCursor
            Return Me.myAddressRegistration(addrs)

        Catch excp As OpenApi.OpenApiException
            ' パラメータエラーの場合
            Me.myOwner.ShowErrorMessage("Error.Password", "")
            ' Returning a non-Nothing result makes CanMoveNext set WizardRaf to False, which is
            ' how a caught error is reported.
            Return New Mosel.PanelApplications.SpeedDialRegistResult

        Catch exc As Devices.DeviceConnectTimeOutException
            ' タイムアウト
            Me.myOwner.ShowErrorMessage("DeviceTimeOut", "")
            Return New Mosel.PanelApplications.SpeedDialRegistResult

        Catch excp As Devices.PasswordErrorException
            Me.myOwner.ShowErrorMessage("Error.Password", "")
            Return New Mosel.PanelApplications.SpeedDialRegistResult

        Catch excp As System.ApplicationException
            ' 「アドレス帳の登録」中にエラーが発生し失敗した場合、エラーメッセージの表示
            Me.myOwner.ShowErrorMessage("Error.GetApplication", "")
            Return New Mosel.PanelApplications.SpeedDialRegistResult
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Builds a header row of resource strings, then one row per entry with each field wrapped in
    ''' quotes. Quotes inside Name and Address are doubled, so a name of He said "Hi" becomes "He
    ''' said ""Hi""".
    ''' </summary>
    Private Function getExportCsvData( _
        ByVal addrs As UserSetting.AddressInformationBaseList) As Text.StringBuilder
        Dim m As Mosel.User.AddressInformation
        Dim ind As Integer = 0
        Dim Keys As String = Me.GetType.Namespace & "." & Me.Name & "."
        ' 5000 is only the initial capacity; the builder grows as rows are appended.
        Dim data As New Text.StringBuilder(5000)
        '最上行
        With data
            .Append(myResMan.GetString(Keys & "String.Type"))
            .Append(",")
            .Append(myResMan.GetString(Keys & "String.ID"))
            .Append(",")
            .Append(myResMan.GetString(Keys & "String.Name"))
            .Append(",")
            .Append(myResMan.GetString(Keys & "String.Address"))
            .Append(Constants.vbCrLf)
        End With
        For ind = 0 To addrs.Count - 1 Step 1
            ' The cast relies on setSelectedAddressList having added AddressInformation items to
            ' the list.
            m = CType(addrs.Item(ind), Mosel.User.AddressInformation)
            With data
                .Append("""" & CType(m, UserSetting.AddressInformationBase).AddressType.ToString() & """")
                .Append(",")
                .Append("""" & m.Id & """")
                .Append(",")
                .Append("""" & Microsoft.VisualBasic.Strings.Replace(m.Name, """", """""") & """")
                .Append(",")
                .Append("""" & Microsoft.VisualBasic.Strings.Replace(m.Address, """", """""") & """")
                .Append(Constants.vbCrLf)
            End With
        Next
        Return data
    End Function
    ''' <summary>
    ''' Same columns and header as the CSV writer, but separated by tabs and written without quotes
    ''' or escaping.
    ''' </summary>
    Private Function getExportTextData( _
        ByVal addrs As UserSetting.AddressInformationBaseList) As Text.StringBuilder
        Dim m As Mosel.User.AddressInformation
        Dim ind As Integer = 0
        Dim Keys As String = Me.GetType.Namespace & "." & Me.Name & "."
        Dim data As New Text.StringBuilder(5000)
        '最上行
        With data
            .Append(myResMan.GetString(Keys & "String.Type"))
            .Append(vbTab)
            .Append(myResMan.GetString(Keys & "String.ID"))
            .Append(vbTab)
            .Append(myResMan.GetString(Keys & "String.Name"))
            .Append(vbTab)
            .Append(myResMan.GetString(Keys & "String.Address"))
            .Append(Constants.vbCrLf)
        End With
        For ind = 0 To addrs.Count - 1 Step 1
            m = CType(addrs.Item(ind), Mosel.User.AddressInformation)
            With data
                .Append(CType(m, UserSetting.AddressInformationBase).AddressType.ToString())
                .Append(vbTab)
                .Append(m.Id)
                .Append(vbTab)
                .Append(m.Name)
                .Append(vbTab)
                .Append(m.Address)
                .Append(Constants.vbCrLf)
            End With
        Next
        Return data
    End Function
    Private Function myAddressRegistration(ByVal addrs As UserSetting.AddressInformationBaseList) As Mosel.PanelApplications.SpeedDialRegistResult
        ' The timeout is set on the chosen device's settings before the factory and editor are
        ' created from that device.
        devId.OpenApiSetting.TimeOut = 18000

        'デバイスファクトリーの生成
        Dim deviceFactory As Devices.DeviceFactoryBase = New Devices.Mosel.DeviceFactory(myResMan)
        If IsNothing(deviceFactory) = True Then
            ' When this Nothing is returned, CanMoveNext treats it as success and sets WizardRaf
            ' to True.
            Return Nothing
        End If

        'デバイスの取得
        Dim device As Devices.DeviceBaseInformation = deviceFactory.GetDevice(devId)


        'アプリケーションエディタの取得
        Dim appE As Devices.PanelCustomize.ApplicationEditorBase = device.GetApplicationEditor(devId.DeviceOperator)

        ' Returns the editor's result unchanged; exceptions from the factory, device or editor go
        ' to addressRegisterToDevice.
        Return appE.AddressRegistration(addrs)

    End Function

    '画面における設定で仮出力リストを作る
    Private Sub setSelectedAddressList(ByVal addrs As UserSetting.AddressInformationBaseList)
        Dim ind As Integer = 0
        Dim list As New RightFaxLibrary.Sif.AddressCollection
        '画面上のデータを設定
        createSelectedAddressList(list)

        For ind = 0 To list.Count - 1
            Dim am As New Mosel.User.AddressInformation
            With am
                .Address = list(ind).Address
                .Name = list(ind).Name
                .Id = list(ind).ID
                ' Index is the 1-based position in this list, so the third selected entry gets
                ' Index 3.
                .Index = ind + 1  'globalAddressDB(Index) = ind + 1 differ from phonebook entry index
                ' A type other than User, Email or Group leaves AddressType at its default.
                Select Case list(ind).Type
                    Case Sif.PhoneBookItemType.User
                        .AddressType = Framework.Devices.UserSetting.AddressTypes.User
                    Case Sif.PhoneBookItemType.Email
                        .AddressType = Framework.Devices.UserSetting.AddressTypes.Email
                    Case Sif.PhoneBookItemType.Group
                        .AddressType = Framework.Devices.UserSetting.AddressTypes.Group
                End Select
            End With
            addrs.Add(am)
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog ends with OK, and then stores the typed password and the
    ''' save-password choice on the DeviceId passed in.
    ''' </summary>
    Private Function showPasswordView(ByVal deviceId As DeviceId) As Boolean
        Dim localPasswordView As New SinglePasswordView
        localPasswordView.Explanation = myResMan.GetString("DRADEVIO.SetupTool.View.SinglePasswordView.AdminPassword")
        localPasswordView.ResourceManager = myResMan
        Try
            If localPasswordView.ShowDialog(Me.Parent) = DialogResult.OK Then
                deviceId.DeviceOperator.Password() = localPasswordView.Password()
                deviceId.IsDevicePasswordSave = localPasswordView.IsSavePassword
                Return True
            Else
                Return False
            End If
        Finally
            ' The Finally block disposes the dialog after OK, cancel or an exception.
            localPasswordView.Dispose()
            localPasswordView = Nothing
        End Try
    End Function

End Class

#Region "格納用クラス ServerNodeInformation"
' トピック情報を格納するクラス
Public Class ServerNodeInformation
    Inherits ServerNodeInformationBase
    ''' <summary>
    ''' The constructor replaces this initial Hashtable with the one passed in.
    ''' </summary>
    Private groups As New Hashtable
    Public Property GroupList() As Hashtable
        Get
            Return Me.groups
        End Get

        Set(ByVal listAddr As Hashtable)
            Me.groups = listAddr
        End Set
    End Property

    Public Sub New(ByVal data As Boolean, ByVal nodeType As PhonebookNodeTypes, ByVal list As Hashtable)
        groups = list
        Me.HasPhonebookData = data
        Me.NodeType = nodeType
    End Sub
End Class
Public Class ServerNodeInformationBase
#Region "プロパティ定義"
    ''' <summary>
    ''' A new node starts as TypeNone with no phonebook data until the constructors or setters
    ''' change it.
    ''' </summary>
    Private nType As PhonebookNodeTypes = PhonebookNodeTypes.TypeNone
    Private hasData As Boolean = False

    Public Property NodeType() As PhonebookNodeTypes
        Get
            Return nType
        End Get
        Set(ByVal nodeType As PhonebookNodeTypes)
            nType = nodeType
        End Set
    End Property
    Public Property HasPhonebookData() As Boolean
        Get
            Return Me.hasData
        End Get
        Set(ByVal Value As Boolean)
            Me.hasData = Value
        End Set
    End Property
#End Region
End Class
Public Class UserNodeInformation
    Inherits ServerNodeInformationBase
    Private addrs As Sif.UserPhonebookType
    ''' <summary>
    ''' Stores the user phonebook and sets the inherited type and data flag in one step.
    ''' </summary>
    Public Sub New(ByVal data As Boolean, ByVal nodeType As PhonebookNodeTypes, ByVal list As Sif.UserPhonebookType)
        addrs = list
        Me.HasPhonebookData = data
        Me.NodeType = nodeType
    End Sub
    Public Property User() As Sif.UserPhonebookType
        Get
            Return Me.addrs
        End Get

        Set(ByVal listAddr As Sif.UserPhonebookType)
            Me.addrs = listAddr
        End Set
    End Property

End Class
#End Region
End Namespace
