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

    ''' <summary>
    ''' Names the device model and the setup tool use for the same three states: valid, unchecked
    ''' and clean data need no update; update is data to write; invalid data and a failed check
    ''' are errors.
    ''' </summary>
    ValidData = NoUpdateData
    NoCheck = NoUpdateData
    crean = NoUpdateData
    update = UpdateDataExist
    InvalidData = ErrorDataExist
    CheckError = ErrorDataExist
    invalid = ErrorDataExist
End Enum
End Namespace
