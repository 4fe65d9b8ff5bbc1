' Lists every physical disk that WMI reports under the Node_Drives branch of the form's
' system-information tree. GetDriveInfo connects to the local WMI service and runs one query for
' all Win32_DiskDrive instances. For each disk it adds a node keyed and labelled by its Caption,
' then adds one child node for each disk property as "Name: value". Every property access is
' late-bound, so a property name is checked only at run time and a failure lands in the loop's
' error handler. Node_Drives must already exist in Tree_SystemInfo, and existing nodes are not
' cleared first, so each call adds to what earlier calls left.
Partial Public Class Info
    Inherits System.Windows.Forms.Form
    Public Sub GetDriveInfo()
        ' "." is WMI's name for the local machine; putting a host name here makes the same moniker
        ' query that machine instead.
        Dim computer As String = "."
        ' The moniker becomes "winmgmts:{impersonationLevel=impersonate}!\\.\root\cimv2", which
        ' binds to the cimv2 namespace and lets WMI act with the caller's identity; this runs
        ' before the loop's error handler, so a failed bind is not skipped.
        Dim wmi As Object = GetObject("winmgmts:" _
                                      & "{impersonationLevel=impersonate}!\\" _
                                      & computer & "\root\cimv2")
        ' The result is an untyped COM collection with one item per physical disk; when it is
        ' empty, the loop body never runs and Node_Drives gets no new children.
        Dim disks As Object = wmi.ExecQuery("Select * from Win32_DiskDrive")

        ' Each disk is late-bound, so every property such as disk.Caption is resolved by name only
        ' when it is read.
        For Each disk In disks
            ' From here on, a failing statement is skipped and the next one runs. A misspelled
            ' property or a missing Node_Drives branch drops only that node; array properties go
            ' through Join. The colon-joined statements on the next line are skipped one
            ' by one.
            On Error Resume Next
            ' The Caption is both the key and the text, and later lines find the drive by it. The
            ' lookup returns the first node with that key, so an earlier drive with the same
            ' Caption, or from an earlier call, gives its key up first.
            If My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.ContainsKey(disk.Caption) Then My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Name = ""
            ' The first child shows the raw value with the unit added by hand, so 512 becomes
            ' "BytesPerSector: 512 bytes"; Join turns an array such as {3, 4} into "Capabilities:
            ' 3, 4".
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Add(disk.Caption, disk.Caption) : My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("BytesPerSector: " & disk.BytesPerSector & " bytes") : My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Capabilities: " & Join(disk.Capabilities, ", "))
            ' Each line fetches the drive node again by Caption instead of holding a reference;
            ' this finds the node just added only because the earlier line cleared the key on any
            ' older node with the same Caption.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("CapabilityDescriptions: " & Join(disk.CapabilityDescriptions, ", "))
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("CompressionMethod: " & disk.CompressionMethod)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("ConfigManagerErrorCode: " & disk.ConfigManagerErrorCode)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("DefaultBlockSize: " & disk.DefaultBlockSize)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("ErrorCleared: " & disk.ErrorCleared)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("ErrorDescription: " & disk.ErrorDescription)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("ErrorMethodology: " & disk.ErrorMethodology)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("FirmwareRevision: " & disk.FirmwareRevision)
            ' Values are joined with &, so numbers and booleans show in their default text form,
            ' for example "Index: 0" or "MediaLoaded: True".
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Index: " & disk.Index)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("InstallDate: " & disk.InstallDate)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("InterfaceType: " & disk.InterfaceType)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("LastErrorCode: " & disk.LastErrorCode)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("MaxBlockSize: " & disk.MaxBlockSize)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("MaxMediaSize: " & disk.MaxMediaSize)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("MediaLoaded: " & disk.MediaLoaded)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("MinBlockSize: " & disk.MinBlockSize)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Model: " & disk.Model)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("NeedsCleaning: " & disk.NeedsCleaning)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("NumberOfMediaSupported: " & disk.NumberOfMediaSupported)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Partitions: " & disk.Partitions)
            ' Like Capabilities, this property is an array and is flattened with ", " so the whole
            ' list fits on one child node.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("PowerManagementCapabilities: " & Join(disk.PowerManagementCapabilities, ", "))
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("PowerManagementSupported: " & disk.PowerManagementSupported)
            ' The four SCSI values each get their own child node, in the same order as these
            ' statements.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SCSIBus: " & disk.SCSIBus)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SCSILogicalUnit: " & disk.SCSILogicalUnit)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SCSIPort: " & disk.SCSIPort)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SCSITargetId: " & disk.SCSITargetId)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SectorsPerTrack: " & disk.SectorsPerTrack)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("SerialNumber: " & disk.SerialNumber)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Signature: " & disk.Signature)
            ' Size is shown as the raw value with no unit, unlike BytesPerSector, so a maintainer
            ' adding units must do it here.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Size: " & disk.Size)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("Status: " & disk.Status)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("StatusInfo: " & disk.StatusInfo)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("TotalCylinders: " & disk.TotalCylinders)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("TotalHeads: " & disk.TotalHeads)
            ' TotalSectors is shown as reported and is not worked out from the cylinder, head and
            ' track counts on the nearby lines.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("TotalSectors: " & disk.TotalSectors)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("TotalTracks: " & disk.TotalTracks)
            ' This is the last child for the drive; the next pass of the loop starts again at the
            ' error handler and adds a new drive node.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Drives").Nodes.Item(disk.Caption).Nodes.Add("TracksPerCylinder: " & disk.TracksPerCylinder)
        Next
    End Sub
End Class
