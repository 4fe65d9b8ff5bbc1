' Builds a tree view of system information, drives its right-click menu, and exports the tree to
' files. GetOSInfo queries WMI for the operating system and inserts its properties as child lines
' under a new top node, while GetStatusInfo turns a numeric status into a label. A right click
' first selects the node under the pointer; the menu handlers then read
' Tree_SystemInfo.SelectedNode. Some send its URL-encoded text to a web search, and the others
' walk the tree to a fixed depth into plain text or HTML and write it wherever the SaveInfos
' dialog points. RendererMenu repaints menu item backgrounds in shades of gray.
Partial Public Class Info
    Inherits System.Windows.Forms.Form

#Region "Functions"

    ''' <summary>
    ''' The form's default instance, which the Get*Info methods write to as "Info".
    ''' </summary>
    Private Shared ReadOnly Property Info As Info
        Get
            ' My.Forms.Info is the Visual Basic default instance of this form, created on first
            ' access and shared by every caller, so it can differ from the instance that Me refers
            ' to in the methods below.
            Return My.Forms.Info
        End Get
    End Property

    ''' <summary>
    ''' Adds a root node keyed "Node_OS" at the top of the tree, with the operating system's lines.
    ''' </summary>
    Public Sub GetOSInfo()
        ' "." names the local computer in the WMI moniker path.
        Dim computer As String = "."
        ' The moniker connects to the root\cimv2 namespace with impersonation. ExecQuery returns a
        ' late-bound collection, so the property reads below resolve only at run time, and a
        ' misspelled property fails inside the Try rather than at compile time.
        Dim systems As Object = GetObject("winmgmts:" & _
                        "{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2").ExecQuery("Select * from Win32_OperatingSystem")

        ' Index 0 puts this node above any top nodes added earlier, and the "Node_OS" key is how
        ' the loop finds it again.
        Me.Tree_SystemInfo.Nodes.Insert(0, "Node_OS", "Operating System", 0, 0)
        ' Each instance the query returns adds its seven lines under the same node.
        For Each os As Object In systems
            ' A failing property read skips the rest of that instance's lines, but lines added
            ' before it stay in the tree.
            Try
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Caption: " & os.Caption)
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Version: " & os.Version)
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Build Number: " & os.BuildNumber)
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Architecture: " & os.OSArchitecture)
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Computer Name: " & os.CSName)
                ' Both dates are concatenated as WMI returns them, as CIM datetime strings, with
                ' no conversion to a local date format.
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Install Date: " & os.InstallDate)
                Me.Tree_SystemInfo.Nodes("Node_OS").Nodes.Add("Last Boot Up Time: " & os.LastBootUpTime)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Get device statuses
    ''' </summary>
    ''' <param name="InitialStatus">Return "Other", "Unknown", "Enabled", "Disabled", "Not Applicable" or "Unknown"</param>
    ''' <remarks>Return device status, based on custom value</remarks>
    Public Function GetStatusInfo(ByRef InitialStatus As UInt16) As String

        Dim ReturnValue As String = Nothing
        ' Example: 3 gives "Enabled" and 5 gives "Not Applicable", while 2 and any value outside 1
        ' to 5, such as 0, both give "Unknown". The parameter is only read, so ByRef changes
        ' nothing for the caller.
        Select Case InitialStatus

            Case 1
                ReturnValue = "Other"

            Case 2
                ReturnValue = "Unknown"

            Case 3
                ReturnValue = "Enabled"

            Case 4
                ReturnValue = "Disabled"

            Case 5
                ReturnValue = "Not Applicable"

            Case Else
                ReturnValue = "Unknown"

        End Select

        Return ReturnValue

    End Function

#End Region

#Region "Windows Form Events"


    Private Sub menu_SearchBing_Click(sender As Object, e As EventArgs) Handles menu_SearchBing.Click

        ' After a right-click on empty space nothing is selected, and the menu has no line to act on.
        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        ' Example: the line "Version: 10.0" becomes "Version%3A+10.0", which is appended as the
        ' query value.
        Dim CurrentLine As String = Net.WebUtility.UrlEncode(Tree_SystemInfo.SelectedNode.Text)

        ' UrlEncode changes spaces to "+", so several words become separate query terms, and
        ' percent-encodes characters such as "&", "#" and "%" so they stay in the query. It leaves
        ' no space, so the Contains test below finds none.
        If CurrentLine.Contains(" ") Then

            CurrentLine = CurrentLine.Replace(" ", "+")

        End If

        ' Process.Start hands the URL to the shell, which opens it in the default browser with the
        ' text in the q parameter.
        Process.Start("http://www.bing.com/search?q=" & CurrentLine)

    End Sub

    ''' <summary>
    ''' Follows the same steps as the Bing handler; only the search address differs.
    ''' </summary>
    Private Sub menu_SearchGoogle_Click(sender As Object, e As EventArgs) Handles menu_SearchGoogle.Click

        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        Dim CurrentLine As String = Net.WebUtility.UrlEncode(Tree_SystemInfo.SelectedNode.Text)

        If CurrentLine.Contains(" ") Then

            CurrentLine = CurrentLine.Replace(" ", "+")

        End If

        ' Google reads the terms from q, and source=hp is sent with a fixed value.
        Process.Start("http://www.google.it/search?source=hp&q=" & CurrentLine)

    End Sub

    Private Sub menu_SearchYahoo_Click(sender As Object, e As EventArgs) Handles menu_SearchYahoo.Click

        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        Dim CurrentLine As String = Net.WebUtility.UrlEncode(Tree_SystemInfo.SelectedNode.Text)

        If CurrentLine.Contains(" ") Then

            CurrentLine = CurrentLine.Replace(" ", "+")

        End If

        ' Yahoo reads the search terms from the p parameter rather than q.
        Process.Start("https://search.yahoo.com/search?p=" & CurrentLine)

    End Sub

    Private Sub menu_SearchDuckDuckGo_Click(sender As Object, e As EventArgs) Handles menu_SearchDuckDuckGo.Click

        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        Dim CurrentLine As String = Net.WebUtility.UrlEncode(Tree_SystemInfo.SelectedNode.Text)

        If CurrentLine.Contains(" ") Then

            CurrentLine = CurrentLine.Replace(" ", "+")

        End If

        Process.Start("https://duckduckgo.com/?q=" & CurrentLine)

    End Sub

    ''' <summary>
    ''' Exports the selected line's group as indented plain text after a one-line header.
    ''' </summary>
    Private Sub menu_ExportSelected_Click(sender As Object, e As EventArgs) Handles menu_ExportSelected.Click

        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        Dim ExportText As String = "--- ZALVARA SYSTEM CLEANER | SYSTEM INFOS ---"

        ' For a child line, the whole group under its parent is written, not just that line: first
        ' the parent's text, then each sibling with no indent, then each sibling's children
        ' indented by two spaces.
        If Tree_SystemInfo.SelectedNode.Parent IsNot Nothing Then

            ExportText &= vbNewLine & Tree_SystemInfo.SelectedNode.Parent.Text

            For i0 As Integer = 0 To Tree_SystemInfo.SelectedNode.Parent.Nodes.Count - 1

                ExportText &= vbNewLine & Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Text

                ' TreeNode.Nodes is a collection that is empty for a leaf, so the inner loop then
                ' runs zero times.
                If Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes IsNot Nothing Then

                    For i1 As Integer = 0 To Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes.Count - 1

                        ExportText &= vbNewLine & "  " & Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes(i1).Text

                    Next

                End If

            Next

        Else

            ' For a top node, the node and its children are written, with grandchildren indented
            ' by two spaces, and the suggested file name is the node's text plus ".txt", for
            ' example "Operating System.txt".
            ExportText &= vbNewLine & Tree_SystemInfo.SelectedNode.Text
            SaveInfos.FileName = Tree_SystemInfo.SelectedNode.Text & ".txt"

            For i0 As Integer = 0 To Tree_SystemInfo.SelectedNode.Nodes.Count - 1

                ExportText &= vbNewLine & Tree_SystemInfo.SelectedNode.Nodes(i0).Text

                If Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes IsNot Nothing Then

                    For i1 As Integer = 0 To Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes.Count - 1

                        ExportText &= vbNewLine & "  " & Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes(i1).Text

                    Next

                End If

            Next

        End If

        ' The file is written only when the user confirms the dialog, and WriteAllText with append
        ' False replaces any existing file.
        If SaveInfos.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Computer.FileSystem.WriteAllText(SaveInfos.FileName, ExportText, False)

        End If

    End Sub

    ''' <summary>
    ''' A right click does not move the selection by itself, so the node under the pointer is
    ''' selected here before the menu handlers read SelectedNode; on empty space GetNodeAt gives
    ''' Nothing, which those handlers check.
    ''' </summary>
    Private Sub Tree_SystemInfo_MouseClick(sender As Object, e As MouseEventArgs) Handles Tree_SystemInfo.MouseClick

        If e.Button = MouseButtons.Right Then

            Tree_SystemInfo.SelectedNode = Tree_SystemInfo.GetNodeAt(e.X, e.Y)

        End If

    End Sub

    ''' <summary>
    ''' Writes every line in the tree to three levels, with top nodes at no indent, children at two
    ''' spaces and grandchildren at four.
    ''' </summary>
    Private Sub menu_ExportAll_Click(sender As Object, e As EventArgs) Handles menu_ExportAll.Click

        Dim ExportText As String

        ' The header ends with a newline and each node's text begins with one, so a blank line
        ' separates the header from the first node.
        ExportText = "--- ZALVARA SYSTEM CLEANER | SYSTEM INFOS ---" & vbNewLine
        SaveInfos.FileName = "My System Infos.txt"

        For i As Integer = 0 To Tree_SystemInfo.Nodes.Count - 1

            ExportText &= vbNewLine & Tree_SystemInfo.Nodes(i).Text

            If Tree_SystemInfo.Nodes(i).Nodes IsNot Nothing Then

                For i1 As Integer = 0 To Tree_SystemInfo.Nodes(i).Nodes.Count - 1

                    ExportText &= vbNewLine & "  " & Tree_SystemInfo.Nodes(i).Nodes(i1).Text

                    If Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes IsNot Nothing Then

                        For i2 As Integer = 0 To Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes.Count - 1

                            ExportText &= vbNewLine & "    " & Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes(i2).Text

                        Next

                    End If

                Next

            End If

        Next

        If SaveInfos.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Computer.FileSystem.WriteAllText(SaveInfos.FileName, ExportText, False)

        End If

    End Sub

    ''' <summary>
    ''' Builds the same grouping as the plain-text export of the selection, but as an HTML page,
    ''' with group lines as paragraphs and their children as list items.
    ''' </summary>
    Private Sub menu_exportHTMLSelected_Click(sender As Object, e As EventArgs) Handles menu_exportHTMLSelected.Click

        If Tree_SystemInfo.SelectedNode Is Nothing Then Exit Sub

        Dim ExportText As String = "<html>" & vbNewLine & "<head><title>Zalvara System Cleaner | System Info</title> </head>" & vbNewLine & "<body> <h1>ZALVARA SYSTEM CLEANER | SYSTEM INFOS</h1>"

        If Tree_SystemInfo.SelectedNode.Parent IsNot Nothing Then

            ' HtmlEncode escapes characters such as "<" and "&" in node text so values cannot
            ' break the markup.
            ExportText &= vbNewLine & "<p>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Parent.Text) & "</p>"

            For i0 As Integer = 0 To Tree_SystemInfo.SelectedNode.Parent.Nodes.Count - 1

                ExportText &= vbNewLine & "<p>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Text) & "</p>"

                If Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes IsNot Nothing Then

                    ' Nodes is never Nothing, so every line at this level gets a <ul> block, which
                    ' stays empty for a leaf.
                    ExportText &= vbNewLine & "<ul>"

                    For i1 As Integer = 0 To Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes.Count - 1

                        ExportText &= vbNewLine & "<li>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Parent.Nodes(i0).Nodes(i1).Text) & "</li>"

                    Next

                    ExportText &= vbNewLine & "</ul>"

                End If

            Next

        Else

            ExportText &= vbNewLine & "<p>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Text) & "</p>"
            ' The suggested name is the top node's text plus ".html".
            SaveInfos.FileName = Tree_SystemInfo.SelectedNode.Text & ".html"

            For i0 As Integer = 0 To Tree_SystemInfo.SelectedNode.Nodes.Count - 1

                ExportText &= vbNewLine & "<p>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Nodes(i0).Text) & "</p>"

                If Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes IsNot Nothing Then

                    ExportText &= vbNewLine & "<ul>"

                    For i1 As Integer = 0 To Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes.Count - 1

                        ExportText &= vbNewLine & "<li>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.SelectedNode.Nodes(i0).Nodes(i1).Text) & "</li>"

                    Next

                    ExportText &= vbNewLine & "</ul>"

                End If

            Next

        End If

        ' The closing tags follow the last element directly, with no newline.
        ExportText &= "</body></html>"

        If SaveInfos.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Computer.FileSystem.WriteAllText(SaveInfos.FileName, ExportText, False)

        End If

    End Sub

    ''' <summary>
    ''' Writes the whole tree as HTML: top nodes as paragraphs, children as list items, and
    ''' grandchildren as a nested list placed after their parent item.
    ''' </summary>
    Private Sub menu_exportHTMLAll_Click(sender As Object, e As EventArgs) Handles menu_exportHTMLAll.Click

        Dim ExportText As String = "<html>" & vbNewLine & "<head><title>Zalvara System Cleaner | System Info</title> </head>" & vbNewLine & "<body>" & " <h1>ZALVARA SYSTEM CLEANER | SYSTEM INFOS</h1>" & vbNewLine
        SaveInfos.FileName = "My System Infos.html"

        For i As Integer = 0 To Tree_SystemInfo.Nodes.Count - 1

            ExportText &= vbNewLine & "<p>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.Nodes(i).Text) & "</p>"

            If Tree_SystemInfo.Nodes(i).Nodes IsNot Nothing Then

                ExportText &= vbNewLine & "<ul>"

                For i1 As Integer = 0 To Tree_SystemInfo.Nodes(i).Nodes.Count - 1

                    ExportText &= vbNewLine & "<li>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.Nodes(i).Nodes(i1).Text) & "</li>"

                    If Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes IsNot Nothing Then

                        ExportText &= vbNewLine & "<ul>"

                        For i2 As Integer = 0 To Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes.Count - 1

                            ExportText &= vbNewLine & "<li>" & Net.WebUtility.HtmlEncode(Tree_SystemInfo.Nodes(i).Nodes(i1).Nodes(i2).Text) & "</li>"

                        Next

                        ExportText &= vbNewLine & "</ul>"

                    End If

                Next

                ExportText &= vbNewLine & "</ul>"

            End If

        Next

        ExportText &= "</body></html>"

        If SaveInfos.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Computer.FileSystem.WriteAllText(SaveInfos.FileName, ExportText, False)

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Paints menu item backgrounds: dim gray while an item is hovered or selected, dark gray (70,
    ''' 70, 70) otherwise.
    ''' </summary>
    Private Class RendererMenu
        Inherits ToolStripProfessionalRenderer
        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
            If e.Item.Selected Then
                ' The rectangle starts at Point.Empty because the renderer's Graphics is
                ' positioned at the item's own origin.
                Dim rc = New Rectangle(Point.Empty, e.Item.Size)
                e.Graphics.FillRectangle(Brushes.DimGray, rc)
                ' DrawRectangle covers width plus one and height plus one pixels, so starting at x
                ' 1 with width minus 2 and height minus 1 keeps the border inside the item; a 100
                ' by 22 item gets a border from x 1 to 99 and y 0 to 21.
                e.Graphics.DrawRectangle(Pens.DimGray, 1, 0, rc.Width - 2, rc.Height - 1)
            Else
                Dim rc = New Rectangle(Point.Empty, e.Item.Size)
                ' This brush and pen are created on each paint and disposed afterwards, whereas
                ' Brushes.DimGray and Pens.DimGray above are shared system objects and are not
                ' disposed.
                Dim b = New SolidBrush(Color.FromArgb(70, 70, 70))
                Dim p = New Pen(b)
                e.Graphics.FillRectangle(b, rc)
                e.Graphics.DrawRectangle(p, 1, 0, rc.Width - 2, rc.Height - 1)
                p.Dispose()
                b.Dispose()
            End If
        End Sub
    End Class
End Class
