Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ImageTypePanel
        Inherits ScanItemPanelBase

        ''' <summary>
        ''' Only runs designer initialization; unlike ResolutionPanel, it wires no Load handler and
        ''' overrides no setEditScanData.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

    End Class
End Namespace
