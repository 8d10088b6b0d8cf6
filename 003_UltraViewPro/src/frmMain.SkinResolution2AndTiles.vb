' Lays out the main window's skin by placing image boxes, panels and buttons at fixed coordinates
' of a 1440 by 900 design centred on the primary screen, loading each image from a skin folder
' named by resolution. The camera handlers share Cameraindex: ProcessClick records which tile was
' clicked and, for layouts up to 4, opens a menu whose items run ShowCamera to replay another
' device in that tile. Each handler turns Timer4 off first and afterwards turns it back on only
' when LabSwitch has text. Waits go through MySleep, which pumps messages until WaitSec passes a
' limit while Timer2 is enabled. SwitchFunction swaps the layout button images to match nowSplit,
' and SetPreset and SetPreset3 send preset requests over HTTP to the device of the current page.
Imports System.Drawing.Imaging
Imports WMPLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes the form to the whole primary screen, then puts each control at a design coordinate
    ''' plus the offsets dtw and dth so the 1440 by 900 artwork sits centred; imgPath and the
    ''' offsets must be set before any control below is placed or loaded.
    ''' </summary>
    Private Sub LoadSkin2()
        ' Any exception, such as a missing image file, ends the layout at that step and its message
        ' is shown. Controls after it keep their designer position and image.
        Try
            BackColor = Color.Black
            '取得主螢幕解析度
            sw = Screen.PrimaryScreen.Bounds.Width
            sh = Screen.PrimaryScreen.Bounds.Height
            ' The form covers the full primary screen at its origin; sw and sh are reused below
            ' for the centring offsets.
            Width = sw
            Height = sh
            Left = 0
            Top = 0
            ' imgPath is a folder under the startup path named by resolution, and it ends with a
            ' separator so each image name below is appended with & alone.
            imgPath = IO.Path.Combine(Application.StartupPath, "skin", resolution) & IO.Path.DirectorySeparatorChar
            ' The offsets centre the design: on a 1920 by 1080 screen dtw = (1920 - 1440) / 2 =
            ' 240 and dth = (1080 - 900) / 2 = 90; on a screen narrower than the design, such as
            ' 1366, dtw is -37 and the artwork is cut off on both sides.
            dtw = (sw - 1440) / 2
            dth = (sh - 900) / 2
            ' -------------------------- 底圖 ------------------------------
            Backgroup.Left = (sw - 1440) / 2
            Backgroup.Top = (sh - 900) / 2
            Backgroup.Width = 1440
            Backgroup.Height = 900
            ' PictureBox.Load reads the file from disk at this point, so each image must exist in
            ' the resolution folder when the skin is laid out.
            Backgroup.Load(imgPath & "Main.jpg")
            ' -------------------------- 示意圖 ------------------------------
            PictureBox2.Width = 208
            PictureBox2.Height = 89
            PictureBox2.Left = dtw + 1093
            PictureBox2.Top = dth + 32
            PictureBox2.Load(imgPath & "Logo.jpg")
            ' -------------------------- 攝影機底圖 ------------------------------
            Panel1.Left = dtw + 136
            Panel1.Top = dth + 48
            Panel1.Width = 939
            Panel1.Height = 704
            Panel1.BackColor = Color.DimGray
            ' -------------------------- 時間底圖 ------------------------------
            Panel2.Left = dtw + 1135
            Panel2.Top = dth + 157
            Panel2.Width = 120
            Panel2.Height = 124
            Panel2.BackgroundImage = Image.FromFile(imgPath & "time_window.jpg")
            ' -------------------------- 時間底圖 ------------------------------
            Dim nowLeft As Integer = 1114
            Dim nowTop As Integer = 349
            Panel5.Left = dtw + nowLeft + 12
            Panel5.Top = dth + nowTop + 22
            Panel5.Width = 148
            Panel5.Height = 197
            Panel1.BackColor = Color.Black
            ' ---------------------------------------- 各項按鈕 --------------------------------------
            ' ----- 新增攝影機 -----
            PictureBox1.Width = 98
            PictureBox1.Height = 106
            PictureBox1.Left = dtw + 173
            PictureBox1.Top = dth + 766
            PictureBox1.Load(imgPath & "M_ButtonO_r2_c1.jpg")
            ' ----- 設定 -----
            PictureBox16.Width = 64
            PictureBox16.Height = 73
            PictureBox16.Left = dtw + 323
            PictureBox16.Top = dth + 766
            PictureBox16.Load(imgPath & "M_ButtonO_r2_c3.jpg")
            ' ----- 輪巡 -----
            PictureBox17.Width = 64
            PictureBox17.Height = 73
            PictureBox17.Left = dtw + 394
            PictureBox17.Top = dth + 766
            PictureBox17.Load(imgPath & "M_ButtonO_r2_c5.jpg")
            ' ----- 巡點編輯 -----
            PictureBox18.Width = 64
            PictureBox18.Height = 73
            PictureBox18.Left = dtw + 463
            PictureBox18.Top = dth + 766
            PictureBox18.Load(imgPath & "M_ButtonO_r2_c9.jpg")
            ' ----- 事件 -----
            PictureBox19.Width = 64
            PictureBox19.Height = 73
            PictureBox19.Left = dtw + 532
            PictureBox19.Top = dth + 766
            PictureBox19.Load(imgPath & "M_ButtonO_r2_c7.jpg")
            ' ----- 錄像資料 -----
            PictureBox20.Width = 64
            PictureBox20.Height = 73
            PictureBox20.Left = dtw + 602
            PictureBox20.Top = dth + 766
            PictureBox20.Load(imgPath & "M_ButtonO_r2_c11.jpg")
            ' ----- 截圖資料 -----
            PictureBox21.Width = 64
            PictureBox21.Height = 73
            PictureBox21.Left = dtw + 673
            PictureBox21.Top = dth + 766
            PictureBox21.Load(imgPath & "M_ButtonO_r2_c13.jpg")
            ' ----- 離開 -----
            PictureBox22.Width = 64
            PictureBox22.Height = 73
            PictureBox22.Left = dtw + 742
            PictureBox22.Top = dth + 766
            PictureBox22.Load(imgPath & "M_ButtonO_r2_c15.jpg")
            ' ----- 網站 -----
            PictureBox3.Width = 42
            PictureBox3.Height = 44
            PictureBox3.Left = dtw + 1267
            PictureBox3.Top = dth + 840
            PictureBox3.Load(imgPath & "N_ButtonO_r9_c11.jpg")
            ' ----- 存檔 -----
            PictureBox4.Width = 41
            PictureBox4.Height = 40
            ' PictureBox4, 5, 6, 9, 10 and 11 form a 3 by 2 grid at design x 838, 884 and 929 and
            ' y 766 and 809; SwitchFunction later swaps their images between the M_Button and
            ' M_ButtonO files by nowSplit.
            PictureBox4.Left = dtw + 838
            PictureBox4.Top = dth + 766
            PictureBox4.Load(imgPath & "M_ButtonO_r1_c17.jpg")
            ' ----- 1畫面 -----
            PictureBox5.Width = 40
            PictureBox5.Height = 40
            PictureBox5.Left = dtw + 884
            PictureBox5.Top = dth + 766
            PictureBox5.Load(imgPath & "M_ButtonO_r1_c19.jpg")
            ' ----- 4畫面 -----
            PictureBox6.Width = 41
            PictureBox6.Height = 40
            PictureBox6.Left = dtw + 929
            PictureBox6.Top = dth + 766
            PictureBox6.Load(imgPath & "M_ButtonO_r1_c21.jpg")
            ' ----- 其他輸入 -----
            PictureBox11.Width = 41
            PictureBox11.Height = 44
            PictureBox11.Left = dtw + 929
            PictureBox11.Top = dth + 809
            PictureBox11.Load(imgPath & "M_ButtonO_r4_c21.jpg")
            ' ----- 9畫面 -----
            PictureBox9.Width = 41
            PictureBox9.Height = 44
            PictureBox9.Left = dtw + 838
            PictureBox9.Top = dth + 809
            PictureBox9.Load(imgPath & "M_ButtonO_r4_c17.jpg")
            ' ----- 16畫面 -----
            PictureBox10.Width = 40
            PictureBox10.Height = 44
            PictureBox10.Left = dtw + 884
            PictureBox10.Top = dth + 809
            PictureBox10.Load(imgPath & "M_ButtonO_r4_c19.jpg")
            ' ----- Auto Tour 顯示模式 -----
            PictureBox8.Width = 41
            PictureBox8.Height = 40
            PictureBox8.Left = dtw + 975
            PictureBox8.Top = dth + 766
            PictureBox8.Load(imgPath & "M_ButtonO_r1_c23.jpg")
            ' bAutoSwitch is cleared each time the skin is laid out, so a reload starts with it
            ' False.
            bAutoSwitch = False
            ' ----- Reset 鍵 -----
            PictureBox13.Width = 41
            PictureBox13.Height = 44
            PictureBox13.Left = dtw + 975
            PictureBox13.Top = dth + 809
            PictureBox13.Load(imgPath & "M_ButtonO_r4_c23.jpg")
            ' -------------------------- 第2組按鈕(PTZ... ) ------------------------------
            ' ----- Mute -----
            PictureBox28.Width = 41
            PictureBox28.Height = 31
            PictureBox28.Left = dtw + 1122
            PictureBox28.Top = dth + 657
            PictureBox28.Load(imgPath & "N_ButtonO_r2_c2.jpg")
            ' ----- Snapshot -----
            PictureBox27.Width = 67
            PictureBox27.Height = 31
            PictureBox27.Left = dtw + 1163
            PictureBox27.Top = dth + 657
            PictureBox27.Load(imgPath & "N_Button_r2_c7.jpg")
            ' ----- Motion -----
            PictureBox25.Width = 45
            PictureBox25.Height = 31
            PictureBox25.Left = dtw + 1230
            PictureBox25.Top = dth + 657
            PictureBox25.Load(imgPath & "N_ButtonO_r2_c9.jpg")
            ' ----- 上下頁紙 -----
            PictureBox14.Width = 17
            PictureBox14.Height = 21
            PictureBox14.Left = dtw + 1146
            PictureBox14.Top = dth + 633
            PictureBox14.Load(imgPath & "2N_Button_r2_c3.jpg")
            PictureBox15.Width = 69
            PictureBox15.Height = 21
            PictureBox15.Left = dtw + 1163
            PictureBox15.Top = dth + 633
            PictureBox15.Load(imgPath & "2N_Button_r2_c9.jpg")
            PictureBox23.Width = 16
            PictureBox23.Height = 21
            PictureBox23.Left = dtw + 1232
            PictureBox23.Top = dth + 633
            PictureBox23.Load(imgPath & "2N_Button_r2_c11.jpg")
            labPage.Left = dtw + 1165
            labPage.Top = dth + 635
            labPage.Width = 63
            labPage.Height = 16
            labPage.BackColor = Color.Black
            ' ----- Snapshot -----
            PictureBox29.Width = 68
            PictureBox29.Height = 17
            PictureBox29.Left = dtw + 1164
            PictureBox29.Top = dth + 774
            PictureBox29.Load(imgPath & "N_ButtonO_r5_c5.jpg")
            ' ----- 播放 -----
            PictureBox32.Width = 16
            ' Three slices at design x 1148, 1164 and 1232 make one block; the middle one starts
            ' at 791 and is 69 tall while the outer two start at 808 and are 52 tall, so all three
            ' end at 860, where PictureBox33 begins.
            PictureBox32.Height = 52
            PictureBox32.Left = dtw + 1148
            PictureBox32.Top = dth + 808
            PictureBox32.Load(imgPath & "N_ButtonO_r6_c5.jpg")
            PictureBox31.Width = 68
            PictureBox31.Height = 69
            PictureBox31.Left = dtw + 1164
            PictureBox31.Top = dth + 791
            PictureBox31.Load(imgPath & "N_ButtonO_r6_c6.jpg")
            PictureBox30.Width = 19
            PictureBox30.Height = 52
            PictureBox30.Left = dtw + 1232
            PictureBox30.Top = dth + 808
            PictureBox30.Load(imgPath & "N_ButtonO_r6_c9.jpg")
            ' ----- Focus -----
            PictureBox33.Width = 68
            PictureBox33.Height = 18
            PictureBox33.Left = dtw + 1164
            PictureBox33.Top = dth + 860
            PictureBox33.Load(imgPath & "N_ButtonO_r7_c5.jpg")
            ' ----- Rewind -----
            PictureBox35.Width = 62
            PictureBox35.Height = 34
            PictureBox35.Left = dtw + 1090
            PictureBox35.Top = dth + 774
            PictureBox35.Load(imgPath & "N_ButtonO_r9_c4.jpg")
            ' ----- FFWD -----
            PictureBox34.Width = 62
            PictureBox34.Height = 34
            PictureBox34.Left = dtw + 1243
            PictureBox34.Top = dth + 774
            PictureBox34.Load(imgPath & "N_ButtonO_r9_c8.jpg")
            ' -------------------------- 第3組按鈕(攝影機preset... ) ------------------------------
            ' ------------------ 14 個preset -----------------
            PictureBox36.Width = 96
            PictureBox36.Height = 22
            PictureBox36.Left = dtw + 1102
            PictureBox36.Top = dth + 690
            PictureBox36.Load(imgPath & "N_ButtonO_r8_c1.jpg")
            PictureBox37.Width = 99
            PictureBox37.Height = 22
            PictureBox37.Left = dtw + 1198
            PictureBox37.Top = dth + 690
            PictureBox37.Load(imgPath & "N_ButtonO_r8_c2.jpg")
            PictureBox38.Width = 96
            PictureBox38.Height = 22
            PictureBox38.Left = dtw + 1102
            PictureBox38.Top = dth + 712
            PictureBox38.Load(imgPath & "N_ButtonO_r8_c3.jpg")
            PictureBox39.Width = 99
            PictureBox39.Height = 22
            PictureBox39.Left = dtw + 1198
            PictureBox39.Top = dth + 712
            PictureBox39.Load(imgPath & "N_ButtonO_r8_c4.jpg")
            PictureBox40.Width = 22
            PictureBox40.Height = 10
            PictureBox40.Left = dtw + 1190
            PictureBox40.Top = dth + 739
            PictureBox40.Load(imgPath & "N_ButtonO_r8_c5.jpg")
            PictureBox41.Width = 31
            PictureBox41.Height = 10
            PictureBox41.Left = dtw + 1224
            PictureBox41.Top = dth + 739
            PictureBox41.Load(imgPath & "N_ButtonO_r8_c6.jpg")
            PictureBox42.Width = 22
            PictureBox42.Height = 9
            PictureBox42.Left = dtw + 1190
            PictureBox42.Top = dth + 757
            PictureBox42.Load(imgPath & "N_ButtonO_r8_c7.jpg")
            PictureBox43.Width = 31
            PictureBox43.Height = 9
            PictureBox43.Left = dtw + 1224
            PictureBox43.Top = dth + 757
            PictureBox43.Load(imgPath & "N_ButtonO_r8_c8.jpg")
            ' ------------------ - + 按鈕 -----------------
            PictureBox44.Width = 27
            PictureBox44.Height = 18
            PictureBox44.Left = dtw + 1131
            PictureBox44.Top = dth + 734
            PictureBox44.Load(imgPath & "N_ButtonO_r8_c9.jpg")
            PictureBox45.Width = 43
            PictureBox45.Height = 20
            PictureBox45.Left = dtw + 1131
            PictureBox45.Top = dth + 752
            PictureBox45.Load(imgPath & "N_ButtonO_r8_c10.jpg")
            ' -------------------------- 第4組按鈕(PTZ) ------------------------------
            ' ------------------ 上開鍵 -----------------
            PictureBox26.Width = 42
            PictureBox26.Height = 36
            PictureBox26.Left = dtw + 1083
            PictureBox26.Top = dth + 621
            PictureBox26.Load(imgPath & "N_ButtonO_r1_c1.jpg")
            ' ------------------ 方向鍵 -----------------
            PictureBox7.Width = 33
            PictureBox7.Height = 31
            PictureBox7.Left = dtw + 1083
            PictureBox7.Top = dth + 657
            PictureBox7.Load(imgPath & "2N_Button_r1_c1.jpg")
            ' ------------------ 音量鍵 -----------------
            PictureBox24.Width = 37
            PictureBox24.Height = 30
            PictureBox24.Left = dtw + 1267
            PictureBox24.Top = dth + 621
            PictureBox24.Load(imgPath & "N_ButtonO_r1_c11.jpg")
            PictureBox12.Width = 22
            PictureBox12.Height = 26
            PictureBox12.Left = dtw + 1284
            PictureBox12.Top = dth + 657
            PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
            ' -------------------------- 4 個功能按鈕 ------------------------------
            Button1.BackgroundImage = Image.FromFile(imgPath & "Button.jpg")
            Button2.BackgroundImage = Image.FromFile(imgPath & "Button.jpg")
            Button3.BackgroundImage = Image.FromFile(imgPath & "Button.jpg")
            Button4.BackgroundImage = Image.FromFile(imgPath & "Button.jpg")
            ' All 32 boxes Cam1 to Cam32 get the same Camera.jpg, so a missing file stops the
            ' layout at Cam1 and none of them is loaded.
            Cam1.Load(imgPath & "Camera.jpg") : Cam2.Load(imgPath & "Camera.jpg") : Cam3.Load(imgPath & "Camera.jpg") : Cam4.Load(imgPath & "Camera.jpg")
            Cam5.Load(imgPath & "Camera.jpg") : Cam6.Load(imgPath & "Camera.jpg") : Cam7.Load(imgPath & "Camera.jpg") : Cam8.Load(imgPath & "Camera.jpg")
            Cam9.Load(imgPath & "Camera.jpg") : Cam10.Load(imgPath & "Camera.jpg") : Cam11.Load(imgPath & "Camera.jpg") : Cam12.Load(imgPath & "Camera.jpg")
            Cam13.Load(imgPath & "Camera.jpg") : Cam14.Load(imgPath & "Camera.jpg") : Cam15.Load(imgPath & "Camera.jpg") : Cam16.Load(imgPath & "Camera.jpg")
            Cam17.Load(imgPath & "Camera.jpg") : Cam18.Load(imgPath & "Camera.jpg") : Cam19.Load(imgPath & "Camera.jpg") : Cam20.Load(imgPath & "Camera.jpg")
            Cam21.Load(imgPath & "Camera.jpg") : Cam22.Load(imgPath & "Camera.jpg") : Cam23.Load(imgPath & "Camera.jpg") : Cam24.Load(imgPath & "Camera.jpg")
            Cam25.Load(imgPath & "Camera.jpg") : Cam26.Load(imgPath & "Camera.jpg") : Cam27.Load(imgPath & "Camera.jpg") : Cam28.Load(imgPath & "Camera.jpg")
            Cam29.Load(imgPath & "Camera.jpg") : Cam30.Load(imgPath & "Camera.jpg") : Cam31.Load(imgPath & "Camera.jpg") : Cam32.Load(imgPath & "Camera.jpg")
        Catch ex As Exception
            ' Only the message is shown and nothing is rethrown, so the caller continues with a
            ' partly laid-out form.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Waits without freezing the window: WaitSec is reset, Timer2 is enabled and the loop pumps
    ''' messages with Application.DoEvents until WaitSec exceeds n, so MySleep(2) returns once
    ''' WaitSec reaches 3. The loop never changes WaitSec itself, so it ends only when other code
    ''' raises it while Timer2 is on; meanwhile clicks and other events run, including handlers that
    ''' call MySleep again.
    ''' </summary>
    Private Sub MySleep(ByVal n As Integer)
        WaitSec = 0
        Timer2.Enabled = True
        Do While WaitSec <= n
            Application.DoEvents()
        Loop
        ' Timer2 is enabled just for the length of each wait.
        Timer2.Enabled = False
    End Sub
    ''' <summary>
    ''' Menu handler that replaces the stream in the tile picked by the last ProcessClick: the menu
    ''' item's Tag gives device index n, the rectangle of dd(Cameraindex) is read, its video is
    ''' stopped and device n is played in that same rectangle inside Panel1. Nothing happens while
    ''' Switch_flag is non-zero.
    ''' </summary>
    Private Sub ShowCamera(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Switch_flag = 0 Then
                Timer4.Enabled = False
                Dim frameRate As Integer, n As Integer
                n = CType(sender, ToolStripMenuItem).Tag
                '--------------------------------
                CameraX = dd(Cameraindex).X
                CameraY = dd(Cameraindex).Y
                CameraWidth = dd(Cameraindex).Width
                CameraHeight = dd(Cameraindex).Height
                dd(Cameraindex).StopVideo()
                dd(Cameraindex).Visible = False
                ' The frame rate depends on the current layout. Only nowSplit 1 to 8 is mapped,
                ' so any other value, such as 12 or 16, passes 0.
                Select Case nowSplit
                    ' For example nowSplit 4 passes 3 to PlayVideo2 and nowSplit 2 passes 15.
                    Case 1
                        frameRate = 30
                    Case 2
                        frameRate = 15
                    Case 3
                        frameRate = 6
                    Case 4
                        frameRate = 3
                    Case 5
                        frameRate = 2
                    Case 6
                        frameRate = 1
                    Case 7
                        frameRate = 1
                    Case 8
                        frameRate = 1
                End Select
                ' Connection values come from the parallel dev_ arrays at index n while the
                ' display slot stays Cameraindex, so a tile can show a device other than the one
                ' at its own index.
                dd(Cameraindex).PlayVideo2(CameraX, CameraY, CameraWidth, CameraHeight, dev_dm(n), dev_ip(n), dev_port(n), dev_uid(n), dev_pwd(n), dev_txt1(n), Panel1, frameRate, dev_format(n))
                ' The tooltip on pp(Cameraindex) is rewritten with the name, IP and port of device
                ' n so it describes the new stream.
                ToolTip1.SetToolTip(pp(Cameraindex), GL("camera_name", "Camera Name") & ": " & dev_title(n) & vbCrLf & "IP: " & dev_ip(n) & vbCrLf & "Port: " & dev_port(n))
                dd(Cameraindex).Visible = True
                ' Waits about six Timer2 periods so the new stream can start before an auto tour
                ' may resume.
                MySleep(5)
                ' When LabSwitch is empty Timer4 stays off, since it was turned off on entry.
                If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
            End If
        Catch ex As Exception
            ' A failure skips the remaining steps, so a tile whose video was already stopped may
            ' stay hidden; only the Timer4 state is restored.
            If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Mouse handler for the camera tiles: it stores the clicked box's Tag in Cameraindex, which
    ''' ShowCamera later reads when an item of ContextMenuStrip10 is chosen. It does nothing while
    ''' Switch_flag is non-zero.
    ''' </summary>
    Private Sub ProcessClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If Switch_flag = 0 Then
                Timer4.Enabled = False
                ' The Tag is converted implicitly to an index; a non-numeric Tag throws and ends
                ' in the Catch below.
                Cameraindex = CType(sender, PictureBox).Tag
                CameraX = dd(Cameraindex).X
                CameraY = dd(Cameraindex).Y
                CameraWidth = dd(Cameraindex).Width
                CameraHeight = dd(Cameraindex).Height
                ' In the 12 and 16 layouts the clicked camera is also replayed in d13 at frame
                ' rate 7. Meanwhile iconc_Click is -1 and is set back to 0 afterwards.
                If nowSplit = 16 Or nowSplit = 12 Then
                    iconc_Click = -1
                    ' Here the rectangle read above is replaced by d13's own, so only d13 is
                    ' restarted and dd(Cameraindex) keeps playing.
                    CameraX = d13.X
                    CameraY = d13.Y
                    CameraWidth = d13.Width
                    CameraHeight = d13.Height
                    d13.Visible = False
                    d13.StopVideo()
                    ' The tile's index also selects the device, because the dev_ arrays are read
                    ' at Cameraindex.
                    d13.PlayVideo2(CameraX, CameraY, CameraWidth, CameraHeight, dev_dm(Cameraindex), dev_ip(Cameraindex), dev_port(Cameraindex), dev_uid(Cameraindex), dev_pwd(Cameraindex), dev_txt1(Cameraindex), Panel1, 7, dev_format(Cameraindex))
                    d13.Visible = True
                    iconc_Click = 0
                End If
                If nowSplit <= 4 Then
                    ' The x offset puts the menu's right edge at the tile's horizontal centre: a
                    ' 150-wide menu over a 200-wide tile gives 0 - 150 + 100 = -50, relative to
                    ' the clicked box.
                    ContextMenuStrip10.Show(CType(sender, PictureBox), 0 - ContextMenuStrip10.Width + pp(Cameraindex).Width / 2, 0)
                    ' Snapshot is offered only while dd(Cameraindex) is visible, which ShowCamera
                    ' sets after it starts a stream.
                    If dd(Cameraindex).Visible Then
                        SnapshotToolStripMenuItem.Enabled = True
                    Else
                        SnapshotToolStripMenuItem.Enabled = False
                    End If
                End If
                MySleep(2)
                If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
            End If
        Catch ex As Exception
            ' iconc_Click is cleared here too, so an exception during the d13 restart does not
            ' leave it at -1.
            iconc_Click = 0
            If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Syncs button images with the layout state: when oldSplit is 1, an active listen or talk on
    ''' dd(Page - 1) is stopped and its two buttons get back their idle images; then each layout
    ''' button gets its M_Button image when nowSplit matches it and M_ButtonO otherwise. Any
    ''' exception, such as a missing image, is ignored and ends the sequence at that step.
    ''' </summary>
    Private Sub SwitchFunction()
        Try
            ' listenState and talkState are the strings "on" and "off", and Page is 1-based, so
            ' dd(Page - 1) is the device of the current page.
            If listenState = "on" And oldSplit = 1 Then
                listenState = "off"
                dd(Page - 1).StopAudio()
                PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
                PictureBox24.Load(imgPath & "N_ButtonO_r1_c11.jpg")
            End If
            If talkState = "on" And oldSplit = 1 Then
                talkState = "off"
                dd(Page - 1).TalkOff()
                PictureBox7.Load(imgPath & "2N_Button_r1_c1.jpg")
                PictureBox26.Load(imgPath & "N_ButtonO_r1_c1.jpg")
            End If
            ' nowSplit lights at most one button: 1 gives PictureBox4, 2 PictureBox5, 3
            ' PictureBox6, any of 4 to 8 PictureBox11, 12 PictureBox9 and 16 PictureBox10; a value
            ' such as 9 leaves all six on their M_ButtonO images.
            If nowSplit = 1 Then PictureBox4.Load(imgPath & "M_Button_r1_c17.jpg") Else PictureBox4.Load(imgPath & "M_ButtonO_r1_c17.jpg")
            If nowSplit = 2 Then PictureBox5.Load(imgPath & "M_Button_r1_c19.jpg") Else PictureBox5.Load(imgPath & "M_ButtonO_r1_c19.jpg")
            If nowSplit = 3 Then PictureBox6.Load(imgPath & "M_Button_r1_c21.jpg") Else PictureBox6.Load(imgPath & "M_ButtonO_r1_c21.jpg")
            If nowSplit = 12 Then PictureBox9.Load(imgPath & "M_Button_r4_c17.jpg") Else PictureBox9.Load(imgPath & "M_ButtonO_r4_c17.jpg")
            If nowSplit = 16 Then PictureBox10.Load(imgPath & "M_Button_r4_c19.jpg") Else PictureBox10.Load(imgPath & "M_ButtonO_r4_c19.jpg")
            If nowSplit >= 4 And nowSplit <= 8 Then PictureBox11.Load(imgPath & "M_Button_r4_c21.jpg") Else PictureBox11.Load(imgPath & "M_ButtonO_r4_c21.jpg")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores preset pos on the current page's device through its CGI: device values are copied
    ''' from the dev_ arrays at Page - 1 into the shared CameraIP, CameraPort, CameraAct and
    ''' CameraPwd fields, which keep these values after the method returns.
    ''' </summary>
    Private Sub SetPreset(ByVal pos As String)
        Dim url As String
        Dim cgiResponse As String
        ' There is no Try here, so an exception, such as CInt on a non-numeric pos, leaves the
        ' method before its last line with Timer4 still off.
        Timer4.Enabled = False
        CameraIP = dev_ip(Page - 1)
        CameraPort = dev_port(Page - 1)
        CameraAct = dev_uid(Page - 1)
        CameraPwd = dev_pwd(Page - 1)
        ' The RS485 and PT checks are independent; a device reporting "1" for both receives both
        ' requests.
        If dd(Page - 1).CGI_ParamGet("Hardware", "RS485") = "1" Then
            ' RS485 requests number presets from 1, so pos "3" is sent as Cmd=4 or as position=4
            ' with name p4, whereas the PT request below sends pos unchanged as position=3 with
            ' name p3.
            If dd(Page - 1).CGI_ParamGet("System.Info", "PlatformType") = "2" Then
                url = "http://" + CameraIP + ":" + CameraPort + "/cgi/admin/rs485ctl.cgi?action=addpreset&Cmd=" + CStr(CInt(pos) + 1)
            Else
                ' The path follows the account: a user name equal to admin, ignoring case, uses
                ' /admin/, and any other uses /users/.
                If CameraAct.ToLower = "admin" Then
                    url = "http://" + CameraIP + ":" + CameraPort + "/admin/rs485ctrl.cgi?position=" + CStr(CInt(pos) + 1) + "&positionname=p" + CStr(CInt(pos) + 1)
                Else
                    url = "http://" + CameraIP + ":" + CameraPort + "/users/rs485ctrl.cgi?position=" + CStr(CInt(pos) + 1) + "&positionname=p" + CStr(CInt(pos) + 1)
                End If
            End If
            ' Credentials are passed to GetWebPage beside the URL rather than inside it.
            cgiResponse = Common.GetWebPage(url, CameraAct, CameraPwd, "")
        End If
        If dd(Page - 1).CGI_ParamGet("Hardware", "PT") = "1" Then
            If CameraAct.ToLower = "admin" Then
                url = "http://" + CameraIP + ":" + CameraPort + "/admin/ptctl.cgi?position=" + pos + "&positionname=p" + pos
            Else
                url = "http://" + CameraIP + ":" + CameraPort + "/users/ptctl.cgi?position=" + pos + "&positionname=p" + pos
            End If
            cgiResponse = Common.GetWebPage(url, CameraAct, CameraPwd, "")
        End If
        If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
    End Sub
    ''' <summary>
    ''' Preset variant for devices using pantiltcontrol.cgi: it hands the URL, a form string built
    ''' from pos with no offset, and the page device's credentials to Common.PerformPost, so pos "3"
    ''' sends SetPosition=3&amp;SetName=p3. It copies the device into the same shared fields as
    ''' SetPreset.
    ''' </summary>
    Private Sub SetPreset3(ByVal pos As String)
        Dim url, data, response As String
        Timer4.Enabled = False
        CameraIP = dev_ip(Page - 1)
        CameraPort = dev_port(Page - 1)
        CameraAct = dev_uid(Page - 1)
        CameraPwd = dev_pwd(Page - 1)
        url = "http://" + CameraIP + ":" + CameraPort + "/pantiltcontrol.cgi"
        ' pos is concatenated as given, without encoding, into both the position and the name.
        data = "SetPosition=" + pos + "&SetName=p" + pos
        response = Common.PerformPost(url, data, CameraAct, CameraPwd)
        If LabSwitch.Text = "" Then Timer4.Enabled = False Else Timer4.Enabled = True
    End Sub
End Class
