' Loads camera and device rows from the Access databases into the form's per-slot dev_* arrays,
' the camera list view and the Show Camera menu, reads the recording path, polls the live event
' table, and applies localized captions. Users other than "admin" only see cameras listed for
' their LoginUserno in usercamera. Slot i in every dev_* array is the i-th row returned, ordered
' by NVR channel, and nowCh marks how many slots are valid. GetCameraStatus3 compares new_event
' with old_event to fire EventTrigger once per rising channel. LoadCameraInfo clears both arrays,
' so a poll after it treats every active channel as new.
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls EVENT_Live for active rows of type 1 or 3 and calls EventTrigger for a channel only
    ''' when its flag changes from 0 to 1. Any exception is swallowed with no message, so a failed
    ''' poll shows nothing to the user.
    ''' </summary>
    Private Sub GetCameraStatus3()
        Dim db As AccessDB
        Dim TMPtb, tb As DataTable
        Dim i, cnt As Integer
        Dim sStr As String
        Dim userDb As AccessDB
        Dim userCameras As DataTable
        Dim cameraIds As String
        Try
            db = New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")

            ' new_event is rebuilt from scratch on every poll. The loop is inclusive of
            ' TotalRecChannel, so both event arrays need TotalRecChannel + 1 entries.
            For i = 0 To TotalRecChannel
                new_event(i) = 0
            Next

            sStr = "select * from EVENT_Live where (el_type=1 or el_type=3) "
            If LoginID <> "admin" Then
                userDb = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
                cameraIds = ""
                ' Builds a comma-separated id list for the IN clause. For example, rows 3, 7 and
                ' 12 give "3,7,12", with no comma after the last id.
                userCameras = userDb.GetDataTable("select cameraid from usercamera where userno=" & LoginUserno)
                For i = 0 To userCameras.Rows.Count - 1
                    cameraIds = cameraIds & userCameras.Rows(i)("cameraid")
                    If i < userCameras.Rows.Count - 1 Then cameraIds = cameraIds & ","
                Next
                userDb.CloseDB()

                sStr = sStr & " and el_cam_sqno in (" & cameraIds & ") "
            End If
            ' A row counts as active only if at least one of these motion, record, connect, DI or
            ' HD flags is set.
            sStr = sStr & " and (el_motion=1 or el_motion=2 or el_motion=3 or el_rec=1 or el_connect=1 or el_di1=1 or el_hd=1)"

            ' Type 1 rows come before type 3 rows, newest first within each type, so a channel's
            ' first occurrence is its latest update.
            sStr = sStr & " order by el_type,el_upd_date desc,el_ch_id"

            TMPtb = db.GetDataTable(sStr)

            If TMPtb.Rows.Count > 0 Then
                cnt = 0
                For i = 0 To TMPtb.Rows.Count - 1
                    ' Both cases mark the channel active and trigger in the same way; only type 1
                    ' rows add to cnt. The el_ch_id value is used directly as an array index.
                    Select Case TMPtb.Rows(i)("el_type")
                        Case 1
                            new_event(TMPtb.Rows(i)("el_ch_id")) = 1
                            ' old_event is updated right after the trigger, so duplicate rows for
                            ' one channel fire at most once. A channel already at 1 from the
                            ' previous poll does not fire again. For example, channel 4 active in
                            ' two polls in a row fires only on the first.
                            If old_event(TMPtb.Rows(i)("el_ch_id")) <> new_event(TMPtb.Rows(i)("el_ch_id")) Then
                                EventTrigger(TMPtb.Rows(i)("el_ch_id"))
                                old_event(TMPtb.Rows(i)("el_ch_id")) = new_event(TMPtb.Rows(i)("el_ch_id"))
                            End If
                            cnt = cnt + 1
                        Case 3
                            new_event(TMPtb.Rows(i)("el_ch_id")) = 1
                            If old_event(TMPtb.Rows(i)("el_ch_id")) <> new_event(TMPtb.Rows(i)("el_ch_id")) Then
                                EventTrigger(TMPtb.Rows(i)("el_ch_id"))
                                old_event(TMPtb.Rows(i)("el_ch_id")) = new_event(TMPtb.Rows(i)("el_ch_id"))
                            End If
                    End Select
                Next

                ' Channels with no active row this poll drop back to 0 in old_event. Their next
                ' active row then counts as a fresh event and fires again.
                For i = 0 To TotalRecChannel
                    If new_event(i) = 0 Then
                        old_event(i) = 0
                    End If
                Next

                ' LastEventRowCount is updated only when rows exist; an empty result leaves the
                ' previous count in place.
                LastEventRowCount = TMPtb.Rows.Count
            Else
                ' With no active events anywhere, both arrays are cleared and any sound playing
                ' through My.Computer.Audio is stopped.
                For i = 0 To TotalRecChannel
                    old_event(i) = 0
                    new_event(i) = 0
                Next
                My.Computer.Audio.[Stop]()
            End If


            db.CloseDB()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads sm_rec_path from the first sys_misc row into RecordPath. A missing row or a DBNull
    ''' value both give an empty string.
    ''' </summary>
    Private Sub LoadRecordPath()

        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim TMPtb As DataTable
        Dim sStr As String

        sStr = "select sm_rec_path from sys_misc"
        TMPtb = db.GetDataTable(sStr)

        If TMPtb.Rows.Count > 0 Then
            If IsDBNull(TMPtb.Rows(0)("sm_rec_path")) Then
                RecordPath = ""
            Else
                RecordPath = TMPtb.Rows(0)("sm_rec_path")
            End If
        Else
            RecordPath = ""
        End If

        db.CloseDB()

    End Sub

    ''' <summary>
    ''' Fills the dev_* slots for one camera group from vGroupCamera, then rebuilds the camera list
    ''' view and the Show Camera menu from those rows. Slots beyond the returned row count keep
    ''' older values, so callers must stay below nowCh. With zero rows it shows a prompt but still
    ''' clears the list and the menu.
    ''' </summary>
    Private Sub LoadGroupCameraInfo(ByVal GroupID As Integer)

        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim TMPtb As DataTable
        Dim sStr As String
        Dim i As Integer

        ' GroupID is an Integer, so concatenating it into the SQL text only ever adds digits.
        sStr = "select * from vGroupCamera where groupid=" & GroupID & " "
        If LoginID <> "admin" Then
            sStr = sStr & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        sStr = sStr & " order by camerainfo.nvrcam"
        TMPtb = db.GetDataTable(sStr)

        If TMPtb.Rows.Count <= 0 Then
            MsgBox(GL("menu_prompt1", "No device data established!"))
        End If

        For i = 0 To TMPtb.Rows.Count - 1
            dev_title(i) = TMPtb.Rows(i)("DeviceName")
            dev_ip(i) = TMPtb.Rows(i)("Deviceip")
            dev_port(i) = TMPtb.Rows(i)("Webport")
            ' dev_dm and dev_txt1 are fixed at "2" and "0" for every camera rather than read from
            ' the row.
            dev_dm(i) = "2"
            dev_txt1(i) = "0"
            dev_uid(i) = TMPtb.Rows(i)("Account")
            dev_pwd(i) = TMPtb.Rows(i)("Passwd")
            dev_format(i) = TMPtb.Rows(i)("cam_format")
            dev_camid(i) = TMPtb.Rows(i)("cameraid")
            dev_ch(i) = TMPtb.Rows(i)("camerainfo.nvrcam")
        Next

        ' nowCh is the number of valid slots and bounds the menu loop below.
        nowCh = TMPtb.Rows.Count

        DefineList1.Clear()
        DefineList1.View = View.Details
        DefineList1.Columns.Add(GL("menu_title_cameraid", "Cam#"), 50, HorizontalAlignment.Center)
        DefineList1.Columns.Add(GL("menu_title_cameraname", "Name"), 68, HorizontalAlignment.Left)
        ' The third column has zero width, so it carries the raw nvrcam value without showing it.
        DefineList1.Columns.Add("nvrcam", 0, HorizontalAlignment.Left)

        For i = 0 To TMPtb.Rows.Count - 1
            ' Format with "00" pads the channel to two digits, so 5 shows as "05" and 12 stays
            ' "12".
            DefineList1.Items.Add(Format(TMPtb.Rows(i)("camerainfo.nvrcam"), "00"))
            DefineList1.Items(i).SubItems.Add(TMPtb.Rows(i)("DeviceName"))
            DefineList1.Items(i).SubItems.Add(TMPtb.Rows(i)("camerainfo.nvrcam"))
        Next

        MyAutoFitListView(DefineList1)

        ' The previous and next page pictures appear only when totalPage exceeds 1. The label then
        ' reads Page/totalPage, for example "2/5".
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If

        ShowCameraToolStripMenuItem.DropDownItems.Clear()
        For i = 0 To nowCh - 1
            ' Menu items are recreated on each load after the old ones are cleared. Tag stores the
            ' slot index i for the ShowCamera click handler. The text reads like "Cam05 >> name
            ' (ip:port)".
            ci(i) = New ToolStripMenuItem()
            ci(i).Text = GL("menu_title_shortname", "Cam") & Format(dev_ch(i), "00") & " >> " & dev_title(i) & " (" & dev_ip(i) & ":" & dev_port(i) & ")"
            ci(i).Size = New System.Drawing.Size(152, 22)
            ci(i).Tag = i
            AddHandler ci(i).Click, AddressOf ShowCamera

            ShowCameraToolStripMenuItem.DropDownItems.Add(ci(i))

        Next

        db.CloseDB()

    End Sub

    ''' <summary>
    ''' Loads all cameras whose device id is above 0 from vDeviceCamera into the dev_* slots, list
    ''' view and menu, and resets the event arrays. Unlike the group loader, any error is shown in a
    ''' message box.
    ''' </summary>
    Private Sub LoadCameraInfo()

        Try
            Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
            Dim TMPtb As DataTable
            Dim sStr As String
            Dim i As Integer

            sStr = "select * from vDeviceCamera where camerainfo.deviceid>0 "
            If LoginID <> "admin" Then
                sStr = sStr & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
            End If
            sStr = sStr & " order by camerainfo.nvrcam"
            TMPtb = db.GetDataTable(sStr)

            If TMPtb.Rows.Count <= 0 Then
                ' With no cameras, systeminfo.nvrver is stored as '0' and the recording status
                ' label is blanked before the prompt appears.
                db.Execute("update systeminfo set nvrver='0'")
                nvrver = "0"
                labRecSt.Text = "" 'record status
                nvrver = 0
                MsgBox(GL("menu_prompt1", "No device data established!!"))
            End If

            For i = 0 To TMPtb.Rows.Count - 1
                dev_title(i) = TMPtb.Rows(i)("DeviceName")
                dev_ip(i) = TMPtb.Rows(i)("Deviceip")
                dev_port(i) = TMPtb.Rows(i)("Webport")
                dev_dm(i) = "2"
                dev_txt1(i) = "0"
                ' The trailing note records the format codes: 0 is H264 and 1 is MJPEG.
                dev_format(i) = TMPtb.Rows(i)("cam_format") '0: H264 , 1:MJPEG
                dev_uid(i) = TMPtb.Rows(i)("Account")
                dev_pwd(i) = TMPtb.Rows(i)("Passwd")
                dev_camid(i) = TMPtb.Rows(i)("cameraid")
                dev_ch(i) = TMPtb.Rows(i)("camerainfo.nvrcam")
            Next

            nowCh = TMPtb.Rows.Count

            ' Clearing both arrays makes the next GetCameraStatus3 poll fire EventTrigger for
            ' every channel that is already active.
            For i = 0 To TotalRecChannel
                old_event(i) = 0
                new_event(i) = 0
            Next

            DefineList1.Clear()
            DefineList1.View = View.Details
            DefineList1.Columns.Add(GL("menu_title_cameraid", "Cam#"), 50, HorizontalAlignment.Center)
            DefineList1.Columns.Add(GL("menu_title_cameraname", "Name"), 68, HorizontalAlignment.Left)
            DefineList1.Columns.Add("nvrcam", 0, HorizontalAlignment.Left)

            For i = 0 To TMPtb.Rows.Count - 1
                DefineList1.Items.Add(Format(TMPtb.Rows(i)("camerainfo.nvrcam"), "00"))
                DefineList1.Items(i).SubItems.Add(TMPtb.Rows(i)("DeviceName"))
                DefineList1.Items(i).SubItems.Add(TMPtb.Rows(i)("camerainfo.nvrcam"))
            Next

            MyAutoFitListView(DefineList1)

            If totalPage > 1 Then
                PictureBox14.Visible = True
                PictureBox23.Visible = True
                labPage.Text = Page & "/" & totalPage
            Else
                PictureBox14.Visible = False
                PictureBox23.Visible = False
                labPage.Text = ""
            End If

            ShowCameraToolStripMenuItem.DropDownItems.Clear()
            For i = 0 To nowCh - 1
                ci(i) = New ToolStripMenuItem()
                ci(i).Text = GL("menu_title_shortname", "Cam") & Format(dev_ch(i), "00") & " >> " & dev_title(i) & " (" & dev_ip(i) & ":" & dev_port(i) & ")"
                ci(i).Size = New System.Drawing.Size(152, 22)
                ci(i).Tag = i
                AddHandler ci(i).Click, AddressOf ShowCamera

                ShowCameraToolStripMenuItem.DropDownItems.Add(ci(i))
            Next

            db.CloseDB()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets tooltips, button captions and menu texts through GL, passing each a key and an English
    ''' fallback text. Any exception is swallowed, so a failure partway leaves the later captions
    ''' unchanged.
    ''' </summary>
    Private Sub LoadToolTip()

        Try
            ToolTip1.SetToolTip(PictureBox16, GL("menu_service", "Service"))
            ToolTip1.SetToolTip(PictureBox17, GL("menu_view", "View"))
            ToolTip1.SetToolTip(PictureBox18, GL("menu_playback", "Playback"))
            ToolTip1.SetToolTip(PictureBox19, GL("menu_schedule", "Schedule"))
            ToolTip1.SetToolTip(PictureBox20, GL("menu_event", "Event"))
            ToolTip1.SetToolTip(PictureBox21, GL("menu_device", "Device"))
            ToolTip1.SetToolTip(PictureBox22, GL("menu_system", "System"))

            ToolTip1.SetToolTip(PictureBox1, GL("menu_logout", "Logout"))
            ToolTip1.SetToolTip(PictureBox3, GL("menu_minimize", "Minimize"))

            ToolTip1.SetToolTip(PictureBox4, GL("menu_win1", "1 Window"))
            ToolTip1.SetToolTip(PictureBox5, GL("menu_win4", "4 Window"))
            ToolTip1.SetToolTip(PictureBox6, GL("menu_win9", "9 Window"))
            ToolTip1.SetToolTip(PictureBox8, GL("menu_auto", "Auto Switch"))
            ToolTip1.SetToolTip(PictureBox9, GL("menu_win13", "13 Window"))
            ToolTip1.SetToolTip(PictureBox10, GL("menu_win17", "17 Window"))
            ToolTip1.SetToolTip(PictureBox11, GL("menu_winn", "N*N Window"))
            ToolTip1.SetToolTip(PictureBox13, GL("menu_fullscreen", "Full Screen"))

            ToolTip1.SetToolTip(PictureBox24, GL("menu_listen", "Listen"))
            ToolTip1.SetToolTip(PictureBox26, GL("menu_talk", "Talk"))

            ToolTip1.SetToolTip(PictureBox14, GL("menu_previous", "Previous Page"))
            ToolTip1.SetToolTip(PictureBox23, GL("menu_next", "Next Page"))

            'ptz
            ToolTip1.SetToolTip(PictureBox29, GL("menu_ptz_up", "Up"))
            ToolTip1.SetToolTip(PictureBox30, GL("menu_ptz_right", "Right"))
            ToolTip1.SetToolTip(PictureBox31, GL("menu_ptz_home", "Home"))
            ToolTip1.SetToolTip(PictureBox32, GL("menu_ptz_left", "Left"))
            ToolTip1.SetToolTip(PictureBox33, GL("menu_ptz_down", "Down"))

            ToolTip1.SetToolTip(PictureBox28, GL("menu_set_preset", "Set Preset"))
            ToolTip1.SetToolTip(PictureBox25, GL("menu_go_preset", "Go Preset"))

            ToolTip1.SetToolTip(PictureBox35, GL("menu_patrol_start", "Patrol Start"))
            ToolTip1.SetToolTip(PictureBox34, GL("menu_patrol_stop", "Patrol Stop"))

            Button1.Text = GL("menu_event_list", "Event List")
            Button2.Text = GL("menu_group_camera", "Group Camera")
            Button3.Text = GL("menu_emap_list", "EMAP")
            Button4.Text = GL("menu_camera_list", "Camera Status")

            ' The item's Tag holds its state between calls. On the first call Tag is empty, so the
            ' NVR item is treated as running: it gets the "Stop NVR Server" caption and Tag
            ' "Start". Later calls, such as after a language change, keep the caption matching the
            ' stored Tag.
            If StartStopAllRecordToolStripMenuItem.Tag = "" Then
                StartStopAllRecordToolStripMenuItem.Text = GL("menu_stop_nvr", "Stop NVR Server")
                StartStopAllRecordToolStripMenuItem.Tag = "Start"
            Else
                Select Case StartStopAllRecordToolStripMenuItem.Tag
                    Case "Start"
                        StartStopAllRecordToolStripMenuItem.Text = GL("menu_stop_nvr", "Stop NVR Server")
                    Case "Stop"
                        StartStopAllRecordToolStripMenuItem.Text = GL("menu_start_nvr", "Start NVR Server")
                End Select
            End If

            ' Unlike the NVR item, an empty Tag here defaults to "Stop", so the first caption
            ' offers to start schedule and event handling.
            If StartEventHandleToolStripMenuItem.Tag = "" Then
                StartEventHandleToolStripMenuItem.Text = GL("menu_start_schedule", "Start Schedule/Event")
                StartEventHandleToolStripMenuItem.Tag = "Stop"
            Else
                Select Case StartEventHandleToolStripMenuItem.Tag
                    Case "Start"
                        StartEventHandleToolStripMenuItem.Text = GL("menu_stop_schedule", "Stop Schedule/Event")
                    Case "Stop"
                        StartEventHandleToolStripMenuItem.Text = GL("menu_start_schedule", "Start Schedule/Event")
                End Select
            End If

            ' This item also defaults to "Stop" and offers to start the web service. Its Tag
            ' values follow the same Start/Stop meaning as the other two items.
            If StartScheduleToolStripMenuItem.Tag = "" Then
                StartScheduleToolStripMenuItem.Text = GL("menu_start_web", "Start Web Service")
                StartScheduleToolStripMenuItem.Tag = "Stop"
            Else
                Select Case StartScheduleToolStripMenuItem.Tag
                    Case "Start"
                        StartScheduleToolStripMenuItem.Text = GL("menu_stop_web", "Stop Web Service")
                    Case "Stop"
                        StartScheduleToolStripMenuItem.Text = GL("menu_start_web", "Start Web Service")
                End Select
            End If

            RestoreRecordingTypeToolStripMenuItem.Text = GL("menu_rec_default", "Restore Recording Type")
            AllContinuousRecordingToolStripMenuItem.Text = GL("menu_rec_all", "All Continuous Recording")
            StopAllRecordingToolStripMenuItem.Text = GL("menu_rec_stop", "Stop All Recording")
            ToolStripMenuItem1.Text = GL("menu_view_setting", "View Setting")
            ToolStripMenuItem2.Text = GL("menu_emap_view", "EMAP View")
            ToolStripMenuItem5.Text = GL("menu_group_view", "Group View")
            EMAPToolStripMenuItem.Text = GL("menu_emap_view", "EMAP View")
            UserDefineToolStripMenuItem.Text = GL("menu_camera_view", "Camera View")
            ToolStripMenuItem3.Text = GL("menu_camera_status", "Camera Status")
            ScheduleConfigureToolStripMenuItem.Text = GL("menu_schedule_configure", "Schedule Configure")
            ScheduleSettingToolStripMenuItem.Text = GL("menu_schedule_setting", "Schedule Setting")
            EventHandleToolStripMenuItem.Text = GL("menu_event_server", "Event Server")
            AddressBookToolStripMenuItem.Text = GL("menu_address_book", "Address Book")

            AlarmToolStripMenuItem.Text = GL("menu_event_alarm", "Alarm")
            EventHandleToolStripMenuItem1.Text = GL("menu_event_handle", "Event Handle")
            DeviceSettingToolStripMenuItem.Text = GL("menu_device_setting", "Device Setting")
            RecordSettingToolStripMenuItem.Text = GL("menu_record_setting", "Record Setting")
            AccountToolStripMenuItem.Text = GL("menu_system_account", "Account")
            BackupToolStripMenuItem.Text = GL("menu_system_backup", "Backup")
            ReportToolStripMenuItem.Text = GL("menu_system_report", "Report")
            LanguageToolStripMenuItem.Text = GL("menu_system_language", "Language")
            VersionToolStripMenuItem.Text = GL("menu_system_version", "Version")
            HelpToolStripMenuItem.Text = GL("menu_system_help", "Help")
            SystemToolStripMenuItem.Text = GL("menu_system_setting", "System Setting")

            ToolStripMenuItem4.Text = GL("menu_system_account", "Account")
            ToolStripMenuItem28.Text = GL("menu_system_version", "Version")
            ToolStripMenuItem30.Text = GL("menu_system_setting", "System Setting")

            ConnectToolStripMenuItem.Text = GL("menu_sub_connect", "Connect")
            DisconnectToolStripMenuItem.Text = GL("menu_sub_disconnect", "Disconnect")
            ShowCameraToolStripMenuItem.Text = GL("menu_sub_show", "Show Camera")
            SnapshotToolStripMenuItem.Text = GL("menu_sub_snapshot", "Snapshot")
            ManualRecordToolStripMenuItem.Text = GL("menu_sub_record", "Manual Record")
            EMapToolStripMenuItem1.Text = GL("menu_sub_emap", "EMAP")
            ZoomToolStripMenuItem.Text = GL("menu_sub_zoom", "Digital Zoom")
            LogoutToolStripMenuItem.Text = GL("menu_logout", "Logout")
            CloseToolStripMenuItem.Text = GL("menu_close", "Close")

            Label154.Text = GL("emap_title", "View > Live View ( EMAP)")
            Button132.Text = GL("emap_list", "EMAP List")
            cmdCloseMap.Text = GL("close_map", "Close Map")

            ' The columns exist only after a load method has built the list. Renaming is therefore
            ' skipped when the list has no items, since indexing Columns would then fail.
            If DefineList1.Items.Count > 0 Then
                DefineList1.Columns(0).Text = GL("menu_title_cameraid", "Cam#")
                DefineList1.Columns(1).Text = GL("menu_title_cameraname", "Name")
            End If
            MyAutoFitListView(DefineList1)

        Catch ex As Exception

        End Try

    End Sub


End Class
