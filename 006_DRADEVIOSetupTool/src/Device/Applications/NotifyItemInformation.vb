' Two types for notification rows: a typed list on CollectionBase and the row item, which adds a
' NotifySettingType to ListItemInformationBase. ListItemInfoFactory.GetNotifyEventString creates a
' row with an empty Name, type PrintNotification and IsEnable True.
Namespace Device.Applications

    ''' <summary>
    ''' Fax通知情報を保持するリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Class NotifyItemInforList
        Inherits System.Collections.CollectionBase
        Public Function Add(ByVal item As NotifyItemInformation) As Integer
            Return Me.List.Add(item)
        End Function
        Default Public Property Item(ByVal index As Integer) As NotifyItemInformation
            Get
                Return CType(Me.List(index), NotifyItemInformation)
            End Get
            Set(ByVal value As NotifyItemInformation)
                Me.List(index) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Fax通知情報項目
    ''' </summary>
    ''' <remarks></remarks>
    Public Class NotifyItemInformation
        Inherits ListItemInformationBase

        ''' <summary>
        ''' Defaults to PrintNotification, so an item whose type was never set reads as a print
        ''' notification.
        ''' </summary>
        Private type As NotifySettingType = NotifySettingType.PrintNotification

        Public Property NotifyItemType() As NotifySettingType
            Get
                Return type
            End Get
            Set(ByVal value As NotifySettingType)
                type = value
            End Set
        End Property

    End Class

End Namespace
