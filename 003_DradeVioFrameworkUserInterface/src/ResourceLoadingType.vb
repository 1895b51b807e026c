''' <summary>
''' Enumerates resource loading modes with fixed values zero through two.
''' </summary>
Public Enum ResourceLoadingType
    NotLoading = 0
    LinkedAssembly = 1
    ResourceInDirectory = 2
End Enum
