' Lists every display adapter that WMI reports for this machine as child nodes under the GPU
' branch of the form's system-information tree. GetVideoCardInfo connects to the root\cimv2
' namespace through a late-bound COM moniker and runs one query over Win32_VideoController. For
' each adapter returned, it appends one "Label: value" node per property. A top-level node keyed
' "Node_GPU" must already exist in Tree_SystemInfo before the call.
Imports FileIO = Microsoft.VisualBasic.FileIO
Partial Public Class Info
    Inherits System.Windows.Forms.Form

#Region "GPUInfo"
    ''' <summary>
    ''' Nothing is cleared first, so a second call appends every adapter's nodes again beneath the
    ''' same branch.
    ''' </summary>
    Sub GetVideoCardInfo()

        ' A single dot in the moniker path addresses the local computer.
        Dim strComputer As String = "."
        ' Declaring these as Object makes every property and method call below late-bound and
        ' resolved at run time through COM.
        Dim objWMIService As Object
        Dim colItems As Object

        Dim objItem As Object


        objWMIService = GetObject("winmgmts:" _
        & "{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' Errors in connecting or querying come before On Error is reached, so they propagate to
        ' the caller.
        colItems = objWMIService.ExecQuery("Select * from Win32_VideoController")
        For Each objItem In colItems
            ' Once executed, this stays in force for the rest of the procedure, so a failing
            ' property read or Add skips only that line and the loop goes on.
            On Error Resume Next
            ' If no node has the key "Node_GPU", the indexer returns Nothing and each Add fails
            ' silently under Resume Next. Each adapter gets 34 entries in this fixed order, so a
            ' second adapter's entries follow the first's in the same flat list.
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("Caption: " & objItem.Caption)
            ' Only Availability is passed through MonitorAvailability; every other value is
            ' concatenated as WMI returns it.
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("Availability: " & MonitorAvailability(objItem.Availability))
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("AdapterCompatibility: " & objItem.AdapterCompatibility)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("AdapterDACType: " & objItem.AdapterDACType)
            ' AdapterRAM is the raw WMI byte count, shown without unit conversion.
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("AdapterRAM: " & objItem.AdapterRAM)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("DeviceID: " & objItem.DeviceID)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentBitsPerPixel: " & objItem.CurrentBitsPerPixel)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentHorizontalResolution: " & objItem.CurrentHorizontalResolution)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentNumberOfColors: " & objItem.CurrentNumberOfColors)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentNumberOfColumns: " & objItem.CurrentNumberOfColumns)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentNumberOfRows: " & objItem.CurrentNumberOfRows)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentRefreshRate: " & objItem.CurrentRefreshRate)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentScanMode: " & objItem.CurrentScanMode)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CurrentVerticalResolution: " & objItem.CurrentVerticalResolution)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("DitherType: " & objItem.DitherType)
            ' DriverDate arrives as a CIM datetime string and is shown unformatted.
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("DriverDate: " & objItem.DriverDate)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("DriverVersion: " & objItem.DriverVersion)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("InfFilename: " & objItem.InfFilename)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("InfSection: " & objItem.InfSection)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("InstalledDisplayDrivers: " & objItem.InstalledDisplayDrivers)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("MaxRefreshRate: " & objItem.MaxRefreshRate)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("MinRefreshRate: " & objItem.MinRefreshRate)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("Monochrome: " & objItem.Monochrome)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("ProtocolSupported: " & objItem.ProtocolSupported)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("VideoArchitecture: " & objItem.VideoArchitecture)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("VideoMemoryType: " & objItem.VideoMemoryType)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("VideoModeDescription: " & objItem.VideoModeDescription)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("PNPDeviceID: " & objItem.PNPDeviceID)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("Status: " & objItem.Status)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("VideoProcessor: " & objItem.VideoProcessor)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("ColorTableEntries: " & objItem.ColorTableEntries)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("ConfigManagerUserConfig: " & objItem.ConfigManagerUserConfig)
            Info.Tree_SystemInfo.Nodes("Node_GPU").Nodes.Add("CreationClassName: " & objItem.CreationClassName)

        Next
    End Sub
#End Region

End Class
