' Base class for the typed value of a setup item. Equals compares Message and ItemType and then
' calls equalsImple. Clone returns getCloneInstance. CheckDataStatus returns checkItemStatus,
' which is True unless a subclass overrides it.
Namespace PanelApplications
Public MustInherit Class SetupItemTypeBase : Implements ICloneable

    Private mess As String = ""
    ''' <summary>
    ''' ItemType starts as StringType for every subclass; nothing here sets it to match the
    ''' subclass.
    ''' </summary>
    Private item As ItemValueTypes = ItemValueTypes.StringType

    Public Property Message() As String
        Get
            Return mess
        End Get
        Set(ByVal Value As String)
            mess = Value
        End Set
    End Property

    Public Property ItemType() As ItemValueTypes
        Get
            Return item
        End Get
        Set(ByVal Value As ItemValueTypes)
            item = Value
        End Set
    End Property

    Protected MustOverride Function equalsImple(ByVal item As SetupItemTypeBase) As Boolean
    Protected MustOverride Function getCloneInstance() As SetupItemTypeBase

    Public Function CheckDataStatus() As Boolean
        Return checkItemStatus()
    End Function

    Protected Overridable Function checkItemStatus() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The shown subclasses cast the argument in equalsImple, so it must be of the same subclass as
    ''' this instance once Message and ItemType match.
    ''' </summary>
    Public Function Equals(ByVal item As SetupItemTypeBase) As Boolean

        With item
            If Not .Message.Equals(Message) Then Return False
            If Not .ItemType.Equals(ItemType) Then Return False
        End With

        If Not equalsImple(item) Then Return False

        Return True

    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return getCloneInstance()
    End Function

End Class
End Namespace
