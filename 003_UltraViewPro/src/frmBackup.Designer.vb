<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Backup = New System.Windows.Forms.Panel
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.BackupList = New System.Windows.Forms.ListView
        Me.cmdDelBackup = New System.Windows.Forms.Button
        Me.cmdRestore = New System.Windows.Forms.Button
        Me.cmdBackup = New System.Windows.Forms.Button
        Me.Label198 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Backup.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.SuspendLayout()
        '
        'Backup
        '
        Me.Backup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Backup.AutoScroll = True
        Me.Backup.BackColor = System.Drawing.Color.Transparent
        Me.Backup.Controls.Add(Me.GroupBox36)
        Me.Backup.Controls.Add(Me.Label198)
        Me.Backup.Location = New System.Drawing.Point(9, 9)
        Me.Backup.Margin = New System.Windows.Forms.Padding(0)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(749, 569)
        Me.Backup.TabIndex = 15
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.Color.White
        Me.GroupBox36.Controls.Add(Me.cmdDownload)
        Me.GroupBox36.Controls.Add(Me.BackupList)
        Me.GroupBox36.Controls.Add(Me.cmdDelBackup)
        Me.GroupBox36.Controls.Add(Me.cmdRestore)
        Me.GroupBox36.Controls.Add(Me.cmdBackup)
        Me.GroupBox36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox36.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox36.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(745, 525)
        Me.GroupBox36.TabIndex = 5
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Database"
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDownload.Location = New System.Drawing.Point(633, 206)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(85, 28)
        Me.cmdDownload.TabIndex = 11
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'BackupList
        '
        Me.BackupList.FullRowSelect = True
        Me.BackupList.HideSelection = False
        Me.BackupList.HoverSelection = True
        Me.BackupList.Location = New System.Drawing.Point(39, 38)
        Me.BackupList.MultiSelect = False
        Me.BackupList.Name = "BackupList"
        Me.BackupList.Size = New System.Drawing.Size(572, 467)
        Me.BackupList.TabIndex = 10
        Me.BackupList.UseCompatibleStateImageBehavior = False
        '
        'cmdDelBackup
        '
        Me.cmdDelBackup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDelBackup.Location = New System.Drawing.Point(633, 161)
        Me.cmdDelBackup.Name = "cmdDelBackup"
        Me.cmdDelBackup.Size = New System.Drawing.Size(85, 28)
        Me.cmdDelBackup.TabIndex = 9
        Me.cmdDelBackup.Text = "Remove"
        Me.cmdDelBackup.UseVisualStyleBackColor = False
        '
        'cmdRestore
        '
        Me.cmdRestore.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRestore.Location = New System.Drawing.Point(633, 117)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(85, 28)
        Me.cmdRestore.TabIndex = 8
        Me.cmdRestore.Text = "Restore"
        Me.cmdRestore.UseVisualStyleBackColor = False
        '
        'cmdBackup
        '
        Me.cmdBackup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdBackup.Location = New System.Drawing.Point(633, 70)
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Size = New System.Drawing.Size(85, 28)
        Me.cmdBackup.TabIndex = 7
        Me.cmdBackup.Text = "Backup"
        Me.cmdBackup.UseVisualStyleBackColor = False
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.BackColor = System.Drawing.Color.Transparent
        Me.Label198.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.Black
        Me.Label198.Location = New System.Drawing.Point(0, 1)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(113, 16)
        Me.Label198.TabIndex = 4
        Me.Label198.Text = "System > Backup"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'frmBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 587)
        Me.Controls.Add(Me.Backup)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Backup"
        Me.Backup.ResumeLayout(False)
        Me.Backup.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Backup As System.Windows.Forms.Panel
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents BackupList As System.Windows.Forms.ListView
    Friend WithEvents cmdDelBackup As System.Windows.Forms.Button
    Friend WithEvents cmdRestore As System.Windows.Forms.Button
    Friend WithEvents cmdBackup As System.Windows.Forms.Button
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
