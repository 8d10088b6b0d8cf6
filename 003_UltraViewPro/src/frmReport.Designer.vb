<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Report = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabControl8 = New System.Windows.Forms.TabControl()
        Me.TabPage29 = New System.Windows.Forms.TabPage()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.txtReport = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.cmdDelSysLog = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cmdExportSysLog = New System.Windows.Forms.Button()
        Me.SysLogDGridView = New System.Windows.Forms.DataGridView()
        Me.User_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Program_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Logtime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Host = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.DTP_ET1 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_ED1 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BT1 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BD1 = New System.Windows.Forms.DateTimePicker()
        Me.cmdSearchSysLog = New System.Windows.Forms.Button()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cboProgram = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cboAccount = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TabPage31 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.cmdDelPBLog = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cmdExportPBLog = New System.Windows.Forms.Button()
        Me.PBLogDGridView = New System.Windows.Forms.DataGridView()
        Me.Camera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Startdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.DTP_ET2 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_ED2 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BT2 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BD2 = New System.Windows.Forms.DateTimePicker()
        Me.cmdSearchPBLog = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.cboAccount1 = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cboCameraL1 = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.cmdDelEventLog = New System.Windows.Forms.Button()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.cmdExportEventLog = New System.Windows.Forms.Button()
        Me.EventLogDGridView = New System.Windows.Forms.DataGridView()
        Me.el_ch_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_dev_title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_motion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_connect = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_rec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_ftp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_smtp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_hd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.el_upd_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DTP_ET3 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_ED3 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BT3 = New System.Windows.Forms.DateTimePicker()
        Me.DTP_BD3 = New System.Windows.Forms.DateTimePicker()
        Me.cmdSearchEventLog = New System.Windows.Forms.Button()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.cboEventtype = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.cboCameraL2 = New System.Windows.Forms.ComboBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Report.SuspendLayout()
        Me.TabControl8.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.SysLogDGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.PBLogDGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.EventLogDGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'Report
        '
        Me.Report.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Report.AutoScroll = True
        Me.Report.BackColor = System.Drawing.Color.Transparent
        Me.Report.Controls.Add(Me.Label20)
        Me.Report.Controls.Add(Me.TabControl8)
        Me.Report.Location = New System.Drawing.Point(4, 4)
        Me.Report.Margin = New System.Windows.Forms.Padding(0)
        Me.Report.Name = "Report"
        Me.Report.Size = New System.Drawing.Size(826, 626)
        Me.Report.TabIndex = 16
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 16)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "System > Report"
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage29)
        Me.TabControl8.Controls.Add(Me.TabPage30)
        Me.TabControl8.Controls.Add(Me.TabPage31)
        Me.TabControl8.Controls.Add(Me.TabPage3)
        Me.TabControl8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl8.Location = New System.Drawing.Point(0, 36)
        Me.TabControl8.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(812, 583)
        Me.TabControl8.TabIndex = 4
        '
        'TabPage29
        '
        Me.TabPage29.BackColor = System.Drawing.Color.White
        Me.TabPage29.Controls.Add(Me.Button45)
        Me.TabPage29.Controls.Add(Me.Button44)
        Me.TabPage29.Controls.Add(Me.txtReport)
        Me.TabPage29.Controls.Add(Me.Label74)
        Me.TabPage29.Location = New System.Drawing.Point(4, 25)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage29.Size = New System.Drawing.Size(804, 554)
        Me.TabPage29.TabIndex = 0
        Me.TabPage29.Text = "Setting"
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button45.Location = New System.Drawing.Point(358, 99)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(97, 28)
        Me.Button45.TabIndex = 7
        Me.Button45.Text = "Cancel"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button44.Location = New System.Drawing.Point(224, 99)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(97, 28)
        Me.Button44.TabIndex = 6
        Me.Button44.Text = "Save"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'txtReport
        '
        Me.txtReport.Location = New System.Drawing.Point(131, 43)
        Me.txtReport.MaxLength = 100
        Me.txtReport.Name = "txtReport"
        Me.txtReport.Size = New System.Drawing.Size(325, 22)
        Me.txtReport.TabIndex = 5
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(47, 46)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(78, 16)
        Me.Label74.TabIndex = 4
        Me.Label74.Text = "Report Title:"
        '
        'TabPage30
        '
        Me.TabPage30.BackColor = System.Drawing.Color.White
        Me.TabPage30.Controls.Add(Me.GroupBox15)
        Me.TabPage30.Controls.Add(Me.GroupBox14)
        Me.TabPage30.Location = New System.Drawing.Point(4, 25)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(804, 554)
        Me.TabPage30.TabIndex = 1
        Me.TabPage30.Text = "System Log"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.White
        Me.GroupBox15.Controls.Add(Me.cmdDelSysLog)
        Me.GroupBox15.Controls.Add(Me.Label88)
        Me.GroupBox15.Controls.Add(Me.cmdExportSysLog)
        Me.GroupBox15.Controls.Add(Me.SysLogDGridView)
        Me.GroupBox15.Location = New System.Drawing.Point(233, 22)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(563, 498)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "System Log"
        '
        'cmdDelSysLog
        '
        Me.cmdDelSysLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDelSysLog.Location = New System.Drawing.Point(68, 449)
        Me.cmdDelSysLog.Name = "cmdDelSysLog"
        Me.cmdDelSysLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdDelSysLog.TabIndex = 14
        Me.cmdDelSysLog.Text = "Delete Log"
        Me.cmdDelSysLog.UseVisualStyleBackColor = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(322, 452)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(203, 16)
        Me.Label88.TabIndex = 31
        Me.Label88.Text = "--> Export filename is SysLog.csv"
        '
        'cmdExportSysLog
        '
        Me.cmdExportSysLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdExportSysLog.Location = New System.Drawing.Point(197, 449)
        Me.cmdExportSysLog.Name = "cmdExportSysLog"
        Me.cmdExportSysLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdExportSysLog.TabIndex = 15
        Me.cmdExportSysLog.Text = "Export CSV"
        Me.cmdExportSysLog.UseVisualStyleBackColor = False
        '
        'SysLogDGridView
        '
        Me.SysLogDGridView.AllowUserToAddRows = False
        Me.SysLogDGridView.AllowUserToDeleteRows = False
        Me.SysLogDGridView.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SysLogDGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.SysLogDGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SysLogDGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.User_id, Me.Program_id, Me.Logtime, Me.Host})
        Me.SysLogDGridView.Location = New System.Drawing.Point(24, 51)
        Me.SysLogDGridView.Name = "SysLogDGridView"
        Me.SysLogDGridView.ReadOnly = True
        Me.SysLogDGridView.RowTemplate.Height = 24
        Me.SysLogDGridView.Size = New System.Drawing.Size(501, 376)
        Me.SysLogDGridView.TabIndex = 0
        '
        'User_id
        '
        Me.User_id.Name = "User_id"
        Me.User_id.ReadOnly = True
        '
        'Program_id
        '
        Me.Program_id.Name = "Program_id"
        Me.Program_id.ReadOnly = True
        '
        'Logtime
        '
        Me.Logtime.Name = "Logtime"
        Me.Logtime.ReadOnly = True
        '
        'Host
        '
        Me.Host.Name = "Host"
        Me.Host.ReadOnly = True
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.White
        Me.GroupBox14.Controls.Add(Me.DTP_ET1)
        Me.GroupBox14.Controls.Add(Me.DTP_ED1)
        Me.GroupBox14.Controls.Add(Me.DTP_BT1)
        Me.GroupBox14.Controls.Add(Me.DTP_BD1)
        Me.GroupBox14.Controls.Add(Me.cmdSearchSysLog)
        Me.GroupBox14.Controls.Add(Me.Label79)
        Me.GroupBox14.Controls.Add(Me.Label80)
        Me.GroupBox14.Controls.Add(Me.Label78)
        Me.GroupBox14.Controls.Add(Me.Label77)
        Me.GroupBox14.Controls.Add(Me.cboProgram)
        Me.GroupBox14.Controls.Add(Me.Label76)
        Me.GroupBox14.Controls.Add(Me.cboAccount)
        Me.GroupBox14.Controls.Add(Me.Label75)
        Me.GroupBox14.Location = New System.Drawing.Point(20, 22)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(200, 498)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Search Condition"
        '
        'DTP_ET1
        '
        Me.DTP_ET1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_ET1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_ET1.Location = New System.Drawing.Point(20, 342)
        Me.DTP_ET1.Name = "DTP_ET1"
        Me.DTP_ET1.ShowUpDown = True
        Me.DTP_ET1.Size = New System.Drawing.Size(112, 22)
        Me.DTP_ET1.TabIndex = 12
        '
        'DTP_ED1
        '
        Me.DTP_ED1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_ED1.Location = New System.Drawing.Point(19, 286)
        Me.DTP_ED1.Name = "DTP_ED1"
        Me.DTP_ED1.Size = New System.Drawing.Size(141, 22)
        Me.DTP_ED1.TabIndex = 11
        '
        'DTP_BT1
        '
        Me.DTP_BT1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_BT1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_BT1.Location = New System.Drawing.Point(20, 223)
        Me.DTP_BT1.Name = "DTP_BT1"
        Me.DTP_BT1.ShowUpDown = True
        Me.DTP_BT1.Size = New System.Drawing.Size(112, 22)
        Me.DTP_BT1.TabIndex = 10
        '
        'DTP_BD1
        '
        Me.DTP_BD1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BD1.Location = New System.Drawing.Point(19, 167)
        Me.DTP_BD1.Name = "DTP_BD1"
        Me.DTP_BD1.Size = New System.Drawing.Size(141, 22)
        Me.DTP_BD1.TabIndex = 9
        '
        'cmdSearchSysLog
        '
        Me.cmdSearchSysLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchSysLog.Location = New System.Drawing.Point(52, 399)
        Me.cmdSearchSysLog.Name = "cmdSearchSysLog"
        Me.cmdSearchSysLog.Size = New System.Drawing.Size(85, 28)
        Me.cmdSearchSysLog.TabIndex = 13
        Me.cmdSearchSysLog.Text = "Search"
        Me.cmdSearchSysLog.UseVisualStyleBackColor = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(17, 323)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(67, 16)
        Me.Label79.TabIndex = 23
        Me.Label79.Text = "End Time:"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(17, 267)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(66, 16)
        Me.Label80.TabIndex = 19
        Me.Label80.Text = "End Date:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(16, 204)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(77, 16)
        Me.Label78.TabIndex = 18
        Me.Label78.Text = "Begin Time:"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(16, 148)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(76, 16)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "Begin Date:"
        '
        'cboProgram
        '
        Me.cboProgram.FormattingEnabled = True
        Me.cboProgram.Location = New System.Drawing.Point(19, 112)
        Me.cboProgram.Name = "cboProgram"
        Me.cboProgram.Size = New System.Drawing.Size(158, 24)
        Me.cboProgram.TabIndex = 8
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(16, 93)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(62, 16)
        Me.Label76.TabIndex = 8
        Me.Label76.Text = "Function:"
        '
        'cboAccount
        '
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(19, 60)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(158, 24)
        Me.cboAccount.TabIndex = 7
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(16, 41)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(60, 16)
        Me.Label75.TabIndex = 6
        Me.Label75.Text = "Account:"
        '
        'TabPage31
        '
        Me.TabPage31.BackColor = System.Drawing.Color.White
        Me.TabPage31.Controls.Add(Me.GroupBox16)
        Me.TabPage31.Controls.Add(Me.GroupBox17)
        Me.TabPage31.Location = New System.Drawing.Point(4, 25)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(804, 554)
        Me.TabPage31.TabIndex = 2
        Me.TabPage31.Text = "Playback Log"
        Me.TabPage31.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.White
        Me.GroupBox16.Controls.Add(Me.cmdDelPBLog)
        Me.GroupBox16.Controls.Add(Me.Label89)
        Me.GroupBox16.Controls.Add(Me.cmdExportPBLog)
        Me.GroupBox16.Controls.Add(Me.PBLogDGridView)
        Me.GroupBox16.Location = New System.Drawing.Point(233, 25)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(562, 498)
        Me.GroupBox16.TabIndex = 3
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Playback Log"
        '
        'cmdDelPBLog
        '
        Me.cmdDelPBLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDelPBLog.Location = New System.Drawing.Point(39, 446)
        Me.cmdDelPBLog.Name = "cmdDelPBLog"
        Me.cmdDelPBLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdDelPBLog.TabIndex = 28
        Me.cmdDelPBLog.Text = "Delete Log"
        Me.cmdDelPBLog.UseVisualStyleBackColor = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(290, 449)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(234, 16)
        Me.Label89.TabIndex = 33
        Me.Label89.Text = "--> Export filename is PlaybackLog.csv"
        '
        'cmdExportPBLog
        '
        Me.cmdExportPBLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdExportPBLog.Location = New System.Drawing.Point(165, 446)
        Me.cmdExportPBLog.Name = "cmdExportPBLog"
        Me.cmdExportPBLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdExportPBLog.TabIndex = 29
        Me.cmdExportPBLog.Text = "Export CSV"
        Me.cmdExportPBLog.UseVisualStyleBackColor = False
        '
        'PBLogDGridView
        '
        Me.PBLogDGridView.AllowUserToAddRows = False
        Me.PBLogDGridView.AllowUserToDeleteRows = False
        Me.PBLogDGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.PBLogDGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PBLogDGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Camera, Me.Startdate, Me.Enddate, Me.Account})
        Me.PBLogDGridView.Location = New System.Drawing.Point(23, 41)
        Me.PBLogDGridView.Name = "PBLogDGridView"
        Me.PBLogDGridView.ReadOnly = True
        Me.PBLogDGridView.RowTemplate.Height = 24
        Me.PBLogDGridView.Size = New System.Drawing.Size(501, 376)
        Me.PBLogDGridView.TabIndex = 30
        '
        'Camera
        '
        Me.Camera.Name = "Camera"
        Me.Camera.ReadOnly = True
        '
        'Startdate
        '
        Me.Startdate.Name = "Startdate"
        Me.Startdate.ReadOnly = True
        '
        'Enddate
        '
        Me.Enddate.Name = "Enddate"
        Me.Enddate.ReadOnly = True
        '
        'Account
        '
        Me.Account.Name = "Account"
        Me.Account.ReadOnly = True
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.White
        Me.GroupBox17.Controls.Add(Me.DTP_ET2)
        Me.GroupBox17.Controls.Add(Me.DTP_ED2)
        Me.GroupBox17.Controls.Add(Me.DTP_BT2)
        Me.GroupBox17.Controls.Add(Me.DTP_BD2)
        Me.GroupBox17.Controls.Add(Me.cmdSearchPBLog)
        Me.GroupBox17.Controls.Add(Me.Label81)
        Me.GroupBox17.Controls.Add(Me.Label82)
        Me.GroupBox17.Controls.Add(Me.Label83)
        Me.GroupBox17.Controls.Add(Me.Label84)
        Me.GroupBox17.Controls.Add(Me.cboAccount1)
        Me.GroupBox17.Controls.Add(Me.Label85)
        Me.GroupBox17.Controls.Add(Me.cboCameraL1)
        Me.GroupBox17.Controls.Add(Me.Label86)
        Me.GroupBox17.Location = New System.Drawing.Point(21, 25)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(200, 498)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Search Condition"
        '
        'DTP_ET2
        '
        Me.DTP_ET2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_ET2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_ET2.Location = New System.Drawing.Point(20, 342)
        Me.DTP_ET2.Name = "DTP_ET2"
        Me.DTP_ET2.ShowUpDown = True
        Me.DTP_ET2.Size = New System.Drawing.Size(112, 22)
        Me.DTP_ET2.TabIndex = 26
        '
        'DTP_ED2
        '
        Me.DTP_ED2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_ED2.Location = New System.Drawing.Point(19, 286)
        Me.DTP_ED2.Name = "DTP_ED2"
        Me.DTP_ED2.Size = New System.Drawing.Size(141, 22)
        Me.DTP_ED2.TabIndex = 25
        '
        'DTP_BT2
        '
        Me.DTP_BT2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_BT2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_BT2.Location = New System.Drawing.Point(20, 223)
        Me.DTP_BT2.Name = "DTP_BT2"
        Me.DTP_BT2.ShowUpDown = True
        Me.DTP_BT2.Size = New System.Drawing.Size(112, 22)
        Me.DTP_BT2.TabIndex = 24
        '
        'DTP_BD2
        '
        Me.DTP_BD2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BD2.Location = New System.Drawing.Point(19, 167)
        Me.DTP_BD2.Name = "DTP_BD2"
        Me.DTP_BD2.Size = New System.Drawing.Size(141, 22)
        Me.DTP_BD2.TabIndex = 23
        '
        'cmdSearchPBLog
        '
        Me.cmdSearchPBLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchPBLog.Location = New System.Drawing.Point(52, 399)
        Me.cmdSearchPBLog.Name = "cmdSearchPBLog"
        Me.cmdSearchPBLog.Size = New System.Drawing.Size(85, 28)
        Me.cmdSearchPBLog.TabIndex = 27
        Me.cmdSearchPBLog.Text = "Search"
        Me.cmdSearchPBLog.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(17, 323)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(67, 16)
        Me.Label81.TabIndex = 23
        Me.Label81.Text = "End Time:"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(17, 267)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(66, 16)
        Me.Label82.TabIndex = 19
        Me.Label82.Text = "End Date:"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(16, 204)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(77, 16)
        Me.Label83.TabIndex = 18
        Me.Label83.Text = "Begin Time:"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(16, 148)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(76, 16)
        Me.Label84.TabIndex = 10
        Me.Label84.Text = "Begin Date:"
        '
        'cboAccount1
        '
        Me.cboAccount1.FormattingEnabled = True
        Me.cboAccount1.Location = New System.Drawing.Point(19, 112)
        Me.cboAccount1.Name = "cboAccount1"
        Me.cboAccount1.Size = New System.Drawing.Size(158, 24)
        Me.cboAccount1.TabIndex = 22
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(16, 93)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(60, 16)
        Me.Label85.TabIndex = 8
        Me.Label85.Text = "Account:"
        '
        'cboCameraL1
        '
        Me.cboCameraL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCameraL1.FormattingEnabled = True
        Me.cboCameraL1.Location = New System.Drawing.Point(19, 60)
        Me.cboCameraL1.Name = "cboCameraL1"
        Me.cboCameraL1.Size = New System.Drawing.Size(158, 24)
        Me.cboCameraL1.TabIndex = 21
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(16, 41)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(57, 16)
        Me.Label86.TabIndex = 6
        Me.Label86.Text = "Camera:"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.GroupBox19)
        Me.TabPage3.Controls.Add(Me.GroupBox20)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(804, 554)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Event Log"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.White
        Me.GroupBox19.Controls.Add(Me.cmdDelEventLog)
        Me.GroupBox19.Controls.Add(Me.Label90)
        Me.GroupBox19.Controls.Add(Me.cmdExportEventLog)
        Me.GroupBox19.Controls.Add(Me.EventLogDGridView)
        Me.GroupBox19.Location = New System.Drawing.Point(234, 25)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(557, 498)
        Me.GroupBox19.TabIndex = 5
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Event Log"
        '
        'cmdDelEventLog
        '
        Me.cmdDelEventLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDelEventLog.Location = New System.Drawing.Point(53, 439)
        Me.cmdDelEventLog.Name = "cmdDelEventLog"
        Me.cmdDelEventLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdDelEventLog.TabIndex = 38
        Me.cmdDelEventLog.Text = "Delete Log"
        Me.cmdDelEventLog.UseVisualStyleBackColor = False
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(309, 442)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(212, 16)
        Me.Label90.TabIndex = 33
        Me.Label90.Text = "--> Export filename is EventLog.csv"
        '
        'cmdExportEventLog
        '
        Me.cmdExportEventLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdExportEventLog.Location = New System.Drawing.Point(184, 439)
        Me.cmdExportEventLog.Name = "cmdExportEventLog"
        Me.cmdExportEventLog.Size = New System.Drawing.Size(106, 28)
        Me.cmdExportEventLog.TabIndex = 39
        Me.cmdExportEventLog.Text = "Export CSV"
        Me.cmdExportEventLog.UseVisualStyleBackColor = False
        '
        'EventLogDGridView
        '
        Me.EventLogDGridView.AllowUserToAddRows = False
        Me.EventLogDGridView.AllowUserToDeleteRows = False
        Me.EventLogDGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.EventLogDGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EventLogDGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.el_ch_id, Me.el_dev_title, Me.el_type, Me.el_motion, Me.el_connect, Me.el_rec, Me.el_ftp, Me.el_smtp, Me.el_hd, Me.el_upd_date})
        Me.EventLogDGridView.Location = New System.Drawing.Point(23, 41)
        Me.EventLogDGridView.Name = "EventLogDGridView"
        Me.EventLogDGridView.ReadOnly = True
        Me.EventLogDGridView.RowTemplate.Height = 24
        Me.EventLogDGridView.Size = New System.Drawing.Size(501, 376)
        Me.EventLogDGridView.TabIndex = 30
        '
        'el_ch_id
        '
        Me.el_ch_id.Name = "el_ch_id"
        Me.el_ch_id.ReadOnly = True
        '
        'el_dev_title
        '
        Me.el_dev_title.Name = "el_dev_title"
        Me.el_dev_title.ReadOnly = True
        '
        'el_type
        '
        Me.el_type.Name = "el_type"
        Me.el_type.ReadOnly = True
        '
        'el_motion
        '
        Me.el_motion.Name = "el_motion"
        Me.el_motion.ReadOnly = True
        '
        'el_connect
        '
        Me.el_connect.Name = "el_connect"
        Me.el_connect.ReadOnly = True
        '
        'el_rec
        '
        Me.el_rec.Name = "el_rec"
        Me.el_rec.ReadOnly = True
        '
        'el_ftp
        '
        Me.el_ftp.Name = "el_ftp"
        Me.el_ftp.ReadOnly = True
        '
        'el_smtp
        '
        Me.el_smtp.Name = "el_smtp"
        Me.el_smtp.ReadOnly = True
        '
        'el_hd
        '
        Me.el_hd.Name = "el_hd"
        Me.el_hd.ReadOnly = True
        '
        'el_upd_date
        '
        Me.el_upd_date.Name = "el_upd_date"
        Me.el_upd_date.ReadOnly = True
        Me.el_upd_date.Width = 97
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.White
        Me.GroupBox20.Controls.Add(Me.DTP_ET3)
        Me.GroupBox20.Controls.Add(Me.DTP_ED3)
        Me.GroupBox20.Controls.Add(Me.DTP_BT3)
        Me.GroupBox20.Controls.Add(Me.DTP_BD3)
        Me.GroupBox20.Controls.Add(Me.cmdSearchEventLog)
        Me.GroupBox20.Controls.Add(Me.Label92)
        Me.GroupBox20.Controls.Add(Me.Label93)
        Me.GroupBox20.Controls.Add(Me.Label94)
        Me.GroupBox20.Controls.Add(Me.Label95)
        Me.GroupBox20.Controls.Add(Me.cboEventtype)
        Me.GroupBox20.Controls.Add(Me.Label96)
        Me.GroupBox20.Controls.Add(Me.cboCameraL2)
        Me.GroupBox20.Controls.Add(Me.Label97)
        Me.GroupBox20.Location = New System.Drawing.Point(21, 25)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(200, 498)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Search Condition"
        '
        'DTP_ET3
        '
        Me.DTP_ET3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_ET3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_ET3.Location = New System.Drawing.Point(20, 342)
        Me.DTP_ET3.Name = "DTP_ET3"
        Me.DTP_ET3.ShowUpDown = True
        Me.DTP_ET3.Size = New System.Drawing.Size(112, 22)
        Me.DTP_ET3.TabIndex = 36
        '
        'DTP_ED3
        '
        Me.DTP_ED3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_ED3.Location = New System.Drawing.Point(19, 286)
        Me.DTP_ED3.Name = "DTP_ED3"
        Me.DTP_ED3.Size = New System.Drawing.Size(141, 22)
        Me.DTP_ED3.TabIndex = 35
        '
        'DTP_BT3
        '
        Me.DTP_BT3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DTP_BT3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_BT3.Location = New System.Drawing.Point(20, 223)
        Me.DTP_BT3.Name = "DTP_BT3"
        Me.DTP_BT3.ShowUpDown = True
        Me.DTP_BT3.Size = New System.Drawing.Size(112, 22)
        Me.DTP_BT3.TabIndex = 34
        '
        'DTP_BD3
        '
        Me.DTP_BD3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_BD3.Location = New System.Drawing.Point(19, 167)
        Me.DTP_BD3.Name = "DTP_BD3"
        Me.DTP_BD3.Size = New System.Drawing.Size(141, 22)
        Me.DTP_BD3.TabIndex = 33
        '
        'cmdSearchEventLog
        '
        Me.cmdSearchEventLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchEventLog.Location = New System.Drawing.Point(54, 399)
        Me.cmdSearchEventLog.Name = "cmdSearchEventLog"
        Me.cmdSearchEventLog.Size = New System.Drawing.Size(85, 28)
        Me.cmdSearchEventLog.TabIndex = 37
        Me.cmdSearchEventLog.Text = "Search"
        Me.cmdSearchEventLog.UseVisualStyleBackColor = False
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(17, 323)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(67, 16)
        Me.Label92.TabIndex = 23
        Me.Label92.Text = "End Time:"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(17, 267)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(66, 16)
        Me.Label93.TabIndex = 19
        Me.Label93.Text = "End Date:"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(16, 204)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(77, 16)
        Me.Label94.TabIndex = 18
        Me.Label94.Text = "Begin Time:"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(16, 148)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(76, 16)
        Me.Label95.TabIndex = 10
        Me.Label95.Text = "Begin Date:"
        '
        'cboEventtype
        '
        Me.cboEventtype.FormattingEnabled = True
        Me.cboEventtype.Location = New System.Drawing.Point(19, 112)
        Me.cboEventtype.Name = "cboEventtype"
        Me.cboEventtype.Size = New System.Drawing.Size(158, 24)
        Me.cboEventtype.TabIndex = 32
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(16, 93)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(76, 16)
        Me.Label96.TabIndex = 8
        Me.Label96.Text = "Event Type:"
        '
        'cboCameraL2
        '
        Me.cboCameraL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCameraL2.FormattingEnabled = True
        Me.cboCameraL2.Location = New System.Drawing.Point(19, 60)
        Me.cboCameraL2.Name = "cboCameraL2"
        Me.cboCameraL2.Size = New System.Drawing.Size(158, 24)
        Me.cboCameraL2.TabIndex = 31
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(16, 41)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(57, 16)
        Me.Label97.TabIndex = 6
        Me.Label97.Text = "Camera:"
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 644)
        Me.Controls.Add(Me.Report)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.Report.ResumeLayout(False)
        Me.Report.PerformLayout()
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage29.PerformLayout()
        Me.TabPage30.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.SysLogDGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage31.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.PBLogDGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.EventLogDGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Report As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabControl8 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage29 As System.Windows.Forms.TabPage
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents txtReport As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents TabPage30 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDelSysLog As System.Windows.Forms.Button
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents cmdExportSysLog As System.Windows.Forms.Button
    Friend WithEvents SysLogDGridView As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_ET1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_ED1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BT1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BD1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSearchSysLog As System.Windows.Forms.Button
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents cboProgram As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TabPage31 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDelPBLog As System.Windows.Forms.Button
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents cmdExportPBLog As System.Windows.Forms.Button
    Friend WithEvents PBLogDGridView As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_ET2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_ED2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BT2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BD2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSearchPBLog As System.Windows.Forms.Button
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents cboAccount1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents cboCameraL1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDelEventLog As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents cmdExportEventLog As System.Windows.Forms.Button
    Friend WithEvents EventLogDGridView As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_ET3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_ED3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BT3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BD3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSearchEventLog As System.Windows.Forms.Button
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents cboEventtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents cboCameraL2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents User_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Program_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Logtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Host As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Camera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Startdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Enddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_ch_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_dev_title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_motion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_connect As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_rec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_ftp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_smtp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents el_upd_date As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
