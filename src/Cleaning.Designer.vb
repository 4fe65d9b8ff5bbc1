<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cleaning
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cleaning))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Temporary Internet Files")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cookies")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("History")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Internet Explorer", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bookmark Backups", 1, 1)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Crash Reports", 1, 1)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mini Dumps", 1, 1)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Browsing History Cache", 1, 1)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Thumbnails", 1, 1)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mozilla Firefox", 1, 1, New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GPU Cache", 2, 2)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Default GPU Cache", 2, 2)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application Cache", 2, 2)
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 2, 2)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Media Cache", 2, 2)
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Google Chrome", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GPU Cache", 4, 4)
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Default GPU Cache", 4, 4)
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application Cache", 4, 4)
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 4, 4)
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Media Cache", 4, 4)
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vivaldi", 4, 4, New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GPU Cache", 6, 6)
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Default GPU Cache", 6, 6)
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application Cache", 6, 6)
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 6, 6)
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Media Cache", 6, 6)
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Epic Privacy Browser", 6, 6, New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bookmark Backups", 3, 3)
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Crash Reports", 3, 3)
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mini Dumps", 3, 3)
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Browsing History Cache", 3, 3)
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Thumbnails", 3, 3)
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pale Moon", 3, 3, New System.Windows.Forms.TreeNode() {TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33})
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bookmark Backups", 5, 5)
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Crash Reports", 5, 5)
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mini Dumps", 5, 5)
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Browsing History Cache", 5, 5)
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Thumbnails", 5, 5)
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cyberfox", 5, 5, New System.Windows.Forms.TreeNode() {TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39})
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GPU Cache", 11, 11)
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Shader Cache", 11, 11)
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 11, 11)
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Opera", 11, 11, New System.Windows.Forms.TreeNode() {TreeNode41, TreeNode42, TreeNode43})
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Crash Reports", 7, 7)
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mini Dumps", 7, 7)
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Telemetry Pings", 7, 7)
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache2", 7, 7)
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 7, 7)
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mozilla Thunderbird", 7, 7, New System.Windows.Forms.TreeNode() {TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49})
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cache", 8, 8)
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ace Player HD", 8, 8, New System.Windows.Forms.TreeNode() {TreeNode51})
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logs", 10, 10)
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Movavi", 10, 10, New System.Windows.Forms.TreeNode() {TreeNode53})
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Burning", 9, 9)
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Recent", 9, 9)
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Crash Dumps", 9, 9)
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Temp", 9, 9)
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ThumbnailCache", 9, 9)
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Icon Cache", 9, 9)
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kernel Dumps", 9, 9)
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Windows", 9, 9, New System.Windows.Forms.TreeNode() {TreeNode55, TreeNode56, TreeNode57, TreeNode58, TreeNode59, TreeNode60, TreeNode61})
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Tree_SoftwareList = New System.Windows.Forms.TreeView()
        Me.pctHeaderBackground = New System.Windows.Forms.PictureBox()
        Me.btn_ScanNow = New System.Windows.Forms.Button()
        Me.btn_CleanNow = New System.Windows.Forms.Button()
        Me.lblTotalSpace = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_TotalFiles = New System.Windows.Forms.Label()
        Me.Btn_DetailedLog = New System.Windows.Forms.Button()
        Me.Tree_Detailed = New System.Windows.Forms.ListView()
        Me.col_Filename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Filesize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.AsyncCleaner = New System.ComponentModel.BackgroundWorker()
        CType(Me.pctHeaderBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "internetexplorer.png")
        Me.ImageList1.Images.SetKeyName(1, "firefox.png")
        Me.ImageList1.Images.SetKeyName(2, "chrome.png")
        Me.ImageList1.Images.SetKeyName(3, "palemoon.png")
        Me.ImageList1.Images.SetKeyName(4, "vivaldi.jpg")
        Me.ImageList1.Images.SetKeyName(5, "cyberfox.png")
        Me.ImageList1.Images.SetKeyName(6, "epic.png")
        Me.ImageList1.Images.SetKeyName(7, "thunderbird.png")
        Me.ImageList1.Images.SetKeyName(8, "aceplayer.png")
        Me.ImageList1.Images.SetKeyName(9, "windows.png")
        Me.ImageList1.Images.SetKeyName(10, "movavi.png")
        Me.ImageList1.Images.SetKeyName(11, "opera.png")
        '
        'Tree_SoftwareList
        '
        Me.Tree_SoftwareList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tree_SoftwareList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tree_SoftwareList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree_SoftwareList.CheckBoxes = True
        Me.Tree_SoftwareList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tree_SoftwareList.ForeColor = System.Drawing.Color.DimGray
        Me.Tree_SoftwareList.FullRowSelect = True
        Me.Tree_SoftwareList.ImageIndex = 0
        Me.Tree_SoftwareList.ImageList = Me.ImageList1
        Me.Tree_SoftwareList.Location = New System.Drawing.Point(0, 51)
        Me.Tree_SoftwareList.Name = "Tree_SoftwareList"
        TreeNode1.Checked = True
        TreeNode1.Name = "Node_Temp"
        TreeNode1.Text = "Temporary Internet Files"
        TreeNode2.Checked = True
        TreeNode2.Name = "Node_Cookies"
        TreeNode2.Text = "Cookies"
        TreeNode3.Checked = True
        TreeNode3.Name = "Node_History"
        TreeNode3.Text = "History"
        TreeNode4.Checked = True
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = "Node_IE"
        TreeNode4.SelectedImageIndex = 0
        TreeNode4.Text = "Internet Explorer"
        TreeNode5.Checked = True
        TreeNode5.ImageIndex = 1
        TreeNode5.Name = "Node_BookmarkBackups"
        TreeNode5.SelectedImageIndex = 1
        TreeNode5.Text = "Bookmark Backups"
        TreeNode6.Checked = True
        TreeNode6.ImageIndex = 1
        TreeNode6.Name = "Node_CrashReports"
        TreeNode6.SelectedImageIndex = 1
        TreeNode6.Text = "Crash Reports"
        TreeNode7.Checked = True
        TreeNode7.ImageIndex = 1
        TreeNode7.Name = "Node_MiniDumps"
        TreeNode7.SelectedImageIndex = 1
        TreeNode7.Text = "Mini Dumps"
        TreeNode8.Checked = True
        TreeNode8.ImageIndex = 1
        TreeNode8.Name = "Node_Cache"
        TreeNode8.SelectedImageIndex = 1
        TreeNode8.Text = "Browsing History Cache"
        TreeNode9.Checked = True
        TreeNode9.ImageIndex = 1
        TreeNode9.Name = "Node_Thumbnails"
        TreeNode9.SelectedImageIndex = 1
        TreeNode9.Text = "Thumbnails"
        TreeNode10.Checked = True
        TreeNode10.ImageIndex = 1
        TreeNode10.Name = "Node_Firefox"
        TreeNode10.SelectedImageIndex = 1
        TreeNode10.Text = "Mozilla Firefox"
        TreeNode11.Checked = True
        TreeNode11.ImageIndex = 2
        TreeNode11.Name = "Node_GPUCache"
        TreeNode11.SelectedImageIndex = 2
        TreeNode11.Text = "GPU Cache"
        TreeNode12.Checked = True
        TreeNode12.ImageIndex = 2
        TreeNode12.Name = "Node_GPUCache2"
        TreeNode12.SelectedImageIndex = 2
        TreeNode12.Text = "Default GPU Cache"
        TreeNode13.Checked = True
        TreeNode13.ImageIndex = 2
        TreeNode13.Name = "Node_ApplicationCache"
        TreeNode13.SelectedImageIndex = 2
        TreeNode13.Text = "Application Cache"
        TreeNode14.Checked = True
        TreeNode14.ImageIndex = 2
        TreeNode14.Name = "Node_Cache"
        TreeNode14.SelectedImageIndex = 2
        TreeNode14.Text = "Cache"
        TreeNode15.Checked = True
        TreeNode15.ImageIndex = 2
        TreeNode15.Name = "Node_MediaCache"
        TreeNode15.SelectedImageIndex = 2
        TreeNode15.Text = "Media Cache"
        TreeNode16.Checked = True
        TreeNode16.ImageIndex = 2
        TreeNode16.Name = "Node_GoogleChrome"
        TreeNode16.SelectedImageIndex = 2
        TreeNode16.Text = "Google Chrome"
        TreeNode17.Checked = True
        TreeNode17.ImageIndex = 4
        TreeNode17.Name = "Node_GPUCache"
        TreeNode17.SelectedImageIndex = 4
        TreeNode17.Text = "GPU Cache"
        TreeNode18.Checked = True
        TreeNode18.ImageIndex = 4
        TreeNode18.Name = "Node_GPUCache2"
        TreeNode18.SelectedImageIndex = 4
        TreeNode18.Text = "Default GPU Cache"
        TreeNode19.Checked = True
        TreeNode19.ImageIndex = 4
        TreeNode19.Name = "Node_ApplicationCache"
        TreeNode19.SelectedImageIndex = 4
        TreeNode19.Text = "Application Cache"
        TreeNode20.Checked = True
        TreeNode20.ImageIndex = 4
        TreeNode20.Name = "Node_Cache"
        TreeNode20.SelectedImageIndex = 4
        TreeNode20.Text = "Cache"
        TreeNode21.Checked = True
        TreeNode21.ImageIndex = 4
        TreeNode21.Name = "Node_MediaCache"
        TreeNode21.SelectedImageIndex = 4
        TreeNode21.Text = "Media Cache"
        TreeNode22.Checked = True
        TreeNode22.ImageIndex = 4
        TreeNode22.Name = "Node_Vivaldi"
        TreeNode22.SelectedImageIndex = 4
        TreeNode22.Text = "Vivaldi"
        TreeNode23.Checked = True
        TreeNode23.ImageIndex = 6
        TreeNode23.Name = "Node_GPUCache"
        TreeNode23.SelectedImageIndex = 6
        TreeNode23.Text = "GPU Cache"
        TreeNode24.Checked = True
        TreeNode24.ImageIndex = 6
        TreeNode24.Name = "Node_GPUCache2"
        TreeNode24.SelectedImageIndex = 6
        TreeNode24.Text = "Default GPU Cache"
        TreeNode25.Checked = True
        TreeNode25.ImageIndex = 6
        TreeNode25.Name = "Node_ApplicationCache"
        TreeNode25.SelectedImageIndex = 6
        TreeNode25.Text = "Application Cache"
        TreeNode26.Checked = True
        TreeNode26.ImageIndex = 6
        TreeNode26.Name = "Node_Cache"
        TreeNode26.SelectedImageIndex = 6
        TreeNode26.Text = "Cache"
        TreeNode27.Checked = True
        TreeNode27.ImageIndex = 6
        TreeNode27.Name = "Node_MediaCache"
        TreeNode27.SelectedImageIndex = 6
        TreeNode27.Text = "Media Cache"
        TreeNode28.Checked = True
        TreeNode28.ImageIndex = 6
        TreeNode28.Name = "Node_Epic"
        TreeNode28.SelectedImageIndex = 6
        TreeNode28.Text = "Epic Privacy Browser"
        TreeNode29.Checked = True
        TreeNode29.ImageIndex = 3
        TreeNode29.Name = "Node_BookmarkBackups"
        TreeNode29.SelectedImageIndex = 3
        TreeNode29.Text = "Bookmark Backups"
        TreeNode30.Checked = True
        TreeNode30.ImageIndex = 3
        TreeNode30.Name = "Node_CrashReports"
        TreeNode30.SelectedImageIndex = 3
        TreeNode30.Text = "Crash Reports"
        TreeNode31.Checked = True
        TreeNode31.ImageIndex = 3
        TreeNode31.Name = "Node_MiniDumps"
        TreeNode31.SelectedImageIndex = 3
        TreeNode31.Text = "Mini Dumps"
        TreeNode32.Checked = True
        TreeNode32.ImageIndex = 3
        TreeNode32.Name = "Node_Cache"
        TreeNode32.SelectedImageIndex = 3
        TreeNode32.Text = "Browsing History Cache"
        TreeNode33.Checked = True
        TreeNode33.ImageIndex = 3
        TreeNode33.Name = "Node_Thumbnails"
        TreeNode33.SelectedImageIndex = 3
        TreeNode33.Text = "Thumbnails"
        TreeNode34.Checked = True
        TreeNode34.ImageIndex = 3
        TreeNode34.Name = "Node_PaleMoon"
        TreeNode34.SelectedImageIndex = 3
        TreeNode34.Text = "Pale Moon"
        TreeNode35.Checked = True
        TreeNode35.ImageIndex = 5
        TreeNode35.Name = "Node_BookmarkBackups"
        TreeNode35.SelectedImageIndex = 5
        TreeNode35.Text = "Bookmark Backups"
        TreeNode36.Checked = True
        TreeNode36.ImageIndex = 5
        TreeNode36.Name = "Node_CrashReports"
        TreeNode36.SelectedImageIndex = 5
        TreeNode36.Text = "Crash Reports"
        TreeNode37.Checked = True
        TreeNode37.ImageIndex = 5
        TreeNode37.Name = "Node_MiniDumps"
        TreeNode37.SelectedImageIndex = 5
        TreeNode37.Text = "Mini Dumps"
        TreeNode38.Checked = True
        TreeNode38.ImageIndex = 5
        TreeNode38.Name = "Node_Cache"
        TreeNode38.SelectedImageIndex = 5
        TreeNode38.Text = "Browsing History Cache"
        TreeNode39.Checked = True
        TreeNode39.ImageIndex = 5
        TreeNode39.Name = "Node_Thumbnails"
        TreeNode39.SelectedImageIndex = 5
        TreeNode39.Text = "Thumbnails"
        TreeNode40.Checked = True
        TreeNode40.ImageIndex = 5
        TreeNode40.Name = "Node_Cyberfox"
        TreeNode40.SelectedImageIndex = 5
        TreeNode40.Text = "Cyberfox"
        TreeNode41.Checked = True
        TreeNode41.ImageIndex = 11
        TreeNode41.Name = "Node_GPUCache"
        TreeNode41.SelectedImageIndex = 11
        TreeNode41.Text = "GPU Cache"
        TreeNode42.Checked = True
        TreeNode42.ImageIndex = 11
        TreeNode42.Name = "Node_ShaderCache"
        TreeNode42.SelectedImageIndex = 11
        TreeNode42.Text = "Shader Cache"
        TreeNode43.Checked = True
        TreeNode43.ImageIndex = 11
        TreeNode43.Name = "Node_Cache"
        TreeNode43.SelectedImageIndex = 11
        TreeNode43.Text = "Cache"
        TreeNode44.Checked = True
        TreeNode44.ImageIndex = 11
        TreeNode44.Name = "Node_Opera"
        TreeNode44.SelectedImageIndex = 11
        TreeNode44.Text = "Opera"
        TreeNode45.Checked = True
        TreeNode45.ImageIndex = 7
        TreeNode45.Name = "Node_CrashReports"
        TreeNode45.SelectedImageIndex = 7
        TreeNode45.Text = "Crash Reports"
        TreeNode46.Checked = True
        TreeNode46.ImageIndex = 7
        TreeNode46.Name = "Node_MiniDumps"
        TreeNode46.SelectedImageIndex = 7
        TreeNode46.Text = "Mini Dumps"
        TreeNode47.Checked = True
        TreeNode47.ImageIndex = 7
        TreeNode47.Name = "Node_TelemetryPings"
        TreeNode47.SelectedImageIndex = 7
        TreeNode47.Text = "Telemetry Pings"
        TreeNode48.Checked = True
        TreeNode48.ImageIndex = 7
        TreeNode48.Name = "Node_Cache2"
        TreeNode48.SelectedImageIndex = 7
        TreeNode48.Text = "Cache2"
        TreeNode49.Checked = True
        TreeNode49.ImageIndex = 7
        TreeNode49.Name = "Node_AllCache"
        TreeNode49.SelectedImageIndex = 7
        TreeNode49.Text = "Cache"
        TreeNode50.Checked = True
        TreeNode50.ImageIndex = 7
        TreeNode50.Name = "Node_Thunderbird"
        TreeNode50.SelectedImageIndex = 7
        TreeNode50.Text = "Mozilla Thunderbird"
        TreeNode51.Checked = True
        TreeNode51.ImageIndex = 8
        TreeNode51.Name = "Node_Cache"
        TreeNode51.SelectedImageIndex = 8
        TreeNode51.Text = "Cache"
        TreeNode52.Checked = True
        TreeNode52.ImageIndex = 8
        TreeNode52.Name = "Node_AcePlayer"
        TreeNode52.SelectedImageIndex = 8
        TreeNode52.Text = "Ace Player HD"
        TreeNode53.Checked = True
        TreeNode53.ImageIndex = 10
        TreeNode53.Name = "Node_Logs"
        TreeNode53.SelectedImageIndex = 10
        TreeNode53.Text = "Logs"
        TreeNode54.Checked = True
        TreeNode54.ImageIndex = 10
        TreeNode54.Name = "Node_Movavi"
        TreeNode54.SelectedImageIndex = 10
        TreeNode54.Text = "Movavi"
        TreeNode55.Checked = True
        TreeNode55.ImageIndex = 9
        TreeNode55.Name = "Node_Burning"
        TreeNode55.SelectedImageIndex = 9
        TreeNode55.Text = "Burning"
        TreeNode56.Checked = True
        TreeNode56.ImageIndex = 9
        TreeNode56.Name = "Node_Recent"
        TreeNode56.SelectedImageIndex = 9
        TreeNode56.Text = "Recent"
        TreeNode57.Checked = True
        TreeNode57.ImageIndex = 9
        TreeNode57.Name = "Node_CrashDumps"
        TreeNode57.SelectedImageIndex = 9
        TreeNode57.Text = "Crash Dumps"
        TreeNode58.Checked = True
        TreeNode58.ImageIndex = 9
        TreeNode58.Name = "Node_Temp"
        TreeNode58.SelectedImageIndex = 9
        TreeNode58.Text = "Temp"
        TreeNode59.Checked = True
        TreeNode59.ImageIndex = 9
        TreeNode59.Name = "Node_ThumbCache"
        TreeNode59.SelectedImageIndex = 9
        TreeNode59.Text = "ThumbnailCache"
        TreeNode60.Checked = True
        TreeNode60.ImageIndex = 9
        TreeNode60.Name = "Node_IconCache"
        TreeNode60.SelectedImageIndex = 9
        TreeNode60.Text = "Icon Cache"
        TreeNode61.Checked = True
        TreeNode61.ImageIndex = 9
        TreeNode61.Name = "Node_KernelDumps"
        TreeNode61.SelectedImageIndex = 9
        TreeNode61.Text = "Kernel Dumps"
        TreeNode62.Checked = True
        TreeNode62.ImageIndex = 9
        TreeNode62.Name = "Node_Windows"
        TreeNode62.SelectedImageIndex = 9
        TreeNode62.Text = "Windows"
        Me.Tree_SoftwareList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode10, TreeNode16, TreeNode22, TreeNode28, TreeNode34, TreeNode40, TreeNode44, TreeNode50, TreeNode52, TreeNode54, TreeNode62})
        Me.Tree_SoftwareList.SelectedImageIndex = 0
        Me.Tree_SoftwareList.Size = New System.Drawing.Size(572, 471)
        Me.Tree_SoftwareList.TabIndex = 7
        '
        'pctHeaderBackground
        '
        Me.pctHeaderBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctHeaderBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pctHeaderBackground.Location = New System.Drawing.Point(0, 0)
        Me.pctHeaderBackground.Name = "pctHeaderBackground"
        Me.pctHeaderBackground.Size = New System.Drawing.Size(572, 50)
        Me.pctHeaderBackground.TabIndex = 12
        Me.pctHeaderBackground.TabStop = False
        '
        'btn_ScanNow
        '
        Me.btn_ScanNow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_ScanNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ScanNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ScanNow.ForeColor = System.Drawing.Color.DimGray
        Me.btn_ScanNow.Image = Global.DraviRix.My.Resources.Resources.scan
        Me.btn_ScanNow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ScanNow.Location = New System.Drawing.Point(4, 5)
        Me.btn_ScanNow.Name = "btn_ScanNow"
        Me.btn_ScanNow.Size = New System.Drawing.Size(123, 40)
        Me.btn_ScanNow.TabIndex = 0
        Me.btn_ScanNow.Text = "Scan Now"
        Me.btn_ScanNow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ScanNow.UseVisualStyleBackColor = False
        '
        'btn_CleanNow
        '
        Me.btn_CleanNow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_CleanNow.Enabled = False
        Me.btn_CleanNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CleanNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CleanNow.ForeColor = System.Drawing.Color.DimGray
        Me.btn_CleanNow.Image = Global.DraviRix.My.Resources.Resources.clean
        Me.btn_CleanNow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_CleanNow.Location = New System.Drawing.Point(130, 5)
        Me.btn_CleanNow.Name = "btn_CleanNow"
        Me.btn_CleanNow.Padding = New System.Windows.Forms.Padding(1)
        Me.btn_CleanNow.Size = New System.Drawing.Size(129, 40)
        Me.btn_CleanNow.TabIndex = 0
        Me.btn_CleanNow.Text = "Clean Now"
        Me.btn_CleanNow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_CleanNow.UseVisualStyleBackColor = False
        '
        'lblTotalSpace
        '
        Me.lblTotalSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSpace.AutoSize = True
        Me.lblTotalSpace.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTotalSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSpace.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblTotalSpace.Location = New System.Drawing.Point(477, 9)
        Me.lblTotalSpace.Name = "lblTotalSpace"
        Me.lblTotalSpace.Size = New System.Drawing.Size(41, 16)
        Me.lblTotalSpace.TabIndex = 4
        Me.lblTotalSpace.Text = "0 Mb"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(411, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Total Size:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.PictureBox1.BackgroundImage = Global.DraviRix.My.Resources.Resources.totalsize_background2
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(403, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(167, 40)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(411, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Total Files:"
        '
        'lbl_TotalFiles
        '
        Me.lbl_TotalFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_TotalFiles.AutoSize = True
        Me.lbl_TotalFiles.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_TotalFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TotalFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lbl_TotalFiles.Location = New System.Drawing.Point(481, 25)
        Me.lbl_TotalFiles.Name = "lbl_TotalFiles"
        Me.lbl_TotalFiles.Size = New System.Drawing.Size(16, 16)
        Me.lbl_TotalFiles.TabIndex = 6
        Me.lbl_TotalFiles.Text = "0"
        '
        'Btn_DetailedLog
        '
        Me.Btn_DetailedLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Btn_DetailedLog.Enabled = False
        Me.Btn_DetailedLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_DetailedLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_DetailedLog.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_DetailedLog.Image = Global.DraviRix.My.Resources.Resources.log2
        Me.Btn_DetailedLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_DetailedLog.Location = New System.Drawing.Point(262, 5)
        Me.Btn_DetailedLog.Name = "Btn_DetailedLog"
        Me.Btn_DetailedLog.Size = New System.Drawing.Size(134, 40)
        Me.Btn_DetailedLog.TabIndex = 2
        Me.Btn_DetailedLog.Text = "Detailed Log"
        Me.Btn_DetailedLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_DetailedLog.UseVisualStyleBackColor = False
        '
        'Tree_Detailed
        '
        Me.Tree_Detailed.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tree_Detailed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tree_Detailed.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree_Detailed.CheckBoxes = True
        Me.Tree_Detailed.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_Filename, Me.col_Filesize})
        Me.Tree_Detailed.FullRowSelect = True
        Me.Tree_Detailed.Location = New System.Drawing.Point(269, 51)
        Me.Tree_Detailed.Name = "Tree_Detailed"
        Me.Tree_Detailed.OwnerDraw = True
        Me.Tree_Detailed.Size = New System.Drawing.Size(572, 471)
        Me.Tree_Detailed.SmallImageList = Me.ImageList2
        Me.Tree_Detailed.TabIndex = 8
        Me.Tree_Detailed.UseCompatibleStateImageBehavior = False
        Me.Tree_Detailed.View = System.Windows.Forms.View.Details
        Me.Tree_Detailed.Visible = False
        '
        'col_Filename
        '
        Me.col_Filename.Text = "Filename"
        Me.col_Filename.Width = 450
        '
        'col_Filesize
        '
        Me.col_Filesize.Text = "Filesize"
        Me.col_Filesize.Width = 100
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "internetexplorer.png")
        Me.ImageList2.Images.SetKeyName(1, "firefox.png")
        Me.ImageList2.Images.SetKeyName(2, "chrome.png")
        Me.ImageList2.Images.SetKeyName(3, "palemoon.png")
        Me.ImageList2.Images.SetKeyName(4, "vivaldi.jpg")
        Me.ImageList2.Images.SetKeyName(5, "cyberfox.png")
        Me.ImageList2.Images.SetKeyName(6, "epic.png")
        Me.ImageList2.Images.SetKeyName(7, "thunderbird.png")
        Me.ImageList2.Images.SetKeyName(8, "aceplayer.png")
        Me.ImageList2.Images.SetKeyName(9, "windows.png")
        Me.ImageList2.Images.SetKeyName(10, "movavi.png")
        Me.ImageList2.Images.SetKeyName(11, "opera.png")
        '
        'AsyncCleaner
        '
        Me.AsyncCleaner.WorkerReportsProgress = True
        '
        'Cleaning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(572, 525)
        Me.Controls.Add(Me.Tree_Detailed)
        Me.Controls.Add(Me.Btn_DetailedLog)
        Me.Controls.Add(Me.lbl_TotalFiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTotalSpace)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_CleanNow)
        Me.Controls.Add(Me.btn_ScanNow)
        Me.Controls.Add(Me.pctHeaderBackground)
        Me.Controls.Add(Me.Tree_SoftwareList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Cleaning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Cleaning"
        CType(Me.pctHeaderBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Tree_SoftwareList As TreeView
    Friend WithEvents pctHeaderBackground As PictureBox
    Friend WithEvents btn_ScanNow As Button
    Friend WithEvents btn_CleanNow As Button
    Friend WithEvents lblTotalSpace As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_TotalFiles As Label
    Friend WithEvents Btn_DetailedLog As Button
    Friend WithEvents Tree_Detailed As ListView
    Friend WithEvents col_Filename As ColumnHeader
    Friend WithEvents col_Filesize As ColumnHeader
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents AsyncCleaner As System.ComponentModel.BackgroundWorker
End Class
