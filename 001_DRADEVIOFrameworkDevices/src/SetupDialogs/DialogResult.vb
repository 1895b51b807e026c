Namespace SetupDialogs

''' <summary>
''' ダイアログリターン用の定数
''' </summary>
Public Enum DialogResult
    ''' <summary>
    ''' OK
    ''' </summary>
    ResultOk
    ''' <summary>
    ''' Cancel
    ''' </summary>
    ResultCancel
End Enum

End Namespace
