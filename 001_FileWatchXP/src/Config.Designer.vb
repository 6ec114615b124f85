<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.WhereBackups = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.WatchDrive = New System.Windows.Forms.TextBox
        Me.Apply = New System.Windows.Forms.Button
        Me.Backup = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Backups folder:"
        '
        'WhereBackups
        '
        Me.WhereBackups.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.FileWatchXP.My.MySettings.Default, "BackupsFolder", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.WhereBackups.Location = New System.Drawing.Point(12, 25)
        Me.WhereBackups.Name = "WhereBackups"
        Me.WhereBackups.Size = New System.Drawing.Size(260, 20)
        Me.WhereBackups.TabIndex = 1
        Me.WhereBackups.Text = Global.FileWatchXP.My.MySettings.Default.BackupsFolder
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Folder to watch:"
        '
        'WatchDrive
        '
        Me.WatchDrive.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.FileWatchXP.My.MySettings.Default, "Drive", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.WatchDrive.Location = New System.Drawing.Point(12, 68)
        Me.WatchDrive.Name = "WatchDrive"
        Me.WatchDrive.Size = New System.Drawing.Size(260, 20)
        Me.WatchDrive.TabIndex = 3
        Me.WatchDrive.Text = Global.FileWatchXP.My.MySettings.Default.Drive
        '
        'Apply
        '
        Me.Apply.Location = New System.Drawing.Point(12, 98)
        Me.Apply.Name = "Apply"
        Me.Apply.Size = New System.Drawing.Size(125, 23)
        Me.Apply.TabIndex = 4
        Me.Apply.Text = "Apply"
        '
        'Backup
        '
        Me.Backup.Location = New System.Drawing.Point(147, 98)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(125, 23)
        Me.Backup.TabIndex = 5
        Me.Backup.Text = "Back up system files"
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 133)
        Me.Controls.Add(Me.Backup)
        Me.Controls.Add(Me.Apply)
        Me.Controls.Add(Me.WatchDrive)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WhereBackups)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Config"
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WhereBackups As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WatchDrive As System.Windows.Forms.TextBox
    Friend WithEvents Apply As System.Windows.Forms.Button
    Friend WithEvents Backup As System.Windows.Forms.Button
End Class
