' Top-level panel screen with a button count and a list of child screens. It extends the base
' equality with ButtonCount and a positional comparison of ChildScreens, and it clones deeply so
' that a copy owns its own child list.
Namespace PanelShared

Public Class RootScreen : Inherits PanelScreenBase


#Region "override method"

    Protected Overrides Function equalsImple(ByVal scrn As PanelScreenBase) As Boolean
        With CType(scrn, RootScreen)
            If Not .ButtonCount.Equals(Me.ButtonCount) Then
                Return False
            End If
            If Not .ChildScreens.Equals(Me.ChildScreens) Then
                Return False
            End If
        End With
        If Not MyBase.equalsImple(scrn) Then
            Return False
        End If

        Return True
    End Function

    Protected Overrides Function getCloneInstance() As PanelScreenBase

        Dim scrn As RootScreen = CType(Me.MemberwiseClone, RootScreen)
        ' Without this step, the memberwise copy would share the same ChildScreenList, and adding
        ' a screen to one root would show up in the other.
        scrn.ChildScreens = Me.ChildScreens.Clone

        Return scrn
    End Function

#End Region


#Region "Property"

    Private count As Integer = 0
    Public Property ButtonCount() As Integer
        Get
            Return count
        End Get
        Set(ByVal Value As Integer)
            count = Value
        End Set
    End Property
		'ButtonCount


    Private screens As New ChildScreenList
    Public Property ChildScreens() As ChildScreenList
        Get
            Return screens
        End Get
        Set(ByVal Value As ChildScreenList)
            screens = Value
        End Set
    End Property
		'ChildScreens

#End Region

End Class

End Namespace
