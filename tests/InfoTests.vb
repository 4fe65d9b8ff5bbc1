Imports DraviRix.My

Public Class InfoTests

    ''' <summary>
    ''' A new System Info page, loaded from the test's WMI data file.
    ''' </summary>
    Private Function Loaded() As DraviRix.Info
        ' The DRAVIRIX_WMI variable points the program at the test data file beside the test
        ' binaries, and the expected lines in these tests are written against that file.
        Environment.SetEnvironmentVariable("DRAVIRIX_WMI", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wmi-test.txt"))
        ' Setting the My.Forms instance to Nothing disposes it, so the next read builds a fresh
        ' Info form and each test starts from a newly filled tree instead of one left over from an
        ' earlier test.
        MyProject.Forms.Info = Nothing
        Dim Info As DraviRix.Info = MyProject.Forms.Info
        ' The tree is read only after the form is shown, so it is shown here before being
        ' returned.
        Info.Show()
        Return Info
    End Function

    Private Function Lines(Node As TreeNode) As IEnumerable(Of String)
        ' Only the direct children's texts come back, one level deep. Nested groups, such as the
        ' BIOS characteristics, need their own call on that child node.
        Return Node.Nodes.Cast(Of TreeNode)().Select(Function(Child) Child.Text)
    End Function

    <Fact>
    Public Sub SystemInfoFillsEachBranchFromWmiAndDropsOnlyTheMissingLines()
        ' Ui.Run executes the steps on the single STA worker thread that owns every form, and
        ' rethrows any failure on the test thread.
        Ui.Run(Sub()
                   Dim Tree As TreeView = Loaded().Tree_SystemInfo
                   Assert.Equal("Node_OS", Tree.Nodes(0).Name)
                   Assert.Equal("Operating System", Tree.Nodes(0).Text)
                   Assert.Equal(0, Tree.Nodes(0).ImageIndex)
                   ' The operating system lines are compared in order. Both dates are expected as
                   ' the raw WMI timestamp text, not reformatted.
                   Assert.Equal({"Caption: Test OS", "Version: 1.0", "Build Number: 100", "Architecture: 64-bit", "Computer Name: TESTBOX",
                                 "Install Date: 20200101000000.000000+000", "Last Boot Up Time: 20260101000000.000000+000"}, Lines(Tree.Nodes(0)))
                   Assert.Equal({"Manufacturer: Board Maker", "Product: B1", "Serial Number: S1", "Version: V1"}, Lines(Tree.Nodes("Node_Motherboard")))
                   Assert.Equal({"Manufacturer: Chip Maker", "Current Clock Speed: 3600 MHz", "Architecture: x64", "Family: AMD Athlon 64"}, Lines(Tree.Nodes("Node_CPU")))
                   ' Each RAM module becomes a child node labelled with its bank label. The
                   ' module's own details sit one level lower.
                   Assert.Equal({"BANK 0", "BANK 1"}, Lines(Tree.Nodes("Node_Ram")))
                   ' Each mouse is its own child under Node_Other. Exactly one "Name: " line is
                   ' taken from each, so any other fields the mice carry don't affect the result.
                   Assert.Equal({"Name: Mouse A", "Name: Mouse B"}, Tree.Nodes("Node_Other").Nodes.Cast(Of TreeNode)().Select(Function(Mouse) Lines(Mouse).Single(Function(Line) Line.StartsWith("Name: "))))
               End Sub)
    End Sub

    <Fact>
    Public Sub MemoryAndBiosCodesComeOutAsWords()
        Ui.Run(Sub()
                   Dim Tree As TreeView = Loaded().Tree_SystemInfo
                   Dim Ram As TreeNodeCollection = Tree.Nodes("Node_Ram").Nodes
                   ' The expected texts show the memory codes translated to words, such as DIMM
                   ' and DDR. Capacity is shown in the same unit style as the size formatter.
                   Assert.Equal({"Bank Label: BANK 0", "Capacity: 8 Gb", "Data Width: 64 bits", "Description: Physical Memory", "Device Locator: DIMM_A1",
                                 "Form Factor: DIMM", "Manufacturer: M0", "Memory Type: DDR"}, Lines(Ram(0)))
                   ' For the second bank, only the three translated lines are kept through Like
                   ' patterns, so its other fields aren't part of the comparison.
                   Assert.Equal({"Capacity: 4 Gb", "Form Factor: SODIMM", "Memory Type: DDR-2"}, Lines(Ram(1)).Where(Function(Line) Line Like "Capacity*" OrElse Line Like "Form*" OrElse Line Like "Memory*"))
                   ' Characteristics is a group nested inside the BIOS branch. Each of its
                   ' children is one characteristic written as a sentence, and "Unknown" is among
                   ' them.
                   Assert.Equal({"PCI is supported", "Boot from CD is supported", "Reserved for BIOS vendor", "Unknown"},
                                Lines(Tree.Nodes("Node_Bios").Nodes("Node_Characteristics")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchOpensTheSelectedLineOnEachEngine()
        Ui.Run(Sub()
                   Dim Bin As String = Ui.NewFolder()
                   Dim Opened As String = Path.Combine(Bin, "opened")
                   File.WriteAllText(Path.Combine(Bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Opened & """" & vbLf)
                   ' The script must be executable before the program can launch it. The test
                   ' waits for chmod to finish before any click.
                   Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(Bin, "xdg-open") & """").WaitForExit()
                   ' Putting the new folder first in PATH makes this script the xdg-open that gets
                   ' found.
                   Environment.SetEnvironmentVariable("PATH", Bin & ":" & Environment.GetEnvironmentVariable("PATH"))

                   Dim Info As DraviRix.Info = Loaded()
                   ' The selected line is the first Motherboard child, "Manufacturer: Board
                   ' Maker", which each engine should search for.
                   Info.Tree_SystemInfo.SelectedNode = Info.Tree_SystemInfo.Nodes("Node_Motherboard").Nodes(0)
                   Dim Engines As ToolStripMenuItem() = {Info.menu_SearchBing, Info.menu_SearchDuckDuckGo, Info.menu_SearchGoogle, Info.menu_SearchYahoo}
                   For Each Engine In Engines
                       ' The launch can finish after PerformClick returns, so the test counts
                       ' lines before each click and waits for exactly one more. This also keeps
                       ' the file's lines in the same order as Engines.
                       Dim Before As Integer = If(File.Exists(Opened), File.ReadAllLines(Opened).Length, 0)
                       Engine.PerformClick()
                       Ui.WaitFor(Function() File.Exists(Opened) AndAlso File.ReadAllLines(Opened).Length = Before + 1)
                   Next
                   ' The query is the selected line's full text, URL-encoded: the colon becomes
                   ' %3A and spaces become +.
                   Assert.Equal({"http://www.bing.com/search?q=Manufacturer%3A+Board+Maker", "https://duckduckgo.com/?q=Manufacturer%3A+Board+Maker",
                                 "http://www.google.it/search?source=hp&q=Manufacturer%3A+Board+Maker", "https://search.yahoo.com/search?p=Manufacturer%3A+Board+Maker"},
                                File.ReadAllLines(Opened))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchAndExportSelectedDoNothingAfterARightClickOnEmptySpace()
        Ui.Run(Sub()
                   Dim Info As DraviRix.Info = Loaded()
                   Dim Tree As TreeView = Info.Tree_SystemInfo
                   ' The right click lands 5 pixels from the left and 5 above the bottom edge. The
                   ' assertion that follows shows no node sits there, so nothing gets selected.
                   Ui.Raise(Tree, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, Tree.Height - 5, 0))
                   Assert.Null(Tree.SelectedNode)
                   ' With nothing selected, each search and export item is clicked. The test
                   ' passes only if none of them throws, and no Save As answer is set up here.
                   For Each Item In {Info.menu_SearchBing, Info.menu_SearchDuckDuckGo, Info.menu_SearchGoogle, Info.menu_SearchYahoo, Info.menu_ExportSelected, Info.menu_exportHTMLSelected}
                       Item.PerformClick()
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks an export with Node selected, saves as FileName in a new folder and gives the lines
    ''' written; the dialog adds .txt to a name without an extension.
    ''' </summary>
    Private Function Exported(Info As DraviRix.Info, Export As ToolStripMenuItem, Node As TreeNode, FileName As String) As String()
        ' A new folder per call keeps successive exports from reading each other's files.
        Dim Target As String = Path.Combine(Ui.NewFolder(), FileName)
        Info.Tree_SystemInfo.SelectedNode = Node
        ' The answer must be registered before the click, because the modal Save As blocks
        ' PerformClick until it closes. The watch's timer then fills it in from within the
        ' dialog's own message loop.
        Ui.SaveAs(Target)
        Export.PerformClick()
        ' A name without an extension, such as "export", is read back as "export.txt".
        Return File.ReadAllLines(If(Path.HasExtension(Target), Target, Target & ".txt"))
    End Function

    <Fact>
    Public Sub ExportWritesTheSelectedGroupOrTheWholeTreeAsText()
        Ui.Run(Sub()
                   Dim Info As DraviRix.Info = Loaded()
                   Dim Tree As TreeView = Info.Tree_SystemInfo
                   ' Selecting a single child (Nodes(1)) exports its whole group: the parent line
                   ' "Motherboard", then all of its children. Skip(1) leaves the first written
                   ' line out of the comparison.
                   Assert.Equal({"Motherboard", "Manufacturer: Board Maker", "Product: B1", "Serial Number: S1", "Version: V1"},
                                Exported(Info, Info.menu_ExportSelected, Tree.Nodes("Node_Motherboard").Nodes(1), "export").Skip(1))
                   ' Nested lines inside a selected group are indented by two spaces under their
                   ' parent.
                   Assert.Equal({"Bios", "Current Language: en", "Manufacturer: Bios Maker", "BIOS Version: 1", "Status: OK", "Version: V2", "Description: D",
                                 "Characteristics", "  PCI is supported", "  Boot from CD is supported", "  Reserved for BIOS vendor", "  Unknown"},
                                Exported(Info, Info.menu_ExportSelected, Tree.Nodes("Node_Bios"), "export").Skip(1))
                   ' Export All ignores the selection and writes the whole tree: roots unindented,
                   ' children at two spaces, grandchildren at four, after a blank line.
                   Dim All As String() = Exported(Info, Info.menu_ExportAll, Tree.Nodes("Node_Bios"), "export")
                   Assert.Equal({"", "Operating System", "  Caption: Test OS"}, All.Skip(1).Take(3))
                   Assert.Contains("    PCI is supported", All)
                   ' Past the first two lines, the unindented lines are exactly the root texts in
                   ' tree order.
                   Assert.Equal(Tree.Nodes.Cast(Of TreeNode)().Select(Function(Root) Root.Text), All.Skip(2).Where(Function(Line) Not Line.StartsWith(" ")))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheSelectedGroupOrTheWholeTreeAsHtml()
        Ui.Run(Sub()
                   Dim Info As DraviRix.Info = Loaded()
                   Dim Tree As TreeView = Info.Tree_SystemInfo
                   ' Skip(3) passes the header lines. Each group line is written as a <p>, and a
                   ' leaf child is followed by an empty <ul></ul> pair. The closing body and html
                   ' tags are joined to the last </ul>.
                   Assert.Equal({"<p>Motherboard</p>", "<p>Manufacturer: Board Maker</p>", "<ul>", "</ul>", "<p>Product: B1</p>", "<ul>", "</ul>",
                                 "<p>Serial Number: S1</p>", "<ul>", "</ul>", "<p>Version: V1</p>", "<ul>", "</ul></body></html>"},
                                Exported(Info, Info.menu_exportHTMLSelected, Tree.Nodes("Node_Motherboard").Nodes(1), "export.html").Skip(3))
                   Dim Bios As String() = Exported(Info, Info.menu_exportHTMLSelected, Tree.Nodes("Node_Bios"), "export.html")
                   Assert.Equal({"<p>Bios</p>", "<p>Current Language: en</p>", "<ul>", "</ul>"}, Bios.Skip(3).Take(4))
                   ' A nested group's children go inside its list as <li> items, and the document
                   ' ends with that group's list.
                   Assert.Equal({"<p>Characteristics</p>", "<ul>", "<li>PCI is supported</li>", "<li>Boot from CD is supported</li>",
                                 "<li>Reserved for BIOS vendor</li>", "<li>Unknown</li>", "</ul></body></html>"}, Bios.Skip(Bios.Length - 7))
                   Dim All As String() = Exported(Info, Info.menu_exportHTMLAll, Tree.Nodes("Node_Bios"), "export.html")
                   ' In the whole-tree HTML, a root's children are <li> items, each followed by
                   ' its own empty list.
                   Assert.Equal({"", "<p>Operating System</p>", "<ul>", "<li>Caption: Test OS</li>", "<ul>", "</ul>"}, All.Skip(3).Take(6))
                   Assert.Contains("<li>PCI is supported</li>", All)
                   ' Printer is the last root, and its list is empty.
                   Assert.Equal({"<p>Printer</p>", "<ul>", "</ul></body></html>"}, All.Skip(All.Length - 3))
               End Sub)
    End Sub

End Class
