Namespace PanelApplications
''' <summary>
''' Display type of a date/time item, in the order of the SDK's eDateTimeInfoType. The setup tool
''' names the same three as DateFirst, DateTime, TimeDate and by their formats.
''' </summary>
Public Enum DateTimeDisplayFormatTypes
    DisplayDateAndTime = 0
    DisplayDateOnly = 1
    DisplayTimeOnly = 2
    DateFirst = DisplayDateAndTime
    [DateTime] = DisplayDateOnly
    TimeDate = DisplayTimeOnly
    yyyymmddhhmm = DisplayDateAndTime
    yyyymmdd = DisplayDateOnly
    mmddyyyy = DisplayDateOnly
End Enum
End Namespace
