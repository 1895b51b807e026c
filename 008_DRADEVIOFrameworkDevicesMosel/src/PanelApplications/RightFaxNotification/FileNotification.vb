' Defines the base notification record and an ordered list of them. FileNotification keeps the
' enabled flag, the timing and a check status. It gives subclasses three hooks: setDataStatusImple
' for validation, equalImple for extra comparison and getCloneInstance for copying. Equals and
' Clone on the base handle the shared part and then call the hook, so each subclass deals only
' with its own fields. NotificationInformationList clones, compares and validates its entries in
' order, and validates only the enabled ones.
Imports System.Collections
Imports System.Xml.Serialization
Imports DRADEVIO.Framework.Devices.ApplicationData

Namespace PanelApplications.RightFaxNotification
Public Class FileNotification : Implements ICloneable

    Private enab As Boolean = False
    ''' <summary>
    ''' The check result starts at NoCheck. DataStatus is marked XmlIgnore, so it is not serialized,
    ''' and its value comes only from validation code.
    ''' </summary>
    Private state As DataStatusTypes = DataStatusTypes.NoCheck
    Private notify As NotificationTimings = NotificationTimings.ErrorTiming

    Public Property Enabled() As Boolean
        Get
            Return enab
        End Get
        Set(ByVal Value As Boolean)
            enab = Value
        End Set
    End Property

    Public Property Timing() As NotificationTimings
        Get
            Return notify
        End Get
        Set(ByVal Value As NotificationTimings)
            notify = Value
        End Set
    End Property

    <XmlIgnore()> Public Property DataStatus() As DataStatusTypes
        Get
            Return state
        End Get
        Set(ByVal Value As DataStatusTypes)
            state = Value
        End Set
    End Property

    ' チェック呼び出し
    Public Sub setDataStatus()
        ' Public entry point for validation. The base hook is empty, so a plain FileNotification
        ' keeps its current DataStatus.
        setDataStatusImple()
    End Sub
    Protected Overridable Sub setDataStatusImple()
    End Sub

    ''' <summary>
    ''' Default for subclasses that add no fields: the extra comparison always succeeds.
    ''' </summary>
    Protected Overridable Function equalImple(ByVal notify As FileNotification) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Every field is a value, so a memberwise copy is enough, as in the subclasses.
    ''' </summary>
    Protected Overridable Function getCloneInstance() As FileNotification
        Return DirectCast(MemberwiseClone, FileNotification)
    End Function

    ''' <summary>
    ''' Compares Enabled and Timing first, then calls this instance's equalImple. The shown
    ''' subclasses cast the argument to their own type there, so when those two fields match, the
    ''' argument must be of the same subclass or the cast throws.
    ''' </summary>
    Public Function Equals(ByVal notify As FileNotification) As Boolean

        With notify
            If Not .Enabled.Equals(Enabled) Then Return False
            If Not .Timing.Equals(Timing) Then Return False
        End With

        If Not equalImple(notify) Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Uses the subclass copy when getCloneInstance returns one, and a plain memberwise copy
    ''' otherwise.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        'Eメールに対応していない機種
        If IsNothing(getCloneInstance) Then
            Return MemberwiseClone()
        Else
            Return getCloneInstance()
        End If

    End Function
End Class

Public Class NotificationInformationList : Inherits CollectionBase : Implements ICloneable

    Default Public Property Item(ByVal index As Integer) As FileNotification
        Get
            Return DirectCast(MyBase.List(index), FileNotification)
        End Get
        Set(ByVal Value As FileNotification)
            MyBase.List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills a new list with each entry's own Clone result, keeping the order.
    ''' </summary>
    Public Function Clone() As NotificationInformationList

        Dim ret As New NotificationInformationList
        For index As Integer = 0 To Count - 1
            ret.Add(CType(Item(index).Clone, FileNotification))
        Next
        Return ret

    End Function

    Public Function CloneObject() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' Compares by position. Lists of different lengths are not equal.
    ''' </summary>
    Public Function Equals(ByVal notifyList As NotificationInformationList) As Boolean

        If notifyList.Count <> Count Then Return False
        For index As Integer = 0 To notifyList.Count - 1
            If Not notifyList(index).Equals(Item(index)) Then Return False
        Next

        Return True

    End Function

    ''' <summary>
    ''' Validates only enabled entries; disabled ones keep whatever DataStatus they already had.
    ''' </summary>
    Public Sub SetDataStatus()

        For index As Integer = 0 To MyBase.List.Count - 1
            If DirectCast(MyBase.List(index), FileNotification).Enabled Then
                DirectCast(MyBase.List(index), FileNotification).setDataStatus()
            End If
        Next

    End Sub

    Public Function Add(ByVal item As FileNotification) As Integer
        Return MyBase.List.Add(item)
    End Function

End Class
End Namespace
