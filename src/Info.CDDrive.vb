' Lists every CD-ROM drive that Windows Management Instrumentation reports on the local machine as
' a branch of the system-info tree. GetCDDriveInfo connects to the root\cimv2 namespace and
' queries Win32_CDROMDrive. For each drive it adds a node, named by the drive's caption, under the
' existing "Node_Drives" node. Under that node it adds one leaf per drive property, labelled
' "Property: value", in a fixed order. All COM access is late-bound through Object variables, so
' property names are resolved only at run time.
Partial Public Class Info
    Inherits System.Windows.Forms.Form

#Region "Additional System Info"
    'Get CD Drive Info
    Sub GetCDDriveInfo()
        ' These are declared As Object so that calls on them bind late. A misspelt property name
        ' still compiles and fails only when its line runs.
        Dim objWMIService As Object
        Dim objItem As Object
        Dim colItems As Object
        Dim strComputer As String
        ' A single dot selects the local computer in the moniker path.
        strComputer = "."
        ' The moniker asks WMI to impersonate the caller. This line runs before On Error Resume
        ' Next takes effect, so a failure to connect raises an exception to the caller instead of
        ' being skipped.
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' The query returns one item per drive. With no CD-ROM drives the collection is empty, the
        ' loop body never runs, and the tree is left unchanged.
        colItems = objWMIService.ExecQuery("Select * from Win32_CDROMDrive")
        For Each objItem In colItems
            ' Once reached, this stays in force for the rest of the procedure. Any line that
            ' throws, such as a property the drive does not report, is skipped, so a branch can
            ' end up missing entries without warning. Array properties go through Join.
            On Error Resume Next
            ' The caption is the branch key, and every later line finds the branch by that key.
            ' The lookups return the first matching branch, so an earlier drive with the same
            ' caption gives its key up first (nothing is cleared first, so a second call adds the
            ' drives again). "Node_Drives" must already be a top-level node; if it is not, every
            ' line fails silently and nothing is added.
            If Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.ContainsKey(objItem.Caption) Then Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Name = ""
            ' The caption serves as both the key and the display text, so the branch shows the
            ' caption and the lines below can find it again with Nodes(objItem.Caption).
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Add(objItem.Caption, objItem.Caption)
            ' Info here is the form's default instance, so this fills the default form's tree,
            ' which need not be the instance this method runs on. Each property line repeats the
            ' lookup chain from the root to the drive's branch and then appends one leaf, joining
            ' the label to the value with &.
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Availability: " & objItem.Availability)
            ' Join flattens the array into one string, so a value of {3, 7} shows as
            ' "Capabilities: 3, 7".
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Capabilities: " & Join(objItem.Capabilities, ", "))
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("CapabilityDescriptions: " & Join(objItem.CapabilityDescriptions, ", "))
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("CompressionMethod: " & objItem.CompressionMethod)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("DefaultBlockSize: " & objItem.DefaultBlockSize)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("DriveIntegrity: " & objItem.DriveIntegrity)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("ErrorCleared: " & objItem.ErrorCleared)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("ErrorDescription: " & objItem.ErrorDescription)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("ErrorMethodology: " & objItem.ErrorMethodology)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("FileSystemFlags: " & objItem.FileSystemFlags)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("FileSystemFlagsEx: " & objItem.FileSystemFlagsEx)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Id: " & objItem.Id)
            ' The value is shown exactly as WMI returns it and is not converted to a date.
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("InstallDate: " & objItem.InstallDate)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Manufacturer: " & objItem.Manufacturer)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("LastErrorCode: " & objItem.LastErrorCode)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MaximumComponentLength: " & objItem.MaximumComponentLength)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MaxBlockSize: " & objItem.MaxBlockSize)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MaxMediaSize: " & objItem.MaxMediaSize)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MediaLoaded: " & objItem.MediaLoaded)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MinBlockSize: " & objItem.MinBlockSize)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MediaType: " & objItem.MediaType)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("MfrAssignedRevisionLevel: " & objItem.MfrAssignedRevisionLevel)
            ' Name gets its own leaf even though the branch is keyed by the caption, so both
            ' values appear for each drive.
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Name: " & objItem.Name)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("NeedsCleaning: " & objItem.NeedsCleaning)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("NumberOfMediaSupported: " & objItem.NumberOfMediaSupported)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Partitions: " & objItem.Partitions)
            ' Like Capabilities, this array is comma-joined. If it throws, the leaf is skipped and
            ' the remaining properties still follow.
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("PowerManagementCapabilities: " & Join(objItem.PowerManagementCapabilities, ", "))
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("PowerManagementSupported: " & objItem.PowerManagementSupported)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("RevisionLevel: " & objItem.RevisionLevel)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SCSIBus: " & objItem.SCSIBus)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SCSILogicalUnit: " & objItem.SCSILogicalUnit)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SCSIPort: " & objItem.SCSIPort)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SCSITargetId: " & objItem.SCSITargetId)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SectorsPerTrack: " & objItem.SectorsPerTrack)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("SerialNumber: " & objItem.SerialNumber)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Size: " & objItem.Size)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("Status: " & objItem.Status)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("StatusInfo: " & objItem.StatusInfo)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("TransferRate: " & objItem.TransferRate)
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("VolumeName: " & objItem.VolumeName)
            ' This is the last leaf for a drive. The loop then moves to the next drive, so each
            ' branch ends up with its leaves in the order written above.
            Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes(objItem.Caption).Nodes.Add("VolumeSerialNumber: " & objItem.VolumeSerialNumber)
        Next
    End Sub
#End Region

End Class
