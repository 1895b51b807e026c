''' <summary>
''' サポートする言語の定数
''' </summary>
Public Enum SupportedLanguages
    ''' <summary>
    ''' デバイス標準言語
    ''' </summary>
    OsDefault
    ''' <summary>
    ''' 英語
    ''' </summary>
    English
    ''' <summary>
    ''' フランス語
    ''' </summary>
    French
    ''' <summary>
    ''' 伊語
    ''' </summary>
    Italy
    ''' <summary>
    ''' ドイツ語
    ''' </summary>
    Germany
    ''' <summary>
    ''' 西語
    ''' </summary>
    Spanish
    ''' <summary>
    ''' 日本語
    ''' </summary>
    Japanese
    ''' <summary>
    ''' 中国語(簡易)
    ''' </summary>
    ChineseS
    ''' <summary>
    ''' 中国語(繁体)
    ''' </summary>
    ChineseT
    ''' <summary>
    ''' 韓国語
    ''' </summary>
    Korea
End Enum
