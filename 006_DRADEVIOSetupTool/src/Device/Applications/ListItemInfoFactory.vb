' Turns device notification and scan settings into display rows, localizing labels through a
' ResourceManagerWrapper held by the one shared instance from CreatInstance. GetScanItemList
' builds its rows and then pairs them by position with value texts that getScanValueString takes
' from the DeviceSetting singleton. GetNotifyEventString runs getNotifyValueString, which maps
' each localized timing label to a code for the notification's type, and assembles a notification
' row list, but the function returns Nothing.
Imports System.Collections
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Devices.ScanSetting
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting

Namespace Device.Applications
    Public Class ListItemInfoFactory

        Private Const ROOT_NAME_SPACE As String = "DRADEVIO.SetupTool"
        Private resLoader As ResourceManagerWrapper

        ''' <summary>
        ''' Lazy singleton. Only the first call creates the factory and keeps resMan for all later
        ''' lookups; subsequent calls return that instance and ignore their argument.
        ''' </summary>
        Public Shared Function CreatInstance(ByVal resMan As ResourceManagerWrapper) As ListItemInfoFactory
            If IsNothing(factory) Then
                factory = New ListItemInfoFactory(resMan)
            End If
            Return factory
        End Function

#Region "Notify List処理"
        ''' <summary>
        ''' A Nothing notifyInfo throws NullReferenceException when getNotifyValueString reads its
        ''' Count, and an empty list gives an empty table. The table and the single
        ''' print-notification row stay local, and the caller receives Nothing.
        ''' </summary>
        Public Function GetNotifyEventString(ByVal notifyInfo As RightFaxNotification.NotificationInformationList) As Hashtable

            Dim itemList As New NotifyItemInforList
            ' getNotifyValueString keeps one entry per timing; a later notification with the same
            ' timing replaces the earlier one.
            Dim valueList As Hashtable = Me.getNotifyValueString(notifyInfo)

            Dim itemInfo As NotifyItemInformation
            itemInfo = New NotifyItemInformation
            With itemInfo
                .Name = ""
                .NotifyItemType = NotifySettingType.PrintNotification
                .IsEnable = True
            End With
            itemList.Add(itemInfo)
            Return Nothing
        End Function
#End Region

#Region "Scan List処理"
        ''' <summary>
        ''' Scanリスト
        ''' </summary>
        ''' <param name="scanInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetScanItemList(ByVal scanInfo As FaxSetupInformation) As ScanItemInfoList

            ' Rows and values are matched by position, so rows must be added in the same order in
            ' which getScanValueString adds values.
            Dim itemList As New ScanItemInfoList
            Dim valueList As ArrayList = Me.getScanValueString(scanInfo)
            Dim index As Integer = 0

            Dim itemInfo As ScanItemInformation
            itemInfo = New ScanItemInformation
            With itemInfo
                .Name = "FileType"
                .ScanItemType = ScanSettingType.FileType
                ' Only one row is produced; its enabled state mirrors scanInfo.FileFormatEnabled,
                ' and the loop below fills in its name and value.
                .IsEnable = scanInfo.FileFormatEnabled
            End With
            itemList.Add(itemInfo)

            ' Name comes from the namespace plus .ScanItem. plus the ScanSettingType name, for
            ' example ending in .ScanItem.FileType. ValueString is the localized Text at the same
            ' index. When FileFormat is neither Tiff nor Pdf, the value list is empty and reading
            ' index 0 throws ArgumentOutOfRangeException.
            For index = 0 To itemList.Count - 1
                With itemList(index)
                    .Name = resLoader.GetString(Me.GetType.Namespace & ".ScanItem." & itemList(index).ScanItemType.ToString)
                    .ValueString = CType(valueList.Item(index), ValueListItem).Text
                End With
            Next
            Return itemList
        End Function

        ''' <summary>
        ''' Picks one localized ValueListItem for the file format from DeviceSetting's File Type
        ''' list, where index 0 is TIFF and index 1 is PDF. For example, FileFormatTypes.Pdf yields
        ''' the PDF entry; any other format adds nothing.
        ''' </summary>
        Private Function getScanValueString(ByVal scanInfo As FaxSetupInformation) As ArrayList

            Dim returnList As New ArrayList
            ' DeviceSetting is itself a singleton, so resLoader takes effect only if this call is
            ' the first to create it.
            Dim paramSetting As DeviceSetting = DeviceSetting.creatInstance(resLoader)
            Dim returnSubList As ArrayList
            returnSubList = paramSetting.getScanItem("File Type")

            Select Case scanInfo.FileFormat
                Case FileFormatTypes.Tiff
                    returnList.Add(returnSubList(0))
                Case FileFormatTypes.Pdf
                    returnList.Add(returnSubList(1))
            End Select
            Return returnList
        End Function
#End Region

#Region "参数制御"
        ''' <summary>
        ''' Notifyリスト
        ''' </summary>
        ''' <param name="notifyInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getNotifyValueString(ByVal notifyInfo As RightFaxNotification.NotificationInformationList) As Hashtable

            ' Maps a localized timing label to a code for the notification type: 0 for
            ' PrintNotification, 1 for EmailNotification and 2 for any other type. Example: Print
            ' with Always followed by Email with ErrorOnly gives {Always label: 0, Error label:
            ' 1}. Timings outside the three cases are skipped.
            Dim returnList As New Hashtable
            ' timing holds the localized Error label and is the key for ErrorOnly notifications.
            Dim timing As String = resLoader.GetString(Me.GetType.Namespace & ".NotifyItem.Error")
            Dim sucessful As String = resLoader.GetString(Me.GetType.Namespace & ".NotifyItem.Success")
            Dim always As String = resLoader.GetString(Me.GetType.Namespace & ".NotifyItem.Always")

            ' Each timing is kept once; a later notification with the same timing, whatever its
            ' type, replaces the earlier entry. A Nothing entry fails the type checks and then
            ' throws NullReferenceException on Timing.
            For i As Integer = 0 To notifyInfo.Count - 1
                ' The type checks run in order and TypeOf also matches derived classes, so a
                ' subclass of PrintNotification is coded 0.
                If TypeOf notifyInfo.Item(i) Is RightFaxNotification.PrintNotification Then
                    Select Case notifyInfo.Item(i).Timing
                        Case RightFaxNotification.NotificationTimings.ErrorOnly
                            returnList(timing) = 0
                        Case RightFaxNotification.NotificationTimings.Successful
                            returnList(sucessful) = 0
                        Case RightFaxNotification.NotificationTimings.Always
                            returnList(always) = 0
                        Case Else
                    End Select

                ElseIf TypeOf notifyInfo.Item(i) Is RightFaxNotification.EmailNotification Then
                    Select Case notifyInfo.Item(i).Timing
                        Case RightFaxNotification.NotificationTimings.ErrorOnly
                            returnList(timing) = 1
                        Case RightFaxNotification.NotificationTimings.Successful
                            returnList(sucessful) = 1
                        Case RightFaxNotification.NotificationTimings.Always
                            returnList(always) = 1
                        Case Else
                    End Select
                Else
                    Select Case notifyInfo.Item(i).Timing
                        Case RightFaxNotification.NotificationTimings.ErrorOnly
                            returnList(timing) = 2
                        Case RightFaxNotification.NotificationTimings.Successful
                            returnList(sucessful) = 2
                        Case RightFaxNotification.NotificationTimings.Always
                            returnList(always) = 2
                        Case Else
                    End Select
                End If
            Next
            Return returnList
        End Function

#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' Private, so the only instance comes from CreatInstance.
        ''' </summary>
        Private Sub New(ByVal resMan As ResourceManagerWrapper)
            resLoader = resMan
        End Sub
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' Cached instance for CreatInstance; it is Nothing until the first call.
        ''' </summary>
        Private Shared factory As ListItemInfoFactory = Nothing
#End Region

    End Class

End Namespace
