' Typed list of ChildScreen with a deep Clone and a positional Equals, which RootScreen uses to
' copy and compare its children.
Namespace PanelShared

Public Class ChildScreenList : Inherits System.Collections.CollectionBase : Implements ICloneable


#Region "Method"
    Public Function Add(ByVal item As ChildScreen) As Integer
        Return List.Add(item)
    End Function 'Add


    Public Overloads Function CloneObject() As Object Implements System.ICloneable.Clone
        Return CType(Me.Clone, ChildScreenList)
    End Function


    ''' <summary>
    ''' Clones each element through PanelScreenBase.Clone into a new list, so changing a screen in
    ''' the copy leaves the source list untouched.
    ''' </summary>
    Public Overloads Function Clone() As ChildScreenList
        Dim dest As New ChildScreenList()

        Dim i As Integer = 0
        Dim ct As Integer = Me.Count - 1

        For i = 0 To ct
            dest.Add(CType(Me(i).Clone, ChildScreen))
        Next

        Return dest
    End Function


    ''' <summary>
    ''' The counts must match first, and then elements are compared by position, so order matters:
    ''' lists [A, B] and [B, A] are unequal even though they hold the same screens.
    ''' </summary>
    Public Overloads Function Equals(ByVal scrnList As ChildScreenList) As Boolean
        Dim i As Integer = 0
        Dim ct As Integer = scrnList.Count - 1

        If scrnList.Count <> Me.Count Then
            Return False
        End If

        For i = 0 To ct
            If Not scrnList(i).Equals(Me(i)) Then
                Return False
            End If
        Next
        Return True
    End Function


#End Region

#Region "Property"

    Default Public Property Item(ByVal index As Integer) As ChildScreen
        Get
            Return CType(List.Item(index), ChildScreen)
        End Get
        Set(ByVal Value As ChildScreen)
            List.Item(index) = Value
        End Set
    End Property

#End Region

End Class

End Namespace
