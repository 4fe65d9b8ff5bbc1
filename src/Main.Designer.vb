<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_SystemInfo = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.btn_SystemCleaner = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.btn_Info = New System.Windows.Forms.Button()
        Me.btn_OptionsTitle = New System.Windows.Forms.Button()
        Me.Titolo = New System.Windows.Forms.PictureBox()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        CType(Me.Titolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeft.SuspendLayout()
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
        'btn_SystemInfo
        '
        Me.btn_SystemInfo.BackColor = System.Drawing.Color.DimGray
        Me.btn_SystemInfo.FlatAppearance.BorderSize = 0
        Me.btn_SystemInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SystemInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SystemInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btn_SystemInfo.Image = My.Resources.Resources.system_info
        Me.btn_SystemInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SystemInfo.Location = New System.Drawing.Point(2, 216)
        Me.btn_SystemInfo.Name = "btn_SystemInfo"
        Me.btn_SystemInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.btn_SystemInfo.Size = New System.Drawing.Size(191, 50)
        Me.btn_SystemInfo.TabIndex = 1
        Me.btn_SystemInfo.Text = "System Info"
        Me.btn_SystemInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SystemInfo.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.logo_3d_150
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(18, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(154, 154)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(190, 40)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(574, 461)
        Me.MainPanel.TabIndex = 12
        '
        'btn_SystemCleaner
        '
        Me.btn_SystemCleaner.BackColor = System.Drawing.Color.DimGray
        Me.btn_SystemCleaner.FlatAppearance.BorderSize = 0
        Me.btn_SystemCleaner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SystemCleaner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SystemCleaner.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btn_SystemCleaner.Image = My.Resources.Resources.clean
        Me.btn_SystemCleaner.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SystemCleaner.Location = New System.Drawing.Point(3, 163)
        Me.btn_SystemCleaner.Name = "btn_SystemCleaner"
        Me.btn_SystemCleaner.Padding = New System.Windows.Forms.Padding(5)
        Me.btn_SystemCleaner.Size = New System.Drawing.Size(191, 50)
        Me.btn_SystemCleaner.TabIndex = 0
        Me.btn_SystemCleaner.Text = "System Cleaner"
        Me.btn_SystemCleaner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_SystemCleaner.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.zalvara200
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(8, 418)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(177, 39)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.PanelTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelTop.Controls.Add(Me.btn_Info)
        Me.PanelTop.Controls.Add(Me.btn_OptionsTitle)
        Me.PanelTop.Controls.Add(Me.Titolo)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(764, 40)
        Me.PanelTop.TabIndex = 0
        '
        'btn_Info
        '
        Me.btn_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Info.BackgroundImage = My.Resources.Resources.info_white
        Me.btn_Info.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_Info.FlatAppearance.BorderSize = 0
        Me.btn_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Info.Location = New System.Drawing.Point(727, 4)
        Me.btn_Info.Name = "btn_Info"
        Me.btn_Info.Size = New System.Drawing.Size(32, 32)
        Me.btn_Info.TabIndex = 1
        Me.btn_Info.UseVisualStyleBackColor = True
        '
        'btn_OptionsTitle
        '
        Me.btn_OptionsTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OptionsTitle.BackgroundImage = My.Resources.Resources.options_white
        Me.btn_OptionsTitle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_OptionsTitle.FlatAppearance.BorderSize = 0
        Me.btn_OptionsTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_OptionsTitle.Location = New System.Drawing.Point(685, 4)
        Me.btn_OptionsTitle.Name = "btn_OptionsTitle"
        Me.btn_OptionsTitle.Size = New System.Drawing.Size(32, 32)
        Me.btn_OptionsTitle.TabIndex = 0
        Me.btn_OptionsTitle.UseVisualStyleBackColor = True
        '
        'Titolo
        '
        Me.Titolo.BackgroundImage = My.Resources.Resources.Title_Free
        Me.Titolo.Location = New System.Drawing.Point(0, 0)
        Me.Titolo.Name = "Titolo"
        Me.Titolo.Size = New System.Drawing.Size(400, 40)
        Me.Titolo.TabIndex = 4
        Me.Titolo.TabStop = False
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.PictureBox2)
        Me.PanelLeft.Controls.Add(Me.PictureBox1)
        Me.PanelLeft.Controls.Add(Me.btn_SystemInfo)
        Me.PanelLeft.Controls.Add(Me.btn_SystemCleaner)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 40)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(190, 461)
        Me.PanelLeft.TabIndex = 0
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(764, 501)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(780, 540)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zalvara System Cleaner"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        CType(Me.Titolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeft.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btn_SystemInfo As Button
    Friend WithEvents MainPanel As Panel
    Friend WithEvents btn_SystemCleaner As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PanelTop As Panel
    Friend WithEvents PanelLeft As Panel
    Friend WithEvents Titolo As PictureBox
    Friend WithEvents btn_Info As Button
    Friend WithEvents btn_OptionsTitle As Button
End Class
