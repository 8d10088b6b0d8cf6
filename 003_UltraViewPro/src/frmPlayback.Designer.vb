<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayback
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayback))
        Me.Playback = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label38 = New System.Windows.Forms.Label
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdPlay = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.RFList = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DTP_ET = New System.Windows.Forms.DateTimePicker
        Me.DTP_BT = New System.Windows.Forms.DateTimePicker
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmdSearchPB = New System.Windows.Forms.Button
        Me.cboCameraL = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.DTP_ED = New System.Windows.Forms.DateTimePicker
        Me.Label33 = New System.Windows.Forms.Label
        Me.DTP_BD = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Playback.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel21.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Playback
        '
        Me.Playback.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Playback.AutoScroll = True
        Me.Playback.BackColor = System.Drawing.Color.Transparent
        Me.Playback.Controls.Add(Me.Label30)
        Me.Playback.Controls.Add(Me.LinkLabel2)
        Me.Playback.Controls.Add(Me.Label38)
        Me.Playback.Controls.Add(Me.TabControl3)
        Me.Playback.Location = New System.Drawing.Point(6, 7)
        Me.Playback.Margin = New System.Windows.Forms.Padding(0)
        Me.Playback.Name = "Playback"
        Me.Playback.Size = New System.Drawing.Size(823, 628)
        Me.Playback.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(147, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(416, 16)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "* Please download the MPEG4 codec, If your system not yet installed."
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel2.Location = New System.Drawing.Point(677, 14)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(107, 16)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Download codec."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(3, 2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 16)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Playback"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.Location = New System.Drawing.Point(0, 33)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(800, 589)
        Me.TabControl3.TabIndex = 5
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.White
        Me.TabPage13.Controls.Add(Me.GroupBox8)
        Me.TabPage13.Controls.Add(Me.GroupBox7)
        Me.TabPage13.Controls.Add(Me.GroupBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(792, 560)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "Single Channel"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Panel21)
        Me.GroupBox8.Controls.Add(Me.cmdDownload)
        Me.GroupBox8.Controls.Add(Me.cmdStop)
        Me.GroupBox8.Controls.Add(Me.cmdPlay)
        Me.GroupBox8.Location = New System.Drawing.Point(364, 187)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(419, 346)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Playback"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Panel21.Location = New System.Drawing.Point(20, 31)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(382, 262)
        Me.Panel21.TabIndex = 16
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(3, 3)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(376, 256)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDownload.Location = New System.Drawing.Point(266, 305)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(100, 28)
        Me.cmdDownload.TabIndex = 80
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdStop.Location = New System.Drawing.Point(168, 305)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(85, 28)
        Me.cmdStop.TabIndex = 89
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdPlay
        '
        Me.cmdPlay.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPlay.Location = New System.Drawing.Point(69, 305)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(85, 28)
        Me.cmdPlay.TabIndex = 88
        Me.cmdPlay.Text = "Play"
        Me.cmdPlay.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RFList)
        Me.GroupBox7.Location = New System.Drawing.Point(21, 187)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(333, 346)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Recording File"
        '
        'RFList
        '
        Me.RFList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RFList.FormattingEnabled = True
        Me.RFList.HorizontalScrollbar = True
        Me.RFList.ItemHeight = 15
        Me.RFList.Location = New System.Drawing.Point(10, 31)
        Me.RFList.Name = "RFList"
        Me.RFList.ScrollAlwaysVisible = True
        Me.RFList.Size = New System.Drawing.Size(315, 274)
        Me.RFList.TabIndex = 87
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.DTP_ET)
        Me.GroupBox1.Controls.Add(Me.DTP_BT)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.cmdSearchPB)
        Me.GroupBox1.Controls.Add(Me.cboCameraL)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.DTP_ED)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.DTP_BD)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(765, 134)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search"
        '
        'DTP_ET
        '
        Me.DTP_ET.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_ET.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_ET.Location = New System.Drawing.Point(625, 58)
        Me.DTP_ET.Name = "DTP_ET"
        Me.DTP_ET.ShowUpDown = True
        Me.DTP_ET.Size = New System.Drawing.Size(134, 22)
        Me.DTP_ET.TabIndex = 85
        '
        'DTP_BT
        '
        Me.DTP_BT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_BT.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_BT.Location = New System.Drawing.Point(625, 26)
        Me.DTP_BT.Name = "DTP_BT"
        Me.DTP_BT.ShowUpDown = True
        Me.DTP_BT.Size = New System.Drawing.Size(134, 22)
        Me.DTP_BT.TabIndex = 83
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(528, 61)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(67, 16)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "End Time:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(528, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 16)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Begin Time:"
        '
        'cmdSearchPB
        '
        Me.cmdSearchPB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchPB.Location = New System.Drawing.Point(322, 94)
        Me.cmdSearchPB.Name = "cmdSearchPB"
        Me.cmdSearchPB.Size = New System.Drawing.Size(136, 28)
        Me.cmdSearchPB.TabIndex = 86
        Me.cmdSearchPB.Text = "Search"
        Me.cmdSearchPB.UseVisualStyleBackColor = False
        '
        'cboCameraL
        '
        Me.cboCameraL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCameraL.FormattingEnabled = True
        Me.cboCameraL.Location = New System.Drawing.Point(20, 53)
        Me.cboCameraL.Name = "cboCameraL"
        Me.cboCameraL.Size = New System.Drawing.Size(245, 24)
        Me.cboCameraL.TabIndex = 81
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(18, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 16)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "Camera:"
        '
        'DTP_ED
        '
        Me.DTP_ED.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_ED.Location = New System.Drawing.Point(382, 58)
        Me.DTP_ED.Name = "DTP_ED"
        Me.DTP_ED.Size = New System.Drawing.Size(127, 22)
        Me.DTP_ED.TabIndex = 84
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(284, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 16)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "End Date:"
        '
        'DTP_BD
        '
        Me.DTP_BD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BD.Location = New System.Drawing.Point(382, 26)
        Me.DTP_BD.Name = "DTP_BD"
        Me.DTP_BD.Size = New System.Drawing.Size(127, 22)
        Me.DTP_BD.TabIndex = 82
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(284, 29)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Begin Date:"
        '
        'frmPlayback
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(838, 644)
        Me.Controls.Add(Me.Playback)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayback"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Playback"
        Me.Playback.ResumeLayout(False)
        Me.Playback.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Playback As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdPlay As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RFList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_ET As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmdSearchPB As System.Windows.Forms.Button
    Friend WithEvents cboCameraL As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents DTP_ED As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents DTP_BD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
