' Lists the pointing devices that WMI reports for the local machine as nodes in the form's
' system-information tree. GetMouseInfo queries Win32_PointingDevice, adds one node per device
' under the "Node_Other" branch, then adds one labelled child row per property, finding the device
' node again by its caption for each row. Errors while connecting or querying end the method
' silently, and errors inside the loop skip only the failing statement. The tree is reached
' through the form's name, Info, rather than through Me.
Partial Public Class Info
    Inherits Form

    ''' <summary>
    ''' Nodes are appended, not replaced, so a second call lists each device twice; the key rename
    ''' below keeps the newest copy findable by caption.
    ''' </summary>
    Public Sub GetMouseInfo()
        On Error GoTo ex
        Dim strComputer As String = "."
        ' The "." host means the local computer, and impersonate lets WMI act under the caller's
        ' identity for the query.
        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        Dim objItems As Object = objWMIService.ExecQuery("Select * from Win32_PointingDevice")
        For Each objItem As Object In objItems
            ' From here on, a failing statement is skipped and the loop goes on, so a device whose
            ' property read or node lookup fails still gets its other rows.
            On Error Resume Next
            ' Caption is both key and text, and every later row finds the device node by it. Item
            ' returns the first node with a key, so an earlier device with the same caption gives
            ' its key up first.
            If Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.ContainsKey(objItem.Caption) Then Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Name = ""
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Add(objItem.Caption, objItem.Caption)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Availability: " & objItem.Availability)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Config Manager Error Code: " & objItem.ConfigManagerErrorCode)
            ' WMI reports DeviceInterface 162 as USB, so only that code is turned into a word and
            ' every other code is shown as its raw number.
            If objItem.DeviceInterface = "162" Then
                Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Device Interface: USB")
            Else
                Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Device Interface: " & objItem.DeviceInterface)
            End If
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Double Speed Threshold: " & objItem.DoubleSpeedThreshold)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Handedness: " & objItem.Handedness)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Hardware Type: " & objItem.HardwareType)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Manufacturer: " & objItem.Manufacturer)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Number Of Buttons: " & objItem.NumberOfButtons)
            ' WMI uses PointingType 2 for Unknown, so that value gets a word and every other value
            ' stays numeric.
            If objItem.PointingType = "2" Then
                Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Pointing Type: Unknown")
            Else
                Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Pointing Type: " & objItem.PointingType)
            End If
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Quad Speed Threshold: " & objItem.QuadSpeedThreshold)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Resolution: " & objItem.Resolution)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Sample Rate: " & objItem.SampleRate)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Synch: " & objItem.Synch)
            ' If a property cannot be read from the device object, the error aborts the whole Add,
            ' and under Resume Next that row is simply left out.
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("IsLocked: " & objItem.IsLocked)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Layout: " & objItem.Layout)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Name: " & objItem.Name)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Error Cleared: " & objItem.ErrorCleared)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Error Description: " & objItem.ErrorDescription)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Number Of Function Keys: " & objItem.NumberOfFunctionKeys)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Password: " & objItem.Password)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("File System Flags Ex: " & objItem.FileSystemFlagsEx)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Status: " & objItem.Status)
            Info.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.Caption).Nodes.Add("Status Info: " & objItem.StatusInfo)
        Next
        Exit Sub
' Reached only from errors raised before the first device is handled, since Resume Next replaces
' this handler inside the loop; nothing is shown to the user.
ex:
        Exit Sub
    End Sub

End Class
