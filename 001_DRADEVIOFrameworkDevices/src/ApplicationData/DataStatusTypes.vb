Namespace ApplicationData

''' <summary>
''' データの状態を定義する定数
''' </summary>
Public Enum DataStatusTypes

    ''' <summary>
    ''' 不更新
    ''' </summary>
    NoUpdateData

    ''' <summary>
    ''' 更新が必要
    ''' </summary>
    UpdateDataExist

    ''' <summary>
    ''' エラーの存在するデータ
    ''' </summary>
    ErrorDataExist
End Enum
End Namespace
