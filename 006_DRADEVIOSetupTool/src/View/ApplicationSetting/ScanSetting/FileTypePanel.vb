Namespace View.ApplicationSetting.ScanSetting
''' <summary>
''' ファイル形式パネルクラス
''' </summary>
Public Class FileTypePanel

    Public Sub New()
        InitializeComponent()
        ' Attached here, not by Handles; adding Handles too would run it twice.
        AddHandler Me.Load, AddressOf FileTypePanel_Load
    End Sub

End Class
End Namespace
