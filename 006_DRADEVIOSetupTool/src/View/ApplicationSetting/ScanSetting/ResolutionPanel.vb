Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ResolutionPanel
        Inherits ScanItemPanelBase

        Public Sub New()
            InitializeComponent()
            ' Attached in the constructor, so each instance subscribes once.
            AddHandler Load, AddressOf ResolutionPanel_Load
        End Sub

    End Class
End Namespace
