' Abstract base for setup information that holds a file format, its enabled flag and a data
' status. Clone and Equals are template methods. Clone returns whatever getCloneInstance gives,
' with no fallback. Equals checks FileFormat and FileFormatEnabled before calling equalImple, so a
' subclass compares only its own fields.
Imports DRADEVIO.Framework.Devices.ScanSetting
Imports DRADEVIO.Framework.Devices.ApplicationData
Imports System.Xml.Serialization


Namespace PanelShared


Public MustInherit Class SetupInformationBase : Implements ICloneable


#Region "Abstract Method"
    Protected MustOverride Function equalImple(ByVal setup As SetupInformationBase) As Boolean
    Protected MustOverride Function getCloneInstance() As SetupInformationBase
#End Region

#Region "Method"

    Public Overloads Function Clone() As SetupInformationBase
        Dim dest As SetupInformationBase = getCloneInstance()

        Return dest
    End Function

    Public Overloads Function CloneObject() As Object Implements System.ICloneable.Clone
        Return Me.Clone
    End Function


    ''' <summary>
    ''' The argument must be the same subclass as this instance, because the subclass overrides cast
    ''' it with CType. DataStatus is not compared, so two setups that differ only in status are
    ''' equal.
    ''' </summary>
    Public Overloads Function Equals(ByVal setup As SetupInformationBase) As Boolean
        With setup
            If Not .FileFormat.Equals(Me.FileFormat) Then
                Return False
            End If
            If Not .FileFormatEnabled.Equals(Me.FileFormatEnabled) Then
                Return False
            End If
        End With
        If Not equalImple(setup) Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Property"

    Private state As ApplicationData.DataStatusTypes = DataStatusTypes.ValidData
    ''' <summary>
    ''' XmlIgnore leaves DataStatus out of XML serialization, so a deserialized instance starts at
    ''' ValidData.
    ''' </summary>
    <XmlIgnore()> _
    Public Property DataStatus() As ApplicationData.DataStatusTypes
        Get
            Return state
        End Get
        Set(ByVal Value As ApplicationData.DataStatusTypes)
            state = Value
        End Set
    End Property

    Private format As ScanSetting.FileFormatTypes = ScanSetting.FileFormatTypes.Xps
    Public Property FileFormat() As ScanSetting.FileFormatTypes
        Get
            Return format
        End Get
        Set(ByVal Value As ScanSetting.FileFormatTypes)
            format = Value
        End Set
    End Property
		'FileFormat

    Private formEnable As Boolean = False
    Public Property FileFormatEnabled() As Boolean
        Get
            Return formEnable
        End Get
        Set(ByVal Value As Boolean)
            formEnable = Value
        End Set
    End Property

#End Region
End Class

End Namespace
