Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace UI
	''' <summary>
	''' The setting dialogs that SettingList opens: the setting to edit (changed in place on OK), the
	''' other settings (for the duplicate check) and the manager that creates blank settings.
	''' </summary>
	Public Interface ISnmpSettingDialog
		Property SettingData() As Hashtable
		Property SettingDataList() As ArrayList
		Property SettingManager() As CSnmpSettingManager
	End Interface
End Namespace
