' Lists the local machine's sound devices in the system info tree: a WMI query on
' Win32_SoundDevice returns each device, which is added under the sound card node keyed by its
' caption, with one child node per property.
Partial Public Class Info
    Inherits System.Windows.Forms.Form

	Sub GetSoundCardInfo()
		Dim objDevice
		Dim strComputer = "."
		' The computer name "." targets the local machine.
		Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
		Dim colItems = objWMIService.ExecQuery("Select * from Win32_SoundDevice")
		For Each objDevice In colItems
			' Any failing statement below is skipped and the loop continues.
			On Error Resume Next
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Add(objDevice.Caption, objDevice.Caption, 15, 15)
			' Property nodes are found by the caption key just added, so they nest under their
			' device.
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objDevice.Caption).Nodes.Add("ConfigManagerErrorCode: " & objDevice.ConfigManagerErrorCode, "ConfigManagerErrorCode: " & objDevice.ConfigManagerErrorCode, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objDevice.Caption).Nodes.Add("ConfigManagerUserConfig: " & objDevice.ConfigManagerUserConfig, "ConfigManagerUserConfig: " & objDevice.ConfigManagerUserConfig, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objDevice.Caption).Nodes.Add("Manufacturer: " & objDevice.Manufacturer, "Manufacturer: " & objDevice.Manufacturer, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objDevice.Caption).Nodes.Add("Status: " & objDevice.Status, "Status: " & objDevice.Status, 15, 15)
			' StatusInfo is passed through GetStatusInfo before being shown.
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objDevice.Caption).Nodes.Add("StatusInfo: " & GetStatusInfo(objDevice.StatusInfo), "StatusInfo: " & GetStatusInfo(objDevice.StatusInfo), 15, 15)
		Next
	End Sub

End Class
