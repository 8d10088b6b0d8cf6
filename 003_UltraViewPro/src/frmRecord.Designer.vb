<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecord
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RecordSetting = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TabControl6 = New System.Windows.Forms.TabControl()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSecond = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DeviceCamera = New System.Windows.Forms.ListView()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.labHelp = New System.Windows.Forms.Label()
        Me.cmdSearchCamera = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.cmdSavePath = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.txtRecordPath = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RecordSetting.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.SuspendLayout()
        '
        'RecordSetting
        '
        Me.RecordSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecordSetting.AutoScroll = True
        Me.RecordSetting.BackColor = System.Drawing.Color.Transparent
        Me.RecordSetting.Controls.Add(Me.Label46)
        Me.RecordSetting.Controls.Add(Me.TabControl6)
        Me.RecordSetting.Location = New System.Drawing.Point(4, 5)
        Me.RecordSetting.Margin = New System.Windows.Forms.Padding(0)
        Me.RecordSetting.Name = "RecordSetting"
        Me.RecordSetting.Size = New System.Drawing.Size(815, 644)
        Me.RecordSetting.TabIndex = 13
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(0, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(238, 39)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Device > Recording Setting"
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage22)
        Me.TabControl6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl6.Location = New System.Drawing.Point(5, 42)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(810, 595)
        Me.TabControl6.TabIndex = 5
        '
        'TabPage22
        '
        Me.TabPage22.BackColor = System.Drawing.Color.White
        Me.TabPage22.Controls.Add(Me.Label2)
        Me.TabPage22.Controls.Add(Me.cboSecond)
        Me.TabPage22.Controls.Add(Me.Label1)
        Me.TabPage22.Controls.Add(Me.DeviceCamera)
        Me.TabPage22.Controls.Add(Me.Panel24)
        Me.TabPage22.Controls.Add(Me.cmdSearchCamera)
        Me.TabPage22.Controls.Add(Me.Button35)
        Me.TabPage22.Controls.Add(Me.cmdSavePath)
        Me.TabPage22.Controls.Add(Me.Button33)
        Me.TabPage22.Controls.Add(Me.txtRecordPath)
        Me.TabPage22.Controls.Add(Me.Label47)
        Me.TabPage22.Location = New System.Drawing.Point(4, 25)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(802, 566)
        Me.TabPage22.TabIndex = 0
        Me.TabPage22.Text = "Basic"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(260, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "second"
        '
        'cboSecond
        '
        Me.cboSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecond.FormattingEnabled = True
        Me.cboSecond.Location = New System.Drawing.Point(189, 85)
        Me.cboSecond.Name = "cboSecond"
        Me.cboSecond.Size = New System.Drawing.Size(60, 24)
        Me.cboSecond.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 21)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Record File:"
        '
        'DeviceCamera
        '
        Me.DeviceCamera.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeviceCamera.FullRowSelect = True
        Me.DeviceCamera.HideSelection = False
        Me.DeviceCamera.HoverSelection = True
        Me.DeviceCamera.Location = New System.Drawing.Point(14, 442)
        Me.DeviceCamera.Name = "DeviceCamera"
        Me.DeviceCamera.Size = New System.Drawing.Size(762, 101)
        Me.DeviceCamera.TabIndex = 41
        Me.DeviceCamera.UseCompatibleStateImageBehavior = False
        Me.DeviceCamera.Visible = False
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Label3)
        Me.Panel24.Controls.Add(Me.Label117)
        Me.Panel24.Controls.Add(Me.Label116)
        Me.Panel24.Controls.Add(Me.Label44)
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Controls.Add(Me.Label42)
        Me.Panel24.Controls.Add(Me.Label40)
        Me.Panel24.Controls.Add(Me.labHelp)
        Me.Panel24.Location = New System.Drawing.Point(41, 154)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(707, 179)
        Me.Panel24.TabIndex = 22
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(74, 137)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(410, 16)
        Me.Label117.TabIndex = 6
        Me.Label117.Text = "Your IP camera  will be recorded to D:\VideoData\Video Record\CH32"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(419, 117)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(12, 16)
        Me.Label116.TabIndex = 5
        Me.Label116.Text = "."
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(419, 101)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(12, 16)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(74, 80)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(403, 16)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Your IP camera  will be recorded to D:\VideoData\Video Record\CH1"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(74, 59)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(224, 16)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "If the Recording Path is D:\VideoData"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(30, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(79, 16)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "for example:"
        '
        'labHelp
        '
        Me.labHelp.AutoSize = True
        Me.labHelp.Location = New System.Drawing.Point(30, 10)
        Me.labHelp.Name = "labHelp"
        Me.labHelp.Size = New System.Drawing.Size(361, 16)
        Me.labHelp.TabIndex = 0
        Me.labHelp.Text = "* Please choose  the recording target root folder. (default: c:\)"
        '
        'cmdSearchCamera
        '
        Me.cmdSearchCamera.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchCamera.Location = New System.Drawing.Point(696, 408)
        Me.cmdSearchCamera.Name = "cmdSearchCamera"
        Me.cmdSearchCamera.Size = New System.Drawing.Size(85, 28)
        Me.cmdSearchCamera.TabIndex = 40
        Me.cmdSearchCamera.Text = "Search"
        Me.cmdSearchCamera.UseVisualStyleBackColor = False
        Me.cmdSearchCamera.Visible = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button35.Location = New System.Drawing.Point(396, 377)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(97, 28)
        Me.Button35.TabIndex = 21
        Me.Button35.Text = "Cancel"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'cmdSavePath
        '
        Me.cmdSavePath.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSavePath.Location = New System.Drawing.Point(254, 377)
        Me.cmdSavePath.Name = "cmdSavePath"
        Me.cmdSavePath.Size = New System.Drawing.Size(97, 28)
        Me.cmdSavePath.TabIndex = 20
        Me.cmdSavePath.Text = "Save"
        Me.cmdSavePath.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button33.Location = New System.Drawing.Point(607, 33)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(85, 28)
        Me.Button33.TabIndex = 7
        Me.Button33.Text = "Browse"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'txtRecordPath
        '
        Me.txtRecordPath.Enabled = False
        Me.txtRecordPath.Location = New System.Drawing.Point(189, 36)
        Me.txtRecordPath.Name = "txtRecordPath"
        Me.txtRecordPath.Size = New System.Drawing.Size(399, 22)
        Me.txtRecordPath.TabIndex = 6
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(38, 39)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(141, 22)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "Recording Path:"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(74, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 7
        '
        'frmRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 652)
        Me.Controls.Add(Me.RecordSetting)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecord"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recording Setting"
        Me.RecordSetting.ResumeLayout(False)
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RecordSetting As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents labHelp As System.Windows.Forms.Label
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents cmdSavePath As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents txtRecordPath As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdSearchCamera As System.Windows.Forms.Button
    Friend WithEvents DeviceCamera As System.Windows.Forms.ListView
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSecond As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
