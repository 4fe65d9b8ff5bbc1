' Lists every printer that WMI reports on the local machine and writes each one as a branch of the
' system tree on the Info form. GetPrinterInfo connects to the root\cimv2 namespace, queries all
' Win32_Printer instances and walks them one at a time. For each printer it adds a node keyed and
' labelled with the printer name under the existing top-level "Node_Printer" node, then hangs one
' child per property under it as "Property: value" text. The tree on the form's default instance
' is the only shared state, so "Node_Printer" must already exist before the method runs. Once the
' loop starts, errors are skipped statement by statement instead of stopping the method.
Partial Class Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the printer branch entirely by late binding: ObjWMIService, ColItems and Item are all
    ''' Object, so each property name on Item is resolved at run time, and a misspelled or absent
    ''' property only fails when its line runs. Nothing is cleared first, so calling it again
    ''' appends to whatever the tree already holds. It writes through My.Forms.Info, the default
    ''' instance, not Me, so the nodes land in that instance's tree whichever instance calls it.
    ''' </summary>
    Public Sub GetPrinterInfo()

        ' "." names the local computer in the moniker, which yields the path \\.\root\cimv2.
        Dim SComputer As String = "."
        Dim ObjWMIService As Object
        Dim ColItems As Object
        Dim Item As Object

        ' This runs before On Error Resume Next is in effect, so a failure to bind to WMI here, or
        ' to run the query on the next line, goes up to the caller instead of being skipped.
        ObjWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & SComputer & "\root\cimv2")
        ' "Select *" returns every property of every printer. If there are no printers the
        ' collection is empty, the loop body never runs and the tree is left as it was.
        ColItems = ObjWMIService.ExecQuery("Select * from Win32_Printer")

        For Each Item In ColItems
            ' After this statement runs once it stays in force for the rest of the procedure, so
            ' repeating it on each pass changes nothing. From here on, any statement that raises,
            ' such as a failed property read, a Join on a value that isn't an array or a missing
            ' "Node_Printer" node, is skipped and execution goes on with the next line. A bad
            ' property therefore drops only its own child node.
            On Error Resume Next
            ' The printer name serves as both key and label, and every line below finds this node
            ' again by that key. Nodes(key) returns the first node with that key. If a node with
            ' the same name is already there, children go under that earlier node. If no match
            ' exists, the lookup returns Nothing, each child line raises, and each is skipped.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes.Add(Item.Name, Item.Name)

            ' Each property line repeats the lookup from the tree's root instead of keeping the
            ' node in a variable, so it costs two key searches. The text is label and value joined
            ' by &, so a value of 64 shows as "Attributes: 64".
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Attributes: " & Item.Attributes)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Availability: " & Item.Availability)

            ' Array properties go through Join with ", ", so a two-element array {"A", "B"}
            ' becomes "AvailableJobSheets: A, B". If the value isn't an array Join accepts, the
            ' error is skipped and this child is left out, not shown empty.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("AvailableJobSheets: " & Join(Item.AvailableJobSheets, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("AveragePagesPerMinute: " & Item.AveragePagesPerMinute)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Capabilities: " & Join(Item.Capabilities, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CapabilityDescriptions: " & Join(Item.CapabilityDescriptions, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Caption: " & Item.Caption)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CharSetsSupported: " & Join(Item.CharSetsSupported, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Comment: " & Item.Comment)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ConfigManagerErrorCode: " & Item.ConfigManagerErrorCode)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ConfigManagerUserConfig: " & Item.ConfigManagerUserConfig)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CreationClassName: " & Item.CreationClassName)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentCapabilities: " & Join(Item.CurrentCapabilities, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentCharSet: " & Item.CurrentCharSet)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentLanguage: " & Item.CurrentLanguage)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentMimeType: " & Item.CurrentMimeType)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentNaturalLanguage: " & Item.CurrentNaturalLanguage)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("CurrentPaperType: " & Item.CurrentPaperType)

            ' Scalar values are turned into text by &, so a Boolean shows as "Default: True" or
            ' "Default: False".
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Default: " & Item.Default)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultCapabilities: " & Join(Item.DefaultCapabilities, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultCopies: " & Item.DefaultCopies)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultLanguage: " & Item.DefaultLanguage)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultMimeType: " & Item.DefaultMimeType)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultNumberUp: " & Item.DefaultNumberUp)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultPaperType: " & Item.DefaultPaperType)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DefaultPriority: " & Item.DefaultPriority)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Description: " & Item.Description)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DetectedErrorState: " & Item.DetectedErrorState)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DeviceID: " & Item.DeviceID)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Direct: " & Item.Direct)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DoCompleteFirst: " & Item.DoCompleteFirst)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("DriverName: " & Item.DriverName)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("EnableBIDI: " & Item.EnableBIDI)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("EnableDevQueryPrint: " & Item.EnableDevQueryPrint)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ErrorCleared: " & Item.ErrorCleared)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ErrorDescription: " & Item.ErrorDescription)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ErrorInformation: " & Item.ErrorInformation)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ExtendedDetectedErrorState: " & Item.ExtendedDetectedErrorState)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ExtendedPrinterStatus: " & Item.ExtendedPrinterStatus)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Hidden: " & Item.Hidden)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("HorizontalResolution: " & Item.HorizontalResolution)

            ' Date-like properties such as InstallDate, StartTime, TimeOfLastReset and UntilTime
            ' are added exactly as WMI returns them, with no conversion or formatting.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("InstallDate: " & Item.InstallDate)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("JobCountSinceLastReset: " & Item.JobCountSinceLastReset)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("KeepPrintedJobs: " & Item.KeepPrintedJobs)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("LanguagesSupported: " & Join(Item.LanguagesSupported, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("LastErrorCode: " & Item.LastErrorCode)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Local: " & Item.Local)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Location: " & Item.Location)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("MarkingTechnology: " & Item.MarkingTechnology)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("MaxCopies: " & Item.MaxCopies)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("MaxNumberUp: " & Item.MaxNumberUp)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("MaxSizeSupported: " & Item.MaxSizeSupported)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("MimeTypesSupported: " & Join(Item.MimeTypesSupported, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("NaturalLanguagesSupported: " & Join(Item.NaturalLanguagesSupported, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Network: " & Item.Network)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PaperSizesSupported: " & Join(Item.PaperSizesSupported, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PaperTypesAvailable: " & Join(Item.PaperTypesAvailable, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Parameters: " & Item.Parameters)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PNPDeviceID: " & Item.PNPDeviceID)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PortName: " & Item.PortName)

            ' Like the other joined properties, this child exists only when the value can be
            ' joined. Otherwise the printer's branch simply has no PowerManagementCapabilities
            ' line.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PowerManagementCapabilities: " & Join(Item.PowerManagementCapabilities, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PowerManagementSupported: " & Item.PowerManagementSupported)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PrinterPaperNames: " & Join(Item.PrinterPaperNames, ", "))

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PrinterState: " & Item.PrinterState)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PrinterStatus: " & Item.PrinterStatus)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PrintJobDataType: " & Item.PrintJobDataType)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("PrintProcessor: " & Item.PrintProcessor)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Priority: " & Item.Priority)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Published: " & Item.Published)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Queued: " & Item.Queued)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("RawOnly: " & Item.RawOnly)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("SeparatorFile: " & Item.SeparatorFile)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ServerName: " & Item.ServerName)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Shared: " & Item.Shared)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("ShareName: " & Item.ShareName)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("SpoolEnabled: " & Item.SpoolEnabled)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("StartTime: " & Item.StartTime)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("Status: " & Item.Status)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("StatusInfo: " & Item.StatusInfo)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("TimeOfLastReset: " & Item.TimeOfLastReset)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("UntilTime: " & Item.UntilTime)

            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("VerticalResolution: " & Item.VerticalResolution)

            ' Children appear in the order they are added, which here is sorted by property name
            ' ignoring case. A new property has to be inserted at its matching place to keep that
            ' order, and it needs its own Join if WMI returns it as an array.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_Printer").Nodes(Item.Name).Nodes.Add("WorkOffline: " & Item.WorkOffline)

        Next

    End Sub

End Class
