' Builds the lists of FunctionGroup entries for the top-level function groups and the extension
' items. CreatInstance returns one shared instance, which holds the ResourceManagerWrapper used to
' localize names. Each Get method creates new FunctionGroup objects with fixed icon indexes, types
' and tags and adds them to a new FunctionGroupList. It then overwrites every ElementName with the
' resource string found under this class's namespace plus the FunctionGroupType member name. Each
' call therefore returns an independent list that the caller may change freely.
Imports DRADEVIO.Framework.Utilities
Namespace Device.Applications
    Public Class FunctionGroupFactory

        ''' <summary>
        ''' The resource wrapper given when the factory is first created; every ElementName these
        ''' methods return comes from it.
        ''' </summary>
        Private resLoader As ResourceManagerWrapper

        ''' <summary>
        ''' Lazy singleton. Only the first call creates the factory and keeps its resMan; later
        ''' calls return that same instance and ignore their argument, even if it is a different
        ''' wrapper.
        ''' </summary>
        Public Shared Function CreatInstance(ByVal resMan As ResourceManagerWrapper) As FunctionGroupFactory
            If IsNothing(factory) Then
                factory = New FunctionGroupFactory(resMan)
            End If
            Return factory
        End Function

        ''' <summary>
        ''' Returns sixteen extension items in a fixed order, ID first and HoldForPreview last.
        ''' Their icon indexes rise by one per item from 6 to 21, and their tags are short codes
        ''' such as GFN or DSDT.
        ''' </summary>
        Public Function GetExtensionItems() As FunctionGroupList

            Dim groupList As New FunctionGroupList

            ' The ElementName set in each block is replaced by the localization loop at the end;
            ' only IconIndex, FunctionType and TagName keep the values written here.
            Dim item As New FunctionGroup
            With item
                .ElementName = "ID"
                .IconIndex = 6
                .FunctionType = FunctionGroupType.IdItem
                .TagName = "ID"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "Name"
                .IconIndex = 7
                .FunctionType = FunctionGroupType.NameItem
                .TagName = "Name"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "GeneralFaxNumber"
                .IconIndex = 8
                .FunctionType = FunctionGroupType.GeneralFaxNumItem
                .TagName = "GFN"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "GeneralVoiceNumber"
                .IconIndex = 9
                .FunctionType = FunctionGroupType.GeneralVoiceNumItem
                .TagName = "GVN"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "PersonalFaxNumber"
                .IconIndex = 10
                .FunctionType = FunctionGroupType.PersonalFaxNumItem
                .TagName = "PFN"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "PersonalVoiceNumber"
                .IconIndex = 11
                .FunctionType = FunctionGroupType.PersonalVoiceNumItem
                .TagName = "PVN"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "Password"
                .IconIndex = 12
                .FunctionType = FunctionGroupType.PasswordItem
                .TagName = "Pw"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "Authentication"
                .IconIndex = 13
                .FunctionType = FunctionGroupType.AuthenticationItem
                .TagName = "Auth"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "Delivery"
                .IconIndex = 14
                .FunctionType = FunctionGroupType.DeliveryItem
                .TagName = "Dlvr"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "Subject"
                .IconIndex = 15
                .FunctionType = FunctionGroupType.SubjectItem
                .TagName = "Sub"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "DelaySendDateTime"
                .IconIndex = 16
                .FunctionType = FunctionGroupType.DelaySendItem
                .TagName = "DSDT"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "BillingCode1"
                .IconIndex = 17
                .FunctionType = FunctionGroupType.BillingCode1Item
                .TagName = "BC1"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "BillingCode2"
                .IconIndex = 18
                .FunctionType = FunctionGroupType.BillingCode2Item
                .TagName = "BC2"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "CoverSheet"
                .IconIndex = 19
                .FunctionType = FunctionGroupType.CoverSheetItem
                .TagName = "CS"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "DocumentPassword"
                .IconIndex = 20
                .FunctionType = FunctionGroupType.DocumentPasswordItem
                .TagName = "DPW"
            End With
            groupList.Add(item)

            item = New FunctionGroup
            With item
                .ElementName = "HoldForPreview"
                .IconIndex = 21
                .FunctionType = FunctionGroupType.HoldForPreviewItem
                .TagName = "HFP"
            End With
            groupList.Add(item)

            ' The resource key is this class's namespace, a dot and the enum member name. For
            ' example, the Password item's FunctionType.ToString gives PasswordItem, so its key
            ' ends in .PasswordItem.
            For i As Integer = 0 To groupList.Count - 1
                groupList(i).ElementName = _
                resLoader.GetString(Me.GetType.Namespace & "." & groupList(i).FunctionType.ToString)
            Next
            Return groupList
        End Function

        ''' <summary>
        ''' Returns the four top-level groups Server, Extension, Scan and Notification with icon
        ''' indexes 2 to 5. Unlike the extension items, they get no TagName, which stays empty.
        ''' </summary>
        Public Function GetFunctionGroup() As FunctionGroupList
            Dim groupList As New FunctionGroupList
            Dim item As New FunctionGroup
            item.IconIndex = 2
            item.FunctionType = FunctionGroupType.Server
            groupList.Add(item)

            item = New FunctionGroup
            item.IconIndex = 3
            item.FunctionType = FunctionGroupType.Extension
            groupList.Add(item)

            item = New FunctionGroup
            item.IconIndex = 4
            item.FunctionType = FunctionGroupType.Scan
            groupList.Add(item)

            item = New FunctionGroup
            item.IconIndex = 5
            item.FunctionType = FunctionGroupType.Notification
            groupList.Add(item)
            ' Uses the same key rule as GetExtensionItems, so the Server group's name comes from
            ' the key ending in .Server.
            For i As Integer = 0 To groupList.Count - 1
                groupList(i).ElementName = _
                resLoader.GetString(Me.GetType.Namespace & "." & groupList(i).FunctionType.ToString)
            Next
            Return groupList
        End Function

        ''' <summary>
        ''' Private, so instances can only come from CreatInstance.
        ''' </summary>
        Private Sub New(ByVal resMan As ResourceManagerWrapper)
            resLoader = resMan
        End Sub

        ''' <summary>
        ''' Cached instance for CreatInstance; it is Nothing until the first call.
        ''' </summary>
        Private Shared factory As FunctionGroupFactory = Nothing

    End Class
End Namespace
