' Defines one setup entry, its ordered list, and the event data that the list raises. A SetupItem
' holds display text, a tag name, enable and operation flags, a check status and a typed value,
' and the value's XML element name follows its runtime type. SetupItemList raises a Friend event
' for each add, insert, remove, clear and indexed set, and SetupChildScreen uses these events to
' keep its tag lookup current. Cloning, comparing and validating walk the list in order and pass
' each item's value to SetupItemTypeBase.
Imports System.Xml.Serialization
Imports DRADEVIO.Framework.Devices.ApplicationData

Namespace PanelApplications
Public Class SetupItem : Implements ICloneable

    Private ope As SetupItemOperationType = SetupItemOperationType.Operationable
    Private item As SetupItemTypeBase
    Private txt As String = ""
    Private name As String = ""
    Private enable As Boolean = False
    Private state As DataStatusTypes = DataStatusTypes.NoCheck

    ''' <summary>
    ''' Not serialized. CloneSetting copies memberwise, so an item and its clone share the same Tag
    ''' object.
    ''' </summary>
    <XmlIgnore()> Public Tag As Object

    <XmlIgnore()> Public Property DataStatus() As DataStatusTypes
        Get
            Return state
        End Get
        Set(ByVal Value As DataStatusTypes)
            state = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return enable
        End Get
        Set(ByVal Value As Boolean)
            enable = Value
        End Set
    End Property

    Public Property TagName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return txt
        End Get
        Set(ByVal Value As String)
            txt = Value
        End Set
    End Property

    ''' <summary>
    ''' Each XmlElement attribute ties an element name to a concrete value type. The serializer
    ''' therefore writes and reads the value as NumberTypeItem, StringTypeItem, SelectTypeItem or
    ''' DateTimeTypeItem according to its type.
    ''' </summary>
    <XmlElement(ElementName:="NumberTypeItem", Type:=GetType(NumberTypeItem)), _
    XmlElement(ElementName:="StringTypeItem", Type:=GetType(StringTypeItem)), _
    XmlElement(ElementName:="SelectTypeItem", Type:=GetType(SelectTypeItem)), _
    XmlElement(ElementName:="DateTimeTypeItem", Type:=GetType(DateTimeTypeItem))> _
    Public Property Value() As SetupItemTypeBase
        Get
            Return item
        End Get
        Set(ByVal Value As SetupItemTypeBase)
            item = Value
        End Set
    End Property

    Public Property OperationType() As SetupItemOperationType
        Get
            Return ope
        End Get
        Set(ByVal Value As SetupItemOperationType)
            ope = Value
        End Set
    End Property

    ''' <summary>
    ''' Text must be 1 to 16 characters long, and the value's own check must pass; either failure
    ''' sets CheckError. Neither branch sets any other status, so an earlier error remains. Value
    ''' must not be Nothing here.
    ''' </summary>
    Public Sub SetDataStatus()

        If Text.Length = 0 OrElse Text.Length > 16 Then
            DataStatus = ApplicationData.DataStatusTypes.CheckError
        End If

        If Not Value.CheckDataStatus Then
            DataStatus = ApplicationData.DataStatusTypes.CheckError
        End If

    End Sub

    ''' <summary>
    ''' Copies the item memberwise, then replaces Value with its own clone so the two items do not
    ''' share a value object.
    ''' </summary>
    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Dim ret As SetupItem = DirectCast(MemberwiseClone, SetupItem)
        ret.Value = DirectCast(ret.Value.Clone, SetupItemTypeBase)
        Return ret
    End Function

    Public Function Clone() As SetupItem
        Return DirectCast(CloneSetting(), SetupItem)
    End Function

    ''' <summary>
    ''' Compares every serialized setting; DataStatus and Tag do not take part. The value comparison
    ''' goes through SetupItemTypeBase.Equals, which checks Message, ItemType and the subclass
    ''' fields.
    ''' </summary>
    Public Function Equals(ByVal item As SetupItem) As Boolean

        With item
            If Not .Enabled.Equals(Enabled) Then Return False
            If Not .OperationType.Equals(OperationType) Then Return False
            If Not .TagName.Equals(TagName) Then Return False
            If Not .Text.Equals(Text) Then Return False
            If Not .Value.Equals(Value) Then Return False
        End With

        Return True

    End Function

End Class

Public Class SetupItemList : Inherits CollectionBase : Implements ICloneable

    Friend Event AddItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)

    Friend Event ClearItem(ByVal sender As Object, ByVal e As SetupItemListChangedEventArgs)

    Friend Event InsertItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)

    Friend Event RemoveItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)

    Friend Event SetItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)

    Default Public Property Item(ByVal index As Integer) As SetupItem
        Get
            Return DirectCast(MyBase.List.Item(index), SetupItem)
        End Get
        Set(ByVal Value As SetupItem)
            ' The old item is read before the store so the SetItem handler can remove its key, and
            ' the event is raised only after the list holds the new item.
            Dim e As New SetupItemListChangedEventArgs
            e.OldItem = DirectCast(MyBase.List.Item(index), SetupItem)
            e.ChangedItem = Value
            MyBase.List.Item(index) = Value
            RaiseEvent SetItem(Me, e)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list of per-item clones in the same order. Each Add raises events on the new
    ''' list, and those events reach only handlers attached to that list.
    ''' </summary>
    Public Function Clone() As SetupItemList

        Dim ret As New SetupItemList
        For index As Integer = 0 To Count - 1
            ret.Add(Item(index).Clone)
        Next
        Return ret

    End Function

    Public Function CloneObject() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' Lists of different length are unequal; otherwise items are compared by position.
    ''' </summary>
    Public Function Equals(ByVal itemList As SetupItemList) As Boolean

        If itemList.Count <> Count Then Return False

        For index As Integer = 0 To itemList.Count - 1
            If Not itemList(index).Equals(Item(index)) Then Return False
        Next

        Return True

    End Function

    ''' <summary>
    ''' AddItem is raised before the item is stored. List.Add then runs OnInsertComplete, which
    ''' raises InsertItem, so each Add raises both events in that order. Returns the new index.
    ''' </summary>
    Public Function Add(ByVal item As SetupItem) As Integer

        Dim e As New SetupItemListChangedEventArgs

        e.ChangedItem = item

        RaiseEvent AddItem(Me, e)

        Return MyBase.List.Add(item)

    End Function

    ''' <summary>
    ''' CollectionBase calls this after Clear empties the list; the event carries no item.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()

        Dim e As New SetupItemListChangedEventArgs

        RaiseEvent ClearItem(Me, e)

    End Sub

    Protected Overrides Sub OnInsertComplete( _
        ByVal index As Integer, _
        ByVal value As Object)

        Dim e As New SetupItemListChangedEventArgs

        e.ChangedItem = DirectCast(value, SetupItem)

        RaiseEvent InsertItem(Me, e)

    End Sub

    ''' <summary>
    ''' Runs after Remove or RemoveAt, with the removed item passed as ChangedItem.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete( _
        ByVal index As Integer, _
        ByVal value As Object)

        Dim e As New SetupItemListChangedEventArgs

        e.ChangedItem = DirectCast(value, SetupItem)

        RaiseEvent RemoveItem(Me, e)

    End Sub

    ''' <summary>
    ''' Validates only enabled items; disabled ones keep their previous DataStatus.
    ''' </summary>
    Public Sub SetDataStatus()

        For index As Integer = 0 To List.Count - 1
            If DirectCast(List(index), SetupItem).Enabled Then
                DirectCast(List(index), SetupItem).SetDataStatus()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Counts enabled items with a full scan on every read. For example, items with Enabled values
    ''' True, False and True give 2.
    ''' </summary>
    Public ReadOnly Property EnableCount() As Integer

        Get

            Dim enabledNum As Integer = 0

            For index As Integer = 0 To List.Count - 1
                If DirectCast(List(index), SetupItem).Enabled Then
                    enabledNum += 1
                End If
            Next

            Return enabledNum

        End Get

    End Property

End Class

''' <summary>
''' ChangedItem holds the added, inserted, removed or new item. OldItem is filled only for an
''' indexed set and is Nothing for every other event, and Clear leaves both properties Nothing.
''' </summary>
Public Class SetupItemListChangedEventArgs

    Private changed As SetupItem
    Private old As SetupItem

    Public Property ChangedItem() As SetupItem
        Get
            Return changed
        End Get
        Set(ByVal Value As SetupItem)
            changed = Value
        End Set
    End Property

    Public Property OldItem() As SetupItem
        Get
            Return old
        End Get
        Set(ByVal Value As SetupItem)
            old = Value
        End Set
    End Property

End Class
End Namespace
