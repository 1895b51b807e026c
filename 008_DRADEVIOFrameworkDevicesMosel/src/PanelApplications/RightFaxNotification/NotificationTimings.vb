Namespace PanelApplications.RightFaxNotification
''' <summary>
''' When a notification is sent. Zero-based in the order of the four choices that
''' StandardModel.setNotificationEvents writes (Never, Error, Success, Always), since the selected
''' choice is stored as Timing + 1. ErrorOnly/ErrorTiming and Successful are the other names in use.
''' </summary>
Public Enum NotificationTimings
    Never = 0
    [Error] = 1
    Success = 2
    Always = 3
    ErrorTiming = [Error]
    ErrorOnly = [Error]
    Successful = Success
End Enum
End Namespace
