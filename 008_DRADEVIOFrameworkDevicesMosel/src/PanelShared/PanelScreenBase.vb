' Base for panel screens that offers clone and equality as template methods. Clone asks
' getCloneInstance and falls back to MemberwiseClone when it returns Nothing. Equals compares
' Title before deferring to equalsImple. SetDataStatus likewise forwards to an overridable hook
' that does nothing here.
Imports DRADEVIO.Framework.Devices

Namespace PanelShared

Public Class PanelScreenBase : Implements ICloneable


#Region "Method"

    ''' <summary>
    ''' getCloneInstance is called once for the test and again for the result, so an override must
    ''' return a usable copy on each call.
    ''' </summary>
    Public Overloads Function Clone() As PanelScreenBase
        If IsNothing(getCloneInstance()) Then
            Return CType(Me.MemberwiseClone, PanelScreenBase)
        End If
        Return getCloneInstance()
    End Function

    Public Overloads Function CloneObject() As Object Implements System.ICloneable.Clone
        Return Me.Clone()
    End Function


    Public Overloads Function Equals(ByVal scrn As PanelScreenBase) As Boolean
        With scrn
            If Not .Title.Equals(Me.Title) Then
                Return False
            End If
        End With

        If Not equalsImple(scrn) Then
            Return False
        End If

        Return True
    End Function

    Protected Overridable Function equalsImple(ByVal scrn As PanelScreenBase) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing, which is what triggers the memberwise fallback in Clone.
    ''' </summary>
    Protected Overridable Function getCloneInstance() As PanelScreenBase
        Dim scrn As Object = Nothing
        Return CType(scrn, PanelScreenBase)
    End Function


    Public Sub SetDataStatus()
        setDataStatusImple()
    End Sub

    Protected Overridable Sub setDataStatusImple()
    End Sub

#End Region

#Region "Member"

    Private ttl As String = ""
    Public Property Title() As String
        Get
            Return ttl
        End Get
        Set(ByVal Value As String)
            ttl = Value
        End Set
    End Property

#End Region

End Class

End Namespace
