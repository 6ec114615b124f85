<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.Log = New System.Windows.Forms.TextBox
        Me.Settings = New System.Windows.Forms.Button
        Me.SysFileList = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.FileWatcher = New System.IO.FileSystemWatcher
        Me.SystemWatcher = New System.IO.FileSystemWatcher
        CType(Me.FileWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Log
        '
        Me.Log.Location = New System.Drawing.Point(12, 12)
        Me.Log.Multiline = True
        Me.Log.Name = "Log"
        Me.Log.ReadOnly = True
        Me.Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Log.Size = New System.Drawing.Size(460, 300)
        Me.Log.TabIndex = 0
        Me.Log.WordWrap = False
        '
        'Settings
        '
        Me.Settings.Location = New System.Drawing.Point(372, 318)
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(100, 23)
        Me.Settings.TabIndex = 1
        Me.Settings.Text = "Settings..."
        '
        'SysFileList
        '
        Me.SysFileList.Name = "SysFileList"
        Me.SysFileList.Visible = False
        '
        'FileWatcher
        '
        Me.FileWatcher.IncludeSubdirectories = True
        Me.FileWatcher.SynchronizingObject = Me
        '
        'SystemWatcher
        '
        Me.SystemWatcher.SynchronizingObject = Me
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 353)
        Me.Controls.Add(Me.SysFileList)
        Me.Controls.Add(Me.Settings)
        Me.Controls.Add(Me.Log)
        Me.Name = "MainForm"
        Me.Text = "FileWatchXP"
        CType(Me.FileWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Log As System.Windows.Forms.TextBox
    Friend WithEvents Settings As System.Windows.Forms.Button
    Friend WithEvents SysFileList As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents FileWatcher As System.IO.FileSystemWatcher
    Friend WithEvents SystemWatcher As System.IO.FileSystemWatcher
End Class
