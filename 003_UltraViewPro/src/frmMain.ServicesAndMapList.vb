' Menu handlers on the main form that reconfigure scheduled recording, start or stop two external
' helper processes, and show an electronic map panel with camera icons placed on it. The schedule
' handler pauses Timer4 and shows a modal configuration dialog. It then reads the cameras whose
' rec_type is 4 or 5 and sends message 15 to each one through SendMSG, retrying once on failure.
' The two map handlers share the same Panel3 layout presets, chosen by the resolution value and
' offset by dtw and dth, and both hide all 32 Cam controls first. The map-list click then reads
' vEMAPSET rows for the selected map and places, labels and shows the matching Cam controls. When
' the login is not "admin", both database queries keep only cameras linked to LoginUserno in
' usercamera.
#Region "Imports"
Imports System.IO 'File Access
Imports System.IO.Ports 'Serial Ports
Imports System.Threading
Imports System.Net
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports AxUCamManagerLib
#End Region
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "clockstyle"

#End Region

#Region "MenuEvent"
    ''' <summary>
    ''' Timer4 stays off while the dialog is open and while the cameras are messaged. Its final
    ''' state is not restored from its earlier value; it is decided at the end by whether LabSwitch
    ''' has text.
    ''' </summary>
    Private Sub ScheduleConfigureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduleConfigureToolStripMenuItem.Click
        ''VERSION 1.0.5
        '開啟排程設定視窗

        Timer4.Enabled = False
        Dim i As Integer
        '重新設定schedule second
        Dim objfrmSchconfig As New frmSchConfig
        ' Making the main form the owner keeps the modal dialog tied to it. ShowDialog blocks
        ' until the user closes the dialog, so the camera messaging below runs only after
        ' configuration is finished.
        objfrmSchconfig.Owner = Me
        objfrmSchconfig.ShowDialog()
        objfrmSchconfig.Close()
        '重讀

        ''VERSION 1.0.5
        '讀取排程錄影記錄Rec_type=4
        Dim myAccessDB As AccessDB
        Dim myAccessDT As DataTable
        Dim mySQL As String
        Dim mycamno As Integer
        Try
            ' The connection goes to AHERA.mdb in the DBNewPath folder. It is closed at the end of
            ' the Try only when every step before that succeeds.
            myAccessDB = New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
            ' Cameras with rec_type 5 are messaged as well as the rec_type 4 schedule cameras, so
            ' both kinds pick up the new settings.
            mySQL = "select * from camerainfo where (rec_type=4 or rec_type=5)"
            ''VERSION 1.2.5
            If LoginID <> "admin" Then
                ' For users other than admin, the subquery limits the list to cameras assigned to
                ' the current user number. LoginUserno is concatenated into the SQL as text.
                mySQL = mySQL & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
            End If
            ''V1.1.0
            mySQL = mySQL & " order by nvrcam"
            myAccessDT = myAccessDB.GetDataTable(mySQL)

            ' With no matching cameras nothing is sent, but the database is still closed and the
            ' Timer4 decision below still runs.
            If myAccessDT.Rows.Count > 0 Then
                For i = 0 To myAccessDT.Rows.Count - 1
                    ' Any exception in the Try block, such as a null nvrcam failing CInt, ends the
                    ' loop for the remaining cameras. CloseDB is then not reached, and the Catch
                    ' shows the error.
                    mycamno = CInt(myAccessDT.Rows(i)("nvrcam"))
                    ' Message 15 goes to this camera number. On success the handler sleeps briefly
                    ' before the next camera. On failure it sleeps twice as long, retries once,
                    ' and on a second failure shows the busy message before moving on. For
                    ' example, three cameras that all answer first time cost three short sleeps,
                    ' and these sleeps run on the form's thread.
                    If SendMSG(mycamno, 15) Then
                        Sleep(1000)
                    Else
                        Sleep(2000)
                        ''VERSION 1.0.7
                        If Not SendMSG(mycamno, 15) Then
                            ' The busy notice is raised once for each camera that fails both
                            ' attempts, so several busy cameras produce several message boxes in a
                            ' row.
                            MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                        End If
                    End If
                Next
            End If
            myAccessDB.CloseDB()
        Catch ex As Exception
            ' Any database or conversion error is shown as its message only. The handler then
            ' falls through to the Timer4 decision, so the timer state is still set.
            MsgBox(ex.Message)
        End Try
        ''VERSION 1.1.0
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the map panel with no map chosen yet. Timer4 is disabled here and is not turned back
    ''' on anywhere in this handler. GetMapData is called before the panel is laid out and shown.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ''VERSION 1.0.5
        'MAPLIST'
        Timer4.Enabled = False
        '讀取輸入資料
        GetMapData()

        '*******設定 EMAP 外觀****
        '檢查 Enable 狀態
        Select Case resolution
            ' Each resolution preset fixes Panel3's offset from dtw and dth and its size. For
            ' example, with resolution1 and dtw = 100, dth = 50, the panel sits at Left 114, Top
            ' 92 and measures 800 by 600. Any other resolution value leaves the panel where and
            ' how large it already was.
            Case "resolution0"
                Panel3.Left = dtw + 9
                Panel3.Top = dth + 31

                Panel3.Width = 625
                Panel3.Height = 468
            Case "resolution1"
                Panel3.Left = dtw + 14
                Panel3.Top = dth + 42

                Panel3.Width = 800
                Panel3.Height = 600
            Case "resolution2"
                Panel3.Left = dtw + 136
                Panel3.Top = dth + 48
                Panel3.Width = 939
                Panel3.Height = 704
        End Select
        '*****先將所有CAM HIDE******
        Cam1.Visible = False
        Cam2.Visible = False
        Cam3.Visible = False
        Cam4.Visible = False
        Cam5.Visible = False
        Cam6.Visible = False
        Cam7.Visible = False
        Cam8.Visible = False
        Cam9.Visible = False
        Cam10.Visible = False
        Cam11.Visible = False
        Cam12.Visible = False
        Cam13.Visible = False
        Cam14.Visible = False
        Cam15.Visible = False
        Cam16.Visible = False
        Cam17.Visible = False
        Cam18.Visible = False
        Cam19.Visible = False
        Cam20.Visible = False
        Cam21.Visible = False
        Cam22.Visible = False
        Cam23.Visible = False
        Cam24.Visible = False
        Cam25.Visible = False
        Cam26.Visible = False
        Cam27.Visible = False
        Cam28.Visible = False
        Cam29.Visible = False
        Cam30.Visible = False
        Cam31.Visible = False
        Cam32.Visible = False

        '*****
        Panel3.Visible = True
        Panel3.BringToFront()
    End Sub

    ''' <summary>
    ''' The Tag holds the server state the menu currently reflects: "Stop" means stopped and "Start"
    ''' means running. Any other Tag value, such as an unset one, makes the click do nothing.
    ''' </summary>
    Private Sub StartStopAllRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartStopAllRecordToolStripMenuItem.Click
        ''VERSION 1.0.5
        '控制USB server 開始/停止 所有camera錄影
        If StartStopAllRecordToolStripMenuItem.Tag = "Stop" Then
            ' The watchdog executable is launched from the application folder only when no process
            ' named watchdogpro is found, so repeated clicks do not start a second copy.
            If Not FindProc("watchdogpro") Then
                Process.Start(Application.StartupPath & "\WatchDogPro.exe")
            End If
            StartStopAllRecordToolStripMenuItem.Tag = "Start"
            StartStopAllRecordToolStripMenuItem.Text = GL("menu_stop_nvr", "Stop NVR Stream Server")
            ' These three recording menu items are enabled only while the server is marked as
            ' started and are disabled again on stop.
            RestoreRecordingTypeToolStripMenuItem.Enabled = True
            AllContinuousRecordingToolStripMenuItem.Enabled = True
            StopAllRecordingToolStripMenuItem.Enabled = True
        ElseIf StartStopAllRecordToolStripMenuItem.Tag = "Start" Then
            ' The stop path sends message 10 to target 10 and ignores SendMSG's result. After a
            ' short MySleep pause, the menu switches to the stopped state whether or not the
            ' message got through.
            SendMSG(10, 10)

            MySleep(3)
            ' Clearing labRecSt removes the recording status text once the server is marked as
            ' stopped.
            labRecSt.Text = ""
            StartStopAllRecordToolStripMenuItem.Tag = "Stop"
            StartStopAllRecordToolStripMenuItem.Text = GL("menu_start_nvr", "Start NVR Stream Server")
            RestoreRecordingTypeToolStripMenuItem.Enabled = False
            AllContinuousRecordingToolStripMenuItem.Enabled = False
            StopAllRecordingToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the stream-server toggle, this one decides by whether an "event service" process is
    ''' running, not by the Tag. The Tag is only written, to record the new state.
    ''' </summary>
    Private Sub StartEventHandleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartEventHandleToolStripMenuItem.Click
        '啟動/停止 EVENT SERVICE EXE 2008.5
        If Not FindProc("event service") Then
            ' Starting the service launches Event Service.exe from the application folder, then
            ' switches the menu text to the stop wording.
            Process.Start(Application.StartupPath & "\Event Service.exe")

            StartEventHandleToolStripMenuItem.Text = GL("menu_stop_schedule", "Stop Schedule/Event")
            StartEventHandleToolStripMenuItem.Tag = "Start"
        Else
            Dim pro As Process
            ' Stopping kills every running process whose ProcName matches. Because the Like
            ' pattern has no wildcards, it acts as an equality test, so each instance of the
            ' service is ended.
            For Each pro In Process.GetProcesses()
                If ProcName(pro) Like ("event service") Then
                    pro.Kill()
                End If
            Next
            StartEventHandleToolStripMenuItem.Text = GL("menu_start_schedule", "Start Schedule/Event")
            StartEventHandleToolStripMenuItem.Tag = "Stop"
        End If
    End Sub

    ''' <summary>
    ''' The map list columns are read by position: 0 is the map sequence number, 1 the display name,
    ''' and 2 the image file path. EMAPSQNO and EMAPPAth keep the chosen map for other code on the
    ''' form.
    ''' </summary>
    Private Sub MAPList1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MAPList1.MouseClick
        ''VERSION 1.0.5
        '*******選擇 EMAP 外觀****
        '檢查 Enable 狀態
        If MAPList1.Items.Count > 0 Then
            '*****先將所有CAM HIDE******
            Cam1.Visible = False
            Cam2.Visible = False
            Cam3.Visible = False
            Cam4.Visible = False
            Cam5.Visible = False
            Cam6.Visible = False
            Cam7.Visible = False
            Cam8.Visible = False
            Cam9.Visible = False
            Cam10.Visible = False
            Cam11.Visible = False
            Cam12.Visible = False
            Cam13.Visible = False
            Cam14.Visible = False
            Cam15.Visible = False
            Cam16.Visible = False
            Cam17.Visible = False
            Cam18.Visible = False
            Cam19.Visible = False
            Cam20.Visible = False
            Cam21.Visible = False
            Cam22.Visible = False
            Cam23.Visible = False
            Cam24.Visible = False
            Cam25.Visible = False
            Cam26.Visible = False
            Cam27.Visible = False
            Cam28.Visible = False
            Cam29.Visible = False
            Cam30.Visible = False
            Cam31.Visible = False
            Cam32.Visible = False
            '*****
            EMAPSQNO = MAPList1.SelectedItems.Item(0).SubItems.Item(0).Text
            LabEmapname.Text = GL("map_name", "MAP Name") & " : " & MAPList1.SelectedItems.Item(0).SubItems.Item(1).Text
            EMAPPAth = MAPList1.SelectedItems.Item(0).SubItems.Item(2).Text
            ' The previous map's image is released with its file.
            If Panel16.BackgroundImage IsNot Nothing Then Panel16.BackgroundImage.Dispose()
            ' A missing image file leaves the map area blank instead of raising an error, and the
            ' camera icons are still placed.
            If My.Computer.FileSystem.FileExists(EMAPPAth) Then
                Panel16.BackgroundImage = Image.FromFile(EMAPPAth)
            Else
                Panel16.BackgroundImage = Nothing
            End If

            '顯示該EMAP 顯示CAM
            Dim myAccessDB As AccessDB
            Dim myAccessDT As DataTable
            Dim i As Integer
            Dim mysql, tipText As String
            Dim camid As String
            myAccessDB = New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
            ' The view is filtered on the selected map's sequence number, inserted as text, and
            ' the rows are read in ms_sqno order.
            mysql = "select * from vEMAPSET where ms_mp_sqno=" & EMAPSQNO & " "
            If LoginID <> "admin" Then
                mysql = mysql & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
            End If
            mysql = mysql & " order by ms_sqno"
            myAccessDT = myAccessDB.GetDataTable(mysql)
            ' With no rows for this map, every icon stays hidden and only the empty map is shown.
            If myAccessDT.Rows.Count = 0 Then
            Else
                For i = 0 To myAccessDT.Rows.Count - 1 ' '記錄camera 與位置

                    camid = myAccessDT.Rows(i)("ms_camid")
                    ' The tooltip is the two-digit camera number, a colon and the camera name. For
                    ' example, nvrcam 7 named Gate gives "07:Gate".
                    tipText = Format(myAccessDT.Rows(i)("nvrcam"), "00") & ":" & myAccessDT.Rows(i)("cameraName")
                    ' Only camera numbers 1 to 32 have an icon control, and other numbers are
                    ' silently skipped. Each row's ms_direct becomes the icon's Top and
                    ' ms_posindex its Left, in pixels within the icon's parent. If two rows share
                    ' a camera number, the later row's position and tooltip win.
                    Select Case CInt(myAccessDT.Rows(i)("nvrcam"))
                        Case 1
                            Cam1.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam1.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam1, tipText)
                            Cam1.Visible = True
                        Case 2
                            Cam2.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam2.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam2, tipText)
                            Cam2.Visible = True
                        Case 3
                            Cam3.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam3.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam3, tipText)
                            Cam3.Visible = True
                        Case 4
                            Cam4.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam4.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam4, tipText)
                            Cam4.Visible = True

                        Case 5
                            Cam5.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam5.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam5, tipText)
                            Cam5.Visible = True
                        Case 6
                            Cam6.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam6.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam6, tipText)
                            Cam6.Visible = True
                        Case 7
                            Cam7.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam7.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam7, tipText)
                            Cam7.Visible = True
                        Case 8
                            Cam8.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam8.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam8, tipText)
                            Cam8.Visible = True
                        Case 9
                            Cam9.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam9.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam9, tipText)
                            Cam9.Visible = True
                        Case 10
                            Cam10.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam10.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam10, tipText)
                            Cam10.Visible = True
                        Case 11
                            Cam11.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam11.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam11, tipText)
                            Cam11.Visible = True

                        Case 12
                            Cam12.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam12.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam12, tipText)
                            Cam12.Visible = True
                        Case 13
                            Cam13.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam13.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam13, tipText)
                            Cam13.Visible = True
                        Case 14
                            Cam14.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam14.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam14, tipText)
                            Cam14.Visible = True
                        Case 15
                            Cam15.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam15.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam15, tipText)
                            Cam15.Visible = True
                        Case 16
                            Cam16.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam16.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam16, tipText)
                            Cam16.Visible = True
                        Case 17
                            Cam17.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam17.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam17, tipText)
                            Cam17.Visible = True

                        Case 18
                            Cam18.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam18.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam18, tipText)
                            Cam18.Visible = True
                        Case 19
                            Cam19.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam19.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam19, tipText)
                            Cam19.Visible = True
                        Case 20
                            Cam20.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam20.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam20, tipText)
                            Cam20.Visible = True
                        Case 21
                            Cam21.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam21.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam21, tipText)
                            Cam21.Visible = True

                        Case 22
                            Cam22.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam22.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam22, tipText)
                            Cam22.Visible = True
                        Case 23
                            Cam23.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam23.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam23, tipText)
                            Cam23.Visible = True
                        Case 24
                            Cam24.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam24.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam24, tipText)
                            Cam24.Visible = True
                        Case 25
                            Cam25.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam25.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam25, tipText)
                            Cam25.Visible = True

                        Case 26
                            Cam26.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam26.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam26, tipText)
                            Cam26.Visible = True
                        Case 27
                            Cam27.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam27.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam27, tipText)
                            Cam27.Visible = True
                        Case 28
                            Cam28.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam28.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam28, tipText)
                            Cam28.Visible = True
                        Case 29
                            Cam29.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam29.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam29, tipText)
                            Cam29.Visible = True

                        Case 30
                            Cam30.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam30.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam30, tipText)
                            Cam30.Visible = True
                        Case 31
                            Cam31.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam31.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam31, tipText)
                            Cam31.Visible = True
                        Case 32
                            Cam32.Top = myAccessDT.Rows(i)("ms_direct")
                            Cam32.Left = myAccessDT.Rows(i)("ms_posindex")
                            ToolTip1.SetToolTip(Cam32, tipText)
                            Cam32.Visible = True
                    End Select

                Next
            End If
            ' No Try surrounds this handler's database work. An exception from the query or from
            ' converting a row value leaves the click handler before this close and before the
            ' panel is shown.
            myAccessDB.CloseDB()
            ' These presets must stay identical to those in the map-list menu handler, or the
            ' panel will jump position when a map is picked.
            Select Case resolution
                Case "resolution0"
                    Panel3.Left = dtw + 9
                    Panel3.Top = dth + 31

                    Panel3.Width = 625
                    Panel3.Height = 468
                Case "resolution1"
                    Panel3.Left = dtw + 14
                    Panel3.Top = dth + 42

                    Panel3.Width = 800
                    Panel3.Height = 600
                Case "resolution2"
                    Panel3.Left = dtw + 136
                    Panel3.Top = dth + 48
                    Panel3.Width = 939
                    Panel3.Height = 704
            End Select
            '*****
            Panel3.Visible = True
            Panel3.BringToFront()
            ' The map view keeps Timer4 off; the only re-enabling shown here is in the schedule
            ' handler's LabSwitch check.
            Timer4.Enabled = False
        End If
    End Sub
#End Region
End Class
