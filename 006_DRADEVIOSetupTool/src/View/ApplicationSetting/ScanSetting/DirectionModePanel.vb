Namespace View.ApplicationSetting.ScanSetting
''' <summary>
''' ツマミ方向パネルクラス
''' </summary>
Public Class DirectionModePanel
End Class
End Namespace
