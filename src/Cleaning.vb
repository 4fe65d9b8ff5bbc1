' Drives a cleaning window in two phases: a scan that lists candidate files and folders in
' Tree_Detailed, then a background clean that sends the checked entries to the recycle bin. The
' scan handler resets the shared totals TotalCleanSize, TotalCleanFiles and TotalCleanSizeString,
' runs one Scan routine per checked root node of Tree_SoftwareList, and then shows the totals
' those routines leave behind. Before a clean, and before the list is shown, ScanForChecked copies
' each child node's check state onto the list rows whose Tag carries the matching string, so the
' tree decides what is deleted. AsyncCleaner then walks the rows on a worker thread and reports
' each row index so the progress handler can show that path. Its completion handler empties the
' list and resets the node captions only when no error occurred.
Imports System.ComponentModel
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO

Public Class Cleaning
    ''' <summary>
    ''' Carries a user's check down one level and up one level. Only mouse and keyboard actions pass
    ''' the filter. The Checked assignments made here raise AfterCheck again with
    ''' TreeViewAction.Unknown, so they do not cascade further and the handler cannot recurse.
    ''' Ticking a root with five children sets all five. Ticking a child at Level 1 also ticks its
    ''' root, but unticking a child never unticks the root.
    ''' </summary>
    Private Sub Tree_SoftwareList_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles Tree_SoftwareList.AfterCheck
        'For tree_view nodes containing multiple levels of child nodes
        'This must change the way we deal with checked child nodes
        If e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard Then
            'Check if the node has child nodes

            If e.Node.GetNodeCount(False) > 0 Then
                ' GetNodeCount(False) counts only direct children, so grandchildren are not
                ' touched; each child simply takes the node's new state, whether that is ticked or
                ' cleared.
                For i As Integer = 0 To e.Node.Nodes.Count - 1
                    If e.Node.Checked = True Then
                        e.Node.Nodes(i).Checked = True
                    Else
                        e.Node.Nodes(i).Checked = False
                    End If
                Next
            End If

            'Check if the node is a child then check the parent node
            If e.Node.Level = 1 Then
                ' Only the ticking direction is mirrored upward. If a root stays checked while all
                ' of its children are clear, the scan handler still calls that root's Scan
                ' routine, and ScanForChecked later unchecks every row tagged for those children.
                If e.Node.Checked = True Then
                    e.Node.Parent.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the candidate list from scratch on every click. The three totals are zeroed before
    ''' any Scan routine runs and are read only after all of them return. The figures shown
    ''' therefore cover just the routines called in this click, and a second scan starts again from
    ''' zero rather than adding to the first.
    ''' </summary>
    Private Sub btn_ScanNow_Click(sender As Object, e As EventArgs) Handles btn_ScanNow.Click
        ' A clean still running reads the list, so a scan then would empty and refill it under the
        ' worker; the click does nothing until the clean is done.
        If AsyncCleaner.IsBusy = True Then Exit Sub
        'Does the proces
        TotalCleanSize = 0
        TotalCleanFiles = 0
        TotalCleanSizeString = ""
        ' Clearing first means rows from an earlier scan never survive into this one, so the list
        ' holds only what the Scan routines called below add now.
        Tree_Detailed.Items.Clear()

        ' Nodes.Item(key) returns Nothing for an unknown key, so if a root node's key is renamed
        ' without updating the string here, this line throws. Only the root's own check is read at
        ' this point; which subfolders count is settled later by ScanForChecked from the child
        ' nodes.
        If Me.Tree_SoftwareList.Nodes.Item("Node_Firefox").Checked = True Then
            ScanMozillaFirefox()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Checked = True Then
            ScanCyberfox()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Checked = True Then
            ScanPaleMoon()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Checked = True Then
            ScanGoogleChrome()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Checked = True Then
            ScanVivaldi()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Epic").Checked = True Then
            ScanEpic()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_AcePlayer").Checked = True Then
            ScanAcePlayer()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Checked = True Then
            ScanMozillaThunderbird()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_IE").Checked = True Then
            ScanIE()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Windows").Checked = True Then
            ScanWindows()
        End If
        If Me.Tree_SoftwareList.Nodes.Item("Node_Movavi").Checked = True Then
            ScanMovavi()
        End If

        ' Twelve roots are tested here, matching the twelve captions reset in ClearAfterClean. A
        ' new program needs an entry in this handler, in ScanForChecked and in ClearAfterClean.
        If Me.Tree_SoftwareList.Nodes.Item("Node_Opera").Checked = True Then
            ScanOpera()
        End If

        'Get total Filesize and convert to Kb/Mb/Gb
        TotalCleanSizeString = ConvertiFileSize.roundObjectSize(TotalCleanSize)

        'Enable the clean button after the process
        lblTotalSpace.Text = TotalCleanSizeString
        ' Assigning the numeric count to Text relies on Visual Basic's implicit conversion to
        ' String.
        lbl_TotalFiles.Text = TotalCleanFiles

        ' The clean and log buttons are enabled here once a scan has run, even if it found
        ' nothing. An empty list still starts the worker, which then does nothing because of its
        ' Count check.
        btn_CleanNow.Enabled = True
        Btn_DetailedLog.Enabled = True
    End Sub

    ''' <summary>
    ''' Syncs row checks to the tree, opens the progress window sized to the row count, and starts
    ''' the worker. The worker deletes only rows that are checked at the moment it reaches them, so
    ''' ScanForChecked must run first to apply any tree changes made since the scan.
    ''' </summary>
    Private Sub btn_CleanNow_Click(sender As Object, e As EventArgs) Handles btn_CleanNow.Click

        'Check the listed files that belong to checked tree nodes
        ScanForChecked()

        'Make sure the cleaning progress is viewed at the same time as the clean button is being pressed.
        CleaningProgress.DeleteProgress.Maximum = Tree_Detailed.Items.Count
        ' TopMost keeps the progress window above this form and any other non-topmost window while
        ' the worker runs.
        CleaningProgress.TopMost = True
        CleaningProgress.Show()

        'Start the async task
        If AsyncCleaner.IsBusy = False Then
            ' IsBusy guards RunWorkerAsync, which throws InvalidOperationException if the worker
            ' is already running.
            AsyncCleaner.RunWorkerAsync()

        End If

        'Reset total filesize and file count
        lblTotalSpace.Text = "0 Mb"
        ' The labels drop to zero as soon as the clean starts, not when it finishes. The totals
        ' fields keep their last scan values until the next scan resets them.
        lbl_TotalFiles.Text = "0"

    End Sub

    ''' <summary>
    ''' Pins the detailed list to the left edge of its container when the form loads.
    ''' </summary>
    Private Sub Cleaning_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tree_Detailed.Left = 0
    End Sub

    ''' <summary>
    ''' Toggles the detailed list. Syncing before showing makes the check boxes match the current
    ''' tree, so the user sees which rows a clean would delete; hiding does no syncing.
    ''' </summary>
    Private Sub Btn_DetailedLog_Click(sender As Object, e As EventArgs) Handles Btn_DetailedLog.Click
        If Tree_Detailed.Visible = False Then
            ScanForChecked()
            ' While the list is visible, the user can untick single rows by hand. That change is
            ' overwritten when the clean button runs ScanForChecked again, because every tagged
            ' row then takes its node's state.
            Tree_Detailed.Visible = True

        Else
            Tree_Detailed.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Maps each child node under the twelve roots to one Tag string and copies the node's state
    ''' onto every row carrying that Tag, in both directions. A row therefore ends up checked
    ''' exactly when its child node is. Each of the fifty child nodes costs a full pass over the
    ''' list, so 400 rows mean 20,000 Tag comparisons. Rows whose Tag matches none of these strings
    ''' keep whatever state they had. A new subcategory needs a new block here, with the same Tag
    ''' that its rows carry.
    ''' </summary>
    Private Sub ScanForChecked()
        'Scan for treenode checked and check corresponding files in listview


        If Tree_SoftwareList.Nodes.Item("Node_Firefox").Nodes.Item("Node_CrashReports").Checked = True Then
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                ' Tag is typed Object, so this comparison is resolved at run time. The expression
                ' groups as (Tag = "FF_CrashReports") = True, and the trailing = True leaves the
                ' result unchanged.
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_CrashReports" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                ' The Else branch is needed as well: a row checked by an earlier sync, or ticked
                ' by hand, is cleared here when its child node is off.
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_CrashReports" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = False
                End If
            Next
        End If
        ' Child keys such as Node_CrashReports and Node_Cache repeat under different roots, so
        ' each lookup goes through its root's Nodes first. The Tag prefix, FF_ here, is what keeps
        ' the same subfolder of different programs apart in the list.
        If Tree_SoftwareList.Nodes.Item("Node_Firefox").Nodes.Item("Node_BookmarkBackups").Checked = True Then
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_BookmarkBackups" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_BookmarkBackups" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Firefox").Nodes.Item("Node_MiniDumps").Checked = True Then
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_MiniDumps" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_MiniDumps" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Firefox").Nodes.Item("Node_Cache").Checked = True Then
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_Cache" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_Cache" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Firefox").Nodes.Item("Node_Thumbnails").Checked = True Then
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_Thumbnails" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For FF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(FF_Item).Tag = "FF_Thumbnails" = True Then
                    Tree_Detailed.Items(FF_Item).Checked = False

                End If
            Next
        End If

        'Cyberfox
        If Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Nodes.Item("Node_CrashReports").Checked = True Then
            ' These are the same five child keys as the Node_Firefox block, with CF_ tags. A row
            ' tagged for one program is never affected by another program's node.
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_CrashReports" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_CrashReports" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = False
                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Nodes.Item("Node_BookmarkBackups").Checked = True Then
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_BookmarkBackups" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_BookmarkBackups" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Nodes.Item("Node_MiniDumps").Checked = True Then
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_MiniDumps" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_MiniDumps" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Nodes.Item("Node_Cache").Checked = True Then
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_Cache" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_Cache" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Nodes.Item("Node_Thumbnails").Checked = True Then
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_Thumbnails" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For CF_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(CF_Item).Tag = "CF_Thumbnails" = True Then
                    Tree_Detailed.Items(CF_Item).Checked = False

                End If
            Next
        End If

        'Pale Moon
        If Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Nodes.Item("Node_CrashReports").Checked = True Then
            ' This block repeats the five-child pattern under Node_PaleMoon with the PM_ prefix.
            ' The pairing of key and Tag must match exactly, since a misspelt Tag simply matches
            ' no rows and leaves them as they are.
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_CrashReports" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_CrashReports" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = False
                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Nodes.Item("Node_BookmarkBackups").Checked = True Then
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_BookmarkBackups" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_BookmarkBackups" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Nodes.Item("Node_MiniDumps").Checked = True Then
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_MiniDumps" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_MiniDumps" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Nodes.Item("Node_Cache").Checked = True Then
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_Cache" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_Cache" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Nodes.Item("Node_Thumbnails").Checked = True Then
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_Thumbnails" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For PM_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(PM_Item).Tag = "PM_Thumbnails" = True Then
                    Tree_Detailed.Items(PM_Item).Checked = False

                End If
            Next
        End If
        ' The Node_AcePlayer and Node_Movavi roots each have a single child, Node_Cache and
        ' Node_Logs, tied to ACE_Cache and MOV_Logs.
        If Tree_SoftwareList.Nodes.Item("Node_AcePlayer").Nodes.Item("Node_Cache").Checked = True Then
            For Ace_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Ace_Item).Tag = "ACE_Cache" = True Then
                    Tree_Detailed.Items(Ace_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Ace_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Ace_Item).Tag = "ACE_Cache" = True Then
                    Tree_Detailed.Items(Ace_Item).Checked = False
                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Movavi").Nodes.Item("Node_Logs").Checked = True Then
            For Movavi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Movavi_Item).Tag = "MOV_Logs" = True Then
                    Tree_Detailed.Items(Movavi_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Movavi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Movavi_Item).Tag = "MOV_Logs" = True Then
                    Tree_Detailed.Items(Movavi_Item).Checked = False

                End If
            Next
        End If


        'Google Chrome
        If Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Nodes.Item("Node_GPUCache").Checked = True Then
            ' The Node_GoogleChrome, Node_Vivaldi and Node_Epic blocks share five child keys
            ' (Node_GPUCache, Node_GPUCache2, Node_ApplicationCache, Node_Cache and
            ' Node_MediaCache). They differ only in their GC_, VV_ and EP_ prefixes.
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_GPUCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_GPUCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = False
                End If
            Next
        End If

        ' Node_GPUCache2 is a separate node with its own Tag, so it can be ticked independently of
        ' Node_GPUCache.
        If Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Nodes.Item("Node_GPUCache2").Checked = True Then
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_GPUCache2" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_GPUCache2" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Nodes.Item("Node_ApplicationCache").Checked = True Then
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_ApplicationCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_ApplicationCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Nodes.Item("Node_Cache").Checked = True Then
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_Cache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_Cache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Nodes.Item("Node_MediaCache").Checked = True Then
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_MediaCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Chrome_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Chrome_Item).Tag = "GC_MediaCache" = True Then
                    Tree_Detailed.Items(Chrome_Item).Checked = False
                End If
            Next
        End If

        'Vivaldi
        If Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Nodes.Item("Node_GPUCache").Checked = True Then
            ' This block uses the VV_ prefix with the same five child keys as the block above it.
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_GPUCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_GPUCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Nodes.Item("Node_GPUCache2").Checked = True Then
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_GPUCache2" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_GPUCache2" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Nodes.Item("Node_ApplicationCache").Checked = True Then
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_ApplicationCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_ApplicationCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Nodes.Item("Node_Cache").Checked = True Then
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_Cache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_Cache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Nodes.Item("Node_MediaCache").Checked = True Then
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_MediaCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Vivaldi_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Vivaldi_Item).Tag = "VV_MediaCache" = True Then
                    Tree_Detailed.Items(Vivaldi_Item).Checked = False
                End If
            Next
        End If

        'Epic Privacy Browser
        If Tree_SoftwareList.Nodes.Item("Node_Epic").Nodes.Item("Node_GPUCache").Checked = True Then
            ' This block uses the EP_ prefix. As with the roots, a child key missing under
            ' Node_Epic would make this lookup return Nothing and throw before any row is touched.
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_GPUCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_GPUCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Epic").Nodes.Item("Node_GPUCache2").Checked = True Then
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_GPUCache2" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_GPUCache2" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Epic").Nodes.Item("Node_ApplicationCache").Checked = True Then
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_ApplicationCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_ApplicationCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Epic").Nodes.Item("Node_Cache").Checked = True Then
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_Cache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_Cache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Epic").Nodes.Item("Node_MediaCache").Checked = True Then
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_MediaCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For Epic_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(Epic_Item).Tag = "EP_MediaCache" = True Then
                    Tree_Detailed.Items(Epic_Item).Checked = False
                End If
            Next
        End If

        'Mozilla Thunderbird
        If Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Nodes.Item("Node_CrashReports").Checked = True Then
            ' The Node_Thunderbird root has its own set of children: Node_CrashReports,
            ' Node_MiniDumps, Node_TelemetryPings, Node_Cache2 and Node_AllCache, each tagged with
            ' MT_.
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_CrashReports" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_CrashReports" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = False
                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Nodes.Item("Node_MiniDumps").Checked = True Then
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_MiniDumps" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_MiniDumps" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Nodes.Item("Node_TelemetryPings").Checked = True Then
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_TelemetryPings" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_TelemetryPings" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Nodes.Item("Node_Cache2").Checked = True Then
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_Cache2" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_Cache2" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = False

                End If
            Next
        End If
        ' MT_AllCache and MT_Cache2 rows are synced separately, each only from its own node.
        If Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Nodes.Item("Node_AllCache").Checked = True Then
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_AllCache" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For MT_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(MT_Item).Tag = "MT_AllCache" = True Then
                    Tree_Detailed.Items(MT_Item).Checked = False

                End If
            Next
        End If

        'Internet Explorer
        If Tree_SoftwareList.Nodes.Item("Node_IE").Nodes.Item("Node_Cookies").Checked = True Then
            ' Node_IE has three children, for cookies, history and temp, each tagged IE_.
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_Cookies" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_Cookies" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_IE").Nodes.Item("Node_History").Checked = True Then
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_History" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_History" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = False

                End If
            Next
        End If
        ' Node_Temp also exists under Node_Windows. The two are distinct nodes, tied to IE_Temp
        ' and WIN_Temp respectively.
        If Tree_SoftwareList.Nodes.Item("Node_IE").Nodes.Item("Node_Temp").Checked = True Then
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_Temp" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For IE_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(IE_Item).Tag = "IE_Temp" = True Then
                    Tree_Detailed.Items(IE_Item).Checked = False

                End If
            Next
        End If

        'Windows
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_Burning").Checked = True Then
            ' Node_Windows has seven children, the most of any root here, and each is tied to a
            ' WIN_ tag.
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Burning" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Burning" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_Recent").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Recent" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Recent" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_CrashDumps").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_CrashDumps" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_CrashDumps" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_Temp").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Temp" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_Temp" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_ThumbCache").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_ThumbCache" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_ThumbCache" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_IconCache").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_IconCache" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_IconCache" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If
        If Tree_SoftwareList.Nodes.Item("Node_Windows").Nodes.Item("Node_KernelDumps").Checked = True Then
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_KernelDumps" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = True

                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For WIN_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(WIN_Item).Tag = "WIN_KernelDumps" = True Then
                    Tree_Detailed.Items(WIN_Item).Checked = False

                End If
            Next
        End If

        'Opera
        If Tree_SoftwareList.Nodes.Item("Node_Opera").Nodes.Item("Node_GPUCache").Checked = True Then
            ' Node_Opera has three children tagged OP_. These include Node_ShaderCache, which no
            ' other block here reads.
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_GPUCache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_GPUCache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Opera").Nodes.Item("Node_ShaderCache").Checked = True Then
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_ShaderCache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_ShaderCache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = False
                End If
            Next
        End If

        If Tree_SoftwareList.Nodes.Item("Node_Opera").Nodes.Item("Node_Cache").Checked = True Then
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_Cache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = True
                End If
            Next
        Else
            'For not checked treenodes, uncheck corresponding files
            For OP_Item = 0 To Tree_Detailed.Items.Count - 1
                If Tree_Detailed.Items.Item(OP_Item).Tag = "OP_Cache" = True Then
                    Tree_Detailed.Items(OP_Item).Checked = False
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Paints column headers as white bold text on a dim gray band; rows and cells are left to
    ''' default drawing in the handlers below. Center and Right header alignments map to
    ''' StringAlignment Center and Far.
    ''' </summary>
    Private Sub Tree_Detailed_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles Tree_Detailed.DrawColumnHeader

        ' Default to left-alignment for the header text.
        Dim sf As New StringFormat()
        If e.Header.TextAlign = HorizontalAlignment.Center Then
            sf.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            sf.Alignment = StringAlignment.Far
        End If

        'Draw the background
        e.DrawBackground()
        ' FillRectangle runs after DrawBackground and covers the whole header bounds, so only the
        ' gray shows.
        e.Graphics.FillRectangle(Brushes.DimGray, e.Bounds)

        ' Draw the detailedlist header text.
        Dim myFont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        ' The text is drawn at an offset of 5 pixels from the header's top-left corner.
        e.Graphics.DrawString(e.Header.Text, myFont, Brushes.White, e.Bounds.X + 5, e.Bounds.Y + 5, sf)
        ' The font and format are released here because a new pair is created on every header
        ' paint.
        myFont.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' With owner drawing on, DrawDefault hands rows back to the control's own rendering, so only
    ''' headers are custom.
    ''' </summary>
    Private Sub Tree_Detailed_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles Tree_Detailed.DrawItem
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Sub-items are handed back to default drawing too; with owner drawing on, cells in an
    ''' unhandled DrawSubItem would not be painted.
    ''' </summary>
    Private Sub Tree_Detailed_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles Tree_Detailed.DrawSubItem
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Runs after a successful clean. It empties the list so the deleted paths cannot be cleaned
    ''' again, and sets each of the twelve root captions back to a fixed label. The totals fields
    ''' and the buttons are not touched here, so the clean button stays enabled over an empty list.
    ''' </summary>
    Private Sub ClearAfterClean()
        ' Clearing the rows also discards their Tags, so ScanForChecked has nothing to sync until
        ' the next scan.
        Tree_Detailed.Items.Clear()

        ' Captions are set by key, so each key must match the node names exactly. An unknown key
        ' returns Nothing and throws here, after the list has already been emptied.
        Me.Tree_SoftwareList.Nodes.Item("Node_Firefox").Text = "Mozilla Firefox"
        Me.Tree_SoftwareList.Nodes.Item("Node_Cyberfox").Text = "Cyberfox"
        Me.Tree_SoftwareList.Nodes.Item("Node_PaleMoon").Text = "Pale Moon"
        Me.Tree_SoftwareList.Nodes.Item("Node_AcePlayer").Text = "Ace Player HD"
        Me.Tree_SoftwareList.Nodes.Item("Node_Movavi").Text = "Movavi"
        Me.Tree_SoftwareList.Nodes.Item("Node_GoogleChrome").Text = "Google Chrome"
        Me.Tree_SoftwareList.Nodes.Item("Node_Vivaldi").Text = "Vivaldi"
        Me.Tree_SoftwareList.Nodes.Item("Node_Epic").Text = "Epic Privacy Browser"
        Me.Tree_SoftwareList.Nodes.Item("Node_Thunderbird").Text = "Mozilla Thunderbird"
        Me.Tree_SoftwareList.Nodes.Item("Node_IE").Text = "Internet Explorer"
        Me.Tree_SoftwareList.Nodes.Item("Node_Windows").Text = "Windows"
        Me.Tree_SoftwareList.Nodes.Item("Node_Opera").Text = "Opera"
    End Sub

    ''' <summary>
    ''' Walks the list by index on the worker thread and deletes the path held in each checked row's
    ''' Text, which may be a file or a folder. ReportProgress receives the row index rather than a
    ''' percentage, because the progress handler uses it to look up that row. It is called before
    ''' the Checked test, so every row is reported, including unchecked ones. Any exception thrown
    ''' here ends the loop and arrives in RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub AsyncCleaner_DoWork(sender As Object, e As DoWorkEventArgs) Handles AsyncCleaner.DoWork

        ' sender is AsyncCleaner itself; the cast gives the instance to report progress through.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        'Clean the cache
        If Tree_Detailed.Items.Count > 0 Then

            'Check for checked items and delete the corresponding filenames/folder
            'Report progress
            For Delete_i = 0 To Tree_Detailed.Items.Count - 1
                ' ReportProgress throws InvalidOperationException unless WorkerReportsProgress is
                ' set on the worker.
                worker.ReportProgress(Delete_i)
                ' The 5 ms pause per row sets a floor on how long a clean takes: 1,000 rows take
                ' at least 5 seconds, whether or not they are checked.
                Thread.Sleep(5)
                If Tree_Detailed.Items(Delete_i).Checked = True Then


                    ' Files are tried before folders. A path that is neither, such as one inside a
                    ' folder already removed earlier in the loop, is skipped without error.
                    If My.Computer.FileSystem.FileExists(Tree_Detailed.Items(Delete_i).Text) = True Then

                        ' With SendToRecycleBin, the item goes to the recycle bin instead of being
                        ' deleted outright. OnlyErrorDialogs shows the shell dialog only on
                        ' failure. UICancelOption.DoNothing makes a user cancel return quietly
                        ' instead of throwing OperationCanceledException.
                        My.Computer.FileSystem.DeleteFile(
                            Tree_Detailed.Items(Delete_i).Text, UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin,
                            UICancelOption.DoNothing)
                    Else
                        ' DeleteDirectory removes the folder together with its contents in one
                        ' call, and it also goes to the recycle bin.
                        If My.Computer.FileSystem.DirectoryExists(Tree_Detailed.Items(Delete_i).Text) = True Then
                            My.Computer.FileSystem.DeleteDirectory(
                                Tree_Detailed.Items(Delete_i).Text, UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin,
                                UICancelOption.DoNothing)
                        End If
                    End If


                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. After an error, the kept list still holds rows
    ''' whose paths were already removed; a later clean passes over those through the existence
    ''' checks in DoWork.
    ''' </summary>
    Private Sub AsyncCleaner_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles AsyncCleaner.RunWorkerCompleted
        'Cleansing is done
        ' A clean that stopped on an error keeps its list, and the error is shown once the
        ' progress window is gone.
        If e.Error Is Nothing Then ClearAfterClean()
        ' Hiding rather than closing keeps the same progress window instance for the next clean.
        CleaningProgress.Hide()
        ' The message box shows the exception's own message, so the user sees which file operation
        ' stopped the clean.
        If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Shows the path of the row the worker is about to process, using e.ProgressPercentage as that
    ''' row's index. For a 120-row list, reports 0 to 119 arrive one per row, so with a step size of
    ''' one the bar reaches its Maximum of 120 on the last row.
    ''' </summary>
    Private Sub AsyncCleaner_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles AsyncCleaner.ProgressChanged

        CleaningProgress.lbl_CurrentRemovedFile.Text = Tree_Detailed.Items(e.ProgressPercentage).Text
        ' Advances the bar once per list entry. Its Maximum was set to Count when the clean started.
        CleaningProgress.DeleteProgress.PerformStep()
    End Sub
End Class
