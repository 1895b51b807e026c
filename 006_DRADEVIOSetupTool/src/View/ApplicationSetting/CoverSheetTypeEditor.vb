Imports System.IO
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Device.Applications
Imports DRADEVIO.SetupTool.RightFax
Imports DRADEVIO.RightFaxLibrary.Sif
Imports DRADEVIO.Framework.Utilities
Namespace View.ApplicationSetting

    Partial Public Class CoverSheetTypeEditor
        Inherits SettingPanelBase

        Const FILE_PHONE_BOOK As String = "Phonebook.log"

        ''' <summary>
        ''' The first screen of the application being edited, cast to SetupChildScreen at load.
        ''' setEditAppData later reads the edited item back from its Items list.
        ''' </summary>
        Dim scrn As SetupChildScreen

        ''' <summary>
        ''' The StringTypeItem held in the edited item's Value. Load reads its default value into
        ''' the text box, and setEditAppData writes the text box back into it.
        ''' </summary>
        Dim typeItem As StringTypeItem

        ''' <summary>
        ''' Position of the edited item within scrn.Items, derived at load from the node type of the
        ''' selected node.
        ''' </summary>
        Dim index As Integer = 0

        Public Sub New()
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' Handlers are attached after InitializeComponent because the controls they refer to
            ' must exist first.
            AddHandler Me.Load, AddressOf CoverSheetTypeEditor_Load
            AddHandler Me.chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
            AddHandler Me.btnReference_AcsD.Click, AddressOf btnReference_AcsD_Click
            AddHandler Me.timerFocus.Tick, AddressOf timerFocus_Tick
        End Sub

        ''' <summary>
        ''' Downloads Rightfax.sif from the server's SIF directory, parses it and appends its cover
        ''' sheets to sheets without clearing it. Returns False after showing an error message on
        ''' any failure.
        ''' </summary>
        ''' <summary>
        ''' アイテムの内容を表示する
        ''' </summary>
        Private Sub CoverSheetTypeEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim item As SetupItem = getEditItem()
            scrn = CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen)
            index = setItemIndex(myNodeInfo.NodeType)
            ' The cast assumes the item's Value is a StringTypeItem; any other type throws here
            ' and stops the rest of the load.
            typeItem = CType(item.Value, StringTypeItem)

            ' Only the button name text box gets the maximum-length label; the message and value
            ' boxes pass Nothing for it.
            myOwner.InitStringTypeTextBox(lblButtonName_Acs, txtButtonName_No, lblMaxStr, getStringValidation(txtButtonName_No))
            myOwner.InitStringTypeTextBox(lblMessage_Acs, txtMessage_No, Nothing, getStringValidation(txtMessage_No))
            myOwner.InitStringTypeTextBox(lblValue_Acs, txtValue_No, Nothing, getStringValidation(txtValue_No))

            showItemCommon(item, chkEnable_Acs, txtItemName_No, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
            ' The default value is not one of the common fields, so it is loaded here on its own.
            txtValue_No.Text = typeItem.DefaultValue
            ' The group is enabled only while the enable check box is ticked, and
            ' chkEnable_Acs_CheckedChanged keeps that rule for later changes.
            grpItem.Enabled = chkEnable_Acs.Checked
            ' Focus is set from the timer rather than here, so it happens after Load has returned
            ' and the panel is shown.
            timerFocus.Enabled = True
        End Sub

        Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            grpItem.Enabled = chkEnable_Acs.Checked
        End Sub

        Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Turning the timer off first makes it fire once, so focus is moved to the check box a
            ' single time per load.
            timerFocus.Enabled = False
            chkEnable_Acs.Focus()
        End Sub

        ''' <summary>
        ''' アプリケーションのRightFaxサーバからカバーシートの一覧を読み、選んだものをデフォルトにする
        ''' </summary>
        Private Sub btnReference_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim sheets As New ArrayList
            Dim view As CoverSheetSelectView
            ' getCoverSheet has already shown its error message on failure, so the handler only
            ' returns.
            If Not getCoverSheet(CType(myAppPck.EditAppData.ServerSetting, FtpServerSetting), sheets) Then
                Return
            End If
            view = New CoverSheetSelectView
            Try
                view.ResourceManager = myResMan
                view.TargetCoverSheetList = sheets
                ' The value is replaced only when the dialog returns OK with a selection; Cancel
                ' or an empty selection leaves the typed text as it was.
                If view.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso Not view.SelectedCoverSheet Is Nothing Then
                    txtValue_No.Text = view.SelectedCoverSheet
                End If
            Finally
                ' The dialog is disposed even if showing it throws.
                view.Dispose()
                view = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' 入力内容をアイテムへ確定する
        ''' </summary>
        Public Overrides Sub setEditAppData()
            ' The item is looked up by the index stored at load, so this depends on Load having
            ' run for the same node.
            Dim item As SetupItem = scrn.Items(index)
            Dim hasError As Boolean = setItemCommon(item, chkEnable_Acs, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
            ' The default value is written back whether or not any validation error is found.
            typeItem.DefaultValue = txtValue_No.Text
            ' The value is validated only when the common fields passed and the item is enabled,
            ' so a disabled item's value is never checked.
            If Not hasError AndAlso item.Enabled Then
                hasError = myOwner.HasStringTypeError(txtValue_No, getStringValidation(txtValue_No), True)
            End If
            ' The item's data status is set from the combined error flag of the common fields and
            ' the value.
            setItemDataStatus(item, hasError)
        End Sub

        Private Function getCoverSheet(ByVal serverData As FtpServerSetting, _
                                       ByVal sheets As ArrayList) As Boolean
            Dim nIndex As Integer = 0
            Dim client As RightFaxClient = Nothing
            ' The SIF file is downloaded into the system data directory under its own name,
            ' replacing any earlier copy there.
            Dim sifPath As String = Path.Combine(myOwner.SystemDataDirectory, "Rightfax.sif")

            ' Keep the SeverConnectException catch above the general one, or connection failures
            ' would report Error.RightFaxServer instead of Error.ConnectServer.
            Try
                client = New RightFaxClient(serverData)
                With client
                    .Login()
                    .ChangeDirectory("SIF")
                    ' Binary mode keeps the file bytes unchanged, since an ASCII transfer can
                    ' rewrite line endings.
                    .SetBinaryMode(True)
                    .DownloadFile("Rightfax.sif", sifPath)
                End With
                Dim sifDate As SIFType = CType(XmlSerializeUtility.Load(sifPath, GetType(SIFType)), SIFType)
                ' The local copy is deleted only after a successful parse.
                File.Delete(sifPath)

                ' An empty list gives an upper bound of -1, so nothing is added. A missing list
                ' throws and ends in the general catch.
                For nIndex = 0 To sifDate.CoverSheetList.GetUpperBound(0)
                    sheets.Add(sifDate.CoverSheetList(nIndex))
                Next

                Return True
            Catch ex As SeverConnectException
                myOwner.ShowErrorMessage("Error.ConnectServer", "")
                Return False

            Catch ex As Exception
                myOwner.ShowErrorMessage("Error.RightFaxServer", "")
                Return False

            Finally
                ' The connection is closed on every path that reaches here, whether the list was
                ' read or an error was shown.
                If client.IsConnected Then
                    client.CloseConnection()
                End If
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Holds index, state and node type values, with defaults of 0, 0, NoUpdateData and TypeNone.
    ''' </summary>
    Public Class DateStateChangedEventArgs

        Private nIndex As Integer = 0

        Private aIndex As Integer = 0

        Private state As DataStateTypes = DataStateTypes.NoUpdateData

        Private funcType As FunctionGroupType = FunctionGroupType.TypeNone

        Public Property AppIndex() As Integer
            Get
                Return Me.aIndex
            End Get
            Set(ByVal Value As Integer)
                Me.aIndex = Value
            End Set
        End Property

        Public Property DataStatus() As DataStateTypes
            Get
                Return Me.state
            End Get
            Set(ByVal Value As DataStateTypes)
                Me.state = Value
            End Set
        End Property

        ''' <summary>
        ''' TargetIndex is backed by nIndex, while AppIndex uses the separate field aIndex, so
        ''' setting one does not change the other.
        ''' </summary>
        Public Property TargetIndex() As Integer
            Get
                Return Me.nIndex
            End Get
            Set(ByVal Value As Integer)
                Me.nIndex = Value
            End Set
        End Property

        Public Property TargetNodeType() As FunctionGroupType
            Get
                Return Me.funcType
            End Get
            Set(ByVal Value As FunctionGroupType)
                Me.funcType = Value
            End Set
        End Property

    End Class

End Namespace
