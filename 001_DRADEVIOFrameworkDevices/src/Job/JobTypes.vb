Namespace Job
''' <summary>
''' ジョブ種別定数
''' </summary>
Public Enum JobTypes
    JobTypeNone = 0
    PrintJob
    SendFaxJob
    ReceiveFaxJob
    ScanJob
    CopyJob
    BoxJob
    ReceiveEMailJob
    TwainJob
    ''' <summary>
    ''' Values are implicit, so AllJob is 9 and UnknownJob is 10.
    ''' </summary>
    AllJob
    UnknownJob
    ''' <summary>
    ''' Name a job watch condition starts with before a job type is set.
    ''' </summary>
    AddressInformation = JobTypeNone
End Enum
End Namespace
