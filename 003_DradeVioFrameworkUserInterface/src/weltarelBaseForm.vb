' Fills a form's own text, tooltips and menu captions from a resource manager when the form loads,
' and can host another form of the same base type as an embedded view. OnLoad requires
' ResourceManager to be set first. It then walks the control tree and builds keys from the runtime
' namespace, the form name and the control name, while menu keys end with the item's current
' caption. changeView swaps the hosted child form and merges menus. The message helpers read texts
' under a fixed root prefix that does not depend on the form.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports DradeVio.Framework.Utilities

Public Class ChangeViewRequestEventArgs
End Class

Partial Public Class WeltarelBaseForm
    'Control
    Private currView As WeltarelBaseForm            'Current View
    ''' <summary>
    ''' When set, changeView merges a clone of this menu with each view's menu; when Nothing, a
    ''' view's menu is used as is.
    ''' </summary>
    Private myMenu As MainMenu                  'Original main menu
    Private exception As Boolean = False
    Private base As String = ""
    Private dir As String = ""
    ''' <summary>
    ''' Makes OnActivated raise FirstActivate only once; raiseFirstActivate neither checks nor sets
    ''' it.
    ''' </summary>
    Private firstAct As Boolean = False
    ''' <summary>
    ''' Filled in OnLoad from getToolTip; when it is Nothing, setToolTipText assigns no tooltips at
    ''' all.
    ''' </summary>
    Private ttip As ToolTip
    ''' <summary>
    ''' Appended to a control's text key to form its tooltip key, so App.MainForm.btnOk becomes
    ''' App.MainForm.btnOk.ToolTip.
    ''' </summary>
    Const TOOL_TIP_NAMESPACE As String = ".ToolTip"
    Const ROOT_NAME_SPACE As String = "DRADEVIO.SetupTool"
    ''' <summary>
    ''' When True, OnKeyDown swallows Alt+F4 key presses before they reach KeyDown handlers.
    ''' </summary>
    Protected IgnoreAltF4 As Boolean = False


    'Resource
    Protected myResMan As ResourceManagerWrapper
    ''' <summary>
    ''' When False, OnLoad skips all text, tooltip and menu lookups, although the resource manager
    ''' check still runs.
    ''' </summary>
    Protected myUsedResource As Boolean = True
    ''' <summary>
    ''' Overwritten in OnLoad with the namespace of the runtime type.
    ''' </summary>
    Protected myRootNameSpace As String = ""

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Public Event ChangeViewRequest(ByVal sender As Object, ByVal e As ChangeViewRequestEventArgs)
    Public Event FirstActivate(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The flag is set after the event is raised, so a handler that activates the form again raises
    ''' FirstActivate a second time.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        If Not firstAct Then
            RaiseEvent FirstActivate(Me, e)
            firstAct = True
        End If

        MyBase.OnActivated(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.IgnoreAltF4 Then
            ' Handled is set and the base call skipped, so KeyDown subscribers never see this key
            ' combination.
            If e.KeyCode = System.Windows.Forms.Keys.F4 AndAlso e.Alt Then
                e.Handled = True
                Return
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub


    'Functions overridden
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)


        'Resources

        If Not Me.DesignMode Then
            ' Checked only at run time, because the designer loads the form without a resource
            ' manager.
            If myResMan Is Nothing Then
                Throw New System.NullReferenceException("ResourceLoader object is Nothing")
            End If

            ' GetType returns the most derived type, so keys use the subclass's namespace rather
            ' than this base class's.
            myRootNameSpace = Me.GetType().Namespace

            If myUsedResource Then
                Dim baseNS As String = Me.GetType().Namespace
                Dim idx As Integer = 0

                'Form's controls
                ttip = getToolTip()
                ' The form's own key is namespace.FormName, so a form named MainForm in App.Forms
                ' looks up App.Forms.MainForm.
                setResText(Me, baseNS, ttip)
                ' Child controls are keyed under namespace.FormName, giving
                ' App.Forms.MainForm.btnOk.
                setChildControlText(Me, baseNS & "." & Me.Name, ttip)

                'Form's menus
                If Not Me.Menu Is Nothing Then
                    For idx = 0 To Me.Menu.MenuItems.Count - 1
                        setMenuItemText(Me.Menu.MenuItems(idx), baseNS & "." & Me.Name)
                    Next
                End If
            End If
        End If

        ' Called after the texts are filled, so Load handlers already see the resource texts.
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' Recursively fills texts across a control tree. The container itself is filled unless it is a
    ''' Form, Panel or UserControl. A child that has children recurses, except a NumericUpDown,
    ''' whose inner parts are treated as one control; other children are filled directly. Every
    ''' level shares nSpace, so keys stay flat: a button inside a panel gets nSpace.ButtonName, with
    ''' no panel name in between.
    ''' </summary>
    Protected Sub setChildControlText(ByVal container As Control, ByVal nSpace As String, ByVal tip As ToolTip)
        If Not TypeOf container Is Form AndAlso Not TypeOf container Is Panel AndAlso Not TypeOf container Is UserControl Then
            setResText(container, nSpace, tip)
        End If

        Dim ctrl As Control
        Dim mIdx As Integer = 0

        For Each ctrl In container.Controls
            If ctrl.Controls.Count > 0 AndAlso Not TypeOf ctrl Is NumericUpDown Then
                setChildControlText(ctrl, nSpace, tip)
            Else
                setResText(ctrl, nSpace, tip)
            End If

            If Not ctrl.ContextMenu Is Nothing Then
                For mIdx = 0 To ctrl.ContextMenu.MenuItems.Count - 1
                    ' Context menu items are keyed under the owning control, for example
                    ' nSpace.txtName.Copy for an item captioned Copy.
                    setMenuItemText(ctrl.ContextMenu.MenuItems(mIdx), nSpace & "." & ctrl.Name)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Looks up formNameSpace.CurrentCaption and replaces the caption with the result, so an item
    ''' &amp;File under App.MainForm reads App.MainForm.&amp;File. It then recurses with the same
    ''' prefix, so submenu keys use only their own caption and never include the parent's. Because
    ''' the key comes from the current caption, a second pass on the same item would use the already
    ''' replaced text.
    ''' </summary>
    Private Sub setMenuItemText(ByVal mnu As MenuItem, ByVal formNameSpace As String)

        Dim resKey As String = formNameSpace & "." & mnu.Text
        Dim idx As Integer = 0

        mnu.Text = myResMan.GetString(resKey)

        If mnu.MenuItems.Count > 0 Then
            For idx = 0 To mnu.MenuItems.Count - 1
                setMenuItemText(mnu.MenuItems(idx), formNameSpace)
            Next
        End If

    End Sub

    Private Sub setResText(ByVal ctrl As Control, ByVal nSpace As String, ByVal tip As ToolTip)
        Dim resKey As String = nSpace & "." & ctrl.Name
        With ctrl
            ' A control whose name ends in _No keeps its designer text but still gets a tooltip
            ' lookup.
            If Not Regex.IsMatch(.Name, "_No$") Then
                .Text = myResMan.GetString(resKey)
            End If
            setToolTipText(tip, ctrl, resKey & TOOL_TIP_NAMESPACE)
        End With

    End Sub

    Private Sub setToolTipText(ByVal tip As ToolTip, ByVal ctrl As Control, ByVal resKey As String)
        If Not tip Is Nothing Then
            ' Labels, pictures, lists, trees, tab and group containers, panels, splitters, status
            ' bars, user controls and forms get no tooltip; every other control is given one, with
            ' an empty fallback text.
            If Not TypeOf ctrl Is Label AndAlso _
                Not TypeOf ctrl Is PictureBox AndAlso _
                Not TypeOf ctrl Is TreeView AndAlso _
                Not TypeOf ctrl Is ListView AndAlso _
                Not TypeOf ctrl Is GroupBox AndAlso _
                Not TypeOf ctrl Is Panel AndAlso _
                Not TypeOf ctrl Is TabControl AndAlso _
                Not TypeOf ctrl Is Splitter AndAlso _
                Not TypeOf ctrl Is ListBox AndAlso _
                Not TypeOf ctrl Is StatusBar AndAlso _
                Not TypeOf ctrl Is UserControl AndAlso _
                Not TypeOf ctrl Is Form Then
                tip.SetToolTip(ctrl, myResMan.GetString(resKey, ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' msg is passed to the lookup as fallback text.
    ''' </summary>
    Public Function showInfoMessage(ByVal id As String, ByVal msg As String) As DialogResult
        Return showMessage(id, msg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function

    Private Function showMessage(ByVal id As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

        ' Message keys do not depend on the form namespace. For example, id "E01" becomes
        ' "DRADEVIO.SetupTool.Message.E01".
        Dim key As String = ROOT_NAME_SPACE & ".Message." & id
        Return MessageBox.Show(myResMan.GetString(key), "Setup Utility for RightFax", buttons, icon)

    End Function

    ''' <summary>
    ''' Uses the same key scheme as the overload above, but passes msg as fallback text for the
    ''' lookup.
    ''' </summary>
    Private Function showMessage(ByVal id As String, ByVal msg As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult

        Dim key As String = ROOT_NAME_SPACE & ".Message." & id
        Return MessageBox.Show(myResMan.GetString(key, msg), "Setup Utility for RightFax", buttons, icon)

    End Function

    ''' <summary>
    ''' Shows a Yes/No question, with def as fallback text.
    ''' </summary>
    Public Function showQuestionMessage(ByVal id As String, ByVal def As String) As DialogResult
        Return showMessage(id, def, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' Returns Nothing unless overridden, which leaves tooltips off; a subclass returns a ToolTip
    ''' to turn them on.
    ''' </summary>
    Protected Overridable Function getToolTip() As ToolTip
    End Function

    Protected Sub raiseChangeViewEvent(ByVal sender As Object, ByVal e As ChangeViewRequestEventArgs)
        RaiseEvent ChangeViewRequest(sender, e)
    End Sub

    Protected Sub raiseFirstActivate(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent FirstActivate(sender, e)
    End Sub

    Protected ReadOnly Property currentView() As WeltarelBaseForm
        Get
            Return currView
        End Get
    End Property

    Protected Property ResourceBaseName() As String
        Get
            Return base
        End Get
        Set(ByVal Value As String)
            ' Throws an ApplicationException for an empty string.
            If Value.Length = 0 Then
                Throw New ApplicationException("ResourceBaseNameは空白を指定できません。")
            End If

            base = Value
        End Set
    End Property

    Protected Property ResourceFileDirectory() As String
        Get
            Return dir
        End Get
        Set(ByVal Value As String)
            ' Throws an ApplicationException for an empty string.
            If Value.Length = 0 Then
                Throw New ApplicationException("ResourceFileDirectoryは空白を指定できません。")
            End If

            dir = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be assigned before the form loads, or OnLoad throws.
    ''' </summary>
    Public Property ResourceManager() As ResourceManagerWrapper
        Get
            Return myResMan
        End Get
        Set(ByVal Value As ResourceManagerWrapper)
            myResMan = Value
        End Set
    End Property

    Protected Property ThrowResourceException() As Boolean
        Get
            Return exception
        End Get
        Set(ByVal Value As Boolean)
            exception = Value
        End Set
    End Property

    Protected Property ToolTip() As ToolTip
        Get
            Return ttip
        End Get
        Set(ByVal Value As ToolTip)
            ttip = Value
        End Set
    End Property

    ''' <summary>
    ''' Embeds view inside parent as the current content. The menu is set up first. If the view has
    ''' a menu and myMenu exists, the form menu becomes a clone of myMenu merged with the view's
    ''' menu; without myMenu, the view's own menu is used. A view with no menu restores myMenu. The
    ''' previous view is then closed and disposed, and the new one is shown borderless and filling
    ''' parent.
    ''' </summary>
    Protected Sub changeView(ByVal view As WeltarelBaseForm, ByVal parent As Control)
        If IsNothing(view) Then
            Throw New ArgumentNullException("view")
        End If

        With view
            If Not IsNothing(.Menu) Then
                If Not IsNothing(myMenu) Then
                    Me.Menu.Dispose()
                    Me.Menu = Nothing
                    Dim newMenu As MainMenu = myMenu.CloneMenu()
                    newMenu.MergeMenu(.Menu)
                    Me.Menu = newMenu
                Else
                    Me.Menu = .Menu
                End If
            ElseIf Not IsNothing(myMenu) Then
                Me.Menu = myMenu
            End If
        End With

        Try
            Me.SuspendLayout()

            With view
                ' A form must stop being top-level before it can be given a parent control.
                .SetTopLevel(False)
                .Parent = parent

                .SuspendLayout()
                Try
                    If Not IsNothing(currView) Then
                        currView.Close()
                        currView.Dispose()
                    End If

                    ' No border and full docking make the embedded form look like part of the
                    ' parent.
                    .FormBorderStyle = FormBorderStyle.None
                    .Dock = DockStyle.Fill
                    .Show()
                    .BringToFront()
                Finally
                    ' The inner and outer Finally blocks resume layout even if closing the old
                    ' view or showing the new one throws.
                    .ResumeLayout()
                End Try
            End With

            ' Recorded only after the view was shown, so a failure leaves the old reference in
            ' place.
            currView = view
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

End Class
