Imports DraviRix.My

Public Class StartTests

    <Fact>
    Public Sub MainOpensOnTheCleaningPageAndItsButtonsSwapAndResizeThePages()
        Ui.Run(Sub()
                   ' Info is loaded from the same test WMI data file used by the Info tests.
                   Environment.SetEnvironmentVariable("DRAVIRIX_WMI", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wmi-test.txt"))
                   ' All four page forms are cleared, so Main builds new instances instead of
                   ' reusing state from other tests.
                   MyProject.Forms.Main = Nothing
                   MyProject.Forms.Cleaning = Nothing
                   MyProject.Forms.Info = Nothing
                   MyProject.Forms.Opzioni = Nothing
                   Dim Main As DraviRix.Main = MyProject.Forms.Main
                   Main.Show()
                   Application.DoEvents()
                   Assert.Equal(variables.SoftwareName & " " & variables.SoftwareVersion & " beta", Main.Text)
                   ' At start the panel holds exactly one control, the Cleaning form. The other
                   ' pages only join the panel when first visited.
                   Assert.Equal({CType(MyProject.Forms.Cleaning, Control)}, Main.MainPanel.Controls.Cast(Of Control)())
                   ' Every root in the software list starts checked.
                   Assert.All(MyProject.Forms.Cleaning.Tree_SoftwareList.Nodes.Cast(Of TreeNode)(), Sub(Root) Assert.True(Root.Checked))

                   Dim Pages As New Dictionary(Of Button, Control) From {
                       {Main.btn_SystemCleaner, MyProject.Forms.Cleaning}, {Main.btn_SystemInfo, MyProject.Forms.Info}, {Main.btn_OptionsTitle, MyProject.Forms.Opzioni}}
                   Dim Lines As New List(Of Integer)
                   ' The visit order reaches every page, and it returns to Info so its node counts
                   ' can be compared.
                   For Each Visit In {Main.btn_SystemInfo, Main.btn_SystemCleaner, Main.btn_SystemInfo, Main.btn_OptionsTitle, Main.btn_SystemCleaner}
                       Visit.PerformClick()
                       ' After each click, only the chosen page is visible in the panel. Pages
                       ' added earlier stay hidden.
                       Assert.Equal({Pages(Visit)}, Main.MainPanel.Controls.Cast(Of Control)().Where(Function(Shown) Shown.Visible))
                       If Visit Is Main.btn_SystemInfo Then
                           Dim Tree As TreeView = MyProject.Forms.Info.Tree_SystemInfo
                           Assert.Single(Tree.Nodes.Cast(Of TreeNode)(), Function(Root) Root.Text = "Operating System")
                           ' The total node count is recorded on each Info visit. Equal counts
                           ' show that a second visit doesn't fill the tree again.
                           Lines.Add(Tree.GetNodeCount(True))
                       End If
                   Next
                   Assert.Equal(Lines(0), Lines(1))

                   Dim Cleaning As DraviRix.Cleaning = MyProject.Forms.Cleaning
                   Cleaning.Tree_SoftwareList.Nodes("Node_Windows").Checked = False
                   ' Ui.Click moves the real X mouse with xdotool, so the click reaches whatever
                   ' window is on top at the button's middle.
                   Ui.Click(Cleaning.btn_ScanNow)
                   ' The scan result arrives later, so the test pumps messages until the total
                   ' leaves "0 Mb", for up to 30 seconds.
                   Ui.WaitFor(Function() Cleaning.lblTotalSpace.Text <> "0 Mb")

                   ' After Main grows by 120 by 60 pixels, each page form must match the panel's
                   ' new size.
                   Main.Size = New Drawing.Size(Main.Width + 120, Main.Height + 60)
                   Application.DoEvents()
                   For Each Page As Form In {MyProject.Forms.Cleaning, MyProject.Forms.Info, MyProject.Forms.Opzioni}
                       Assert.Equal(Main.MainPanel.Size, Page.Size)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub InfoButtonOpensAboutWithTheChangelog()
        Ui.Run(Sub()
                   Dim Shown As String = Nothing
                   ' The watch is set up before the click, because About opens modally and blocks
                   ' PerformClick. The handler reads the changelog text, then closes the box.
                   Ui.WhenModalOpens("About", Sub(About)
                                                  Shown = MyProject.Forms.About.txt_changelogs.Text
                                                  About.Close()
                                              End Sub)
                   MyProject.Forms.Main.Show()
                   MyProject.Forms.Main.btn_Info.PerformClick()
                   Assert.Equal("Version 0.50: first beta release.", Shown)
               End Sub)
    End Sub

End Class
