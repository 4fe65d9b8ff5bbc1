' Lists each keyboard WMI reports on the local machine under the Node_Other tree node, adding its
' description, error code, layout and function-key count as child nodes.
Imports System.IO.File
Imports System.Security.Cryptography
Imports filesize.filesize
Imports System.Linq
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class Info
    Inherits System.Windows.Forms.Form

    Public Sub GetKeyboardInfo()
        Dim strComputer As String
        ' A single dot names the local computer in the WMI moniker path.
        strComputer = "."
        Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        Dim colItems = objWMIService.ExecQuery("Select * from Win32_Keyboard")

        For Each objItem In colItems
            ' A failing statement is skipped, so one bad property drops only its own child node.
            On Error Resume Next
            ' Keyed by DeviceID so the following lines can find this node again.
            Me.Tree_SystemInfo.Nodes("Node_Other").Nodes.Add(objItem.DeviceID, objItem.Name)
            Me.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.DeviceID).Nodes.Add("Description: " & objItem.Description)
            Me.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.DeviceID).Nodes.Add("ConfigManagerErrorCode: " & objItem.ConfigManagerErrorCode)
            Me.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.DeviceID).Nodes.Add("Layout: " & objItem.Layout)
            Me.Tree_SystemInfo.Nodes("Node_Other").Nodes.Item(objItem.DeviceID).Nodes.Add("NumberOfFunctionKeys: " & objItem.NumberOfFunctionKeys)
        Next
    End Sub

End Class
