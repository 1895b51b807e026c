' Describes one string-valued setup item for a panel application: a default value, an invalid
' value, a length range, and keyboard, display and output options. It connects to
' SetupItemTypeBase through three overrides: a status check that always passes, a field-by-field
' equality test and a shallow clone. Every field is a string, an integer or an enum, so the
' memberwise copy shares nothing mutable with the original.
Imports DRADEVIO.Framework.Devices.Panel


Namespace PanelApplications

Public Class StringTypeItem : Inherits SetupItemTypeBase


#Region "override method"

    ''' <summary>
    ''' Returns True without reading any field, so a string item never fails the status check, even
    ''' when MinLength is above MaxLength.
    ''' </summary>
    Protected Overrides Function checkItemStatus() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The argument must be a StringTypeItem, because CType throws InvalidCastException for any
    ''' other type. The eight properties are compared in turn and the first mismatch returns False;
    ''' for example, two items that differ only in MaxLength, 10 against 20, fail at the MaxLength
    ''' check.
    ''' </summary>
    Protected Overrides Function equalsImple(ByVal item As SetupItemTypeBase) As Boolean
        With CType(item, StringTypeItem)
            If Not .DefaultValue.Equals(Me.DefaultValue) Then
                Return False
            End If
            If Not .DisplayType.Equals(Me.DisplayType) Then
                Return False
            End If
            If Not .InvalidValue.Equals(Me.InvalidValue) Then
                Return False
            End If
            If Not .KeyboardType.Equals(Me.KeyboardType) Then
                Return False
            End If
            If Not .MaxLength.Equals(Me.MaxLength) Then
                Return False
            End If
            If Not .MinLength.Equals(Me.MinLength) Then
                Return False
            End If
            If Not .OutputFormat.Equals(Me.OutputFormat) Then
                Return False
            End If
            If Not .OutputType.Equals(Me.OutputType) Then
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' MemberwiseClone copies all eight backing fields, and strings are immutable, so later edits
    ''' to the copy never reach the original.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As SetupItemTypeBase
        Return MyBase.MemberwiseClone()
    End Function

#End Region


#Region "Property"

    Private def As String = ""
    Public Property DefaultValue() As String
        Get
            Return def
        End Get
        Set(ByVal Value As String)
            def = Value
        End Set
    End Property

    Private inval As String = ""
    Public Property InvalidValue() As String
        Get
            Return inval
        End Get
        Set(ByVal Value As String)
            inval = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here ties MinLength to MaxLength; both start at 0 and accept any integer, including
    ''' negative ones.
    ''' </summary>
    Private min As Integer = 0
    Public Property MinLength() As Integer
        Get
            Return min
        End Get
        Set(ByVal Value As Integer)
            min = Value
        End Set
    End Property

    Private max As Integer = 0
    Public Property MaxLength() As Integer
        Get
            Return max
        End Get
        Set(ByVal Value As Integer)
            max = Value
        End Set
    End Property

    Private keyboard As PanelKeyboardTypes
    Public Property KeyboardType() As PanelKeyboardTypes
        Get
            Return keyboard
        End Get
        Set(ByVal Value As PanelKeyboardTypes)
            keyboard = Value
        End Set
    End Property

    Private disp As DisplayFormatTypes = DisplayFormatTypes.DefaultFormat
    Public Property DisplayType() As DisplayFormatTypes
        Get
            Return disp
        End Get
        Set(ByVal Value As DisplayFormatTypes)
            disp = Value
        End Set
    End Property

    Private frmt As OutputFormatTypes = OutputFormatTypes.PlaneString
    Public Property OutputFormat() As OutputFormatTypes
        Get
            Return frmt
        End Get
        Set(ByVal Value As OutputFormatTypes)
            frmt = Value
        End Set
    End Property

    Private out As StringOutputTypes = StringOutputTypes.AlwaysOutputTag
    Public Property OutputType() As StringOutputTypes
        Get
            Return out
        End Get
        Set(ByVal Value As StringOutputTypes)
            out = Value
        End Set
    End Property

#End Region

End Class

End Namespace
