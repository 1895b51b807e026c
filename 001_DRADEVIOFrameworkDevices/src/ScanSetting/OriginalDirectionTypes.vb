' Original orientations, each its own bit (1, 2, 4, 8), so Or-combined values stay distinct.
Namespace ScanSetting
''' <summary>
''' 原稿の向きを表す定数
''' </summary>
Public Enum OriginalDirectionTypes
    DrectionNone = 0
    TopDirection = 1
    LeftDirection = 2
    RightDirection = 4
    BottomDirection = 8
End Enum
End Namespace
