<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CleaningProgress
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
        Me.lbl_CurrentRemovedFile = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.DeleteProgress = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lbl_CurrentRemovedFile
        '
        Me.lbl_CurrentRemovedFile.AutoSize = True
        Me.lbl_CurrentRemovedFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CurrentRemovedFile.Location = New System.Drawing.Point(12, 61)
        Me.lbl_CurrentRemovedFile.MaximumSize = New System.Drawing.Size(625, 0)
        Me.lbl_CurrentRemovedFile.Name = "lbl_CurrentRemovedFile"
        Me.lbl_CurrentRemovedFile.Size = New System.Drawing.Size(17, 16)
        Me.lbl_CurrentRemovedFile.TabIndex = 0
        Me.lbl_CurrentRemovedFile.Text = "..."
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(551, 33)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'DeleteProgress
        '
        Me.DeleteProgress.Location = New System.Drawing.Point(12, 33)
        Me.DeleteProgress.Name = "DeleteProgress"
        Me.DeleteProgress.Size = New System.Drawing.Size(522, 23)
        Me.DeleteProgress.Step = 1
        Me.DeleteProgress.TabIndex = 2
        '
        'CleaningProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = My.Resources.Resources.cleaning_progress_background
        Me.ClientSize = New System.Drawing.Size(650, 100)
        Me.Controls.Add(Me.DeleteProgress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lbl_CurrentRemovedFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CleaningProgress"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CleaningProgress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_CurrentRemovedFile As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents DeleteProgress As ProgressBar
End Class
