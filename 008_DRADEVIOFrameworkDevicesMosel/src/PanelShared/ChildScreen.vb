' A panel child screen identified by an index and a name, on top of the title from
' PanelScreenBase. Through the base Equals, two child screens match only when Title, Index and
' Name all match.
Namespace PanelShared


Public Class ChildScreen : Inherits PanelScreenBase


#Region "override method"

    ''' <summary>
    ''' The argument must be a ChildScreen, or CType throws InvalidCastException.
    ''' </summary>
    Protected Overrides Function equalsImple(ByVal scrn As PanelScreenBase) As Boolean
        With CType(scrn, ChildScreen)
            If Not .Index.Equals(Me.Index) Then
                Return False
            End If
            If Not .Name.Equals(Me.Name) Then
                Return False
            End If
        End With
        If Not MyBase.equalsImple(scrn) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The base returns Nothing, so PanelScreenBase.Clone falls back to MemberwiseClone; the fields
    ''' are an integer and strings, so that shallow copy is independent.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As PanelScreenBase
        Return MyBase.getCloneInstance
    End Function

#End Region


#Region "Property"

    Private idx As Integer = 0
    Public Property Index() As Integer
        Get
            Return idx
        End Get
        Set(ByVal Value As Integer)
            idx = Value
        End Set
    End Property
		'Index


    Private m_name As String = ""
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal Value As String)
            m_name = Value
        End Set
    End Property
		'Name

#End Region

End Class

End Namespace
