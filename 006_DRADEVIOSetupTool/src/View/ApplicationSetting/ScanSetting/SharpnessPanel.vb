' Declares a panel type that adds nothing and inherits everything from ScanItemPanelBase.
Namespace View.ApplicationSetting.ScanSetting
Public Class SharpnessPanel
    Inherits ScanItemPanelBase

End Class
End Namespace
