' Original image qualities as distinct bits from 1 to 256, with 0 for none, so Or-combined values
' stay distinguishable.
Namespace ScanSetting
''' <summary>
''' 原稿の画質を表す定数
''' </summary>
Public Enum OriginalImageTypes
    ImageTypeNone = 0
    TextType = 1
    TextAndPhotoType = 2
    PhotoType = 4
    LowContrastType = 8
    TextAndPrinterPhotoType = 16
    PrinterPhotoType = 32
    LinePhotoType = 64
    MapType = 128
    GenerationCopyType = 256
End Enum
End Namespace
