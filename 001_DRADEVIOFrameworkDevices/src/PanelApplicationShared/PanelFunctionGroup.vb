Namespace PanelApplicationShared
''' <summary>
''' いずれかのファンクショングループの選択を表す定数
''' </summary>
Public Enum PanelFunctionGroup

    ''' <summary>
    ''' Fax グループ
    ''' </summary>
    FaxGroup

    ''' <summary>
    ''' Scan グループ
    ''' </summary>
    ScanGroup
    ''' <summary>
    ''' Implicit value 2. This is the initial FunctionGroup of ApplicationBasicInformation.
    ''' </summary>
    BlankGroup
End Enum
End Namespace
