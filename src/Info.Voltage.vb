' Reads every voltage probe that WMI reports on the local machine and shows each one as a branch
' of the system-information tree. The branches go under the existing "Node_Voltage" node of the
' default Info instance, which is reached through the class name rather than through Me. Each
' probe gets one parent node keyed and titled by its Caption, plus one child node per property in
' a fixed order. That node must already exist, because every Add and lookup goes through it by
' that key.
Partial Public Class Info
    Inherits Form

    Public Sub GetVoltageInfo()
        ' "." names the local computer in the WMI moniker, so putting a machine name here would
        ' point the same query at that host.
        Dim strComputer As String = "."
        ' The moniker connects late-bound to the root\cimv2 namespace with impersonation, so the
        ' query runs with the caller's credentials.
        Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' The query returns all Win32_VoltageProbe instances; if there are none, the loop body
        ' never runs and the tree is left as it was.
        Dim objItems = objWMIService.ExecQuery("Select * from Win32_VoltageProbe")
        For Each objItem In objItems
            ' Once this has run, any failing statement in the rest of the procedure is skipped,
            ' such as a property read or a lookup whose Caption node was not added. Only that one
            ' node goes missing and the loop moves on, so a probe can appear with gaps.
            On Error Resume Next
            ' The Caption is both the key and the text of the probe's node, and every line below
            ' finds that node again by this key. The key lookup returns the first matching node,
            ' so an earlier probe with the same Caption gives its key up first.
            If Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes.ContainsKey(objItem.Caption) Then Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Name = ""
            ' Adds the probe's node with key and text both set to the Caption, and image index 15
            ' for both the normal and the selected state; every child line below uses the same
            ' image pair.
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes.Add(objItem.Caption, objItem.Caption, 15, 15)
            ' Each child uses the same "Label: value" string as key and text, so a probe whose
            ' Accuracy is 50 gets a child shown as "Accuracy: 50"; children appear in the order of
            ' these lines.
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Accuracy: " & objItem.Accuracy, "Accuracy: " & objItem.Accuracy, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Availability: " & objItem.Availability, "Availability: " & objItem.Availability, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Caption: " & objItem.Caption, "Caption: " & objItem.Caption, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode, "ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("ConfigManagerUserConfig: " & objItem.ConfigManagerUserConfig, "ConfigManagerUserConfig: " & objItem.ConfigManagerUserConfig, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("CreationClassName: " & objItem.CreationClassName, "CreationClassName: " & objItem.CreationClassName, 15, 15)
            ' CurrentReading, like the threshold and Normal values below, is shown exactly as WMI
            ' returns it, with no unit conversion or scaling.
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("CurrentReading: " & objItem.CurrentReading, "CurrentReading: " & objItem.CurrentReading, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Description: " & objItem.Description, "Description: " & objItem.Description, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("DeviceID: " & objItem.DeviceID, "DeviceID: " & objItem.DeviceID, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("ErrorCleared: " & objItem.ErrorCleared, "ErrorCleared: " & objItem.ErrorCleared, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("ErrorDescription: " & objItem.ErrorDescription, "ErrorDescription: " & objItem.ErrorDescription, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("InstallDate: " & objItem.InstallDate, "InstallDate: " & objItem.InstallDate, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("IsLinear: " & objItem.IsLinear, "IsLinear: " & objItem.IsLinear, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("LastErrorCode: " & objItem.LastErrorCode, "LastErrorCode: " & objItem.LastErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("LowerThresholdCritical: " & objItem.LowerThresholdCritical, "LowerThresholdCritical: " & objItem.LowerThresholdCritical, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("LowerThresholdFatal: " & objItem.LowerThresholdFatal, "LowerThresholdFatal: " & objItem.LowerThresholdFatal, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("LowerThresholdNonCritical: " & objItem.LowerThresholdNonCritical, "LowerThresholdNonCritical: " & objItem.LowerThresholdNonCritical, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("MaxReadable: " & objItem.MaxReadable, "MaxReadable: " & objItem.MaxReadable, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("MinReadable: " & objItem.MinReadable, "MinReadable: " & objItem.MinReadable, 15, 15)
            ' Name is listed as a child only; it plays no part in locating the probe node, which
            ' is keyed by Caption alone.
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Name: " & objItem.Name, "Name: " & objItem.Name, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("NominalReading: " & objItem.NominalReading, "NominalReading: " & objItem.NominalReading, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("NormalMax: " & objItem.NormalMax, "NormalMax: " & objItem.NormalMax, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("NormalMin: " & objItem.NormalMin, "NormalMin: " & objItem.NormalMin, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("PNPDeviceID: " & objItem.PNPDeviceID, "PNPDeviceID: " & objItem.PNPDeviceID, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("PowerManagementSupported: " & objItem.PowerManagementSupported, "PowerManagementSupported: " & objItem.PowerManagementSupported, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Resolution: " & objItem.Resolution, "Resolution: " & objItem.Resolution, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Status: " & objItem.Status, "Status: " & objItem.Status, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("StatusInfo: " & objItem.StatusInfo, "StatusInfo: " & objItem.StatusInfo, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("Tolerance: " & objItem.Tolerance, "Tolerance: " & objItem.Tolerance, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("UpperThresholdCritical: " & objItem.UpperThresholdCritical, "UpperThresholdCritical: " & objItem.UpperThresholdCritical, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("UpperThresholdFatal: " & objItem.UpperThresholdFatal, "UpperThresholdFatal: " & objItem.UpperThresholdFatal, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("UpperThresholdNonCritical: " & objItem.UpperThresholdNonCritical, "UpperThresholdNonCritical: " & objItem.UpperThresholdNonCritical, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Voltage").Nodes(objItem.Caption).Nodes.Add("StatusInfo: " & GetStatusInfo(objItem.StatusInfo), "StatusInfo: " & GetStatusInfo(objItem.StatusInfo), 15, 15)
        Next
    End Sub

End Class
