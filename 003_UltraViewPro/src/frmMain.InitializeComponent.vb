Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and only if
            ' InitializeComponent has created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Backgroup = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        Me.PictureBox33 = New System.Windows.Forms.PictureBox
        Me.PictureBox34 = New System.Windows.Forms.PictureBox
        Me.PictureBox35 = New System.Windows.Forms.PictureBox
        Me.PictureBox36 = New System.Windows.Forms.PictureBox
        Me.PictureBox37 = New System.Windows.Forms.PictureBox
        Me.PictureBox38 = New System.Windows.Forms.PictureBox
        Me.PictureBox39 = New System.Windows.Forms.PictureBox
        Me.PictureBox40 = New System.Windows.Forms.PictureBox
        Me.PictureBox41 = New System.Windows.Forms.PictureBox
        Me.PictureBox42 = New System.Windows.Forms.PictureBox
        Me.PictureBox43 = New System.Windows.Forms.PictureBox
        Me.PictureBox44 = New System.Windows.Forms.PictureBox
        Me.PictureBox45 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DateLabel = New System.Windows.Forms.Label
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.LabSwitch = New System.Windows.Forms.Label
        Me.labRecSt = New System.Windows.Forms.Label
        Me.labDisk = New System.Windows.Forms.Label
        Me.PB_Redball = New System.Windows.Forms.PictureBox
        Me.labPage = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.MenuGroupList = New System.Windows.Forms.ListView
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.MAPList1 = New System.Windows.Forms.ListView
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.DefineList1 = New System.Windows.Forms.ListView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label154 = New System.Windows.Forms.Label
        Me.LabEmapname = New System.Windows.Forms.Label
        Me.cmdCloseMap = New System.Windows.Forms.Button
        Me.Button132 = New System.Windows.Forms.Label
        Me.MAPList2 = New System.Windows.Forms.ListView
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Cam1 = New System.Windows.Forms.PictureBox
        Me.Cam2 = New System.Windows.Forms.PictureBox
        Me.Cam3 = New System.Windows.Forms.PictureBox
        Me.Cam4 = New System.Windows.Forms.PictureBox
        Me.Cam5 = New System.Windows.Forms.PictureBox
        Me.Cam6 = New System.Windows.Forms.PictureBox
        Me.Cam7 = New System.Windows.Forms.PictureBox
        Me.Cam8 = New System.Windows.Forms.PictureBox
        Me.Cam9 = New System.Windows.Forms.PictureBox
        Me.Cam10 = New System.Windows.Forms.PictureBox
        Me.Cam11 = New System.Windows.Forms.PictureBox
        Me.Cam12 = New System.Windows.Forms.PictureBox
        Me.Cam13 = New System.Windows.Forms.PictureBox
        Me.Cam14 = New System.Windows.Forms.PictureBox
        Me.Cam15 = New System.Windows.Forms.PictureBox
        Me.Cam16 = New System.Windows.Forms.PictureBox
        Me.Cam17 = New System.Windows.Forms.PictureBox
        Me.Cam18 = New System.Windows.Forms.PictureBox
        Me.Cam19 = New System.Windows.Forms.PictureBox
        Me.Cam20 = New System.Windows.Forms.PictureBox
        Me.Cam21 = New System.Windows.Forms.PictureBox
        Me.Cam22 = New System.Windows.Forms.PictureBox
        Me.Cam23 = New System.Windows.Forms.PictureBox
        Me.Cam24 = New System.Windows.Forms.PictureBox
        Me.Cam25 = New System.Windows.Forms.PictureBox
        Me.Cam26 = New System.Windows.Forms.PictureBox
        Me.Cam27 = New System.Windows.Forms.PictureBox
        Me.Cam28 = New System.Windows.Forms.PictureBox
        Me.Cam29 = New System.Windows.Forms.PictureBox
        Me.Cam30 = New System.Windows.Forms.PictureBox
        Me.Cam31 = New System.Windows.Forms.PictureBox
        Me.Cam32 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartStopAllRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartEventHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreRecordingTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllContinuousRecordingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopAllRecordingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.EMAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserDefineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EventHandleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AlarmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EventHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddressBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeviceSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecordSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.X4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip9 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip10 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SnapshotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EMapToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip11 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScheduleConfigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScheduleSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.AlarmSound = New AxWMPLib.AxWindowsMediaPlayer
        CType(Me.Backgroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Redball, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cam32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip8.SuspendLayout()
        Me.ContextMenuStrip9.SuspendLayout()
        Me.ContextMenuStrip10.SuspendLayout()
        Me.ContextMenuStrip11.SuspendLayout()
        CType(Me.AlarmSound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Backgroup
        '
        Me.Backgroup.Location = New System.Drawing.Point(0, 0)
        Me.Backgroup.Name = "Backgroup"
        Me.Backgroup.Size = New System.Drawing.Size(1024, 768)
        Me.Backgroup.TabIndex = 0
        Me.Backgroup.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(46, 656)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 89)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(822, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(193, 84)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(979, 717)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(37, 36)
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(613, 653)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(652, 653)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox5.TabIndex = 5
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(690, 653)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox6.TabIndex = 6
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(822, 560)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(29, 26)
        Me.PictureBox7.TabIndex = 7
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(730, 653)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox8.TabIndex = 8
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(613, 692)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox9.TabIndex = 9
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(652, 692)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox10.TabIndex = 10
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(690, 692)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox11.TabIndex = 11
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(994, 560)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(22, 26)
        Me.PictureBox12.TabIndex = 12
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(730, 692)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(34, 34)
        Me.PictureBox13.TabIndex = 13
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(876, 540)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(15, 19)
        Me.PictureBox14.TabIndex = 14
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(891, 540)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(57, 18)
        Me.PictureBox15.TabIndex = 15
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(174, 656)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox16.TabIndex = 16
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(234, 656)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox17.TabIndex = 17
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(293, 656)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox18.TabIndex = 18
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(352, 656)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox19.TabIndex = 19
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(412, 656)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox20.TabIndex = 20
        Me.PictureBox20.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(472, 656)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox21.TabIndex = 21
        Me.PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(531, 656)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox22.TabIndex = 22
        Me.PictureBox22.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(948, 540)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(15, 19)
        Me.PictureBox23.TabIndex = 23
        Me.PictureBox23.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(979, 530)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(37, 30)
        Me.PictureBox24.TabIndex = 24
        Me.PictureBox24.TabStop = False
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(948, 560)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(38, 26)
        Me.PictureBox25.TabIndex = 25
        Me.PictureBox25.TabStop = False
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(822, 530)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(36, 30)
        Me.PictureBox26.TabIndex = 26
        Me.PictureBox26.TabStop = False
        '
        'PictureBox27
        '
        Me.PictureBox27.Location = New System.Drawing.Point(890, 560)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(58, 26)
        Me.PictureBox27.TabIndex = 27
        Me.PictureBox27.TabStop = False
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(855, 560)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(35, 26)
        Me.PictureBox28.TabIndex = 28
        Me.PictureBox28.TabStop = False
        '
        'PictureBox29
        '
        Me.PictureBox29.Location = New System.Drawing.Point(890, 659)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(57, 16)
        Me.PictureBox29.TabIndex = 29
        Me.PictureBox29.TabStop = False
        '
        'PictureBox30
        '
        Me.PictureBox30.Location = New System.Drawing.Point(947, 690)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(21, 44)
        Me.PictureBox30.TabIndex = 30
        Me.PictureBox30.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.Location = New System.Drawing.Point(890, 675)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(55, 59)
        Me.PictureBox31.TabIndex = 31
        Me.PictureBox31.TabStop = False
        '
        'PictureBox32
        '
        Me.PictureBox32.Location = New System.Drawing.Point(876, 690)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(14, 44)
        Me.PictureBox32.TabIndex = 32
        Me.PictureBox32.TabStop = False
        '
        'PictureBox33
        '
        Me.PictureBox33.Location = New System.Drawing.Point(890, 734)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(57, 16)
        Me.PictureBox33.TabIndex = 33
        Me.PictureBox33.TabStop = False
        '
        'PictureBox34
        '
        Me.PictureBox34.Location = New System.Drawing.Point(960, 659)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(51, 26)
        Me.PictureBox34.TabIndex = 34
        Me.PictureBox34.TabStop = False
        '
        'PictureBox35
        '
        Me.PictureBox35.Location = New System.Drawing.Point(827, 659)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(53, 26)
        Me.PictureBox35.TabIndex = 35
        Me.PictureBox35.TabStop = False
        '
        'PictureBox36
        '
        Me.PictureBox36.Location = New System.Drawing.Point(839, 589)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(81, 18)
        Me.PictureBox36.TabIndex = 36
        Me.PictureBox36.TabStop = False
        '
        'PictureBox37
        '
        Me.PictureBox37.Location = New System.Drawing.Point(920, 589)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(85, 18)
        Me.PictureBox37.TabIndex = 37
        Me.PictureBox37.TabStop = False
        '
        'PictureBox38
        '
        Me.PictureBox38.Location = New System.Drawing.Point(839, 607)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(81, 19)
        Me.PictureBox38.TabIndex = 38
        Me.PictureBox38.TabStop = False
        '
        'PictureBox39
        '
        Me.PictureBox39.Location = New System.Drawing.Point(920, 607)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(85, 19)
        Me.PictureBox39.TabIndex = 39
        Me.PictureBox39.TabStop = False
        '
        'PictureBox40
        '
        Me.PictureBox40.Location = New System.Drawing.Point(910, 631)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(22, 10)
        Me.PictureBox40.TabIndex = 40
        Me.PictureBox40.TabStop = False
        '
        'PictureBox41
        '
        Me.PictureBox41.Location = New System.Drawing.Point(944, 631)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(31, 10)
        Me.PictureBox41.TabIndex = 41
        Me.PictureBox41.TabStop = False
        '
        'PictureBox42
        '
        Me.PictureBox42.Location = New System.Drawing.Point(910, 645)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(22, 9)
        Me.PictureBox42.TabIndex = 42
        Me.PictureBox42.TabStop = False
        '
        'PictureBox43
        '
        Me.PictureBox43.Location = New System.Drawing.Point(944, 645)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(31, 9)
        Me.PictureBox43.TabIndex = 43
        Me.PictureBox43.TabStop = False
        '
        'PictureBox44
        '
        Me.PictureBox44.Location = New System.Drawing.Point(862, 626)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(25, 17)
        Me.PictureBox44.TabIndex = 44
        Me.PictureBox44.TabStop = False
        '
        'PictureBox45
        '
        Me.PictureBox45.Location = New System.Drawing.Point(862, 643)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(38, 16)
        Me.PictureBox45.TabIndex = 45
        Me.PictureBox45.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(14, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 600)
        Me.Panel1.TabIndex = 46
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PB_Redball)
        Me.Panel2.Controls.Add(Me.labDisk)
        Me.Panel2.Controls.Add(Me.labRecSt)
        Me.Panel2.Controls.Add(Me.LabSwitch)
        Me.Panel2.Controls.Add(Me.TimeLabel)
        Me.Panel2.Controls.Add(Me.DateLabel)
        Me.Panel2.Location = New System.Drawing.Point(866, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(113, 123)
        Me.Panel2.TabIndex = 47
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.BackColor = System.Drawing.Color.Transparent
        Me.DateLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.White
        Me.DateLabel.Location = New System.Drawing.Point(10, 12)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.TabIndex = 48
        '
        'TimeLabel
        '
        Me.TimeLabel.AutoSize = True
        Me.TimeLabel.BackColor = System.Drawing.Color.Transparent
        Me.TimeLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLabel.ForeColor = System.Drawing.Color.White
        Me.TimeLabel.Location = New System.Drawing.Point(10, 32)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.TabIndex = 49
        '
        'LabSwitch
        '
        Me.LabSwitch.AutoSize = True
        Me.LabSwitch.BackColor = System.Drawing.Color.Transparent
        Me.LabSwitch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSwitch.ForeColor = System.Drawing.Color.White
        Me.LabSwitch.Location = New System.Drawing.Point(13, 52)
        Me.LabSwitch.Name = "LabSwitch"
        Me.LabSwitch.TabIndex = 50
        '
        'labRecSt
        '
        Me.labRecSt.AutoSize = True
        Me.labRecSt.BackColor = System.Drawing.Color.Transparent
        Me.labRecSt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRecSt.ForeColor = System.Drawing.Color.White
        Me.labRecSt.Location = New System.Drawing.Point(10, 72)
        Me.labRecSt.Name = "labRecSt"
        Me.labRecSt.TabIndex = 51
        '
        'labDisk
        '
        Me.labDisk.AutoSize = True
        Me.labDisk.BackColor = System.Drawing.Color.Transparent
        Me.labDisk.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDisk.ForeColor = System.Drawing.Color.White
        Me.labDisk.Location = New System.Drawing.Point(10, 92)
        Me.labDisk.Name = "labDisk"
        Me.labDisk.TabIndex = 52
        '
        'PB_Redball
        '
        Me.PB_Redball.Location = New System.Drawing.Point(88, 72)
        Me.PB_Redball.Name = "PB_Redball"
        Me.PB_Redball.Size = New System.Drawing.Size(16, 16)
        Me.PB_Redball.TabIndex = 53
        Me.PB_Redball.TabStop = False
        '
        'labPage
        '
        Me.labPage.BackColor = System.Drawing.Color.Transparent
        Me.labPage.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPage.ForeColor = System.Drawing.Color.White
        Me.labPage.Location = New System.Drawing.Point(892, 542)
        Me.labPage.Name = "labPage"
        Me.labPage.Size = New System.Drawing.Size(53, 12)
        Me.labPage.TabIndex = 54
        Me.labPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel11)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.AutoScroll = True
        Me.Panel5.Location = New System.Drawing.Point(848, 307)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(148, 197)
        Me.Panel5.TabIndex = 55
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(148, 26)
        Me.Panel8.TabIndex = 56
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 22)
        Me.Button1.TabIndex = 57
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.MenuGroupList)
        Me.Panel9.Controls.Add(Me.Button2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(148, 26)
        Me.Panel9.TabIndex = 58
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 22)
        Me.Button2.TabIndex = 59
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MenuGroupList
        '
        Me.MenuGroupList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuGroupList.FullRowSelect = True
        Me.MenuGroupList.Location = New System.Drawing.Point(0, 22)
        Me.MenuGroupList.MultiSelect = False
        Me.MenuGroupList.Name = "MenuGroupList"
        Me.MenuGroupList.Size = New System.Drawing.Size(148, 4)
        Me.MenuGroupList.TabIndex = 60
        Me.MenuGroupList.UseCompatibleStateImageBehavior = False
        Me.MenuGroupList.View = System.Windows.Forms.View.Details
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.MAPList1)
        Me.Panel10.Controls.Add(Me.Button3)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(148, 26)
        Me.Panel10.TabIndex = 61
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(0, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 22)
        Me.Button3.TabIndex = 62
        Me.Button3.UseVisualStyleBackColor = True
        '
        'MAPList1
        '
        Me.MAPList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MAPList1.FullRowSelect = True
        Me.MAPList1.Location = New System.Drawing.Point(0, 22)
        Me.MAPList1.MultiSelect = False
        Me.MAPList1.Name = "MAPList1"
        Me.MAPList1.Size = New System.Drawing.Size(148, 4)
        Me.MAPList1.TabIndex = 63
        Me.MAPList1.UseCompatibleStateImageBehavior = False
        Me.MAPList1.View = System.Windows.Forms.View.Details
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.DefineList1)
        Me.Panel11.Controls.Add(Me.Button4)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(148, 26)
        Me.Panel11.TabIndex = 64
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(148, 22)
        Me.Button4.TabIndex = 65
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DefineList1
        '
        Me.DefineList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DefineList1.FullRowSelect = True
        Me.DefineList1.Location = New System.Drawing.Point(0, 22)
        Me.DefineList1.MultiSelect = False
        Me.DefineList1.Name = "DefineList1"
        Me.DefineList1.Size = New System.Drawing.Size(148, 4)
        Me.DefineList1.TabIndex = 66
        Me.DefineList1.UseCompatibleStateImageBehavior = False
        Me.DefineList1.View = System.Windows.Forms.View.Details
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel16)
        Me.Panel3.Controls.Add(Me.MAPList2)
        Me.Panel3.Controls.Add(Me.Button132)
        Me.Panel3.Controls.Add(Me.cmdCloseMap)
        Me.Panel3.Controls.Add(Me.LabEmapname)
        Me.Panel3.Controls.Add(Me.Label154)
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Location = New System.Drawing.Point(14, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(625, 468)
        Me.Panel3.TabIndex = 67
        Me.Panel3.Visible = False
        '
        'Label154
        '
        Me.Label154.BackColor = System.Drawing.Color.Transparent
        Me.Label154.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(3, 3)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(210, 29)
        Me.Label154.TabIndex = 68
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabEmapname
        '
        Me.LabEmapname.AutoSize = True
        Me.LabEmapname.BackColor = System.Drawing.Color.Transparent
        Me.LabEmapname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEmapname.Location = New System.Drawing.Point(220, 10)
        Me.LabEmapname.Name = "LabEmapname"
        Me.LabEmapname.TabIndex = 69
        '
        'cmdCloseMap
        '
        Me.cmdCloseMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCloseMap.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseMap.Location = New System.Drawing.Point(527, 3)
        Me.cmdCloseMap.Name = "cmdCloseMap"
        Me.cmdCloseMap.Size = New System.Drawing.Size(95, 26)
        Me.cmdCloseMap.TabIndex = 70
        Me.cmdCloseMap.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.BackColor = System.Drawing.Color.Transparent
        Me.Button132.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button132.Location = New System.Drawing.Point(3, 35)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(130, 20)
        Me.Button132.TabIndex = 71
        Me.Button132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MAPList2
        '
        Me.MAPList2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MAPList2.FullRowSelect = True
        Me.MAPList2.Location = New System.Drawing.Point(3, 55)
        Me.MAPList2.MultiSelect = False
        Me.MAPList2.Name = "MAPList2"
        Me.MAPList2.Size = New System.Drawing.Size(130, 410)
        Me.MAPList2.TabIndex = 72
        Me.MAPList2.UseCompatibleStateImageBehavior = False
        Me.MAPList2.View = System.Windows.Forms.View.Details
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.Controls.Add(Me.Cam32)
        Me.Panel16.Controls.Add(Me.Cam31)
        Me.Panel16.Controls.Add(Me.Cam30)
        Me.Panel16.Controls.Add(Me.Cam29)
        Me.Panel16.Controls.Add(Me.Cam28)
        Me.Panel16.Controls.Add(Me.Cam27)
        Me.Panel16.Controls.Add(Me.Cam26)
        Me.Panel16.Controls.Add(Me.Cam25)
        Me.Panel16.Controls.Add(Me.Cam24)
        Me.Panel16.Controls.Add(Me.Cam23)
        Me.Panel16.Controls.Add(Me.Cam22)
        Me.Panel16.Controls.Add(Me.Cam21)
        Me.Panel16.Controls.Add(Me.Cam20)
        Me.Panel16.Controls.Add(Me.Cam19)
        Me.Panel16.Controls.Add(Me.Cam18)
        Me.Panel16.Controls.Add(Me.Cam17)
        Me.Panel16.Controls.Add(Me.Cam16)
        Me.Panel16.Controls.Add(Me.Cam15)
        Me.Panel16.Controls.Add(Me.Cam14)
        Me.Panel16.Controls.Add(Me.Cam13)
        Me.Panel16.Controls.Add(Me.Cam12)
        Me.Panel16.Controls.Add(Me.Cam11)
        Me.Panel16.Controls.Add(Me.Cam10)
        Me.Panel16.Controls.Add(Me.Cam9)
        Me.Panel16.Controls.Add(Me.Cam8)
        Me.Panel16.Controls.Add(Me.Cam7)
        Me.Panel16.Controls.Add(Me.Cam6)
        Me.Panel16.Controls.Add(Me.Cam5)
        Me.Panel16.Controls.Add(Me.Cam4)
        Me.Panel16.Controls.Add(Me.Cam3)
        Me.Panel16.Controls.Add(Me.Cam2)
        Me.Panel16.Controls.Add(Me.Cam1)
        Me.Panel16.Location = New System.Drawing.Point(138, 35)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(484, 430)
        Me.Panel16.TabIndex = 73
        '
        'Cam1
        '
        Me.Cam1.Location = New System.Drawing.Point(0, 0)
        Me.Cam1.Name = "Cam1"
        Me.Cam1.Size = New System.Drawing.Size(32, 32)
        Me.Cam1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam1.TabIndex = 74
        Me.Cam1.TabStop = False
        Me.Cam1.Visible = False
        '
        'Cam2
        '
        Me.Cam2.Location = New System.Drawing.Point(0, 0)
        Me.Cam2.Name = "Cam2"
        Me.Cam2.Size = New System.Drawing.Size(32, 32)
        Me.Cam2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam2.TabIndex = 75
        Me.Cam2.TabStop = False
        Me.Cam2.Visible = False
        '
        'Cam3
        '
        Me.Cam3.Location = New System.Drawing.Point(0, 0)
        Me.Cam3.Name = "Cam3"
        Me.Cam3.Size = New System.Drawing.Size(32, 32)
        Me.Cam3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam3.TabIndex = 76
        Me.Cam3.TabStop = False
        Me.Cam3.Visible = False
        '
        'Cam4
        '
        Me.Cam4.Location = New System.Drawing.Point(0, 0)
        Me.Cam4.Name = "Cam4"
        Me.Cam4.Size = New System.Drawing.Size(32, 32)
        Me.Cam4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam4.TabIndex = 77
        Me.Cam4.TabStop = False
        Me.Cam4.Visible = False
        '
        'Cam5
        '
        Me.Cam5.Location = New System.Drawing.Point(0, 0)
        Me.Cam5.Name = "Cam5"
        Me.Cam5.Size = New System.Drawing.Size(32, 32)
        Me.Cam5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam5.TabIndex = 78
        Me.Cam5.TabStop = False
        Me.Cam5.Visible = False
        '
        'Cam6
        '
        Me.Cam6.Location = New System.Drawing.Point(0, 0)
        Me.Cam6.Name = "Cam6"
        Me.Cam6.Size = New System.Drawing.Size(32, 32)
        Me.Cam6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam6.TabIndex = 79
        Me.Cam6.TabStop = False
        Me.Cam6.Visible = False
        '
        'Cam7
        '
        Me.Cam7.Location = New System.Drawing.Point(0, 0)
        Me.Cam7.Name = "Cam7"
        Me.Cam7.Size = New System.Drawing.Size(32, 32)
        Me.Cam7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam7.TabIndex = 80
        Me.Cam7.TabStop = False
        Me.Cam7.Visible = False
        '
        'Cam8
        '
        Me.Cam8.Location = New System.Drawing.Point(0, 0)
        Me.Cam8.Name = "Cam8"
        Me.Cam8.Size = New System.Drawing.Size(32, 32)
        Me.Cam8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam8.TabIndex = 81
        Me.Cam8.TabStop = False
        Me.Cam8.Visible = False
        '
        'Cam9
        '
        Me.Cam9.Location = New System.Drawing.Point(0, 0)
        Me.Cam9.Name = "Cam9"
        Me.Cam9.Size = New System.Drawing.Size(32, 32)
        Me.Cam9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam9.TabIndex = 82
        Me.Cam9.TabStop = False
        Me.Cam9.Visible = False
        '
        'Cam10
        '
        Me.Cam10.Location = New System.Drawing.Point(0, 0)
        Me.Cam10.Name = "Cam10"
        Me.Cam10.Size = New System.Drawing.Size(32, 32)
        Me.Cam10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam10.TabIndex = 83
        Me.Cam10.TabStop = False
        Me.Cam10.Visible = False
        '
        'Cam11
        '
        Me.Cam11.Location = New System.Drawing.Point(0, 0)
        Me.Cam11.Name = "Cam11"
        Me.Cam11.Size = New System.Drawing.Size(32, 32)
        Me.Cam11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam11.TabIndex = 84
        Me.Cam11.TabStop = False
        Me.Cam11.Visible = False
        '
        'Cam12
        '
        Me.Cam12.Location = New System.Drawing.Point(0, 0)
        Me.Cam12.Name = "Cam12"
        Me.Cam12.Size = New System.Drawing.Size(32, 32)
        Me.Cam12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam12.TabIndex = 85
        Me.Cam12.TabStop = False
        Me.Cam12.Visible = False
        '
        'Cam13
        '
        Me.Cam13.Location = New System.Drawing.Point(0, 0)
        Me.Cam13.Name = "Cam13"
        Me.Cam13.Size = New System.Drawing.Size(32, 32)
        Me.Cam13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam13.TabIndex = 86
        Me.Cam13.TabStop = False
        Me.Cam13.Visible = False
        '
        'Cam14
        '
        Me.Cam14.Location = New System.Drawing.Point(0, 0)
        Me.Cam14.Name = "Cam14"
        Me.Cam14.Size = New System.Drawing.Size(32, 32)
        Me.Cam14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam14.TabIndex = 87
        Me.Cam14.TabStop = False
        Me.Cam14.Visible = False
        '
        'Cam15
        '
        Me.Cam15.Location = New System.Drawing.Point(0, 0)
        Me.Cam15.Name = "Cam15"
        Me.Cam15.Size = New System.Drawing.Size(32, 32)
        Me.Cam15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam15.TabIndex = 88
        Me.Cam15.TabStop = False
        Me.Cam15.Visible = False
        '
        'Cam16
        '
        Me.Cam16.Location = New System.Drawing.Point(0, 0)
        Me.Cam16.Name = "Cam16"
        Me.Cam16.Size = New System.Drawing.Size(32, 32)
        Me.Cam16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam16.TabIndex = 89
        Me.Cam16.TabStop = False
        Me.Cam16.Visible = False
        '
        'Cam17
        '
        Me.Cam17.Location = New System.Drawing.Point(0, 0)
        Me.Cam17.Name = "Cam17"
        Me.Cam17.Size = New System.Drawing.Size(32, 32)
        Me.Cam17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam17.TabIndex = 90
        Me.Cam17.TabStop = False
        Me.Cam17.Visible = False
        '
        'Cam18
        '
        Me.Cam18.Location = New System.Drawing.Point(0, 0)
        Me.Cam18.Name = "Cam18"
        Me.Cam18.Size = New System.Drawing.Size(32, 32)
        Me.Cam18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam18.TabIndex = 91
        Me.Cam18.TabStop = False
        Me.Cam18.Visible = False
        '
        'Cam19
        '
        Me.Cam19.Location = New System.Drawing.Point(0, 0)
        Me.Cam19.Name = "Cam19"
        Me.Cam19.Size = New System.Drawing.Size(32, 32)
        Me.Cam19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam19.TabIndex = 92
        Me.Cam19.TabStop = False
        Me.Cam19.Visible = False
        '
        'Cam20
        '
        Me.Cam20.Location = New System.Drawing.Point(0, 0)
        Me.Cam20.Name = "Cam20"
        Me.Cam20.Size = New System.Drawing.Size(32, 32)
        Me.Cam20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam20.TabIndex = 93
        Me.Cam20.TabStop = False
        Me.Cam20.Visible = False
        '
        'Cam21
        '
        Me.Cam21.Location = New System.Drawing.Point(0, 0)
        Me.Cam21.Name = "Cam21"
        Me.Cam21.Size = New System.Drawing.Size(32, 32)
        Me.Cam21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam21.TabIndex = 94
        Me.Cam21.TabStop = False
        Me.Cam21.Visible = False
        '
        'Cam22
        '
        Me.Cam22.Location = New System.Drawing.Point(0, 0)
        Me.Cam22.Name = "Cam22"
        Me.Cam22.Size = New System.Drawing.Size(32, 32)
        Me.Cam22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam22.TabIndex = 95
        Me.Cam22.TabStop = False
        Me.Cam22.Visible = False
        '
        'Cam23
        '
        Me.Cam23.Location = New System.Drawing.Point(0, 0)
        Me.Cam23.Name = "Cam23"
        Me.Cam23.Size = New System.Drawing.Size(32, 32)
        Me.Cam23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam23.TabIndex = 96
        Me.Cam23.TabStop = False
        Me.Cam23.Visible = False
        '
        'Cam24
        '
        Me.Cam24.Location = New System.Drawing.Point(0, 0)
        Me.Cam24.Name = "Cam24"
        Me.Cam24.Size = New System.Drawing.Size(32, 32)
        Me.Cam24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam24.TabIndex = 97
        Me.Cam24.TabStop = False
        Me.Cam24.Visible = False
        '
        'Cam25
        '
        Me.Cam25.Location = New System.Drawing.Point(0, 0)
        Me.Cam25.Name = "Cam25"
        Me.Cam25.Size = New System.Drawing.Size(32, 32)
        Me.Cam25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam25.TabIndex = 98
        Me.Cam25.TabStop = False
        Me.Cam25.Visible = False
        '
        'Cam26
        '
        Me.Cam26.Location = New System.Drawing.Point(0, 0)
        Me.Cam26.Name = "Cam26"
        Me.Cam26.Size = New System.Drawing.Size(32, 32)
        Me.Cam26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam26.TabIndex = 99
        Me.Cam26.TabStop = False
        Me.Cam26.Visible = False
        '
        'Cam27
        '
        Me.Cam27.Location = New System.Drawing.Point(0, 0)
        Me.Cam27.Name = "Cam27"
        Me.Cam27.Size = New System.Drawing.Size(32, 32)
        Me.Cam27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam27.TabIndex = 100
        Me.Cam27.TabStop = False
        Me.Cam27.Visible = False
        '
        'Cam28
        '
        Me.Cam28.Location = New System.Drawing.Point(0, 0)
        Me.Cam28.Name = "Cam28"
        Me.Cam28.Size = New System.Drawing.Size(32, 32)
        Me.Cam28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam28.TabIndex = 101
        Me.Cam28.TabStop = False
        Me.Cam28.Visible = False
        '
        'Cam29
        '
        Me.Cam29.Location = New System.Drawing.Point(0, 0)
        Me.Cam29.Name = "Cam29"
        Me.Cam29.Size = New System.Drawing.Size(32, 32)
        Me.Cam29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam29.TabIndex = 102
        Me.Cam29.TabStop = False
        Me.Cam29.Visible = False
        '
        'Cam30
        '
        Me.Cam30.Location = New System.Drawing.Point(0, 0)
        Me.Cam30.Name = "Cam30"
        Me.Cam30.Size = New System.Drawing.Size(32, 32)
        Me.Cam30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam30.TabIndex = 103
        Me.Cam30.TabStop = False
        Me.Cam30.Visible = False
        '
        'Cam31
        '
        Me.Cam31.Location = New System.Drawing.Point(0, 0)
        Me.Cam31.Name = "Cam31"
        Me.Cam31.Size = New System.Drawing.Size(32, 32)
        Me.Cam31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam31.TabIndex = 104
        Me.Cam31.TabStop = False
        Me.Cam31.Visible = False
        '
        'Cam32
        '
        Me.Cam32.Location = New System.Drawing.Point(0, 0)
        Me.Cam32.Name = "Cam32"
        Me.Cam32.Size = New System.Drawing.Size(32, 32)
        Me.Cam32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cam32.TabIndex = 105
        Me.Cam32.TabStop = False
        Me.Cam32.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartStopAllRecordToolStripMenuItem, Me.StartEventHandleToolStripMenuItem, Me.StartScheduleToolStripMenuItem, Me.RestoreRecordingTypeToolStripMenuItem, Me.AllContinuousRecordingToolStripMenuItem, Me.StopAllRecordingToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(261, 136)
        '
        'StartStopAllRecordToolStripMenuItem
        '
        Me.StartStopAllRecordToolStripMenuItem.Name = "StartStopAllRecordToolStripMenuItem"
        Me.StartStopAllRecordToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'StartEventHandleToolStripMenuItem
        '
        Me.StartEventHandleToolStripMenuItem.Name = "StartEventHandleToolStripMenuItem"
        Me.StartEventHandleToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'StartScheduleToolStripMenuItem
        '
        Me.StartScheduleToolStripMenuItem.Name = "StartScheduleToolStripMenuItem"
        Me.StartScheduleToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'RestoreRecordingTypeToolStripMenuItem
        '
        Me.RestoreRecordingTypeToolStripMenuItem.Name = "RestoreRecordingTypeToolStripMenuItem"
        Me.RestoreRecordingTypeToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'AllContinuousRecordingToolStripMenuItem
        '
        Me.AllContinuousRecordingToolStripMenuItem.Name = "AllContinuousRecordingToolStripMenuItem"
        Me.AllContinuousRecordingToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'StopAllRecordingToolStripMenuItem
        '
        Me.StopAllRecordingToolStripMenuItem.Name = "StopAllRecordingToolStripMenuItem"
        Me.StopAllRecordingToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.EMAPToolStripMenuItem, Me.UserDefineToolStripMenuItem, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(201, 136)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(200, 22)
        '
        'EMAPToolStripMenuItem
        '
        Me.EMAPToolStripMenuItem.Name = "EMAPToolStripMenuItem"
        Me.EMAPToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        '
        'UserDefineToolStripMenuItem
        '
        Me.UserDefineToolStripMenuItem.Name = "UserDefineToolStripMenuItem"
        Me.UserDefineToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(200, 22)
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EventHandleToolStripMenuItem1, Me.EventHandleToolStripMenuItem, Me.AddressBookToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(181, 70)
        '
        'EventHandleToolStripMenuItem1
        '
        Me.EventHandleToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlarmToolStripMenuItem})
        Me.EventHandleToolStripMenuItem1.Name = "EventHandleToolStripMenuItem1"
        Me.EventHandleToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        '
        'AlarmToolStripMenuItem
        '
        Me.AlarmToolStripMenuItem.Name = "AlarmToolStripMenuItem"
        Me.AlarmToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        '
        'EventHandleToolStripMenuItem
        '
        Me.EventHandleToolStripMenuItem.Name = "EventHandleToolStripMenuItem"
        Me.EventHandleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'AddressBookToolStripMenuItem
        '
        Me.AddressBookToolStripMenuItem.Name = "AddressBookToolStripMenuItem"
        Me.AddressBookToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeviceSettingToolStripMenuItem, Me.RecordSettingToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(181, 48)
        '
        'DeviceSettingToolStripMenuItem
        '
        Me.DeviceSettingToolStripMenuItem.Name = "DeviceSettingToolStripMenuItem"
        Me.DeviceSettingToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'RecordSettingToolStripMenuItem
        '
        Me.RecordSettingToolStripMenuItem.Name = "RecordSettingToolStripMenuItem"
        Me.RecordSettingToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountToolStripMenuItem, Me.BackupToolStripMenuItem, Me.ReportToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.SystemToolStripMenuItem, Me.VersionToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(181, 158)
        '
        'AccountToolStripMenuItem
        '
        Me.AccountToolStripMenuItem.Name = "AccountToolStripMenuItem"
        Me.AccountToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X4ToolStripMenuItem, Me.X5ToolStripMenuItem, Me.X6ToolStripMenuItem, Me.X7ToolStripMenuItem, Me.X8ToolStripMenuItem})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip7"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(141, 114)
        '
        'X4ToolStripMenuItem
        '
        Me.X4ToolStripMenuItem.Name = "X4ToolStripMenuItem"
        Me.X4ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.X4ToolStripMenuItem.Text = "4 x 4"
        '
        'X5ToolStripMenuItem
        '
        Me.X5ToolStripMenuItem.Name = "X5ToolStripMenuItem"
        Me.X5ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.X5ToolStripMenuItem.Text = "5 x 5"
        '
        'X6ToolStripMenuItem
        '
        Me.X6ToolStripMenuItem.Name = "X6ToolStripMenuItem"
        Me.X6ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.X6ToolStripMenuItem.Text = "6 x 6"
        '
        'X7ToolStripMenuItem
        '
        Me.X7ToolStripMenuItem.Name = "X7ToolStripMenuItem"
        Me.X7ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.X7ToolStripMenuItem.Text = "7 x 7"
        '
        'X8ToolStripMenuItem
        '
        Me.X8ToolStripMenuItem.Name = "X8ToolStripMenuItem"
        Me.X8ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.X8ToolStripMenuItem.Text = "8 x 8"
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip8"
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(141, 180)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem6.Text = "Preset 1"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem7.Text = "Preset 2"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem8.Text = "Preset 3"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem9.Text = "Preset 4"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem10.Text = "Preset 5"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem11.Text = "Preset 6"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem12.Text = "Preset 7"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem13.Text = "Preset 8"
        '
        'ContextMenuStrip9
        '
        Me.ContextMenuStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21})
        Me.ContextMenuStrip9.Name = "ContextMenuStrip9"
        Me.ContextMenuStrip9.Size = New System.Drawing.Size(141, 180)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem14.Text = "Preset 1"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem15.Text = "Preset 2"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem16.Text = "Preset 3"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem17.Text = "Preset 4"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem18.Text = "Preset 5"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem19.Text = "Preset 6"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem20.Text = "Preset 7"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem21.Text = "Preset 8"
        '
        'ContextMenuStrip10
        '
        Me.ContextMenuStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ShowCameraToolStripMenuItem, Me.SnapshotToolStripMenuItem, Me.ManualRecordToolStripMenuItem, Me.EMapToolStripMenuItem1, Me.ZoomToolStripMenuItem})
        Me.ContextMenuStrip10.Name = "ContextMenuStrip10"
        Me.ContextMenuStrip10.Size = New System.Drawing.Size(181, 158)
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'DisconnectToolStripMenuItem
        '
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        Me.DisconnectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ShowCameraToolStripMenuItem
        '
        Me.ShowCameraToolStripMenuItem.Name = "ShowCameraToolStripMenuItem"
        Me.ShowCameraToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'SnapshotToolStripMenuItem
        '
        Me.SnapshotToolStripMenuItem.Name = "SnapshotToolStripMenuItem"
        Me.SnapshotToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ManualRecordToolStripMenuItem
        '
        Me.ManualRecordToolStripMenuItem.Name = "ManualRecordToolStripMenuItem"
        Me.ManualRecordToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'EMapToolStripMenuItem1
        '
        Me.EMapToolStripMenuItem1.Name = "EMapToolStripMenuItem1"
        Me.EMapToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem22.Text = "x1"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem23.Text = "x2"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem24.Text = "x3"
        '
        'ContextMenuStrip11
        '
        Me.ContextMenuStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogoutToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.ContextMenuStrip11.Name = "ContextMenuStrip11"
        Me.ContextMenuStrip11.Size = New System.Drawing.Size(141, 48)
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        '
        'ScheduleConfigureToolStripMenuItem
        '
        Me.ScheduleConfigureToolStripMenuItem.Name = "ScheduleConfigureToolStripMenuItem"
        Me.ScheduleConfigureToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ScheduleSettingToolStripMenuItem
        '
        Me.ScheduleSettingToolStripMenuItem.Name = "ScheduleSettingToolStripMenuItem"
        Me.ScheduleSettingToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(180, 22)
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(180, 22)
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(180, 22)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'AlarmSound
        '
        Me.AlarmSound.Enabled = True
        Me.AlarmSound.Location = New System.Drawing.Point(0, 0)
        Me.AlarmSound.Name = "AlarmSound"
        Me.AlarmSound.Size = New System.Drawing.Size(75, 23)
        Me.AlarmSound.TabIndex = 106
        Me.AlarmSound.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.labPage)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.PictureBox25)
        Me.Controls.Add(Me.PictureBox26)
        Me.Controls.Add(Me.PictureBox27)
        Me.Controls.Add(Me.PictureBox28)
        Me.Controls.Add(Me.PictureBox29)
        Me.Controls.Add(Me.PictureBox30)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.PictureBox32)
        Me.Controls.Add(Me.PictureBox33)
        Me.Controls.Add(Me.PictureBox34)
        Me.Controls.Add(Me.PictureBox35)
        Me.Controls.Add(Me.PictureBox36)
        Me.Controls.Add(Me.PictureBox37)
        Me.Controls.Add(Me.PictureBox38)
        Me.Controls.Add(Me.PictureBox39)
        Me.Controls.Add(Me.PictureBox40)
        Me.Controls.Add(Me.PictureBox41)
        Me.Controls.Add(Me.PictureBox42)
        Me.Controls.Add(Me.PictureBox43)
        Me.Controls.Add(Me.PictureBox44)
        Me.Controls.Add(Me.PictureBox45)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.AlarmSound)
        Me.Controls.Add(Me.Backgroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "UltraView Pro"
        CType(Me.Backgroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Redball, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cam32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.ContextMenuStrip9.ResumeLayout(False)
        Me.ContextMenuStrip10.ResumeLayout(False)
        Me.ContextMenuStrip11.ResumeLayout(False)
        CType(Me.AlarmSound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
