' Describes a numeric setup item: a default value, length limits, value limits, a value used as
' the invalid marker, and display and output formats. equalsImple adds these fields to the
' comparison that SetupItemTypeBase.Equals starts. The copy is a plain memberwise clone. The class
' does not override checkItemStatus, so CheckDataStatus from the base returns True for this type.
Namespace PanelApplications
Public Class NumberTypeItem : Inherits SetupItemTypeBase

    ''' <summary>
    ''' The field names are short forms: min and max back MinLength and MaxLength, while minVal and
    ''' maxVal back MinValue and MaxValue. Every field starts at 0 or at a default enum member.
    ''' </summary>
    Private def As Integer = 0
    Private min As Integer = 0
    Private max As Integer = 0
    Private minVal As Integer = 0
    Private maxVal As Integer = 0
    Private inval As Integer = 0
    Private disp As DisplayFormatTypes = DisplayFormatTypes.DefaultFormat
    Private frmt As OutputFormatTypes = OutputFormatTypes.PlaneString
    Private [out] As NumberOutputTypes = NumberOutputTypes.AlwaysOutputTag


    Public Property [DefaultValue]() As Integer
        Get
            Return def
        End Get
        Set(ByVal Value As Integer)
            def = Value
        End Set
    End Property

    Public Property DisplayType() As DisplayFormatTypes
        Get
            Return disp
        End Get
        Set(ByVal Value As DisplayFormatTypes)
            disp = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs from SetupItemTypeBase.Equals only after Message and ItemType match. The argument must
    ''' be a NumberTypeItem, or DirectCast throws. All nine number and format properties must be
    ''' equal for the items to match.
    ''' </summary>
    Protected Overrides Function equalsImple(ByVal item As SetupItemTypeBase) As Boolean

        With DirectCast(item, NumberTypeItem)
            If Not .DefaultValue().Equals(DefaultValue) Then Return False
            If Not .DisplayType().Equals(DisplayType) Then Return False
            If Not .InvalidValue().Equals(InvalidValue) Then Return False
            If Not .MaxLength().Equals(MaxLength) Then Return False
            If Not .MaxValue().Equals(MaxValue) Then Return False
            If Not .MinLength().Equals(MinLength) Then Return False
            If Not .MinValue().Equals(MinValue) Then Return False
            If Not .OutputFormat().Equals(OutputFormat) Then Return False
            If Not .OutputType().Equals(OutputType) Then Return False
        End With

        Return True

    End Function

    ''' <summary>
    ''' Every field is an Integer or an enum value, so a memberwise copy shares nothing with the
    ''' original.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As SetupItemTypeBase
        Return DirectCast(MemberwiseClone, SetupItemTypeBase)
    End Function

    Public Property InvalidValue() As Integer
        Get
            Return inval
        End Get
        Set(ByVal Value As Integer)
            inval = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the field named max, not maxVal; MaxValue is the property that uses maxVal.
    ''' </summary>
    Public Property MaxLength() As Integer
        Get
            Return max
        End Get
        Set(ByVal Value As Integer)
            max = Value
        End Set
    End Property

    Public Property MaxValue() As Integer
        Get
            Return maxVal
        End Get
        Set(ByVal Value As Integer)
            maxVal = Value
        End Set
    End Property

    Public Property MinLength() As Integer
        Get
            Return min
        End Get
        Set(ByVal Value As Integer)
            min = Value
        End Set
    End Property

    Public Property MinValue() As Integer
        Get
            Return minVal
        End Get
        Set(ByVal Value As Integer)
            minVal = Value
        End Set
    End Property

    Public Property OutputFormat() As OutputFormatTypes
        Get
            Return frmt
        End Get
        Set(ByVal Value As OutputFormatTypes)
            frmt = Value
        End Set
    End Property

    Public Property OutputType() As NumberOutputTypes
        Get
            Return [out]
        End Get
        Set(ByVal Value As NumberOutputTypes)
            [out] = Value
        End Set
    End Property

End Class
End Namespace
