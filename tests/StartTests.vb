Imports DraviRix.My

Public Class StartTests

    <Fact>
    Public Sub MainOpensOnTheCleaningPageAndItsButtonsSwapAndResizeThePages()
        Ui.Run(Sub()
                   Dim Main As DraviRix.Main = MyProject.Forms.Main
                   Main.Show()
                   Application.DoEvents()
                   Assert.Equal(variables.SoftwareName & " " & variables.SoftwareVersion & " beta", Main.Text)
                   Assert.Equal({CType(MyProject.Forms.Cleaning, Control)}, Main.MainPanel.Controls.Cast(Of Control)())
                   Assert.All(MyProject.Forms.Cleaning.Tree_SoftwareList.Nodes.Cast(Of TreeNode)(), Sub(Root) Assert.True(Root.Checked))

                   Main.btn_SystemInfo.PerformClick()
                   Assert.Equal({CType(MyProject.Forms.Info, Control)}, Main.MainPanel.Controls.Cast(Of Control)())
                   Main.btn_OptionsTitle.PerformClick()
                   Assert.Equal({CType(MyProject.Forms.Opzioni, Control)}, Main.MainPanel.Controls.Cast(Of Control)())
                   Main.btn_SystemCleaner.PerformClick()
                   Assert.Equal({CType(MyProject.Forms.Cleaning, Control)}, Main.MainPanel.Controls.Cast(Of Control)())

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
