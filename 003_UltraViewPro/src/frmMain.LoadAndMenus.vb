' Sets up and drives the main monitoring window. At load it applies the skin for the chosen
' resolution and locks menus for login group 0. It then starts the stream server executable if it
' is not running, creates one PictureBox badge and one Video per channel plus the shared big tile
' d13, starts the camera streams and applies the layout chosen at login. DisplayVideo12 and
' DisplayVideo16 place the current page's channels in a ring of small tiles around d13, which
' plays one channel of that page; both need frmMain_Load to have created pp, dd and d13 first.
' Form state such as nowCh, totalCh, Page, oldSplit and the dev_ arrays feeds these layouts, and
' LabSwitch's text doubles as the flag that decides whether Timer4 runs again after a dialog
' closes. The rest handles the clock timer, Escape on the video panel, the screen-size check, the
' collapsible side panels and the menu dialogs.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lays out page Page of the 12-tile view inside sender, whose Width and Height are read
    ''' late-bound. Channel index (Page - 1) * 12 + j goes to border cell j of a 4 x 4 grid, and d13
    ''' fills the centre 2 x 2 block. Channels at or past nowCh are skipped, so a short last page
    ''' leaves cells empty, and nothing at all happens when nowCh is 0.
    ''' </summary>
    Private Sub DisplayVideo12(ByVal sender As Object)
        Dim i, j, perPage As Integer
        Dim tileLeft, tileTop, tileHeight, tileWidth, frameRate As Integer

        If (nowCh > 0) Then

            perPage = 12
            ' Every badge and tile is hidden first so that channels from the previous page or
            ' layout do not stay on screen; only those placed below are shown again.
            For i = 0 To totalCh - 1
                pp(i).Visible = False
            Next
            For i = 0 To totalCh - 1
                dd(i).ShowRate = 1
                dd(i).Visible = False
            Next
            ' d13 is hidden here only when the previous split was 12 or 16; it is shown again at
            ' the end of this method.
            If oldSplit = 12 Or oldSplit = 16 Then
                d13.Visible = False
            End If

            colCh = 4
            colPage = Page
            ' frameRate stays 3 only if no channel falls on this page. The first placed tile
            ' raises it to 10, and the final value is also passed to d13.
            frameRate = 3
            '           顯示第一排子視窗 no.1 2 3 4 5 6 7
            For j = 0 To perPage - 1 '   顯示子視窗數目
                ' For example, Page 2 with perPage 12 maps j 0 to 11 onto channels 12 to 23.
                i = (Page - 1) * perPage + j
                If (i < nowCh) Then
                    frameRate = 10
                    tileLeft = j Mod colCh * (sender.Width \ colCh) + 1
                    tileTop = j \ colCh * (sender.Height \ colCh) + 1
                    ' Cell size is a quarter of the panel, rounded down to an even number. For
                    ' example, an 800 x 600 panel gives tileWidth 200 and tileHeight 150.
                    tileWidth = sender.Width \ colCh
                    tileHeight = sender.Height \ colCh
                    If tileWidth Mod 2 = 1 Then
                        tileWidth = tileWidth - 1
                    End If
                    If tileHeight Mod 2 = 1 Then
                        tileHeight = tileHeight - 1
                    End If
                    ' Cells step by tileWidth + 1, leaving a 1-pixel gap. Rows 0 and 3 use all four
                    ' columns, rows 1 and 2 only columns 0 and 3, which leaves the centre free for
                    ' d13. With tileWidth 200, the columns start at x = 1, 202, 403 and 604.
                    Select Case j
                        Case 0
                            tileLeft = 1
                            tileTop = 1
                        Case 1
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1
                        Case 2
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1
                        Case 3
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1
                        Case 4
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 5
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 6
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 7
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 8
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 9
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 10
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 11
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 3
                    End Select
                    ' SetVideo2 gets the channel's connection data together with the cell
                    ' rectangle and frame rate, before the tile is made visible.
                    dd(i).SetVideo2( _
                    dev_dm(i), _
                    dev_ip(i), _
                    dev_port(i), _
                    dev_uid(i), _
                    dev_pwd(i), _
                    tileLeft, _
                    tileTop, _
                    tileWidth, _
                    tileHeight, _
                    frameRate, dev_format(i))

                    dd(i).Visible = True
                    pp(i).Load(imgPath & "ball_c.png")
                    pp(i).Visible = True
                    ' AutoSize is applied before Left is computed, so Width already reflects the
                    ' loaded image and the badge ends flush with the tile's right edge. A
                    ' 16-pixel-wide image in a tile at x 202 with width 200 lands at x 386.
                    pp(i).SizeMode = PictureBoxSizeMode.AutoSize
                    pp(i).Left = tileLeft + tileWidth - pp(i).Width
                    pp(i).Top = tileTop
                    ' Tag carries the channel index for the click handler attached in frmMain_Load.
                    pp(i).Tag = i
                    ToolTip1.SetToolTip(pp(i), GL("camera_name", "Camera Name") & ": " & dev_title(i) & vbCrLf & _
                    "IP: " & dev_ip(i) & vbCrLf & _
                    "Port: " & dev_port(i))
                    ' BringToFront keeps the badge above the other controls in Panel1.
                    pp(i).BringToFront()

                End If
            Next
            ' After the loop, i holds the last index tried, (Page - 1) * 12 + 11, and is clamped
            ' to the last channel. With nowCh 20 on page 1, d13 plays channel 11, the same channel
            ' as the last small tile; with nowCh 5 it plays channel 4.
            If (i >= nowCh) Then
                i = nowCh - 1
            End If
            ' The big tile starts at cell (1, 1) and spans two cells plus the gap, kept even. With
            ' tileWidth 200 and tileHeight 150, it sits at (202, 152) with size 400 x 300.
            tileLeft = 1 + (tileWidth + 1) * 1
            tileTop = 1 + (tileHeight + 1) * 1
            tileWidth = (tileWidth + 1) * 2 - 1
            tileHeight = (tileHeight + 1) * 2 - 1
            If tileWidth Mod 2 = 1 Then
                tileWidth = tileWidth - 1
            End If
            If tileHeight Mod 2 = 1 Then
                tileHeight = tileHeight - 1
            End If
            ' d13 is reused on every call, so its current stream is stopped before SetVideo gives
            ' it the new channel and PlayVideo gives it the centre rectangle.
            d13.StopVideo()
            d13.SetVideo( _
            dev_dm(i), _
            dev_ip(i), _
            dev_port(i), _
            dev_uid(i), _
            dev_pwd(i), _
            dev_txt1(i), _
            frameRate)
            d13.PlayVideo( _
            tileLeft, _
            tileTop, _
            tileWidth, _
            tileHeight, dev_format(i))
            d13.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Draws the 16-tile layout: a 5 x 5 grid whose border cells hold small tiles and whose centre
    ''' 3 x 3 block holds d13. It follows the same rules as DisplayVideo12.
    ''' </summary>
    Private Sub DisplayVideo16(ByVal sender As Object)
        Dim i, j, perPage As Integer
        Dim tileLeft, tileTop, tileHeight, tileWidth, frameRate As Integer

        If (nowCh > 0) Then

            perPage = 16
            For i = 0 To totalCh - 1
                pp(i).Visible = False
            Next
            For i = 0 To totalCh - 1
                dd(i).ShowRate = 1
                dd(i).Visible = False
            Next
            If oldSplit = 12 Or oldSplit = 16 Then
                d13.Visible = False
            End If

            colCh = 5
            colPage = Page
            ' Frame rates are lower than in the 12-tile view: 2 when no channel falls on the page,
            ' 8 otherwise.
            frameRate = 2
            '           顯示第一排子視窗 no.1 2 3 4 5 6 7
            For j = 0 To perPage - 1 '   顯示子視窗數目
                ' Page 2 maps j 0 to 15 onto channels 16 to 31.
                i = (Page - 1) * perPage + j
                If (i < nowCh) Then
                    frameRate = 8
                    tileLeft = j Mod colCh * (sender.Width \ colCh) + 1
                    tileTop = j \ colCh * (sender.Height \ colCh) + 1
                    ' Cell size is a fifth of the panel minus one, rounded down to even. For
                    ' example, 800 x 600 gives tileWidth 158 and tileHeight 118, so cells step by 159 and
                    ' 119.
                    tileWidth = sender.Width \ colCh - 1
                    tileHeight = sender.Height \ colCh - 1
                    If tileWidth Mod 2 = 1 Then
                        tileWidth = tileWidth - 1
                    End If
                    If tileHeight Mod 2 = 1 Then
                        tileHeight = tileHeight - 1
                    End If
                    ' Border order runs along the top row, then down the left and right columns in
                    ' pairs, then along the bottom row. With the 800 x 600 example, cell 4 starts
                    ' at x 637 and cell 15 at (637, 477).
                    Select Case j
                        Case 0
                            tileLeft = 1
                            tileTop = 1
                        Case 1
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1
                        Case 2
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1
                        Case 3
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1
                        Case 4
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1
                        Case 5
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 6
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 7
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 8
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 9
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 10
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 11
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 12
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 13
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 14
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 15
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 4
                    End Select
                    dd(i).SetVideo2( _
                    dev_dm(i), _
                    dev_ip(i), _
                    dev_port(i), _
                    dev_uid(i), _
                    dev_pwd(i), _
                    tileLeft, _
                    tileTop, _
                    tileWidth, _
                    tileHeight, _
                    frameRate, dev_format(i))

                    dd(i).Visible = True
                    pp(i).Load(imgPath & "ball_c.png")
                    pp(i).Visible = True
                    pp(i).SizeMode = PictureBoxSizeMode.AutoSize
                    ' As in the 12-tile view, the badge is right-aligned in the tile's top edge
                    ' using the width AutoSize just produced.
                    pp(i).Left = tileLeft + tileWidth - pp(i).Width
                    pp(i).Top = tileTop
                    pp(i).Tag = i
                    ToolTip1.SetToolTip(pp(i), GL("camera_name", "Camera Name") & ": " & dev_title(i) & vbCrLf & _
                    "IP: " & dev_ip(i) & vbCrLf & _
                    "Port: " & dev_port(i))
                    pp(i).BringToFront()

                End If
            Next
            ' i ends as (Page - 1) * 16 + 15 and is clamped to nowCh - 1. With nowCh 16 on page 1,
            ' d13 plays channel 15; with nowCh 10 it plays channel 9.
            If (i >= nowCh) Then
                i = nowCh - 1
            End If
            ' The big tile starts at cell (1, 1) and spans three cells. With tileWidth 158 and tileHeight
            ' 118, it sits at (160, 120) with size 476 x 356.
            tileLeft = 1 + (tileWidth + 1) * 1
            tileTop = 1 + (tileHeight + 1) * 1
            tileWidth = (tileWidth + 1) * 3 - 1
            tileHeight = (tileHeight + 1) * 3 - 1
            If tileWidth Mod 2 = 1 Then
                tileWidth = tileWidth - 1
            End If
            If tileHeight Mod 2 = 1 Then
                tileHeight = tileHeight - 1
            End If
            ' The stop, configure and play order matches DisplayVideo12, because the same d13
            ' instance is reused.
            d13.StopVideo()
            d13.SetVideo( _
            dev_dm(i), _
            dev_ip(i), _
            dev_port(i), _
            dev_uid(i), _
            dev_pwd(i), _
            dev_txt1(i), _
            frameRate)
            d13.PlayVideo( _
            tileLeft, _
            tileTop, _
            tileWidth, _
            tileHeight, dev_format(i))
            d13.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active, which includes a modal menu dialog closing, so the
    ''' recording label is refreshed from nvrver. Any value other than "1" or "2" clears the label.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Select Case (Module1.nvrver)
            Case "1"
                labRecSt.Text = GL("menu_rec_all_1", "ALL REC")
            Case "2"
                labRecSt.Text = GL("menu_rec_stop_1", "STOP REC")
            Case Else
                labRecSt.Text = ""
        End Select

    End Sub


    ''' <summary>
    ''' Brings frmLogin back whenever this form closes, whatever the close reason; the close itself
    ''' is not cancelled.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmLogin.Show()
    End Sub

    ''' <summary>
    ''' Escape only acts while Panel1 sits at Left 0. It then moves the panel to the fixed rectangle
    ''' of the current skin, offset by dtw and dth, and ChangeViewSize lays the tiles out again.
    ''' With resolution1, the panel becomes 800 x 600 at (dtw + 14, dth + 42). For an unknown
    ''' resolution the panel keeps its place, but ChangeViewSize still runs.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            If Panel1.Left = 0 Then
                Select Case (Module1.resolution)
                    Case "resolution0"
                        Panel1.Left = dtw + 9
                        Panel1.Top = dth + 31
                        Panel1.Width = 625
                        Panel1.Height = 468
                    Case "resolution1"
                        Panel1.Left = dtw + 14
                        Panel1.Top = dth + 42
                        Panel1.Width = 800
                        Panel1.Height = 600
                    Case "resolution2"
                        Panel1.Left = dtw + 136
                        Panel1.Top = dth + 48
                        Panel1.Width = 939
                        Panel1.Height = 704
                End Select
                ChangeViewSize()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the primary screen on every layout pass, not only at startup. If either side is too
    ''' small, for example 1280 x 720, it shows the message and End stops the program at once, so
    ''' frmMain_FormClosing does not run.
    ''' </summary>
    Private Sub frmMain_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        sw = Screen.PrimaryScreen.Bounds.Width
        sh = Screen.PrimaryScreen.Bounds.Height
        If ((sh < 768) Or (sw < 1024)) Then
            MsgBox(GL("menu_prompt2", "The best resolution is 1024 x 768, system will close now."))
            End
        End If
    End Sub

    ''' <summary>
    ''' Builds the view in a fixed order: menus and skin, server process, event list, then pp, dd
    ''' and d13, camera data, stream start and finally the login layout. DisplayVideo12 and
    ''' DisplayVideo16 index pp(i), dd(i) and d13, so the creation loops must run before the layout
    ''' calls at the end.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Me.Text = GL("system_name", "UltraView Pro")
        Label154.Size = New Size(210, 29)

        WaitSec4 = 0
        bAutoSwitch = False

        ' Close and Logout stay disabled while loading runs and are enabled again at the end of
        ' this method.
        CloseToolStripMenuItem.Enabled = False
        LogoutToolStripMenuItem.Enabled = False

        ' Login group 0 loses the recording, schedule, event, setting, account and backup items as
        ' well as two context menus.
        If LoginGroup = 0 Then
            StartStopAllRecordToolStripMenuItem.Enabled = False
            StartEventHandleToolStripMenuItem.Enabled = False
            StartScheduleToolStripMenuItem.Enabled = False
            ToolStripMenuItem1.Enabled = False
            ScheduleConfigureToolStripMenuItem.Enabled = False
            ScheduleSettingToolStripMenuItem.Enabled = False
            EventHandleToolStripMenuItem.Enabled = False

            AddressBookToolStripMenuItem.Enabled = False
            AlarmToolStripMenuItem.Enabled = False
            DeviceSettingToolStripMenuItem.Enabled = False
            RecordSettingToolStripMenuItem.Enabled = False
            AccountToolStripMenuItem.Enabled = False
            BackupToolStripMenuItem.Enabled = False

            ContextMenuStrip8.Enabled = False
            ContextMenuStrip1.Enabled = False
        End If

        '-------------------loadskin--------------------------

        Select Case (resolution)
            ' Only resolution0 also resets the status labels' fonts and positions; the other skins
            ' leave them unchanged here.
            Case "resolution0"
                LoadSkin0()
                DateLabel.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                DateLabel.Location = New System.Drawing.Point(10, 10)
                TimeLabel.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                TimeLabel.Location = New System.Drawing.Point(10, 25)
                LabSwitch.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                LabSwitch.Location = New System.Drawing.Point(10, 40)
                labRecSt.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                labRecSt.Location = New System.Drawing.Point(10, 55)
                labDisk.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                labDisk.Location = New System.Drawing.Point(10, 70)
            Case "resolution1"
                LoadSkin1()
            Case "resolution2"
                LoadSkin2()
        End Select
        '-------------------loadskin--------------------------
        APRun = True

        LoadToolTip()
        GetMapData()
        LoadRecordPath()

        Getdiskinfo()

        LabSwitch.Text = ""
        listenState = "off"
        talkState = "off"

        ' Process.Start can return before the server process is listed under its name, so a server
        ' started here counts as running.
        Dim started As Process = Nothing
        If FindProc("nvr stream server pro") = False Then
            started = Process.Start(Application.StartupPath & "\NVR Stream Server Pro.exe")
        End If
        ' Tag records the server state behind the menu caption. It is "Stop" with a Start caption
        ' when no server is running, and "Start" with a Stop caption otherwise. Both branches
        ' enable the same three recording items.
        If FindProc("nvr stream server pro") = False And started Is Nothing Then
            StartStopAllRecordToolStripMenuItem.Tag = "Stop"
            StartStopAllRecordToolStripMenuItem.Text = GL("menu_start_nvr", "Start NVR Server")
            RestoreRecordingTypeToolStripMenuItem.Enabled = True
            AllContinuousRecordingToolStripMenuItem.Enabled = True
            StopAllRecordingToolStripMenuItem.Enabled = True
        Else
            StartStopAllRecordToolStripMenuItem.Tag = "Start"
            StartStopAllRecordToolStripMenuItem.Text = GL("menu_stop_nvr", "Stop NVR Server")
            RestoreRecordingTypeToolStripMenuItem.Enabled = True
            AllContinuousRecordingToolStripMenuItem.Enabled = True
            StopAllRecordingToolStripMenuItem.Enabled = True
        End If

        ' The recording label starts empty; frmMain_Activated fills it from nvrver once the form
        ' is active.
        labRecSt.Text = ""
        PB_Redball.Load(imgPath & "icon_staus_1.jpg")

        InitEventList()

        ' old_event is reset from index 1 to TotalRecChannel; index 0 is not touched here.
        For i = 1 To TotalRecChannel
            old_event(i) = 0
        Next

        ' Each badge is added to Panel1 hidden and wired to ProcessClick; the layouts show it
        ' later and set its Tag to the channel index.
        For i = 0 To totalCh - 1
            pp(i) = New PictureBox()
            Panel1.Controls.Add(pp(i))
            AddHandler pp(i).MouseClick, AddressOf ProcessClick
            pp(i).Visible = False
        Next

        ' Every tile and d13 are created on Panel1 with the argument "2". d13 stays hidden until a
        ' 12 or 16 layout shows it.
        For i = 0 To totalCh - 1
            dd(i) = New Video("2", Panel1)
        Next

        d13 = New Video("2", Panel1)
        d13.Visible = False

        LoadCameraInfo()
        ' Only channels below nowCh are started, each with its own connection data followed by the
        ' same fixed arguments.
        For i = 0 To nowCh - 1
            dd(i).PlayVideo1( _
            dev_dm(i), _
            dev_ip(i), _
            dev_port(i), _
            dev_uid(i), _
            dev_pwd(i), _
            dev_ch(i), 1, 0, 0, 320, 240, dev_format(i))

        Next

        ' nowSplit is set before the handler runs, so the handler sees the login choice. Values
        ' without a case, such as 9, fall back to the same handler as 1, and a LoginSplit of 0 or
        ' less applies no layout here.
        If LoginSplit > 0 Then
            nowSplit = LoginSplit
            Select Case nowSplit
                Case 1
                    PictureBox4_Click(sender, e)
                Case 2
                    PictureBox5_Click(sender, e)
                Case 3
                    PictureBox6_Click(sender, e)
                Case 4
                    X4ToolStripMenuItem_Click(sender, e)
                Case 5
                    X5ToolStripMenuItem_Click(sender, e)
                Case 6
                    X6ToolStripMenuItem_Click(sender, e)
                Case 7
                    X7ToolStripMenuItem_Click(sender, e)
                Case 8
                    X8ToolStripMenuItem_Click(sender, e)
                Case 12
                    PictureBox9_Click(sender, e)
                Case 16
                    PictureBox10_Click(sender, e)
                Case Else
                    PictureBox4_Click(sender, e)
            End Select
        End If

        CloseToolStripMenuItem.Enabled = True
        LogoutToolStripMenuItem.Enabled = True

        ' Switch_flag starts at 0 on every load of this form.
        Switch_flag = 0

        If syslang = 4 Then 'thai
            LabSwitch.Left = -2
        Else
            LabSwitch.Left = 13
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the date and time labels on each tick, with the time in 24-hour form, for example
    ''' 14:05:09.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DateLabel.Text = Date.Now.ToShortDateString '得到現在日期
        TimeLabel.Text = Format(Date.Now, "HH:mm:ss")

        ' With one page or none there is nothing to switch, so the switch label and SwitchTm are
        ' cleared and auto-switch is turned off. The button image is reloaded only when the flag
        ' was set, not on every tick.
        If totalPage <= 1 Then
            LabSwitch.Text = ""
            SwitchTm = 0

            If bAutoSwitch = True Then
                PictureBox8.Load(imgPath & "M_ButtonO_r1_c23.jpg")
                bAutoSwitch = False
            End If

        End If
        ' Disk info refreshes on any tick that lands in second 0, so how often it runs depends on
        ' the timer's interval.
        If Now.Second = 0 Then
            Getdiskinfo()
        End If
    End Sub


    ''' <summary>
    ''' The four side panels act as an accordion with 26 as the collapsed height. Button1 collapses
    ''' the other three and expands Panel8 to 120 unless it already has that height.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel9.Height = 26
        Panel10.Height = 26
        Panel11.Height = 26
        If Panel8.Height = 120 Then
            Return
        End If
        Panel8.Height = 120
    End Sub

    ''' <summary>
    ''' Group data is reloaded only when Panel9 actually opens, not when it is already 120 high.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel8.Height = 26
        Panel10.Height = 26
        Panel11.Height = 26
        If Panel9.Height = 120 Then
            Return
        End If

        GetGroupData()

        Panel9.Height = 120
    End Sub

    ''' <summary>
    ''' Only Panel11 is collapsed here, so Panel8 and Panel9 keep their height. Panel10 opens to
    ''' 172, taller than the 120 used for Panel8 and Panel9, after GetMapData runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel11.Height = 26
        If Panel10.Height = 120 Then
            Return
        End If

        GetMapData()

        Panel10.Height = 172
    End Sub

    ''' <summary>
    ''' Collapses only Panel10 before opening Panel11 to 172; Panel8 and Panel9 are left as they
    ''' are.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel10.Height = 26
        If Panel11.Height = 120 Then
            Return
        End If
        Panel11.Height = 172
    End Sub

    ''' <summary>
    ''' Opened modally with this form as owner; nothing here reads a result from the dialog.
    ''' </summary>
    Private Sub ReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportToolStripMenuItem.Click
        Dim fr As New frmReport
        fr.Owner = Me
        fr.ShowDialog()
        fr.Close()

    End Sub

    ''' <summary>
    ''' Timer4 is paused while the modal dialog is open. Afterwards it runs again only if LabSwitch
    ''' shows text, which is how this form tracks that switching is on.
    ''' </summary>
    Private Sub AccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountToolStripMenuItem.Click
        Timer4.Enabled = False

        Dim fr As New frmAccount
        fr.Owner = Me
        fr.ShowDialog()
        fr.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Unlike the account, language and version dialogs, this one leaves Timer4 in whatever state
    ''' it was in.
    ''' </summary>
    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click

        Dim fr As New frmBackup
        fr.Owner = Me
        fr.ShowDialog()
        fr.Close()
    End Sub

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        Timer4.Enabled = False
        Dim fr As New frmLanguage

        fr.Owner = Me
        fr.ShowDialog()
        fr.Close()

        ' After the language dialog closes, tooltips, camera names and map data are reloaded so
        ' that they follow the chosen language.
        LoadToolTip()

        LoadCameraInfo()        'load camera name (language)

        GetMapData()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False

        Else
            Timer4.Enabled = True
            ' The switch label is rewritten only when switching was on, so it stays non-empty as a
            ' flag while its wording changes.
            LabSwitch.Text = GL("menu_prompt3", "Switch On")

        End If

        If syslang = 4 Then 'thai
            LabSwitch.Left = -2
        Else
            LabSwitch.Left = 13
        End If

        ' Unlike frmMain_Activated, an nvrver outside "0", "1" and "2" leaves labRecSt unchanged
        ' here.
        Select Case nvrver
            Case "0"
                labRecSt.Text = ""
            Case "1"
                labRecSt.Text = GL("menu_rec_all_1", "ALL REC")
            Case "2"
                labRecSt.Text = GL("menu_rec_stop_1", "STOP REC")

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same Timer4 pause and restore as the account dialog, keyed on whether LabSwitch
    ''' shows text.
    ''' </summary>
    Private Sub VersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionToolStripMenuItem.Click
        Timer4.Enabled = False

        Dim fr As New frmVersion
        fr.Owner = Me
        fr.ShowDialog()
        fr.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False

        Else
            Timer4.Enabled = True

        End If

    End Sub


    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

End Class
