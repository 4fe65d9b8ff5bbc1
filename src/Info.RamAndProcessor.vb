' Turns numeric WMI codes for memory and processor properties into readable labels, and fills the
' CPU branch of the form's system-information tree. RamFormFactor, RamMemoryType, RamTypeDetail
' and ProcessorArchitecture each take a code as a string and map it through a Select Case,
' returning "Unknown" for anything not listed. GetProcessorInfo queries Win32_Processor through
' the WMI scripting moniker and adds one child line per property under the tree node keyed
' "Node_CPU", calling ProcessorArchitecture and ProcessorFamily to label two of them. It relies on
' that node already existing in Tree_SystemInfo before it is called.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security.Permissions


Partial Public Class Info
    Inherits System.Windows.Forms.Form

#Region "Primitive Types"
    'Translation of the RamMemory Form Factor
    Public Function RamFormFactor(Valore As String) As String
        ' The starting "0" is never returned, because Case Else catches every input the listed
        ' cases miss.
        Dim _Read As String = "0"
        ' Matching is by exact string, so a padded or zero-prefixed code such as "08" or " 8"
        ' falls to Case Else and reads "Unknown"; a Nothing input compares like an empty string
        ' and ends there too.
        Select Case Valore
            Case "0"
                _Read = "Unknown"
            Case "1"
                _Read = "Other"
            Case "2"
                _Read = "SIP"
            Case "3"
                _Read = "DIP"
            Case "4"
                _Read = "ZIP"
            Case "5"
                _Read = "SOJ"
            Case "6"
                _Read = "Proprietary"
            Case "7"
                _Read = "SIMM"
            Case "8"
                _Read = "DIMM"
            Case "9"
                _Read = "TSOP"
            Case "10"
                _Read = "PGA"
            Case "11"
                _Read = "RIMM"
            Case "12"
                _Read = "SODIMM"
            Case "13"
                _Read = "SRIMM"
            Case "14"
                _Read = "SMD"
            Case "15"
                _Read = "SSMP"
            Case "16"
                _Read = "QFP"
            Case "17"
                _Read = "TQFP"
            Case "18"
                _Read = "SOIC"
            Case "19"
                _Read = "LCC"
            Case "20"
                _Read = "PLCC"
            Case "21"
                _Read = "BGA"
            Case "22"
                _Read = "FPBGA"
            Case "23"
                _Read = "LGA"
            Case Else
                _Read = "Unknown"
        End Select

        ' Assigning to the function name sets the return value; the function has no other exit.
        RamFormFactor = _Read
    End Function

    'Translation of the Ram Memory type
    Public Function RamMemoryType(Valore As String) As String
        ' Codes 0 through 21 are named; 22 or any higher code falls to Case Else and returns
        ' "Unknown".
        Dim _Read As String = "0"
        Select Case Valore
            Case "0"
                _Read = "Unknown"
            Case "1"
                _Read = "Other"
            Case "2"
                _Read = "DRAM"
            Case "3"
                _Read = "Synchronous DRAM"
            Case "4"
                _Read = "Cache DRAM"
            Case "5"
                _Read = "EDO"
            Case "6"
                _Read = "EDRAM"
            Case "7"
                _Read = "VRAM"
            Case "8"
                _Read = "SRAM"
            Case "9"
                _Read = "RAM"
            Case "10"
                _Read = "ROM"
            Case "11"
                _Read = "Flash"
            Case "12"
                _Read = "EEPROM"
            Case "13"
                _Read = "FEPROM"
            Case "14"
                _Read = "EPROM"
            Case "15"
                _Read = "CDRAM"
            Case "16"
                _Read = "3DRAM"
            Case "17"
                _Read = "SDRAM"
            Case "18"
                _Read = "SGRAM"
            Case "19"
                _Read = "RDRAM"
            Case "20"
                _Read = "DDR"
            Case "21"
                _Read = "DDR-2"
            Case Else
                _Read = "Unknown"
        End Select

        ' Same return-by-function-name pattern as RamFormFactor.
        RamMemoryType = _Read
    End Function

    'Translation of the Type Detail
    Public Function RamTypeDetail(Valore As String) As String
        Dim _Read As String = "0"
        ' Each case is a single power of two, so only an input with exactly one bit set is named;
        ' a combined value such as "132" (128 + 4) matches no case and returns "Unknown", as does
        ' "0".
        Select Case Valore
            Case "1"
                _Read = "Reserved"
            Case "2"
                _Read = "Other"
            Case "4"
                _Read = "Unknown"
            Case "8"
                _Read = "Fast-paged"
            Case "16"
                _Read = "Static column"
            Case "32"
                _Read = "Pseudo-static"
            Case "64"
                _Read = "RAMBUS"
            Case "128"
                _Read = "Synchronous"
            Case "256"
                _Read = "CMOS"
            Case "512"
                _Read = "EDO"
            Case "1024"
                _Read = "Window DRAM"
            Case "2048"
                _Read = "Cache DRAM"
            Case "4096"
                _Read = "Nonvolatile"
            Case Else
                _Read = "Unknown"
        End Select

        RamTypeDetail = _Read
    End Function
#End Region

#Region "Motherboard Information"



#Region "Metodi per ottenere le informazioni sull CPU"
    'read the processor information
    Public Sub GetProcessorInfo()
        'Request
        Dim server As String = "." 'The Period "." indicates the local machine
        ' Late-bound WMI connection to the local machine's root\cimv2 namespace with
        ' impersonation; the returned object and its members are resolved only at run time.
        Dim machine As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & server & "\root\cimv2")
        ' The query yields one object per processor, so a machine with several processors gets
        ' several full sets of lines under the same node with nothing between them.
        Dim processors As Object = machine.ExecQuery("Select * from Win32_Processor")

        For Each processor In processors
            ' Any failing statement in the loop, such as a property read or a missing "Node_CPU"
            ' node, is skipped and execution continues with the next line, so that entry is simply
            ' absent from the tree.
            On Error Resume Next
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Manufacturer: " & processor.Manufacturer)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Max Clock Speed: " & processor.MaxClockSpeed & " MHz")
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Current Clock Speed: " & processor.CurrentClockSpeed & " MHz")
            ' The raw architecture code is converted to a string for ProcessorArchitecture, which
            ' turns it into a name.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Architecture: " & ProcessorArchitecture(processor.Architecture))
            ' The reported value is divided by ten before display; for example, a reported 12
            ' shows as "1.2 volts".
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Current Voltage: " & processor.CurrentVoltage / 10 & " volts")
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Description: " & processor.Description)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("External Clock: " & processor.ExtClock & " MHz")
            ' The family code is passed to ProcessorFamily for its label instead of being shown as
            ' a number.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Family: " & ProcessorFamily(processor.Family))
            ' Cache sizes are shown as reported, with only a "Kb" suffix added; there is no unit
            ' conversion.
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("L2 Cache Size: " & processor.L2CacheSize & " Kb")
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("L3 Cache Size: " & processor.L3CacheSize & " Kb")
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Level: " & processor.Level)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Load Percentage: " & processor.LoadPercentage & "%")
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Number Of Cores: " & processor.NumberOfCores)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Number Of Logical Processors: " & processor.NumberOfLogicalProcessors)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Processor Id: " & processor.ProcessorId)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Revision: " & processor.Revision)
            My.Forms.Info.Tree_SystemInfo.Nodes("Node_CPU").Nodes.Add("Socket Designation: " & processor.SocketDesignation)
        Next

    End Sub

    ''' <summary>
    ''' Only codes 0, 1, 2, 3, 5, 6 and 9 are named; every other code, including 4, 7 and 8, returns
    ''' "Unknown".
    ''' </summary>
    Public Function ProcessorArchitecture(Valore As String) As String
        Dim _Read As String = "0"
        Select Case Valore
            Case "0" 'x86
                _Read = "x86"
            Case "1" 'MIPS
                _Read = "MIPS"
            Case "2" 'Alpha
                _Read = "Alpha"
            Case "3" 'PowerPC
                _Read = "PowerPC"
            Case "5" 'ARM 
                _Read = "ARM"
            Case "6" 'ia64
                _Read = "Itanium-based systems"
            Case "9" 'x64
                _Read = "x64"
            Case Else
                _Read = "Unknown"
        End Select

        ' Returns the label through the function name, like the memory translators above.
        ProcessorArchitecture = _Read
    End Function
#End Region

#End Region

End Class
