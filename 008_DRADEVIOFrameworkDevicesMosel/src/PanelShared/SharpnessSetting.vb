' Sharpness setting: a use flag, an enabled flag and an integer value, with a typed Clone and a
' field-by-field Equals. All three fields are value types, so the memberwise copy shares nothing
' with the source.
Namespace PanelShared


Public Class SharpnessSetting : Implements ICloneable


#Region "Method"

    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Return MyBase.MemberwiseClone
    End Function

    ''' <summary>
    ''' Shadows hides any inherited member named Clone; the ICloneable implementation is
    ''' CloneSetting, which this method wraps to give a typed result.
    ''' </summary>
    Public Shadows Function Clone() As SharpnessSetting
        Return CType(Me.CloneSetting, SharpnessSetting)
    End Function


    ''' <summary>
    ''' Returns False at the first of the three mismatches. For example, defaults (False, 0, True)
    ''' compared with a copy whose SharpnessValue is 5 fail at the second check.
    ''' </summary>
    Public Overloads Function Equals(ByVal sharp As SharpnessSetting) As Boolean
        With sharp
            If Not .SharpnessEnabled.Equals(Me.SharpnessEnabled) Then
                Return False
            End If
            If Not .SharpnessValue.Equals(Me.SharpnessValue) Then
                Return False
            End If
            If Not .UseSharpness.Equals(Me.UseSharpness) Then
                Return False
            End If
        End With
        Return True
    End Function
#End Region

#Region "Property"

    Private useSharp As Boolean = True
    Public Property UseSharpness() As Boolean
        Get
            Return useSharp
        End Get
        Set(ByVal Value As Boolean)
            useSharp = Value
        End Set
    End Property

    Private enab As Boolean = False
    Public Property SharpnessEnabled() As Boolean
        Get
            Return enab
        End Get
        Set(ByVal Value As Boolean)
            enab = Value
        End Set
    End Property

    Private val As Integer = 0
    Public Property SharpnessValue() As Integer
        Get
            Return val
        End Get
        Set(ByVal Value As Integer)
            val = Value
        End Set
    End Property

#End Region

End Class

End Namespace
