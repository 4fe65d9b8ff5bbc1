' Fills the system-information tree with one branch per battery that WMI reports on the local
' machine. GetBatteryInfo queries Win32_Battery, adds a node per battery under the existing
' Node_Battery node, and hangs one child node per property beneath it, each labelled "Property:
' value". Node_Battery must already exist in Tree_SystemInfo, or every add fails and is skipped.
' The method only adds nodes and never removes earlier ones, so a second call leaves a second set
' of branches beside the first.
Imports System.Management
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports filesize


Partial Public Class Info
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works through late-bound COM calls, so the property names below are resolved only at run
    ''' time, and a name that Win32_Battery lacks shows up as a run-time error rather than a compile
    ''' error.
    ''' </summary>
    Public Sub GetBatteryInfo()

        ' Get a WMI connection and execute Query
        Dim strComputer As String
        ' The "." in the moniker path names the local machine; a host name here would query that
        ' machine's root\cimv2 namespace instead.
        strComputer = "."
        Dim wmi As Object
        ' impersonate lets the WMI service act with the caller's identity. This connection and the
        ' query come before On Error Resume Next is reached, so a failure here propagates to the
        ' caller.
        wmi = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        Dim batteries As Object
        ' Every property of each instance is fetched. With no battery present the collection is
        ' empty, the loop body never runs and the tree is left as it was.
        batteries = wmi.ExecQuery("Select * from Win32_Battery")
        For Each obj In batteries
            ' Once reached, this handler stays active for the rest of the procedure, so any
            ' property read or node add that fails is skipped and the next line runs. A battery
            ' can therefore end up with only some of its child nodes.
            On Error Resume Next
            ' The battery node uses Caption as both key and text, and every later line finds it
            ' again by that key. Nodes.Item returns the first match, so an earlier battery with the
            ' same Caption gives its key up first.
            If Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.ContainsKey(obj.Caption) Then Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Name = ""
            ' Key and text are both Caption; 15 is the image index for both the normal and the
            ' selected state, and every child below uses the same pair.
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Add(obj.Caption, obj.Caption, 15, 15)
            ' Each child uses its full label as both key and text, so an Availability of 2 gives a
            ' node keyed and shown as "Availability: 2".
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Availability: " & obj.Availability, "Availability: " & obj.Availability, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("BatteryRechargeTime: " & obj.BatteryRechargeTime, "BatteryRechargeTime: " & obj.BatteryRechargeTime, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("BatteryStatus: " & obj.BatteryStatus, "BatteryStatus: " & obj.BatteryStatus, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Caption: " & obj.Caption, "Caption: " & obj.Caption, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Chemistry: " & obj.Chemistry, "Chemistry: " & obj.Chemistry, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ConfigManagerErrorCode: " & obj.ConfigManagerErrorCode, "ConfigManagerErrorCode: " & obj.ConfigManagerErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ConfigManagerUserConfig: " & obj.ConfigManagerUserConfig, "ConfigManagerUserConfig: " & obj.ConfigManagerUserConfig, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("CreationClassName: " & obj.CreationClassName, "CreationClassName: " & obj.CreationClassName, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Description: " & obj.Description, "Description: " & obj.Description, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("DesignCapacity: " & obj.DesignCapacity, "DesignCapacity: " & obj.DesignCapacity, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("DesignVoltage: " & obj.DesignVoltage, "DesignVoltage: " & obj.DesignVoltage, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("DeviceID: " & obj.DeviceID, "DeviceID: " & obj.DeviceID, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ErrorCleared: " & obj.ErrorCleared, "ErrorCleared: " & obj.ErrorCleared, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ErrorDescription: " & obj.ErrorDescription, "ErrorDescription: " & obj.ErrorDescription, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("EstimatedChargeRemaining: " & obj.EstimatedChargeRemaining, "EstimatedChargeRemaining: " & obj.EstimatedChargeRemaining, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("EstimatedRunTime: " & obj.EstimatedRunTime, "EstimatedRunTime: " & obj.EstimatedRunTime, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ExpectedBatteryLife: " & obj.ExpectedBatteryLife, "ExpectedBatteryLife: " & obj.ExpectedBatteryLife, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("ExpectedLife: " & obj.ExpectedLife, "ExpectedLife: " & obj.ExpectedLife, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("FullChargeCapacity: " & obj.FullChargeCapacity, "FullChargeCapacity: " & obj.FullChargeCapacity, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("InstallDate: " & obj.InstallDate, "InstallDate: " & obj.InstallDate, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("LastErrorCode: " & obj.LastErrorCode, "LastErrorCode: " & obj.LastErrorCode, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("MaxRechargeTime: " & obj.MaxRechargeTime, "MaxRechargeTime: " & obj.MaxRechargeTime, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Name: " & obj.Name, "Name: " & obj.Name, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("PNPDeviceID: " & obj.PNPDeviceID, "PNPDeviceID: " & obj.PNPDeviceID, 15, 15)
            ' The value is an array, so Join lists its elements before they are joined to text.
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("PowerManagementCapabilities: " & Join(obj.PowerManagementCapabilities, ", "), "PowerManagementCapabilities: " & Join(obj.PowerManagementCapabilities, ", "), 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("PowerManagementSupported: " & obj.PowerManagementSupported, "PowerManagementSupported: " & obj.PowerManagementSupported, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("SmartBatteryVersion: " & obj.SmartBatteryVersion, "SmartBatteryVersion: " & obj.SmartBatteryVersion, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("StatusInfo: " & obj.StatusInfo, "StatusInfo: " & obj.StatusInfo, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("Status: " & obj.Status, "Status: " & obj.Status, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("TimeOnBattery: " & obj.TimeOnBattery, "TimeOnBattery: " & obj.TimeOnBattery, 15, 15)
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add("TimeToFullCharge: " & obj.TimeToFullCharge, "TimeToFullCharge: " & obj.TimeToFullCharge, 15, 15)
            ' StatusInfo is added a second time, here with the value passed through GetStatusInfo.
            ' The raw entry above stays, so the branch shows both.
            Info.Tree_SystemInfo.Nodes("Node_Battery").Nodes.Item(obj.Caption).Nodes.Add _
                ("StatusInfo: " & GetStatusInfo(obj.StatusInfo), "StatusInfo: " & GetStatusInfo(obj.StatusInfo), 15, 15)
        Next

    End Sub



End Class
