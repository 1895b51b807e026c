' Setup value for a date-time field, holding two settings: which parts are displayed and whether
' the device's time is shown by default. It supplies the comparison and copy hooks that
' SetupItemTypeBase declares, both limited to these two settings.
Namespace PanelApplications
    Public Class DateTimeTypeItem
        Inherits SetupItemTypeBase
        Public Property DisplayType() As DateTimeDisplayFormatTypes
            Get
                Return disp
            End Get
            Set(ByVal value As DateTimeDisplayFormatTypes)
                disp = value
            End Set
        End Property
        Private disp As DateTimeDisplayFormatTypes = DateTimeDisplayFormatTypes.DisplayDateAndTime
        Public Property DefaultDisplayDeviceTime() As Boolean
            Get
                Return def
            End Get
            Set(ByVal value As Boolean)
                def = value
            End Set
        End Property
        Private def As Boolean = False
        ''' <summary>
        ''' Compares only the two settings declared here; item is cast without a type check, so it
        ''' must already be a DateTimeTypeItem.
        ''' </summary>
        Protected Overrides Function equalsImple(ByVal item As SetupItemTypeBase) As Boolean
            Dim dateTimeItem As DateTimeTypeItem = CType(item, DateTimeTypeItem)
            With dateTimeItem
                If .DefaultDisplayDeviceTime.Equals(Me.DefaultDisplayDeviceTime) = False Then
                    Return False
                End If
                If .DisplayType.Equals(Me.DisplayType) = False Then
                    Return False
                End If
            End With
            Return True
        End Function

        Protected Overrides Function getCloneInstance() As SetupItemTypeBase
            ' MemberwiseClone copies both settings outright since they are an enum and a Boolean.
            Return CType(Me.MemberwiseClone, SetupItemTypeBase)
        End Function
    End Class
End Namespace
