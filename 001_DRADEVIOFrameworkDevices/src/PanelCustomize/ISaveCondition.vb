Namespace PanelCustomize
    ''' <summary>
    ''' How an application is saved to the device.
    ''' </summary>
    Public Interface ISaveCondition
        Property IsAutoSave() As Boolean
        Property IsOverWrite() As Boolean
    End Interface
End Namespace
