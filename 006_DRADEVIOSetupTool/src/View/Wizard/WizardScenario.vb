' Holds a wizard's scenes in order as a typed list; WizardBaseForm reads them by index and shows
' Count as its step total.
Namespace View.Wizard
''' <summary>
''' シナリオ
''' </summary>
''' <remarks></remarks>
Public Class WizardScenario
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Returns the zero-based index the scene now has in the list.
    ''' </summary>
    Public Function Add(ByVal item As WizardScene) As Integer
        Return List.Add(item)
    End Function

    Default Public Property Item(ByVal index As Integer) As WizardScene
        Get
            ' An index outside 0 to Count-1 throws rather than returning Nothing.
            Return CType(List(index), WizardScene)
        End Get
        Set(ByVal Value As WizardScene)
            List(index) = Value
        End Set
    End Property


End Class
End Namespace
