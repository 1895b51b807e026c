Namespace PanelShared
''' <summary>
''' Default setting of the panel's fax button (PanelApplicationConfiguration.DefaultFaxSetting).
''' </summary>
Public Enum DefaultFaxSetting
    FaxSetupDelivery
End Enum
End Namespace
