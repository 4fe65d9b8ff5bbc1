<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every control, including the fourteen named top-level nodes, so the nodes exist
    ''' before the Load handler's queries look them up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A false disposing means the call came from the finalizer, so the managed components
            ' are left alone; the null check covers the case where InitializeComponent never
            ' created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Dispose run even when disposing the components throws.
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
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Motherboard", 7, 7)
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bios", 5, 5)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CPU", 2, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Graphic Card", 14, 14)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ram", 10, 10)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitor", 6, 6)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sound Card", 13, 13)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ethernet Card", 9, 9)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Drives", 3, 3)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Other Peripherals", 11, 11)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Battery", 16, 16)
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Voltage", 17, 17)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Portable Battery", 16, 16)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Printer", 18, 18)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Info))
        Me.Tree_SystemInfo = New System.Windows.Forms.TreeView()
        Me.menu_HWInfos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_SearchBing = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_SearchDuckDuckGo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_SearchGoogle = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_SearchYahoo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_ExportSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_ExportAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_exportHTMLSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_exportHTMLAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveInfos = New System.Windows.Forms.SaveFileDialog()
        Me.menu_HWInfos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tree_SystemInfo
        '
        Me.Tree_SystemInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tree_SystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree_SystemInfo.ContextMenuStrip = Me.menu_HWInfos
        Me.Tree_SystemInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree_SystemInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tree_SystemInfo.ForeColor = System.Drawing.Color.DimGray
        Me.Tree_SystemInfo.FullRowSelect = True
        Me.Tree_SystemInfo.ImageIndex = 0
        Me.Tree_SystemInfo.ImageList = Me.ImageList1
        Me.Tree_SystemInfo.Location = New System.Drawing.Point(0, 0)
        Me.Tree_SystemInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.Tree_SystemInfo.Name = "Tree_SystemInfo"
        TreeNode25.ImageIndex = 7
        TreeNode25.Name = "Node_Motherboard"
        TreeNode25.SelectedImageIndex = 7
        TreeNode25.Text = "Motherboard"
        TreeNode1.ImageIndex = 5
        TreeNode1.Name = "Node_Bios"
        TreeNode1.SelectedImageIndex = 5
        TreeNode1.Text = "Bios"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "Node_CPU"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Text = "CPU"
        TreeNode3.ImageIndex = 14
        TreeNode3.Name = "Node_GPU"
        TreeNode3.SelectedImageIndex = 14
        TreeNode3.Text = "Graphic Card"
        TreeNode4.ImageIndex = 10
        TreeNode4.Name = "Node_Ram"
        TreeNode4.SelectedImageIndex = 10
        TreeNode4.Text = "Ram"
        TreeNode5.ImageIndex = 6
        TreeNode5.Name = "Node_Monitor"
        TreeNode5.SelectedImageIndex = 6
        TreeNode5.Text = "Monitor"
        TreeNode6.ImageIndex = 13
        TreeNode6.Name = "Node_SoundCard"
        TreeNode6.SelectedImageIndex = 13
        TreeNode6.Text = "Sound Card"
        TreeNode7.ImageIndex = 9
        TreeNode7.Name = "Node_EthernetCard"
        TreeNode7.SelectedImageIndex = 9
        TreeNode7.Text = "Ethernet Card"
        TreeNode8.ImageIndex = 3
        TreeNode8.Name = "Node_Drives"
        TreeNode8.SelectedImageIndex = 3
        TreeNode8.Text = "Drives"
        TreeNode9.ImageIndex = 11
        TreeNode9.Name = "Node_Other"
        TreeNode9.SelectedImageIndex = 11
        TreeNode9.Text = "Other Peripherals"
        TreeNode10.ImageIndex = 16
        TreeNode10.Name = "Node_Battery"
        TreeNode10.SelectedImageIndex = 16
        TreeNode10.Text = "Battery"
        TreeNode11.ImageIndex = 17
        TreeNode11.Name = "Node_Voltage"
        TreeNode11.SelectedImageIndex = 17
        TreeNode11.Text = "Voltage"
        TreeNode12.ImageIndex = 16
        TreeNode12.Name = "Node_PortableBattery"
        TreeNode12.SelectedImageIndex = 16
        TreeNode12.Text = "Portable Battery"
        TreeNode13.ImageIndex = 18
        TreeNode13.Name = "Node_Printer"
        TreeNode13.SelectedImageIndex = 18
        TreeNode13.Text = "Printer"
        Me.Tree_SystemInfo.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode25, TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13})
        Me.Tree_SystemInfo.SelectedImageIndex = 0
        Me.Tree_SystemInfo.Size = New System.Drawing.Size(572, 505)
        Me.Tree_SystemInfo.TabIndex = 0
        '
        'menu_HWInfos
        '
        Me.menu_HWInfos.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_HWInfos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem, Me.ExportToolStripMenuItem})
        Me.menu_HWInfos.Name = "menu_HWInfos"
        Me.menu_HWInfos.Size = New System.Drawing.Size(119, 48)
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_SearchBing, Me.menu_SearchDuckDuckGo, Me.menu_SearchGoogle, Me.menu_SearchYahoo})
        Me.SearchToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.SearchToolStripMenuItem.Text = "Search..."
        '
        'menu_SearchBing
        '
        Me.menu_SearchBing.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_SearchBing.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_SearchBing.Name = "menu_SearchBing"
        Me.menu_SearchBing.Size = New System.Drawing.Size(143, 22)
        Me.menu_SearchBing.Text = "Bing"
        '
        'menu_SearchDuckDuckGo
        '
        Me.menu_SearchDuckDuckGo.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_SearchDuckDuckGo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_SearchDuckDuckGo.Name = "menu_SearchDuckDuckGo"
        Me.menu_SearchDuckDuckGo.Size = New System.Drawing.Size(143, 22)
        Me.menu_SearchDuckDuckGo.Text = "DuckDuckGo"
        '
        'menu_SearchGoogle
        '
        Me.menu_SearchGoogle.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_SearchGoogle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_SearchGoogle.Name = "menu_SearchGoogle"
        Me.menu_SearchGoogle.Size = New System.Drawing.Size(143, 22)
        Me.menu_SearchGoogle.Text = "Google"
        '
        'menu_SearchYahoo
        '
        Me.menu_SearchYahoo.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_SearchYahoo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_SearchYahoo.Name = "menu_SearchYahoo"
        Me.menu_SearchYahoo.Size = New System.Drawing.Size(143, 22)
        Me.menu_SearchYahoo.Text = "Yahoo"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_ExportSelected, Me.menu_ExportAll, Me.menu_exportHTMLSelected, Me.menu_exportHTMLAll})
        Me.ExportToolStripMenuItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ExportToolStripMenuItem.Text = "Export..."
        '
        'menu_ExportSelected
        '
        Me.menu_ExportSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_ExportSelected.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_ExportSelected.Name = "menu_ExportSelected"
        Me.menu_ExportSelected.Size = New System.Drawing.Size(178, 22)
        Me.menu_ExportSelected.Text = "To TXT (Selected)"
        '
        'menu_ExportAll
        '
        Me.menu_ExportAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_ExportAll.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_ExportAll.Name = "menu_ExportAll"
        Me.menu_ExportAll.Size = New System.Drawing.Size(178, 22)
        Me.menu_ExportAll.Text = "To TXT (All)"
        '
        'menu_exportHTMLSelected
        '
        Me.menu_exportHTMLSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_exportHTMLSelected.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_exportHTMLSelected.Name = "menu_exportHTMLSelected"
        Me.menu_exportHTMLSelected.Size = New System.Drawing.Size(178, 22)
        Me.menu_exportHTMLSelected.Text = "To HTML (Selected)"
        '
        'menu_exportHTMLAll
        '
        Me.menu_exportHTMLAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.menu_exportHTMLAll.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.menu_exportHTMLAll.Name = "menu_exportHTMLAll"
        Me.menu_exportHTMLAll.Size = New System.Drawing.Size(178, 22)
        Me.menu_exportHTMLAll.Text = "To HTML (All)"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "specs.png")
        Me.ImageList1.Images.SetKeyName(1, "cd.png")
        Me.ImageList1.Images.SetKeyName(2, "cpu.png")
        Me.ImageList1.Images.SetKeyName(3, "hdd.png")
        Me.ImageList1.Images.SetKeyName(4, "keyboard.png")
        Me.ImageList1.Images.SetKeyName(5, "microchip.png")
        Me.ImageList1.Images.SetKeyName(6, "monitor.png")
        Me.ImageList1.Images.SetKeyName(7, "motherboard.png")
        Me.ImageList1.Images.SetKeyName(8, "mouse.png")
        Me.ImageList1.Images.SetKeyName(9, "network_card.png")
        Me.ImageList1.Images.SetKeyName(10, "ram.png")
        Me.ImageList1.Images.SetKeyName(11, "usb.png")
        Me.ImageList1.Images.SetKeyName(12, "webcam.png")
        Me.ImageList1.Images.SetKeyName(13, "audio.png")
        Me.ImageList1.Images.SetKeyName(14, "gpu.png")
        Me.ImageList1.Images.SetKeyName(15, "specs.png")
        Me.ImageList1.Images.SetKeyName(16, "battery.png")
        Me.ImageList1.Images.SetKeyName(17, "power.png")
        Me.ImageList1.Images.SetKeyName(18, "printer.png")
        '
        'SaveInfos
        '
        Me.SaveInfos.DefaultExt = "txt"
        Me.SaveInfos.Filter = "TXT Files|*.txt"
        '
        'Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(572, 505)
        Me.Controls.Add(Me.Tree_SystemInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Info"
        Me.Text = "Info"
        Me.menu_HWInfos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Its top-level nodes are found by the Name strings set in InitializeComponent, such as
    ''' "Node_Motherboard", so those names must not change. Each node's image index points into
    ''' ImageList1, so "Battery" and "Portable Battery" both show image 16, battery.png.
    ''' </summary>
    Friend WithEvents Tree_SystemInfo As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents menu_HWInfos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_ExportSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_ExportAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_SearchGoogle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_SearchBing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_SearchYahoo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_SearchDuckDuckGo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveInfos As System.Windows.Forms.SaveFileDialog
    Friend WithEvents menu_exportHTMLSelected As ToolStripMenuItem
    Friend WithEvents menu_exportHTMLAll As ToolStripMenuItem

    ''' <summary>
    ''' The queries run one after another on the UI thread while the form loads, so a slow one
    ''' delays the first display.
    ''' </summary>
    Private Sub Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        menu_HWInfos.Renderer = New RendererMenu ' Change le design du menu

        'Définit les informations à obtenir

        GetOSInfo()
        ' Motherboard lines go under their node after the OS lookup and before the RAM, CPU and
        ' other hardware lookups.
        GetMotherboardInformations()
        GetRamInfo()
        GetProcessorInfo()
        GetBiosInfo()
        GetMonitorInfo()
        GetVideoCardInfo()
        GetSoundCardInfo()
        GetBatteryInfo()
        GetVoltageInfo()
        GetPortableBatteryInfo()
        GetDriveInfo()
        GetCDDriveInfo()
        GetKeyboardInfo()
        GetMouseInfo()
        GetNetworkInfo()
        GetPrinterInfo()
    End Sub

    ' --- Getting everything ---

    'Motherboard
    Public Sub GetMotherboardInformations()
        ' Nothing clears the node first, so calling this method a second time adds a second set of
        ' lines.
        Dim computer As String = "."
        ' The "." host targets the local machine. The query result is late-bound, so reading its
        ' properties on Object needs Option Strict Off.
        Dim boards As Object = GetObject("winmgmts:" & _
                        "{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2").ExecQuery("Select * from Win32_BaseBoard")

        ' If the query returns no rows, the node gets no children. Several boards append their
        ' lines one after another.
        For Each board As Object In boards
            ' A failure partway through keeps the lines already added and skips only the rest of
            ' that board.
            Try
                ' The lookup uses the "Node_Motherboard" name set in InitializeComponent. If that
                ' node is renamed, this returns Nothing and the catch below swallows the error,
                ' leaving the node silently empty.
                Me.Tree_SystemInfo.Nodes("Node_Motherboard").Nodes.Add("Manufacturer: " & board.Manufacturer)
                ' The children appear in the order they are added: Manufacturer, Product, Serial
                ' Number, then Version. One board gives four children, and two boards give eight,
                ' in the order the query returns them.
                Me.Tree_SystemInfo.Nodes("Node_Motherboard").Nodes.Add("Product: " & board.Product)
                Me.Tree_SystemInfo.Nodes("Node_Motherboard").Nodes.Add("Serial Number: " & board.SerialNumber)
                Me.Tree_SystemInfo.Nodes("Node_Motherboard").Nodes.Add("Version: " & board.Version)
            Catch ex As Exception
            End Try
        Next


    End Sub

End Class
