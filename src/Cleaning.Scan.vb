Imports System.IO

''' <summary>
''' The scans behind Scan Now: each lists the files of its program's category folders in
''' Tree_Detailed, adds them to the totals and shows the size found in the program's caption.
''' </summary>
Partial Public Class Cleaning

    Private ConvertiFileSize As New filesize.filesize
    Private TotalCleanSize As Long
    Private TotalCleanFiles As Integer
    Private TotalCleanSizeString As String

    Private Sub ScanMozillaFirefox()
        ShowFound("Node_Firefox", "Mozilla Firefox", ScanMozillaFamily({"Mozilla", "Firefox"}, "FF_", 1))
    End Sub

    Private Sub ScanCyberfox()
        ShowFound("Node_Cyberfox", "Cyberfox", ScanMozillaFamily({"8pecxstudios", "Cyberfox"}, "CF_", 5))
    End Sub

    Private Sub ScanPaleMoon()
        ShowFound("Node_PaleMoon", "Pale Moon", ScanMozillaFamily({"Moonchild Productions", "Pale Moon"}, "PM_", 3))
    End Sub

    Private Sub ScanGoogleChrome()
        ShowFound("Node_GoogleChrome", "Google Chrome", ScanChromeFamily(LocalFolder("Google", "Chrome", "User Data"), "GC_", 2))
    End Sub

    Private Sub ScanVivaldi()
        ShowFound("Node_Vivaldi", "Vivaldi", ScanChromeFamily(LocalFolder("Vivaldi", "User Data"), "VV_", 4))
    End Sub

    Private Sub ScanEpic()
        ShowFound("Node_Epic", "Epic Privacy Browser", ScanChromeFamily(LocalFolder("Epic Privacy Browser", "User Data"), "EP_", 6))
    End Sub

    Private Sub ScanAcePlayer()
        ShowFound("Node_AcePlayer", "Ace Player HD", ListFiles(RoamingFolder("ACEStream", ".acestream_cache"), "ACE_Cache", 8))
    End Sub

    Private Sub ScanMozillaThunderbird()
        Dim Roaming As String = RoamingFolder("Thunderbird")
        Dim LocalProfiles As String = LocalFolder("Thunderbird", "Profiles")
        ShowFound("Node_Thunderbird", "Mozilla Thunderbird",
                  ListFiles(Path.Combine(Roaming, "Crash Reports"), "MT_CrashReports", 7) +
                  ListProfiles(Path.Combine(Roaming, "Profiles"), "minidumps", "MT_MiniDumps", 7) +
                  ListProfiles(Path.Combine(Roaming, "Profiles"), "saved-telemetry-pings", "MT_TelemetryPings", 7) +
                  ListProfiles(LocalProfiles, "cache2", "MT_Cache2", 7) +
                  ListProfiles(LocalProfiles, "Cache", "MT_AllCache", 7))
    End Sub

    Private Sub ScanIE()
        ShowFound("Node_IE", "Internet Explorer",
                  ListFiles(LocalFolder("Microsoft", "Windows", "INetCache"), "IE_Temp", 0) +
                  ListFiles(RoamingFolder("Microsoft", "Windows", "Cookies"), "IE_Cookies", 0) +
                  ListFiles(LocalFolder("Microsoft", "Windows", "History"), "IE_History", 0))
    End Sub

    Private Sub ScanWindows()
        Dim Explorer As String = LocalFolder("Microsoft", "Windows", "Explorer")
        ShowFound("Node_Windows", "Windows",
                  ListFiles(LocalFolder("Microsoft", "Windows", "Burn", "Burn"), "WIN_Burning", 9) +
                  ListFiles(RoamingFolder("Microsoft", "Windows", "Recent"), "WIN_Recent", 9) +
                  ListFiles(LocalFolder("CrashDumps"), "WIN_CrashDumps", 9) +
                  ListFiles(Path.GetTempPath(), "WIN_Temp", 9) +
                  ListFiles(Explorer, "WIN_ThumbCache", 9, "thumbcache_*.db") +
                  ListFiles(LocalFolder(), "WIN_IconCache", 9, "IconCache.db") +
                  ListFiles(Explorer, "WIN_IconCache", 9, "iconcache_*.db") +
                  ListFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "LiveKernelReports"), "WIN_KernelDumps", 9))
    End Sub

    Private Sub ScanMovavi()
        ShowFound("Node_Movavi", "Movavi", ListFiles(RoamingFolder("Movavi", "Logs"), "MOV_Logs", 10))
    End Sub

    Private Sub ScanOpera()
        Dim Stable As String = RoamingFolder("Opera Software", "Opera Stable")
        ShowFound("Node_Opera", "Opera",
                  ListFiles(Path.Combine(Stable, "GPUCache"), "OP_GPUCache", 11) +
                  ListFiles(Path.Combine(Stable, "ShaderCache"), "OP_ShaderCache", 11) +
                  ListFiles(LocalFolder("Opera Software", "Opera Stable", "Cache"), "OP_Cache", 11))
    End Sub

    ''' <summary>
    ''' Firefox, Cyberfox and Pale Moon keep the same categories under their own folder.
    ''' </summary>
    Private Function ScanMozillaFamily(App() As String, Prefix As String, Icon As Integer) As Long
        Dim Roaming As String = RoamingFolder(App)
        Dim LocalProfiles As String = Path.Combine(LocalFolder(App), "Profiles")
        Return ListFiles(Path.Combine(Roaming, "Crash Reports"), Prefix & "CrashReports", Icon) +
            ListProfiles(Path.Combine(Roaming, "Profiles"), "bookmarkbackups", Prefix & "BookmarkBackups", Icon) +
            ListProfiles(Path.Combine(Roaming, "Profiles"), "minidumps", Prefix & "MiniDumps", Icon) +
            ListProfiles(LocalProfiles, "cache2", Prefix & "Cache", Icon) +
            ListProfiles(LocalProfiles, "thumbnails", Prefix & "Thumbnails", Icon)
    End Function

    ''' <summary>
    ''' Google Chrome, Vivaldi and Epic keep the same categories under their User Data folder.
    ''' </summary>
    Private Function ScanChromeFamily(UserData As String, Prefix As String, Icon As Integer) As Long
        Return ListFiles(Path.Combine(UserData, "ShaderCache", "GPUCache"), Prefix & "GPUCache", Icon) +
            ListFiles(Path.Combine(UserData, "Default", "GPUCache"), Prefix & "GPUCache2", Icon) +
            ListFiles(Path.Combine(UserData, "Default", "Application Cache"), Prefix & "ApplicationCache", Icon) +
            ListFiles(Path.Combine(UserData, "Default", "Cache"), Prefix & "Cache", Icon) +
            ListFiles(Path.Combine(UserData, "Default", "Media Cache"), Prefix & "MediaCache", Icon)
    End Function

    Private Function RoamingFolder(ParamArray Parts() As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Path.Combine(Parts))
    End Function

    Private Function LocalFolder(ParamArray Parts() As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Path.Combine(Parts))
    End Function

    ''' <summary>
    ''' Lists the Part folder of each profile folder under Profiles.
    ''' </summary>
    Private Function ListProfiles(Profiles As String, Part As String, Tag As String, Icon As Integer) As Long
        Dim Found As Long = 0
        If Directory.Exists(Profiles) Then
            For Each Profile In Directory.GetDirectories(Profiles)
                Found += ListFiles(Path.Combine(Profile, Part), Tag, Icon)
            Next
        End If
        Return Found
    End Function

    ''' <summary>
    ''' Adds a row for each file below Folder, or for each file matching Pattern directly in it,
    ''' with the category Tag and the program's Icon, and counts it in the totals. Returns the bytes
    ''' listed; a missing folder gives 0, and a file or folder that can't be read is skipped.
    ''' </summary>
    Private Function ListFiles(Folder As String, Tag As String, Icon As Integer, Optional Pattern As String = Nothing) As Long
        Dim Found As Long = 0
        If Not Directory.Exists(Folder) Then Return 0
        Try
            ' Rows are added to the list together: one by one, each redraws the list.
            Dim Rows As New List(Of ListViewItem)
            For Each FilePath In Directory.GetFiles(Folder, If(Pattern, "*"))
                Try
                    Dim Length As Long = New FileInfo(FilePath).Length
                    Rows.Add(New ListViewItem({FilePath, ConvertiFileSize.roundObjectSize(Length)}, Icon) With {.Tag = Tag})
                    Found += Length
                Catch ex As IOException
                End Try
            Next
            Tree_Detailed.Items.AddRange(Rows.ToArray())
            TotalCleanSize += Found
            TotalCleanFiles += Rows.Count
            If Pattern Is Nothing Then
                For Each SubFolder In Directory.GetDirectories(Folder)
                    Found += ListFiles(SubFolder, Tag, Icon)
                Next
            End If
        Catch ex As UnauthorizedAccessException
        End Try
        Return Found
    End Function

    ''' <summary>
    ''' Shows the size found for a program after its designer caption.
    ''' </summary>
    Private Sub ShowFound(NodeName As String, Caption As String, Found As Long)
        Tree_SoftwareList.Nodes.Item(NodeName).Text = Caption & " (" & ConvertiFileSize.roundObjectSize(Found) & ")"
    End Sub

End Class
