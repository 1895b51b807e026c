' Carries the data for the event raised when an application is added: the application being added,
' its application index and the index of the selected tree node. All three are plain settable
' values. The two indexes default to 0 and the application to Nothing until the raiser assigns
' them.
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications


Namespace View.ApplicationSetting
    ''' <summary>
    ''' Applicationを追加した際に使用するイベントデータ
    ''' </summary>
    ''' <remarks></remarks>
    Public Class AddedApplicationEventArgs
        Inherits EventArgs

#Region "Field"
        ''' <summary>
        ''' Backs SelectedNodeIndex; zero until set, so a raiser that forgets it points at the first
        ''' node.
        ''' </summary>
        Private nIndex As Integer = 0
        ''' <summary>
        ''' Backs AppIndex.
        ''' </summary>
        Private aIndex As Integer = 0
        ''' <summary>
        ''' Backs AddedApplication; stays Nothing unless assigned.
        ''' </summary>
        Private app As ApplicationInformation
#End Region


#Region "Property"
        ''' <summary>
        ''' Application Index
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AppIndex() As Integer
            Get
                Return aIndex
            End Get
            Set(ByVal value As Integer)
                aIndex = value
            End Set
        End Property

        ''' <summary>
        ''' 追加されるアプリケーション　情報
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AddedApplication() As ApplicationInformation
            Get
                Return app
            End Get
            Set(ByVal value As ApplicationInformation)
                app = value
            End Set
        End Property

        ''' <summary>
        ''' 選択されているノードを示すインデックス
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SelectedNodeIndex() As Integer
            Get
                Return nIndex
            End Get
            Set(ByVal value As Integer)
                nIndex = value
            End Set
        End Property
#End Region

    End Class
End Namespace
