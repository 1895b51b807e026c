Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace SNMP
	''' <summary>A device found (DiscoveredDevice), or the end of the search (DiscoverEnd = True, no device).</summary>
	Public Class DeviceDiscoverEventArgs
		Inherits EventArgs

		Public Property DiscoveredDevice As CSnmpDevice
		Public Property DiscoverEnd As Boolean
	End Class
End Namespace
