' Ground adjustment setting: a manual flag, an enabled flag and an integer value, with a typed
' Clone and a field-by-field Equals. All fields are value types, so the memberwise copy is fully
' independent.
Namespace PanelShared


Public Class GroundAdjustSetting : Implements ICloneable


#Region "Method"

    ''' <summary>
    ''' MyBase is Object here, so this is the standard shallow copy; Clone wraps it to return the
    ''' typed result.
    ''' </summary>
    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Return MyBase.MemberwiseClone()
    End Function

    Public Overloads Function Clone() As GroundAdjustSetting
        Return CType(Me.CloneSetting, GroundAdjustSetting)
    End Function


    ''' <summary>
    ''' Overloads Object.Equals rather than overriding it, so calls with an Object argument still
    ''' use reference equality. For example, two default instances are equal until one's AdjustValue
    ''' changes, which fails the second check.
    ''' </summary>
    Public Overloads Function Equals(ByVal ground As GroundAdjustSetting) As Boolean
        With ground
            If Not .AdjustEnabled.Equals(Me.AdjustEnabled) Then
                Return False
            End If
            If Not .AdjustValue.Equals(Me.AdjustValue) Then
                Return False
            End If
            If Not .IsManualSetting.Equals(Me.IsManualSetting) Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region


#Region "Property"

    Private isManual As Boolean = True
    Public Property IsManualSetting() As Boolean
        Get
            Return isManual
        End Get
        Set(ByVal Value As Boolean)
            isManual = Value
        End Set
    End Property

    Private enab As Boolean = False
    Public Property AdjustEnabled() As Boolean
        Get
            Return enab
        End Get
        Set(ByVal Value As Boolean)
            enab = Value
        End Set
    End Property
    Private val As Integer = 0
    Public Property AdjustValue() As Integer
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
