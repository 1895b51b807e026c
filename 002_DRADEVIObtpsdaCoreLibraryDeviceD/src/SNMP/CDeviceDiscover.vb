' Runs SNMP discovery over a list of search settings, one setting at a time. Execute starts the
' first one. startDiscover broadcasts with a fresh SDK Snmp object and starts a watcher thread.
' When that broadcast stops, the watcher moves m_SettingIndex on and calls startDiscover again, so
' later settings and the final end event run on watcher threads. Each device the SDK reports is
' queried for MIB values through CGetDeviceMibValue and raised as OnDeviceDiscover. A last
' OnDeviceDiscover with DiscoverEnd set and no device marks the end of the list or a cancel.
Imports System.Threading
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace SNMP
	Public Class CDeviceDiscover
		Public Delegate Sub StatusUpdateDelegate(ByVal sender As Object, ByVal e As StatusUpdateEventArgs)
		Public Delegate Sub DeviceDiscoverDelegate(ByVal sender As Object, ByVal e As DeviceDiscoverEventArgs)

		Private WithEvents m_Sdk2Snmp As DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp

		Private m_SnmpSettingList As ArrayList
		''' <summary>
		''' Starts at 0 only in the constructor and only grows, once per finished broadcast.
		''' </summary>
		Private m_SettingIndex As Integer
		Private m_CurrentSetting As CSnmpSearchSetting
		''' <summary>
		''' In seconds; startDiscover turns it into milliseconds, so the default 10 becomes 10000.
		''' </summary>
		Private m_BroadcastTimetOut As Integer = 10
		Private Const TIMER_INTERVAL As Integer = 500

		Public Event OnStatusUpdate As StatusUpdateDelegate
		Public Event OnDeviceDiscover As DeviceDiscoverDelegate

		Private m_Canceled As Boolean = False

		Public Property BroadcastTimeout() As Integer
			Get
				Return m_BroadcastTimetOut
			End Get
			Set(ByVal Value As Integer)
				m_BroadcastTimetOut = Value
			End Set
		End Property


		Public Sub New(ByVal SnmpSettingList As ArrayList)
			m_SettingIndex = 0
			m_SnmpSettingList = SnmpSettingList
			m_Sdk2Snmp = New DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp
		End Sub

		Public Sub Execute()
			' Clears a previous cancel but leaves m_SettingIndex where it was.
			m_Canceled = False
			Me.startDiscover()
		End Sub

		Private Sub startDiscover()
			Try
				' Detaches the callback from the previous setting's Snmp object, so that object
				' can no longer deliver devices against the new m_CurrentSetting.
				If Not m_Sdk2Snmp Is Nothing Then
					RemoveHandler m_Sdk2Snmp.SearchCallback, AddressOf m_Sdk2Snmp_SearchCallback
				End If
			Catch ex As Exception

			End Try

			' Past the last index, or once cancelled, the else branch raises the end event instead
			' of starting another broadcast.
			If m_SettingIndex <= (m_SnmpSettingList.Count - 1) And Not m_Canceled Then

				Dim isSilent As Boolean = True
				m_CurrentSetting = CType(m_SnmpSettingList.Item(m_SettingIndex), CSnmpSearchSetting)
				m_Sdk2Snmp = New DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp
				AddHandler m_Sdk2Snmp.SearchCallback, AddressOf m_Sdk2Snmp_SearchCallback

				m_Sdk2Snmp.BroadCastTime = (m_BroadcastTimetOut * 1000)

				Dim targetAddressList As String() = m_CurrentSetting.GetTargetAddressList
				' The SDK limit is set to exactly the number of targets this setting produces.
				m_Sdk2Snmp.BroadCastAddressMaxNum = targetAddressList.Length

				m_Sdk2Snmp.Port = m_CurrentSetting.Port

				searchStartPrint(targetAddressList)


				Dim hr As Boolean
				' SNMPv3 settings broadcast with user and context names; all others use the
				' community name.
				If m_CurrentSetting.IsSnmpV3 Then
					hr = m_Sdk2Snmp.Broadcast(targetAddressList, m_CurrentSetting.DiscoveryUserName, _
					m_CurrentSetting.ContextName, isSilent)

				Else
					hr = m_Sdk2Snmp.Broadcast(targetAddressList, m_CurrentSetting.CommunityName, isSilent)
				End If


				' The watcher keeps this method non-blocking and drives the move to the next
				' setting.
				Dim runningWatcherThread As New Thread(New ThreadStart(AddressOf Me.runningWatcher))
				runningWatcherThread.Start()
			Else

				Dim e As DeviceDiscoverEventArgs = New DeviceDiscoverEventArgs
				e.DiscoveredDevice = Nothing
				e.DiscoverEnd = True

				RaiseEvent OnDeviceDiscover(Me, e)
				Return

			End If

		End Sub

		Private Sub searchStartPrint(ByVal addressList As String())

			Dim targetRangeStr As String = ""
			If addressList.Length = 1 Then
				targetRangeStr = addressList(0)
			ElseIf addressList.Length > 1 Then
				targetRangeStr = String.Format("{0} - {1}", addressList(0), addressList(addressList.Length - 1))
			End If

			Dim e As StatusUpdateEventArgs = New StatusUpdateEventArgs()
			e.StatusString = targetRangeStr

			RaiseEvent OnStatusUpdate(Me, e)
		End Sub

		''' <summary>
		''' Polls every 100 ms. When the broadcast stops, whether it finished or was cancelled, it
		''' advances the index and chains into startDiscover on this same thread.
		''' </summary>
		Private Sub runningWatcher()
			Do While True
				If Not m_Sdk2Snmp.IsBroadcastRunning Then
					m_SettingIndex = m_SettingIndex + 1
					startDiscover()
					Return
				End If
				Thread.Sleep(100)
			Loop
		End Sub

		''' <summary>
		''' Reflects only the current setting's broadcast; any exception reads as not running.
		''' </summary>
		Public ReadOnly Property IsRunning() As Boolean
			Get
				Try
					If m_Sdk2Snmp Is Nothing Then Return False
					Return m_Sdk2Snmp.IsBroadcastRunning
				Catch ex As Exception
					Return False

				Finally

				End Try

			End Get
		End Property

		''' <summary>
		''' Called by the SDK for each responding device. The MIB queries run synchronously inside
		''' the callback before the event is raised. The MAC address given here is replaced by the
		''' value CGetDeviceMibValue reads.
		''' </summary>
		Private Function m_Sdk2Snmp_SearchCallback( _
		ByVal sender As Object, _
		ByVal e As DRADEVIO.OpenAPISDK.BaseLayer.Discovery.cEventArgs_Search) As Integer

			Dim snmpDevice As CSnmpDevice = New CSnmpDevice
			snmpDevice.SearchedAddress = e.deviceInfo.IPAddress
			snmpDevice.MacAddress = e.deviceInfo.MacAddress

			If m_CurrentSetting.SearchMode = CSnmpSettingManager.SearchModeEnum.Ipv6Multicast Then
				snmpDevice.IsDiscoveredByIpV6 = True
			End If


			Dim m As CGetDeviceMibValue = New CGetDeviceMibValue
			m.SnmpDevice = snmpDevice
			m.SnmpSetting = m_CurrentSetting
			m.Execute()

			' Devices whose OpenAPI URI fails the support check are dropped silently; all others
			' are raised with DiscoverEnd left False.
			If CDeviceDiscover.isUrlISNotSupport(m.SnmpDevice.OpenApiUri) Then
				' Nothing to do
			Else
				Dim deviceDiscoverEventArgs As DeviceDiscoverEventArgs = New DeviceDiscoverEventArgs
				deviceDiscoverEventArgs.DiscoveredDevice = m.SnmpDevice
				deviceDiscoverEventArgs.DiscoverEnd = False
				RaiseEvent OnDeviceDiscover(Me, deviceDiscoverEventArgs)
			End If

			Return 0
		End Function

		' uri ends with "//" is in fact an unsupport uri
		Private Shared Function isUrlISNotSupport(ByVal url As String) As Boolean
			If url Is Nothing OrElse url.Trim.Length = 0 Then
				Return False
			End If

			Try
				Dim uriBuilder As UriBuilder = New System.UriBuilder(url)
				If uriBuilder.Port > 0 AndAlso uriBuilder.Path.Trim.Length >= 2 Then
					Return False
				Else
					Return True
				End If

			Catch ex As Exception
				Return False
			End Try


		End Function

		Private Sub getOtherInfomationByMib(ByVal e As DRADEVIO.OpenAPISDK.BaseLayer.Discovery.cEventArgs_Search)
		End Sub

		''' <summary>
		''' The flag stops startDiscover from beginning another setting. Cancelling the running
		''' broadcast lets the watcher reach that check and raise the end event.
		''' </summary>
		Public Sub CancelSearch()

			m_Canceled = True
			If Not m_Sdk2Snmp Is Nothing AndAlso Me.m_Sdk2Snmp.IsBroadcastRunning Then
				Me.m_Sdk2Snmp.BroadcastCancel()
			End If
		End Sub
	End Class
End Namespace
