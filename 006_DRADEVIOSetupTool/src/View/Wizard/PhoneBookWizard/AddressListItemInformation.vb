' Holds a phone book entry together with an integer index. Both can be given to the constructor or
' set later through the properties.
Imports DRADEVIO.RightFaxLibrary.Sif

Namespace View.Wizard.PhoneBookWizard
Public Class AddressListItemInformation


    Private addr As PhoneBookEntryType

    ''' <summary> インデックス </summary>
    Private idx As Integer = 0

    Public Property Address() As PhoneBookEntryType
        Get
            Return addr
        End Get
        Set(ByVal value As PhoneBookEntryType)
            addr = value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return idx
        End Get
        Set(ByVal value As Integer)
            idx = value
        End Set
    End Property

    ''' <summary>
    ''' This constructor leaves Address as Nothing and Index at 0.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal address As PhoneBookEntryType, ByVal listIndex As Integer)
        addr = address
        idx = listIndex
    End Sub

End Class
End Namespace
