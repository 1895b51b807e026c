' A typed collection of DeviceFolderData built on CollectionBase. Add returns the new item's
' zero-based position, and the indexer casts stored items back to DeviceFolderData.
Namespace View.Wizard.LogManagementWizard
Public Class DeviceFolderList
    Inherits CollectionBase

    Public Function Add(ByVal item As DeviceFolderData) As Integer
        Return List.Add(item)
    End Function

    Default Public Property Item(ByVal index As Integer) As DeviceFolderData
        Get
            Return CType(List(index), DeviceFolderData)
        End Get
        Set(ByVal Value As DeviceFolderData)
            List(index) = Value
        End Set
    End Property

End Class
End Namespace
