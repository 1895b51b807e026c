Namespace Panel
''' <summary>
''' パネルフル画面に表示される入力の種類を表す定数
''' </summary>
Public Enum PanelKeyboardTypes
    ''' <summary>
    ''' ASCII 文字すべてを含む物理キーボード
    ''' </summary>
    AsciiKeyboard
    ''' <summary>
    ''' デバイスに依存する
    ''' </summary>
    DependDevice
    ''' <summary>
    ''' Names the device model and the setup tool use: the alphabet (ASCII) keyboard, or the
    ''' device's hard keyboard.
    ''' </summary>
    Alphabet = AsciiKeyboard
    KeyboardHard = DependDevice
End Enum
End Namespace
