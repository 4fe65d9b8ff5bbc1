' Reads every row of the WMI Win32_NetworkAdapter class on the local machine and shows each
' adapter as a branch of the Tree_SystemInfo tree view. Adapters whose names contain one of four
' substrings are skipped. Each remaining adapter gets a child node, keyed and labelled by its
' name, under the existing "Node_EthernetCard" node, and one "Property: value" line for each of
' its WMI properties. The "Node_EthernetCard" node must already exist before this is called.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Class Info
    Inherits System.Windows.Forms.Form

    Public Sub GetNetworkInfo()
        ' "." names the local computer in the WMI path, so the moniker becomes
        ' winmgmts:{impersonationLevel=impersonate}!\\.\root\cimv2.
        Dim strComputer As String = "."
        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' The query result and each item are late-bound COM objects, so property names below are
        ' checked only at run time.
        Dim objItems As Object = objWMIService.ExecQuery("Select * from Win32_NetworkAdapter")
        For Each objItem In objItems


            ' From here on, any statement that raises an error (a missing property, a null array,
            ' a failed lookup) is skipped and execution continues with the next statement, so one
            ' bad property never stops the adapter or the loop.
            On Error Resume Next

            '//Ethernet Card
            Dim adapterName As String = CStr(objItem.Name)
            ' String.Contains is case-sensitive, so these filters match only the exact casing
            ' given; "wan miniport" would not be skipped.
            If adapterName.Contains("Teredo Tunneling") Then
                Continue For
            End If
            If adapterName.Contains("WAN Miniport") Then
                Continue For
            End If
            If adapterName.Contains("Hyper-V") Then
                Continue For
            End If
            If adapterName.Contains("Kernel Debug Network Adapter") Then
                Continue For
            End If

            ' The adapter name is both the node key and its text, which lets the following With
            ' blocks find the node again by key.
            Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Add(objItem.Name, objItem.Name)
            ' Nodes.Item(key) returns the first child with that key, so if two adapters share a
            ' name, the second adapter's property lines also go under the first adapter's node.
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                ' Concatenating a Nothing property with & yields just the label, e.g. a null
                ' AdapterType gives the line "AdapterType: ".
                .Nodes.Add("AdapterType: " & objItem.AdapterType)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("AdapterTypeID: " & objItem.AdapterTypeID)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("AutoSense: " & objItem.AutoSense)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Availability: " & objItem.Availability)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Description: " & objItem.Description)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("GUID: " & objItem.GUID)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("DeviceID: " & objItem.DeviceID)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Index: " & objItem.Index)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("InterfaceIndex: " & objItem.InterfaceIndex)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Installed: " & objItem.Installed)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("MACAddress: " & objItem.MACAddress)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("MaxNumberControlled: " & objItem.MaxNumberControlled)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("MaxSpeed: " & objItem.MaxSpeed)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("NetConnectionID: " & objItem.NetConnectionID)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("NetConnectionStatus: " & objItem.NetConnectionStatus)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("NetEnabled: " & objItem.NetEnabled)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                ' NetworkAddresses is an array, so Join turns {"a","b"} into "a, b"; if the array
                ' is null, Join fails and this line is skipped.
                .Nodes.Add("NetworkAddresses: " & Join(objItem.NetworkAddresses, ", "))
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("PermanentAddress: " & objItem.PermanentAddress)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("PhysicalAdapter: " & objItem.PhysicalAdapter)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("ServiceName: " & objItem.ServiceName)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Speed: " & objItem.Speed)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("TimeOfLastReset: " & objItem.TimeOfLastReset)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                ' InstallDate and TimeOfLastReset are shown as WMI returns them, with no date
                ' conversion.
                .Nodes.Add("InstallDate: " & objItem.InstallDate)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                .Nodes.Add("Manufacturer: " & objItem.Manufacturer)
            End With
            With Info.Tree_SystemInfo.Nodes("Node_EthernetCard").Nodes.Item(objItem.Name)
                ' The name is repeated as a child line so it stays visible when the node is
                ' expanded.
                .Nodes.Add("Name: " & objItem.Name)
            End With

        Next
    End Sub
End Class
