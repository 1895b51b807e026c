' Describes a setup item chosen from a list. It holds the choices and the index selected by
' default, and publishes pairs of constants, each a short schema value with a matching display
' text key. equalsImple adds the choices and the default index to the base comparison.
' getCloneInstance gives the copy a cloned choice list instead of sharing the original's.
Namespace PanelApplications
Public Class SelectTypeItem : Inherits SetupItemTypeBase

    ''' <summary>
    ''' Each _SCHEMA constant pairs with the _TEXT constant after it. Schema values are not unique
    ''' across groups: "Nrml" serves both the normal delivery choice and the normal resolution
    ''' choice, so the schema value alone does not identify a choice.
    ''' </summary>
    Public Const SELECTION_AUTH_PASSWORD_SCHEMA As String = "Pw"
    Public Const SELECTION_AUTH_PASSWORD_TEXT As String = "Auth.Password"

    Public Const SELECTION_AUTH_NONE_SCHEMA As String = "None"
    Public Const SELECTION_AUTH_NONE_TEXT As String = "Auth.None"

    Public Const SELECTION_DELIVERY_NORMAL_SCHEMA As String = "Nrml"
    Public Const SELECTION_DELIVERY_NORMAL_TEXT As String = "Delivery.Normal"

    Public Const SELECTION_DELIVERY_SECURE_SCHEMA As String = "Scr"
    Public Const SELECTION_DELIVERY_SECURE_TEXT As String = "Delivery.Secure"

    Public Const SELECTION_DELIVERY_CERTIFIED_SCHEMA As String = "Crtf"
    Public Const SELECTION_DELIVERY_CERTIFIED_TEXT As String = "Delivery.Certified"

    Public Const SELECTION_DELIVERY_SECURECERTIFIED_SCHEMA As String = "SC"
    Public Const SELECTION_DELIVERY_SECURECERTIFIED_TEXT As String = "Delivery.SecureCertified"

    Public Const SELECTION_FORMAT_TIFF_SCHEMA As String = "TIF"
    Public Const SELECTION_FORMAT_TIFF_TEXT As String = "TIFF"

    Public Const SELECTION_FORMAT_PDF_SCHEMA As String = "PDF"
    Public Const SELECTION_FORMAT_PDF_TEXT As String = "PDF"

    Public Const SELECTION_FORMAT_NATIVE_SCHEMA As String = "Ntv"
    Public Const SELECTION_FORMAT_NATIVE_TEXT As String = "Native"

    Public Const SELECTION_PREVIEW_TRUE_SCHEMA As String = "true"
    Public Const SELECTION_PREVIEW_TRUE_TEXT As String = "Preview.True"
    Public Const SELECTION_PREVIEW_FALSE_SCHEMA As String = "fals"
    Public Const SELECTION_PREVIEW_FALSE_TEXT As String = "Preview.False"

    Public Const SELECTION_RESOLUTION_NORMAL_SCHEMA As String = "Nrml"
    Public Const SELECTION_RESOLUTION_NORMAL_TEXT As String = "Normal"
    Public Const SELECTION_RESOLUTION_FINE_SCHEMA As String = "Fine"
    Public Const SELECTION_RESOLUTION_FINE_TEXT As String = "Fine"

    ''' <summary>
    ''' idx backs DefaultIndex and starts at 0, the first position. list is created with the item,
    ''' so Choices is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Private idx As Integer = 0
    Private list As New Framework.Devices.Mosel.PanelApplications.ChoiceItemList

    Public Property Choices() As Framework.Devices.Mosel.PanelApplications.ChoiceItemList
        Get
            Return list
        End Get
        Set(ByVal Value As Framework.Devices.Mosel.PanelApplications.ChoiceItemList)
            list = Value
        End Set
    End Property

    Protected Overrides Function equalsImple(ByVal item As SetupItemTypeBase) As Boolean

        With DirectCast(item, SelectTypeItem)
            If Not .Choices.Equals(Choices) Then Return False
            If Not .DefaultIndex.Equals(DefaultIndex) Then Return False
        End With

        Return True

    End Function

    Public Property [DefaultIndex]() As Integer
        Get
            Return idx
        End Get
        Set(ByVal Value As Integer)
            idx = Value
        End Set
    End Property

    ''' <summary>
    ''' MemberwiseClone alone would leave both items holding the same ChoiceItemList. Assigning
    ''' Choices.Clone to the copy separates the two lists.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As SetupItemTypeBase

        Dim ret As SelectTypeItem = DirectCast(MemberwiseClone, SelectTypeItem)
        ret.Choices = Choices.Clone
        Return ret

    End Function

End Class
End Namespace
