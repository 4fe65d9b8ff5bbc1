Partial Public Class Info
    Inherits System.Windows.Forms.Form

	Sub GetSoundCardInfo()
		Dim objOption
		Dim strComputer = "."
		' "." targets the local computer.
		Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
		Dim colItems = objWMIService.ExecQuery("Select * from Win32_SoundDevice")
		For Each objOption In colItems
			' From here a failing statement is skipped and the next one runs, so a missing
			' property or missing Node_SoundCard root drops just that line.
			On Error Resume Next
			' Caption is both key and text so the lines below find this node by key; duplicate
			' captions put every device's details under the first.
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Add(objOption.Caption, objOption.Caption, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objOption.Caption).Nodes.Add("ConfigManagerErrorCode: " & objOption.ConfigManagerErrorCode, "ConfigManagerErrorCode: " & objOption.ConfigManagerErrorCode, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objOption.Caption).Nodes.Add("ConfigManagerUserConfig: " & objOption.ConfigManagerUserConfig, "ConfigManagerUserConfig: " & objOption.ConfigManagerUserConfig, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objOption.Caption).Nodes.Add("Manufacturer: " & objOption.Manufacturer, "Manufacturer: " & objOption.Manufacturer, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objOption.Caption).Nodes.Add("Status: " & objOption.Status, "Status: " & objOption.Status, 15, 15)
			Me.Tree_SystemInfo.Nodes("Node_SoundCard").Nodes.Item(objOption.Caption).Nodes.Add("StatusInfo: " & GetStatusInfo(objOption.StatusInfo), "StatusInfo: " & GetStatusInfo(objOption.StatusInfo), 15, 15)
		Next
	End Sub

End Class
