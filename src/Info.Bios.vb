' Fills the BIOS branch of a system-information tree view on the form with data read through
' Windows Management Instrumentation on the local machine. The routine queries Win32_BIOS and, for
' each BIOS object returned, adds text nodes for a few scalar properties. It then adds a
' Characteristics sub-node whose children turn each numeric characteristic code into a readable
' line. All WMI access is late-bound, so member names are resolved only at run time. The tree must
' already hold a root node keyed "Node_Bios", and node keys are the only link between the Add and
' lookup calls.
Partial Public Class Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only output is the nodes it appends. Calling it
    ''' twice appends a second copy of every line under the same parent rather than replacing the
    ''' first.
    ''' </summary>
    Public Sub GetBiosInfo()
        ' A dot names the local computer, so the joined path below reads \\.\root\cimv2.
        Dim computer As String = "."

        ' The winmgmts moniker returns a WMI services object bound to the root\cimv2 namespace,
        ' using impersonation. This call sits outside the Try, so a connection failure propagates
        ' to the caller.
        Dim objWMI As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2", Nothing)
        ' The result is a collection holding every Win32_BIOS instance; if it is empty the loop
        ' adds nothing, not even the Characteristics node.
        Dim bioses As Object = objWMI.ExecQuery("Select * from Win32_BIOS")
        ' obj is late-bound, so each property read below is resolved by name at run time, and a
        ' misspelt name fails only when it executes.
        For Each obj In bioses
            ' Any exception while handling one BIOS object ends work on that object silently, and
            ' nodes already added stay in the tree. A missing Node_Bios root is one cause: the key
            ' lookup returns Nothing and the next member access throws. The loop then moves on to
            ' the next object.
            Try
                ' Each Nodes(key) call looks the root up by key again, and the six lines appear
                ' under it in the order written.
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Current Language: " & obj.CurrentLanguage)
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Manufacturer: " & obj.Manufacturer)
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("BIOS Version: " & obj.SMBIOSBIOSVersion)
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Status: " & obj.Status)
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Version: " & obj.Version)
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Description: " & obj.Description)
                ' This overload takes a key and display text, and the key lets the loop below find
                ' this node again. With several BIOS objects, a second node with the same key is
                ' added. Lookup by key returns the first match, so later characteristics land
                ' under the first node.
                Info.Tree_SystemInfo.Nodes("Node_Bios").Nodes.Add("Node_Characteristics", "Characteristics")
                ' Carries the text from the matching Case to its Add call and is overwritten on
                ' each pass.
                Dim Line As String = Nothing
                ' The bound of 100 is a ceiling, not the array size. Once i passes the last
                ' element, the indexed read throws and the Catch ends this object's processing.
                ' The number of child nodes therefore equals the array length, up to 101.
                For i As Integer = 0 To 100
                    ' Each element is a numeric code compared against string Case labels through
                    ' late binding. For example, a code of 7 matches Case "7" and adds "PCI is
                    ' supported". Every branch adds exactly one child, so child order follows
                    ' array order.
                    Select Case obj.BiosCharacteristics(i)
                        ' Codes 0 and 1 produce the same text, so the tree does not distinguish
                        ' them.
                        Case "0"
                            Line = "Reserved"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "1"
                            Line = "Reserved"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        ' Code 2 shares its text with the Case Else branch, so it looks the same
                        ' in the tree as an unlisted code.
                        Case "2"
                            Line = "Unknown"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "3"
                            Line = "BIOS Characteristics Not Supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "4"
                            Line = "ISA is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "5"
                            Line = "MCA is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "6"
                            Line = "EISA is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "7"
                            Line = "PCI is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "8"
                            Line = "PC Card (PCMCIA) is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "9"
                            Line = "Plug and Play is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "10"
                            Line = "APM is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "11"
                            Line = "BIOS is Upgradable (Flash)"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "12"
                            Line = "BIOS shadowing is allowed"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "13"
                            Line = "VL-VESA is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "14"
                            Line = "ESCD support is available"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "15"
                            Line = "Boot from CD is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "16"
                            Line = "Selectable Boot is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "17"
                            Line = "BIOS ROM is socketed"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "18"
                            Line = "Boot From PC Card (PCMCIA) is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "19"
                            Line = "EDD (Enhanced Disk Drive) Specification is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "20"
                            Line = "Int 13h - Japanese Floppy for NEC 9800 1.2mb (3.5, 1k Bytes/Sector, 360 RPM) is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "21"
                            Line = "Int 13h - Japanese Floppy for Toshiba 1.2mb (3.5, 360 RPM) is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "22"
                            Line = "Int 13h - 5.25 / 360 KB Floppy Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "23"
                            Line = "Int 13h - 5.25 /1.2MB Floppy Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "24"
                            Line = "Int 13h - 3.5 / 720 KB Floppy Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "25"
                            Line = "Int 13h - 3.5 / 2.88 MB Floppy Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "26"
                            Line = "Int 5h, Print Screen Service is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "27"
                            Line = "Int 9h, 8042 Keyboard services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "28"
                            Line = "Int 14h, Serial Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "29"
                            Line = "Int 17h, printer services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "30"
                            Line = "Int 10h, CGA/Mono Video Services are supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "31"
                            Line = "NEC PC-98"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "32"
                            Line = "ACPI is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "33"
                            Line = "USB Legacy is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "34"
                            Line = "AGP is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "35"
                            Line = "I2O boot is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "36"
                            Line = "LS-120 boot is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "37"
                            Line = "ATAPI ZIP Drive boot is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "38"
                            Line = "1394 boot is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        Case "39"
                            Line = "Smart Battery is supported"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        ' Codes 40 through 47 share one label, so a BIOS reporting three of them
                        ' shows that same line three times.
                        Case "40", "41", "42", "43", "44", "45", "46", "47"
                            Line = "Reserved for BIOS vendor"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        ' Codes 48 through 63 likewise share one label, and one child is still
                        ' added per code.
                        Case "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63"
                            Line = "Reserved for System vendor"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                        ' Any code above 63, or any value that matches no label, lands here and is
                        ' shown as Unknown, so no element is skipped.
                        Case Else
                            Line = "Unknown"
                            Info.Tree_SystemInfo.Nodes.Item("Node_Bios").Nodes.Item("Node_Characteristics").Nodes.Add(Line)
                    End Select
                Next i
            Catch ex As Exception

            End Try
        Next obj

    End Sub

End Class
