' Lists the local computer's desktop monitors, read from WMI, under the tree's "Node_Monitor"
' node. GetMonitorInfo queries Win32_DesktopMonitor and adds one child node per property for each
' monitor, calling MonitorAvailability to turn the numeric availability code into text. The tree
' must already contain a node keyed "Node_Monitor" before GetMonitorInfo runs.
Imports System.ComponentModel

Partial Public Class Info
    Inherits System.Windows.Forms.Form

    Public Sub GetMonitorInfo()

        Dim strComputer As String
        strComputer = "."
        ' The "." host makes the moniker point at the local machine's root\cimv2 namespace, with
        ' impersonation so WMI runs the query under the caller's identity.
        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        ' The objects are late-bound, so each property below is looked up by name only at run
        ' time.
        Dim objMonitors As Object = objWMIService.ExecQuery("Select * from Win32_DesktopMonitor")
        Dim objMonitor

        For Each objMonitor In objMonitors
            ' An exception leaves that monitor's earlier nodes in place, skips its remaining
            ' properties and moves on to the next monitor. Without a "Node_Monitor" node, the
            ' first Add fails here and each monitor is skipped silently.
            Try

                ' Availability comes first, so a value that can't convert to UInt16 means no nodes
                ' at all for that monitor.
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("Availability: " & MonitorAvailability(objMonitor.Availability))
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("Caption: " & objMonitor.Caption)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("Description: " & objMonitor.Description)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("DeviceID: " & objMonitor.DeviceID)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("Status: " & objMonitor.Status)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("MonitorManufacturer: " & objMonitor.MonitorManufacturer)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("MonitorType: " & objMonitor.MonitorType)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("PixelsPerXLogicalInch: " & objMonitor.PixelsPerXLogicalInch)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("PixelsPerYLogicalInch: " & objMonitor.PixelsPerYLogicalInch)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("PNPDeviceID: " & objMonitor.PNPDeviceID)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("ScreenHeight: " & objMonitor.ScreenHeight)
                Me.Tree_SystemInfo.Nodes("Node_Monitor").Nodes.Add("ScreenWidth: " & objMonitor.ScreenWidth)
            Catch ex As Exception
                'property not supported
            End Try
        Next
    End Sub
    ''' <summary>
    ''' The string cases are converted to numbers for comparison, so 3 gives "Running". Any code
    ''' outside 1–17, including 0, falls to "Unknown", the same text as code 2.
    ''' </summary>
    Function MonitorAvailability(ByRef Availability As UInt16) As String
        Select Case Availability
            Case "1"
                Return "Other"
            Case "2"
                Return "Unknown"
            Case "3"
                Return "Running"
            Case "4"
                Return "Warning"
            Case "5"
                Return "In Test"
            Case "6"
                Return "Not Applicable"
            Case "7"
                Return "Power(Off)"
            Case "8"
                Return "Off(Line)"
            Case "9"
                Return "Off(Duty)"
            Case "10"
                Return "Degraded"
            Case "11"
                Return "Not Installed"
            Case "12"
                Return "Install Error"
            Case "13"
                Return "Power(Save - Unknown)"
            Case "14"
                Return "Power Save - Low Power Mode"
            Case "15"
                Return "Power(Save - Standby)"
            Case "16"
                Return "Power(Cycle)"
            Case "17"
                Return "Power(Save - Warning)"
            Case Else
                Return "Unknown"
        End Select
    End Function
End Class
