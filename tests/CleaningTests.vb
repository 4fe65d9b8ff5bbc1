Imports System.Drawing
Imports DraviRix.My

Public Class CleaningTests

    ''' <summary>
    ''' The test class gets a new instance for each test, so every field below is built again and
    ''' each test starts with its own folder and files.
    ''' </summary>
    Private ReadOnly Home As String = Ui.NewFolder()
    Private ReadOnly Local As String = Path.Combine(Home, "local")
    ''' <summary>
    ''' The second argument is the size each test expects for that file: 100 here, then 200, 300 and
    ''' 424, for 1024 bytes in all.
    ''' </summary>
    Private ReadOnly Crash As String = Ui.WriteFile(Path.Combine(Home, "roaming", "Mozilla", "Firefox", "Crash Reports", "pending", "crash.dmp"), 100)
    Private ReadOnly Backup As String = Ui.WriteFile(Path.Combine(Home, "roaming", "Mozilla", "Firefox", "Profiles", "abc.default", "bookmarkbackups", "backup.jsonlz4"), 200)
    Private ReadOnly Cache As String = Ui.WriteFile(Path.Combine(Local, "Mozilla", "Firefox", "Profiles", "abc.default", "cache2", "entries", "ENTRY"), 300)
    Private ReadOnly ChromeData As String = Ui.WriteFile(Path.Combine(Local, "Google", "Chrome", "User Data", "Default", "Cache", "data_1"), 424)

    ''' <summary>
    ''' Points the program's config and data folders at the fixture tree. The variables are
    ''' process-wide, so the last constructor to run wins. XDG_DATA_HOME also decides where the
    ''' trash stub moves files, which is Local/Trash/files.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, "roaming"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Local)
    End Sub

    ''' <summary>
    ''' A new System Cleaner page after Scan Now, with Windows (whose Temp is the whole temp folder)
    ''' and Firefox's cache unchecked.
    ''' </summary>
    Private Function Scanned() As DraviRix.Cleaning
        ' Clearing the My.Forms default instance makes the next read create a fresh form, so no
        ' checks or rows carry over from an earlier test.
        MyProject.Forms.Cleaning = Nothing
        Dim Cleaning As DraviRix.Cleaning = MyProject.Forms.Cleaning
        Cleaning.Show()
        Cleaning.Tree_SoftwareList.Nodes("Node_Windows").Checked = False
        ' Firefox's cache category is unchecked but still scanned, so its row is listed unchecked
        ' and it is left on disk by Clean Now.
        Cleaning.Tree_SoftwareList.Nodes("Node_Firefox").Nodes("Node_Cache").Checked = False
        Cleaning.btn_ScanNow.PerformClick()
        Return Cleaning
    End Function

    <Fact>
    Public Sub ScanNowListsTheFilesOfEachCheckedProgramWithTotalsAndCaptions()
        Ui.Run(Sub()
                   Dim Cleaning As DraviRix.Cleaning = Scanned()
                   ' Each row becomes path|size|Tag|ImageIndex. Rows keep scan order, the Firefox
                   ' categories then Chrome, and the image index is 1 for Firefox and 2 for
                   ' Chrome.
                   Assert.Equal({Crash & "|100 bytes|FF_CrashReports|1", Backup & "|200 bytes|FF_BookmarkBackups|1",
                                 Cache & "|300 bytes|FF_Cache|1", ChromeData & "|424 bytes|GC_Cache|2"},
                                Cleaning.Tree_Detailed.Items.Cast(Of ListViewItem)().Select(Function(Row) String.Join("|", Row.Text, Row.SubItems(1).Text, Row.Tag, Row.ImageIndex)))
                   ' 100 + 200 + 300 + 424 = 1024 bytes, one division by 1024, so "1 Kb".
                   Assert.Equal("1 Kb", Cleaning.lblTotalSpace.Text)
                   Assert.Equal("4", Cleaning.lbl_TotalFiles.Text)
                   Dim Roots As TreeNodeCollection = Cleaning.Tree_SoftwareList.Nodes
                   ' 100 + 200 + 300 = 600 bytes, so the unchecked cache still counts in the
                   ' program's total.
                   Assert.Equal("Mozilla Firefox (600 bytes)", Roots("Node_Firefox").Text)
                   Assert.Equal("Google Chrome (424 bytes)", Roots("Node_GoogleChrome").Text)
                   Assert.Equal("Opera (0 bytes)", Roots("Node_Opera").Text)
                   ' The unchecked Windows node gets no size suffix at all, while Opera, checked
                   ' but empty, shows "(0 bytes)".
                   Assert.Equal("Windows", Roots("Node_Windows").Text)
                   Assert.True(Cleaning.btn_CleanNow.Enabled)
                   Assert.True(Cleaning.Btn_DetailedLog.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DetailedLogTogglesTheListWithEachRowCheckedAsItsCategory()
        Ui.Run(Sub()
                   Dim Cleaning As DraviRix.Cleaning = Scanned()
                   Cleaning.Btn_DetailedLog.PerformClick()
                   Assert.True(Cleaning.Tree_Detailed.Visible)
                   ' The third row is Firefox's unchecked cache, so only it is False.
                   Assert.Equal({True, True, False, True}, Cleaning.Tree_Detailed.Items.Cast(Of ListViewItem)().Select(Function(Row) Row.Checked))
                   Cleaning.Btn_DetailedLog.PerformClick()
                   Assert.False(Cleaning.Tree_Detailed.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckingAProgramCarriesToItsCategoriesAndCheckingACategoryChecksItsProgram()
        Ui.Run(Sub()
                   MyProject.Forms.Cleaning = Nothing
                   Dim Tree As TreeView = MyProject.Forms.Cleaning.Tree_SoftwareList
                   Dim Firefox As TreeNode = Tree.Nodes("Node_Firefox")
                   Firefox.Checked = False
                   ' Setting Checked in code raises AfterCheck with action Unknown. Here the event
                   ' is raised again with a mouse or keyboard action, and the asserts check what
                   ' follows from that call.
                   Ui.Raise(Tree, "OnAfterCheck", New TreeViewEventArgs(Firefox, TreeViewAction.ByMouse))
                   Assert.All(Firefox.Nodes.Cast(Of TreeNode)(), Sub(Category) Assert.False(Category.Checked))
                   Firefox.Checked = True
                   Ui.Raise(Tree, "OnAfterCheck", New TreeViewEventArgs(Firefox, TreeViewAction.ByKeyboard))
                   Assert.All(Firefox.Nodes.Cast(Of TreeNode)(), Sub(Category) Assert.True(Category.Checked))

                   Dim Cache As TreeNode = Firefox.Nodes("Node_Cache")
                   ' Unchecking one category must leave its program checked.
                   Cache.Checked = False
                   Ui.Raise(Tree, "OnAfterCheck", New TreeViewEventArgs(Cache, TreeViewAction.ByMouse))
                   Assert.True(Firefox.Checked)
                   ' With the program unchecked, checking a category checks the program again.
                   Firefox.Checked = False
                   Cache.Checked = True
                   Ui.Raise(Tree, "OnAfterCheck", New TreeViewEventArgs(Cache, TreeViewAction.ByMouse))
                   Assert.True(Firefox.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub CleanNowSendsTheCheckedFilesToTheTrashAndResetsThePage()
        Ui.Run(Sub()
                   ' Cleared so this test reads a freshly created progress window.
                   MyProject.Forms.CleaningProgress = Nothing
                   Dim Cleaning As DraviRix.Cleaning = Scanned()
                   Cleaning.btn_CleanNow.PerformClick()
                   Dim Progress As DraviRix.CleaningProgress = MyProject.Forms.CleaningProgress
                   Assert.True(Progress.Visible)
                   Ui.WaitFor(Function() Not Progress.Visible)

                   Assert.Equal({"backup.jsonlz4", "crash.dmp", "data_1"}, Directory.GetFiles(Path.Combine(Local, "Trash", "files")).Select(Function(Entry) Path.GetFileName(Entry)).OrderBy(Function(Name) Name, StringComparer.Ordinal))
                   Assert.False(File.Exists(Crash))
                   Assert.True(File.Exists(Cache))
                   ' The label keeps the last row handled, which is Chrome's file.
                   Assert.Equal(ChromeData, Progress.lbl_CurrentRemovedFile.Text)
                   ' The value is 4, the full row count, even though only three files moved, so
                   ' the bar counts every listed row.
                   Assert.Equal(4, Progress.DeleteProgress.Value)
                   Assert.Empty(Cleaning.Tree_Detailed.Items)
                   Assert.Equal("Mozilla Firefox", Cleaning.Tree_SoftwareList.Nodes("Node_Firefox").Text)
                   Assert.Equal("Google Chrome", Cleaning.Tree_SoftwareList.Nodes("Node_GoogleChrome").Text)
                   ' After a clean the total is reset to "0 Mb", not to the "0 bytes" shown after
                   ' a scan.
                   Assert.Equal("0 Mb", Cleaning.lblTotalSpace.Text)
                   Assert.Equal("0", Cleaning.lbl_TotalFiles.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScanNowDuringACleanLeavesTheListToTheClean()
        Ui.Run(Sub()
                   ' The 300 extra 10-byte files make the clean long enough for Scan Now to be
                   ' pressed while it runs.
                   Dim Cached As String() = Enumerable.Range(1, 300).Select(Function(i) Ui.WriteFile(Path.Combine(Path.GetDirectoryName(ChromeData), "f_" & i), 10)).ToArray()
                   Dim Cleaning As DraviRix.Cleaning = Scanned()
                   Cleaning.btn_CleanNow.PerformClick()
                   Dim Progress As DraviRix.CleaningProgress = MyProject.Forms.CleaningProgress
                   ' Waiting past 100 places the rescan in the middle of the clean.
                   Ui.WaitFor(Function() Progress.DeleteProgress.Value > 100)
                   Using Watch As IDisposable = Ui.WhenModalOpens("Error", Sub(Box) Box.Close())
                       Cleaning.btn_ScanNow.PerformClick()
                       Ui.WaitFor(Function() Not Progress.Visible)
                   End Using
                   ' Every extra file and ChromeData are gone, so the clean finished its whole
                   ' list despite the rescan.
                   Assert.Empty(Cached.Where(Function(Entry) File.Exists(Entry)))
                   Assert.False(File.Exists(ChromeData))
               End Sub)
    End Sub

    <Fact>
    Public Sub CleanNowAfterAScanThatFoundNothingFinishesWithTheTotalsReset()
        Ui.Run(Sub()
                   ' Both folders are replaced with fresh ones before the scan, so nothing is
                   ' found and the total reads "0 bytes".
                   Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Ui.NewFolder())
                   Environment.SetEnvironmentVariable("XDG_DATA_HOME", Ui.NewFolder())
                   Dim Cleaning As DraviRix.Cleaning = Scanned()
                   Assert.Equal("0 bytes", Cleaning.lblTotalSpace.Text)
                   Cleaning.btn_CleanNow.PerformClick()
                   Ui.WaitFor(Function() Not MyProject.Forms.CleaningProgress.Visible)
                   Assert.Equal("0 Mb", Cleaning.lblTotalSpace.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheProgressWindowFollowsALeftButtonDragOnly()
        Ui.Run(Sub()
                   Dim Progress As DraviRix.CleaningProgress = MyProject.Forms.CleaningProgress
                   Progress.Show()
                   Dim Start As Point = Progress.Location
                   Drag(Progress, MouseButtons.Left)
                   ' The left drag moves the window by the mouse offset, (70 - 40, 30 - 10) = (30,
                   ' 20).
                   Assert.Equal(New Point(Start.X + 30, Start.Y + 20), Progress.Location)
                   ' A right-button drag must leave the window where the left drag put it.
                   Drag(Progress, MouseButtons.Right)
                   Assert.Equal(New Point(Start.X + 30, Start.Y + 20), Progress.Location)
                   Progress.Hide()
               End Sub)
    End Sub

    ''' <summary>
    ''' Presses Button at (40, 10) in the window, moves the mouse by (30, 20) and lets go.
    ''' </summary>
    Private Sub Drag(Window As Form, Button As MouseButtons)
        ' The real cursor is moved as well as the event raised, so a handler that reads
        ' Cursor.Position sees the same points. DoEvents lets pending messages run before each
        ' event.
        Cursor.Position = Window.PointToScreen(New Point(40, 10))
        Application.DoEvents()
        Ui.Raise(Window, "OnMouseDown", New MouseEventArgs(Button, 1, 40, 10, 0))
        Cursor.Position = Window.PointToScreen(New Point(70, 30))
        Application.DoEvents()
        ' Move events carry 0 clicks, and press and release carry 1, as real mouse input would.
        Ui.Raise(Window, "OnMouseMove", New MouseEventArgs(Button, 0, 70, 30, 0))
        Ui.Raise(Window, "OnMouseUp", New MouseEventArgs(Button, 1, 70, 30, 0))
    End Sub

End Class
