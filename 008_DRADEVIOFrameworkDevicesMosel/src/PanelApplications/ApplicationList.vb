' Ordered, typed collection of ApplicationInformation entries for one menu folder, together with
' the folder's button name and the position of its default entry. Clone builds a new list from
' per-item clones and copies the two folder fields, so the copy shares no application objects with
' the original.
Imports System.Xml.Serialization
Namespace PanelApplications
    ''' <summary>
    ''' Application list
    ''' </summary>
    Public Class ApplicationList
        Inherits System.Collections.CollectionBase
        Implements ICloneable
        ''' <summary>
        ''' Get/set name of menu folder
        ''' </summary>
        Public Property ButtonName() As String
            Get
                Return name
            End Get
            Set(ByVal value As String)
                name = value
            End Set
        End Property
        Private name As String = ""
        ''' <summary>
        ''' Get/set default index in list
        ''' </summary>
        Public Property DefaultIndex() As Integer
            Get
                Return index
            End Get
            Set(ByVal value As Integer)
                index = value
            End Set
        End Property
        ''' <summary>
        ''' Position in the list, starting at 0; nothing here checks it against Count, so it can
        ''' point past the end, for example on an empty list.
        ''' </summary>
        Private index As Integer = 0
        Public Function Add(ByVal item As ApplicationInformation) As Integer
            ' Returns the position CollectionBase assigned, which is the new Count minus one.
            Return List.Add(item)
        End Function
        ''' <summary>
        ''' Clone setting data
        ''' </summary>
        Public Function Clone() As ApplicationList
            Dim newList As New ApplicationList
            With Me
                For i As Integer = 0 To .Count - 1
                    ' Each entry is deep-copied through ApplicationInformation.Clone, keeping the
                    ' original order.
                    newList.Add(.Item(i).Clone)
                Next
                newList.ButtonName = .ButtonName
                newList.DefaultIndex = .DefaultIndex
            End With
            Return newList
        End Function
        Public Function CloneSetting() As Object Implements ICloneable.Clone
            Return Clone()
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal value As ApplicationInformation)
            ' CollectionBase shifts later entries up by one; an index below 0 or above Count
            ' raises ArgumentOutOfRangeException.
            List.Insert(index, value)
        End Sub
        ''' <summary>
        ''' Application information
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As ApplicationInformation
            Get
                ' Casts back from the untyped inner list; Add and Insert accept only
                ' ApplicationInformation, so entries added through this class always cast.
                Return CType(List.Item(index), ApplicationInformation)
            End Get
            Set(ByVal value As ApplicationInformation)
                List.Item(index) = value
            End Set
        End Property
    End Class
End Namespace
