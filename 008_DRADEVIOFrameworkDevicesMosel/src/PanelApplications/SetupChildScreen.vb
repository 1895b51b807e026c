' Represents a setup child screen that holds an ordered list of setup items and a table mapping
' each item's TagName to the item. The constructor subscribes to the list's add, clear, insert,
' remove and set events, so list changes are reflected in schemaTable. The default SchemaList
' property reads from that table. Cloning copies the list and builds a new table for the copy, and
' validation is handed on to the list.
Imports System.Xml.Serialization

Namespace PanelApplications
Public Class SetupChildScreen : Inherits DRADEVIO.Framework.Devices.Mosel.PanelShared.ChildScreen

    ''' <summary>
    ''' Tag names that serve as keys for ContainSchema and SchemaList. For example,
    ''' SchemaList(ITEM_SCHEMA_PASSWORD) returns the item whose TagName is "Pw".
    ''' </summary>
    Public Const ITEM_SCHEMA_ID As String = "ID"
    Public Const ITEM_SCHEMA_NAME As String = "Name"
    Public Const ITEM_SCHEMA_GENERALFAX As String = "GFN"
    Public Const ITEM_SCHEMA_GENERALVOICE As String = "GVN"
    Public Const ITEM_SCHEMA_PERSONALFAX As String = "PFN"
    Public Const ITEM_SCHEMA_PERSONALVOICE As String = "PVN"
    Public Const ITEM_SCHEMA_PASSWORD As String = "Pw"
    Public Const ITEM_SCHEMA_AUTH As String = "Auth"
    Public Const ITEM_SCHEMA_RESOLUTION As String = "Rez"
    Public Const ITEM_SCHEMA_FORMAT As String = "Frmt"
    Public Const ITEM_SCHEMA_SUBJECT As String = "Sub"
    Public Const ITEM_SCHEMA_DELAYSEND As String = "DSDT"
    Public Const ITEM_SCHEMA_BILLING1 As String = "BC1"
    Public Const ITEM_SCHEMA_BILLING2 As String = "BC2"
    Public Const ITEM_SCHEMA_COVERSHEET As String = "CS"
    Public Const ITEM_SCHEMA_DOCPASSWORD As String = "DPW"
    Public Const ITEM_SCHEMA_DELIVERY As String = "Dlvr"
    Public Const ITEM_SCHEMA_PREVIEW As String = "HFP"
    Public Const ITEM_SCHEMA_TIMEOUT As String = "TDT"
    Public Const ITEM_SCHEMA_VENDER As String = "Vndr"
    Public Const ITEM_SCHEMA_MODEL As String = "Mdl"
    Public Const ITEM_SCHEMA_VERSION As String = "Ver"

    Private item As SetupItem
    Private list As SetupItemList
    ''' <summary>
    ''' Maps TagName to SetupItem, using Hashtable's default comparer, so the string keys are
    ''' case-sensitive.
    ''' </summary>
    Friend schemaTable As New Hashtable
    Private buttonName As String = ""
    Private buttonVisible As Boolean = True

    Public Property Items() As SetupItemList
        Get
            Return list
        End Get
        Set(ByVal Value As SetupItemList)
            list = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates the item list and subscribes to its five change events before any item is added, so
    ''' the table sees every change made through this list.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        Me.list = New SetupItemList
        AddHandler Me.list.AddItem, AddressOf Me.addSetupItem
        AddHandler Me.list.ClearItem, AddressOf Me.clearSetupItem
        AddHandler Me.list.InsertItem, AddressOf Me.insertSetupItem
        AddHandler Me.list.RemoveItem, AddressOf Me.removeSetupItem
        AddHandler Me.list.SetItem, AddressOf Me.setSetupItem

    End Sub

    Protected Overrides Function equalsImple(ByVal scrn As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase) As Boolean

        With DirectCast(scrn, SetupChildScreen)
            If Not .Visible.Equals(Visible) Then Return False
            If Not .Items.Equals(Items) Then Return False
        End With

        Return True

    End Function

    Protected Overrides Function getCloneInstance() As PanelShared.PanelScreenBase

        ' The clone gets its own schemaTable, filled from its own list.
        Dim ret As SetupChildScreen = DirectCast(MyBase.MemberwiseClone, SetupChildScreen)
        ret.Items = Items.Clone
        ret.schemaTable = New Hashtable
        ' initSchemaTable uses Hashtable.Add, so it throws ArgumentException if two items in the
        ' copied list share a TagName.
        ret.initSchemaTable()
        Return ret

    End Function

    Protected Overrides Sub setDataStatusImple()
        Items.SetDataStatus()
    End Sub

    Public Property Visible() As Boolean
        Get
            Return buttonVisible
        End Get
        Set(ByVal Value As Boolean)
            buttonVisible = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds every item in list order, so it expects the table to start empty and each TagName to
    ''' occur once.
    ''' </summary>
    Private Sub initSchemaTable()

        For index As Integer = 0 To list.Count - 1
            Me.schemaTable.Add(Me.list.Item(index).TagName, Me.list.Item(index))
        Next

    End Sub

    Public Function ContainSchema(ByVal key As String) As Boolean
        Return schemaTable.Contains(key)
    End Function

    <XmlIgnore()> _
    Default Public ReadOnly Property SchemaList(ByVal key As String) As SetupItem
        Get
            ' An empty table is rebuilt from the list before the lookup. A key that is not present
            ' returns Nothing instead of throwing.
            If Me.schemaTable.Count = 0 Then
                initSchemaTable()
            End If

            Return DirectCast(Me.schemaTable.Item(key), SetupItem)
        End Get
    End Property

    Private Sub addSetupItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)
        ' SetupItemList.Add raises AddItem before storing the item, and storing it then raises
        ' InsertItem. As a result, adding a second item with an existing TagName is skipped here
        ' but then replaces the entry in insertSetupItem, so the table points at the newer item.
        If Not Me.schemaTable.Contains(e.ChangedItem.TagName) Then
            Me.schemaTable.Add(e.ChangedItem.TagName, e.ChangedItem)
        End If
    End Sub

    Private Sub clearSetupItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)
        Me.schemaTable.Clear()
    End Sub

    Private Sub insertSetupItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)
        If Me.schemaTable.Contains(e.ChangedItem.TagName) Then
            Me.schemaTable.Item(e.ChangedItem.TagName) = e.ChangedItem
        Else
            Me.schemaTable.Add(e.ChangedItem.TagName, e.ChangedItem)
        End If
    End Sub

    Private Sub removeSetupItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)
        If Me.schemaTable.Contains(e.ChangedItem.TagName) Then
            Me.schemaTable.Remove(e.ChangedItem.TagName)
        End If
    End Sub

    Private Sub setSetupItem( _
        ByVal sender As Object, _
        ByVal e As SetupItemListChangedEventArgs)
        ' Removes the replaced item's key first, so a set that changes the TagName does not leave
        ' the old key behind. Hashtable.Remove does nothing when the key is missing.
        Me.schemaTable.Remove(e.OldItem.TagName)
        If Me.schemaTable.Contains(e.ChangedItem.TagName) Then
            Me.schemaTable.Item(e.ChangedItem.TagName) = e.ChangedItem
        Else
            Me.schemaTable.Add(e.ChangedItem.TagName, e.ChangedItem)
        End If
    End Sub

End Class
End Namespace
