Namespace PanelApplications
''' <summary>
''' Kind of a setup item. The values are those of the SDK's eSetupItemUI, since the editor copies
''' cSetupItem.UI straight into ItemType. String, Item, DateTime, SelectType, Select and Choice are
''' the names the setup tool uses for the same kinds.
''' </summary>
Public Enum ItemValueTypes
    StringType = 0
    NumberType = 1
    DateTimeType = 2
    ChoiceType = 3
    [String] = StringType
    Item = StringType
    [DateTime] = DateTimeType
    SelectType = ChoiceType
    [Select] = ChoiceType
    Choice = ChoiceType
End Enum
End Namespace
