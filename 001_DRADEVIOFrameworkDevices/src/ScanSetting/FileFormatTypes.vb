Namespace ScanSetting
''' <summary>
''' ファイル形式を表す定数
''' </summary>
Public Enum FileFormatTypes
    FileTypeNone = 0
    ''' <summary>
    ''' Values are explicit, so declaration order does not matter. No member has the value 1.
    ''' </summary>
    PdfFormat = 4
    TiffFormat = 2
    ''' <summary>
    ''' Names the device and setup code use: Tiff and Pdf are the two formats above, and the PDF the
    ''' device writes is its high-compression PDF. Xps is the format a new setup starts with; the
    ''' device takes only TIFF and PDF, so it has a value of its own.
    ''' </summary>
    Tiff = TiffFormat
    Pdf = PdfFormat
    HighlyCompressedPdf = PdfFormat
    Xps = 8
End Enum
End Namespace
