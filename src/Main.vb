''' <summary>
''' Hosts three page forms (Cleaning, Info, Opzioni) inside MainPanel and switches between them, so
''' the window behaves like a single-window app with tabs. Each switch handler clears the page
''' form's TopLevel flag, hides the other pages, adds the chosen one to MainPanel and shows it. On
''' load, the Cleaning page is sized to the panel and shown first, with every top-level software
''' node checked. On resize, all pages keep the panel's size.
''' </summary>
Public Class Main


    Private Sub btn_SystemInfo_Click(sender As Object, e As EventArgs) Handles btn_SystemInfo.Click
        ' A form must have TopLevel set to False before it can be added as a child control, or
        ' WinForms rejects the Add.
        Info.TopLevel = False
        Try
            ' The empty Catch lets the switch carry on even if hiding another page throws.
            Cleaning.Hide()
            Opzioni.Hide()

        Catch ex As Exception

        End Try

        MainPanel.Controls.Add(Info)
        Info.Show()


    End Sub

    Private Sub btn_About_Click(sender As Object, e As EventArgs)
        About.Show()
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_language()

        ' Only root nodes are checked here; their child nodes keep their own state.
        For i As Integer = 0 To Cleaning.Tree_SoftwareList.Nodes.Count - 1
            Cleaning.Tree_SoftwareList.Nodes(i).Checked = True
        Next
        Cleaning.TopLevel = False
        Cleaning.Height = Me.MainPanel.Height
        Cleaning.Width = Me.MainPanel.Width
        MainPanel.Controls.Add(Cleaning)
        ' With name "X" and version "1.0" the title reads "X 1.0 beta".
        Me.Text = variables.SoftwareName & " " & variables.SoftwareVersion & " beta"
        Cleaning.Show()


    End Sub

    ''' <summary>
    ''' All three pages are resized, even those not shown, so whichever page is shown next already
    ''' fills MainPanel.
    ''' </summary>
    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        Cleaning.Height = Me.MainPanel.Height
        Cleaning.Width = Me.MainPanel.Width
        Info.Height = Me.MainPanel.Height
        Info.Width = Me.MainPanel.Width
        Opzioni.Height = Me.MainPanel.Height
        Opzioni.Width = Me.MainPanel.Width


    End Sub

    Private Sub btn_SystemCleaner_Click(sender As Object, e As EventArgs) Handles btn_SystemCleaner.Click

        Cleaning.TopLevel = False
        Try
            Info.Hide()
            Opzioni.Hide()
        Catch ex As Exception

        End Try
        MainPanel.Controls.Add(Cleaning)
        Cleaning.Show()

    End Sub
    Private Sub btn_Options_Click(sender As Object, e As EventArgs)

        Opzioni.TopLevel = False
        Try
            ' This handler removes Info and Cleaning from MainPanel, while the other switches only
            ' hide them.
            MainPanel.Controls.Remove(Info)
            MainPanel.Controls.Remove(Cleaning)
        Catch ex As Exception

        End Try
        MainPanel.Controls.Add(Opzioni)
        Opzioni.Show()

    End Sub

    Private Sub btn_Info_Click(sender As Object, e As EventArgs) Handles btn_Info.Click
        ' ShowDialog blocks the main window until About closes, unlike the non-modal Show in
        ' btn_About_Click.
        About.ShowDialog()
    End Sub

    Private Sub btn_OptionsTitle_Click(sender As Object, e As EventArgs) Handles btn_OptionsTitle.Click
        Opzioni.TopLevel = False
        Try
            Info.Hide()
            Cleaning.Hide()
        Catch ex As Exception

        End Try
        MainPanel.Controls.Add(Opzioni)
        Opzioni.Show()
    End Sub
End Class
