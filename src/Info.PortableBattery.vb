' Reads every Win32_PortableBattery instance on the local machine through WMI and lists each one
' in the form's system-info tree. GetPortableBatteryInfo binds to the root\cimv2 namespace and
' runs one query. For each battery it returns, the method adds a node under the existing
' Node_PortableBattery node and then hangs one labelled child per WMI property beneath it. Each
' child is placed by finding the battery node again through its Caption key, so the battery node
' has to be added before any of its children.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Partial Public Class Info
    Inherits Form

    ''' <summary>
    ''' Each call adds a fresh set of battery nodes and leaves earlier ones in the tree, so calling
    ''' it twice shows each battery twice. The tree is the only thing it changes.
    ''' </summary>
    Public Sub GetPortableBatteryInfo()
        Dim strComputer As String
        ' The WMI objects are late bound As Object, so property names such as
        ' objItem.DesignCapacity are resolved only at run time, and a misspelled one fails there
        ' rather than at compile time.
        Dim objWMIService As Object
        Dim objItems As Object
        Dim objItem As Object

        ' In a WMI moniker "." stands for the local computer; another machine name here would make
        ' the query run against that machine.
        strComputer = "."
        ' The moniker asks for impersonate level, so the query runs with the caller's identity, in
        ' root\cimv2 where Win32_PortableBattery lives. This line and the query come before On
        ' Error Resume Next, so their errors reach the caller.
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' The WQL query fetches every property of every battery. On a machine with no battery the
        ' collection is empty, the loop body never runs and the tree is left as it was.
        objItems = objWMIService.ExecQuery("Select * from Win32_PortableBattery")

        For Each objItem In objItems
            ' From here on a failing statement is skipped and the next one runs, so a property
            ' that cannot be read or joined costs only its own child node. If Node_PortableBattery
            ' is missing from the tree, every lookup fails and all the Adds are skipped silently.
            On Error Resume Next
            ' The battery's Caption is both the key and the text of its node. Every following line
            ' finds that node again with Nodes.Item(Caption), so this Add must come first, and an
            ' earlier battery with the same Caption gives its key up before it. Both image indexes
            ' are 15 so the icon stays the same when the node is selected.
            If Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.ContainsKey(objItem.Caption) Then Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Name = ""
            ' Info.Tree_SystemInfo reaches the tree through the type name Info rather than Me,
            ' which in Visual Basic means the form's default instance.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Add(objItem.Caption, objItem.Caption, 15, 15)
            ' Each child uses the same string for key and text: the label followed by the raw
            ' value, for example "Availability: 3". Children appear in the order of these calls
            ' unless the tree sorts them.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Availability: " & objItem.Availability, "Availability: " & objItem.Availability, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("BatteryStatus: " & objItem.BatteryStatus, "BatteryStatus: " & objItem.BatteryStatus, 15, 15)
            ' Caption is listed again as a labelled child even though it is already the parent
            ' node's text.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Caption: " & objItem.Caption, "Caption: " & objItem.Caption, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Chemistry: " & objItem.Chemistry, "Chemistry: " & objItem.Chemistry, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode, "ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ConfigManagerUserConfig: " & objItem.ConfigManagerUserConfig, "ConfigManagerUserConfig: " & objItem.ConfigManagerUserConfig, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("CreationClassName: " & objItem.CreationClassName, "CreationClassName: " & objItem.CreationClassName, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Description: " & objItem.Description, "Description: " & objItem.Description, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("DesignCapacity: " & objItem.DesignCapacity, "DesignCapacity: " & objItem.DesignCapacity, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("DesignVoltage: " & objItem.DesignVoltage, "DesignVoltage: " & objItem.DesignVoltage, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("DeviceID: " & objItem.DeviceID, "DeviceID: " & objItem.DeviceID, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ErrorCleared: " & objItem.ErrorCleared, "ErrorCleared: " & objItem.ErrorCleared, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ErrorDescription: " & objItem.ErrorDescription, "ErrorDescription: " & objItem.ErrorDescription, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("EstimatedChargeRemaining: " & objItem.EstimatedChargeRemaining, "EstimatedChargeRemaining: " & objItem.EstimatedChargeRemaining, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("EstimatedRunTime: " & objItem.EstimatedRunTime, "EstimatedRunTime: " & objItem.EstimatedRunTime, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ExpectedBatteryLife: " & objItem.ExpectedBatteryLife, "ExpectedBatteryLife: " & objItem.ExpectedBatteryLife, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ExpectedLife: " & objItem.ExpectedLife, "ExpectedLife: " & objItem.ExpectedLife, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("FullChargeCapacity: " & objItem.FullChargeCapacity, "FullChargeCapacity: " & objItem.FullChargeCapacity, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("InstallDate: " & objItem.InstallDate, "InstallDate: " & objItem.InstallDate, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("LastErrorCode: " & objItem.LastErrorCode, "LastErrorCode: " & objItem.LastErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Location: " & objItem.Location, "Location: " & objItem.Location, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("ManufactureDate: " & objItem.ManufactureDate, "ManufactureDate: " & objItem.ManufactureDate, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Manufacturer: " & objItem.Manufacturer, "Manufacturer: " & objItem.Manufacturer, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("MaxBatteryError: " & objItem.MaxBatteryError, "MaxBatteryError: " & objItem.MaxBatteryError, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("MaxRechargeTime: " & objItem.MaxRechargeTime, "MaxRechargeTime: " & objItem.MaxRechargeTime, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Name: " & objItem.Name, "Name: " & objItem.Name, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("PNPDeviceID: " & objItem.PNPDeviceID, "PNPDeviceID: " & objItem.PNPDeviceID, 15, 15)
            ' PowerManagementCapabilities is an array, so Join flattens it into one line; elements
            ' 1 and 2 give "PowerManagementCapabilities: 1, 2". If Join fails, only this node is
            ' dropped.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("PowerManagementCapabilities: " & Join(objItem.PowerManagementCapabilities, ", "), "PowerManagementCapabilities: " & Join(objItem.PowerManagementCapabilities, ", "), 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("PowerManagementSupported: " & objItem.PowerManagementSupported, "PowerManagementSupported: " & objItem.PowerManagementSupported, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("SmartBatteryVersion: " & objItem.SmartBatteryVersion, "SmartBatteryVersion: " & objItem.SmartBatteryVersion, 15, 15)
            ' The raw StatusInfo value is shown here, and a second StatusInfo node follows at the
            ' end.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("StatusInfo: " & objItem.StatusInfo, "StatusInfo: " & objItem.StatusInfo, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("Status: " & objItem.Status, "Status: " & objItem.Status, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("TimeOnBattery: " & objItem.TimeOnBattery, "TimeOnBattery: " & objItem.TimeOnBattery, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("TimeToFullCharge: " & objItem.TimeToFullCharge, "TimeToFullCharge: " & objItem.TimeToFullCharge, 15, 15)
            ' This node has the same label as the raw one but takes its value text from
            ' GetStatusInfo, so each battery ends with two StatusInfo children: the raw one first,
            ' then this one.
            Info.Tree_SystemInfo.Nodes("Node_PortableBattery").Nodes.Item(objItem.Caption).Nodes.Add("StatusInfo: " & GetStatusInfo(objItem.StatusInfo), "StatusInfo: " & GetStatusInfo(objItem.StatusInfo), 15, 15)
        Next
    End Sub

End Class
