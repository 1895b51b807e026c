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
    ''' <summary>
    ''' Names the device model and the setup tool use. The applications they write are listed
    ''' with the scan group (ApplicationEditor.GetApplicationList), so Common is the scan group.
    ''' </summary>
    Scan = ScanGroup
    Common = ScanGroup
End Enum
End Namespace
