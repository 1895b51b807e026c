' Adds a back-button name to the framework root screen. equalsImple compares only that name.
' getCloneInstance uses a memberwise copy, which is enough for the one string field this class
' adds.
Namespace PanelApplications
Public Class SetupRootScreen : Inherits Framework.Devices.Mosel.PanelShared.RootScreen

    Private name As String = ""

    Public Property BackButtonName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property

    Protected Overrides Function equalsImple(ByVal scrn As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase) As Boolean

        With DirectCast(scrn, SetupRootScreen)
            If Not .BackButtonName.Equals(BackButtonName) Then Return False
        End With

        Return True

    End Function

    Protected Overrides Function getCloneInstance() As PanelShared.PanelScreenBase
        Return DirectCast(MyBase.MemberwiseClone, PanelShared.PanelScreenBase)
    End Function

End Class
End Namespace
