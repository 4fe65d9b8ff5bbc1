<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opzioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in  Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rad_Remove = New System.Windows.Forms.RadioButton()
        Me.rad_RecycleBin = New System.Windows.Forms.RadioButton()
        Me.grp_Language = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Language = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.grp_Language.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rad_Remove)
        Me.GroupBox1.Controls.Add(Me.rad_RecycleBin)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 100)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cleaning Method"
        '
        'rad_Remove
        '
        Me.rad_Remove.AutoSize = True
        Me.rad_Remove.Enabled = False
        Me.rad_Remove.Location = New System.Drawing.Point(30, 55)
        Me.rad_Remove.Name = "rad_Remove"
        Me.rad_Remove.Size = New System.Drawing.Size(299, 20)
        Me.rad_Remove.TabIndex = 1
        Me.rad_Remove.Text = "Delete Permanently (will be available in future)"
        Me.rad_Remove.UseVisualStyleBackColor = True
        '
        'rad_RecycleBin
        '
        Me.rad_RecycleBin.AutoSize = True
        Me.rad_RecycleBin.Checked = True
        Me.rad_RecycleBin.Location = New System.Drawing.Point(30, 29)
        Me.rad_RecycleBin.Name = "rad_RecycleBin"
        Me.rad_RecycleBin.Size = New System.Drawing.Size(170, 20)
        Me.rad_RecycleBin.TabIndex = 0
        Me.rad_RecycleBin.TabStop = True
        Me.rad_RecycleBin.Text = "Move to the Recycle Bin"
        Me.rad_RecycleBin.UseVisualStyleBackColor = True
        '
        'grp_Language
        '
        Me.grp_Language.Controls.Add(Me.Label2)
        Me.grp_Language.Controls.Add(Me.Label1)
        Me.grp_Language.Controls.Add(Me.cmb_Language)
        Me.grp_Language.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Language.Location = New System.Drawing.Point(12, 13)
        Me.grp_Language.Name = "grp_Language"
        Me.grp_Language.Size = New System.Drawing.Size(558, 100)
        Me.grp_Language.TabIndex = 0
        Me.grp_Language.TabStop = False
        Me.grp_Language.Text = "Language"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Version: 0.50"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Translation Author: Zalvara"
        '
        'cmb_Language
        '
        Me.cmb_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Language.FormattingEnabled = True
        Me.cmb_Language.Items.AddRange(New Object() {"English"})
        Me.cmb_Language.Location = New System.Drawing.Point(17, 32)
        Me.cmb_Language.Name = "cmb_Language"
        Me.cmb_Language.Size = New System.Drawing.Size(211, 24)
        Me.cmb_Language.TabIndex = 0
        '
        'Opzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(572, 525)
        Me.Controls.Add(Me.grp_Language)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Opzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Opzioni"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_Language.ResumeLayout(False)
        Me.grp_Language.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rad_Remove As RadioButton
    Friend WithEvents rad_RecycleBin As RadioButton
    Friend WithEvents grp_Language As GroupBox
    Friend WithEvents cmb_Language As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
End Class
