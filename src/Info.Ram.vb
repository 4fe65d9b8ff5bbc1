' Reads every installed physical memory module on the local machine through WMI and adds one child
' node per module under the tree's "Node_Ram" node, each listing that module's properties as
' labelled text lines. The capacity goes through filesize's roundObjectSize, and the coded form
' factor, memory type and type detail are turned into text by RamFormFactor, RamMemoryType and
' RamTypeDetail. The "Node_Ram" node must already exist in Tree_SystemInfo before GetRamInfo runs.
Imports System.ComponentModel
Imports filesize
Imports Microsoft.Win32
Partial Public Class Info
    Inherits System.Windows.Forms.Form

    Public Sub GetRamInfo()
        ' "." names the local computer in a WMI moniker, so the path resolves to \\.\root\cimv2.
        Dim theHost As String = "."
        ' This is a late-bound COM call that returns one Win32_PhysicalMemory object per module.
        ' Each property read below is resolved only at run time.
        Dim colItems As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & theHost & "\root\cimv2").ExecQuery(
            "Select * from Win32_PhysicalMemory")
        Dim bytesToSize As New filesize.filesize()
        For Each objItem In colItems
            ' Any exception in one module goes to the empty Catch. Lines added before the failure
            ' stay in the tree, the rest of that module is skipped without notice, and the loop
            ' carries on with the next module.
            Try
                ' The module node's key is its bank label. Every later lookup returns the first
                ' node with that key, so an earlier module with the same label gives its key up
                ' first.
                If Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.ContainsKey(objItem.BankLabel) Then Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Name = ""
                ' Key and text are both the bank label. The rename above leaves this new node as
                ' the only one with that key, so every lookup by key below reaches it.
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Add(objItem.BankLabel, objItem.BankLabel)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Bank Label: " & objItem.BankLabel)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Capacity: " & bytesToSize.roundObjectSize(objItem.Capacity))
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Data Width: " & objItem.DataWidth & " bits")
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Description: " & objItem.Description)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Device Locator: " &
                    objItem.DeviceLocator)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Form Factor: " & RamFormFactor(objItem.FormFactor))
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Manufacturer: " & objItem.Manufacturer)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Memory Type: " & RamMemoryType(objItem.MemoryType))
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Model: " & objItem.Model)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add("Name: " &
                                                                                                    objItem.Name)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Other Identifying Info: " & objItem.OtherIdentifyingInfo)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Position In Row: " & objItem.PositionInRow)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Serial Number: " & objItem.SerialNumber)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Speed: " & objItem.Speed & " ns")
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add("Status: " &
                                                                                                    objItem.Status)
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Type Detail: " & RamTypeDetail(objItem.TypeDetail))
                Me.Tree_SystemInfo.Nodes.Item("Node_Ram").Nodes.Item(objItem.BankLabel).Nodes.Add(
                    "Version: " & objItem.Version)

            Catch ex As Exception

            End Try


        Next

    End Sub


End Class
