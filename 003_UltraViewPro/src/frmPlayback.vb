' Lets the user pick a camera and a date-time window, finds that camera's recorded video files in
' an Access database, lists the ones still on disk, and plays or copies the chosen one. Load sets
' the layout and captions, stores the function switch in the shared PreFun and NowFun values,
' writes a system log entry and fills the camera list. RFList is filled only by a search, so a
' search must run before play or download. A search that finds files also adds a row to
' Playback_Log.
Imports AxWMPLib
Imports System.Globalization

Public Class frmPlayback

    ''' <summary>
    ''' Fixed positions and sizes, applied on load before the captions are set.
    ''' </summary>
    Private Sub UILayout()
        Label30.Location = New Point(200, 14)
        Label30.Size = New Size(432, 41)

        LinkLabel2.Location = New Point(662, 14)
        LinkLabel2.Size = New Size(134, 31)

        Label38.Size = New Size(96, 28)

        DTP_BT.Location = New Point(625, 29)

        Label36.Location = New Point(528, 64)

        Label37.Location = New Point(527, 28)

        DTP_ED.Location = New Point(376, 61)
        DTP_ED.Size = New Size(133, 22)

        DTP_BD.Location = New Point(377, 28)
        DTP_BD.Size = New Size(132, 22)

        Label32.Location = New Point(284, 28)
    End Sub

    ''' <summary>
    ''' Each caption comes from GL with a key and an English text; the camera, date and time labels
    ''' get a colon appended here.
    ''' </summary>
    Private Sub LoadString()
        Me.Text = GL("menu_playback", "Playback")
        Label38.Text = GL("menu_playback", "Playback")

        Label30.Text = GL("pb_msg1", "* Please download the MPEG4 codec, If your system not yet installed.")
        LinkLabel2.Text = GL("pb_msg2", "Download codec.")

        TabPage13.Text = GL("pb_single_ch", "Single Channel")
        GroupBox1.Text = GL("pb_search", "Search")
        Label35.Text = GL("camera", "Camera") + ":"
        Label32.Text = GL("begin_date", "Begin Date") + ":"
        Label37.Text = GL("begin_time", "Begin Time") + ":"
        Label33.Text = GL("end_date", "End Date") + ":"
        Label36.Text = GL("end_time", "End Time") + ":"
        cmdSearchPB.Text = GL("pb_search", "Search")
        GroupBox7.Text = GL("pb_record_file", "Record File")
        GroupBox8.Text = GL("pb_playback", "Playback")
        cmdPlay.Text = GL("pb_play", "Play")
        cmdStop.Text = GL("pb_stop", "Stop")
        cmdDownload.Text = GL("pb_download", "Download")

    End Sub

    ''' <summary>
    ''' Non-admin logins see only the cameras linked to LoginUserno through usercamera. Each item
    ''' reads "nvrcam:DeviceName(Deviceip)". The search handler takes the text before the first
    ''' colon as the camera number, so nvrcam must stay first: "3:Lobby(...)" gives "3".
    ''' </summary>
    Private Sub LoadPlaybackSet()
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim DT As System.Data.DataTable
        Dim Sql As String
        Dim I As Integer

        Sql = "select * from vDeviceCamera "
        If LoginID <> "admin" Then
            Sql = Sql + " where cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        Sql = Sql & " order by camerainfo.nvrcam"
        DT = db.GetDataTable(Sql)
        cboCameraL.Items.Clear()
        For I = 0 To DT.Rows.Count - 1
            cboCameraL.Items.Add(DT.Rows(I).Item("camerainfo.nvrcam") & ":" & DT.Rows(I).Item("DeviceName") & "(" & DT.Rows(I).Item("Deviceip") & ")")
        Next I
        ' Only the time pickers get defaults (ten minutes ago to one minute ahead). The date parts
        ' of the search come from DTP_BD and DTP_ED.
        DTP_BT.Value = Now.AddMinutes(-10)
        DTP_ET.Value = Now.AddMinutes(1)

    End Sub

    Private Sub frmPlayback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UILayout()
        LoadString()

        ' Re-enabled here because a failed play or stop disables both buttons.
        cmdPlay.Enabled = True
        cmdStop.Enabled = True

        ' The previous function is kept before NowFun is overwritten.
        PreFun = NowFun
        NowFun = "Playback"
        SaveSystemLog("Playback")
        LoadPlaybackSet()
    End Sub

    Private Sub cmdSearchPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchPB.Click
        Dim sStartDate As String
        Dim dtStartDate As Date
        Dim dtEndDate As Date

        If cboCameraL.Text = "" Then
            MsgBox(GL("pb_msg3", "Choose a camera to playback!"))
            cboCameraL.Focus()
            Exit Sub
        End If

        Dim sDev As String = cboCameraL.Text
        ' Mid is 1-based and its length is the colon's zero-based index. For "12:Cam", IndexOf
        ' gives 2, so Mid returns "12".
        Dim sCamera As String = Mid(sDev, 1, sDev.IndexOf(":"))

        ' The date comes from the date picker and the time from the time picker, so the date part
        ' of DTP_BT and DTP_ET is ignored. Milliseconds are dropped.
        dtStartDate = New Date(DTP_BD.Value.Year, DTP_BD.Value.Month, DTP_BD.Value.Day, DTP_BT.Value.Hour, DTP_BT.Value.Minute, DTP_BT.Value.Second)
        dtEndDate = New Date(DTP_ED.Value.Year, DTP_ED.Value.Month, DTP_ED.Value.Day, DTP_ET.Value.Hour, DTP_ET.Value.Minute, DTP_ET.Value.Second)

        Dim gc As New GregorianCalendar

        ' No zero padding: month 3, day 5, hour 9, minute 7 and second 0 give "3/5 9:7:0". Access
        ' reads this inside # delimiters.
        sStartDate = gc.GetYear(dtStartDate).ToString() + "/" + _
        gc.GetMonth(dtStartDate).ToString + "/" + _
        CStr(gc.GetDayOfMonth(dtStartDate)) + " " + _
        gc.GetHour(dtStartDate).ToString + ":" + _
        gc.GetMinute(dtStartDate).ToString + ":" + _
        gc.GetSecond(dtStartDate).ToString

        Dim sEndDate As String
        sEndDate = gc.GetYear(dtEndDate).ToString() + "/" + _
        gc.GetMonth(dtEndDate).ToString + "/" + _
        CStr(gc.GetDayOfMonth(dtEndDate)) + " " + _
        gc.GetHour(dtEndDate).ToString + ":" + _
        gc.GetMinute(dtEndDate).ToString + ":" + _
        gc.GetSecond(dtEndDate).ToString

        ' Checked before the database is opened, so a reversed window runs no query.
        If dtStartDate > dtEndDate Then
            MsgBox(GL("pb_msg8", "The end date time is earily then begin date time"))
            Exit Sub
        End If

        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim DT As System.Data.DataTable
        Dim Sql As String
        Dim I As Integer

        Sql = "select rf_file_path from REC_FILES where rf_nvrcam=" & sCamera
        Sql = Sql & " and rf_res_date >=#" & sStartDate & "#"
        Sql = Sql & " and rf_res_date <= #" & sEndDate & "#"
        Sql = Sql & " order by rf_res_date"

        ' The replacement runs over the whole query text, not only the date literals.
        Sql = Sql.Replace(".", "/")
        Sql = Sql.Replace("-", "/")

        Try
            DT = db.GetDataTable(Sql)

            RFList.Items.Clear()
            For I = 0 To DT.Rows.Count - 1
                ' Rows whose file no longer exists are skipped without notice, so the list can be
                ' shorter than the query result.
                If My.Computer.FileSystem.FileExists(DT.Rows(I).Item("rf_file_path")) Then
                    RFList.Items.Add(DT.Rows(I).Item("rf_file_path"))
                End If
            Next I
            ' A log row is written only when at least one file is listed. deviceid is always 0.
            ' The logged window has minute precision from the pickers, while the query used
            ' seconds. Quotes in LoginID are doubled for the SQL literal.
            If RFList.Items.Count > 0 Then
                Dim strS As String
                strS = "Insert into Playback_Log"
                strS = strS & "(deviceid,cameraid,startdate,enddate,INP_Date,INP_User) values (0,"
                strS = strS & sCamera & ","
                strS = strS & "'" & Format(DTP_BD.Value, "yyyy/MM/dd") & " " & Format(DTP_BT.Value, "HH:mm") & "','"
                strS = strS & Format(DTP_ED.Value, "yyyy/MM/dd") & " " & Format(DTP_ET.Value, "HH:mm") & "','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','"
                strS = strS & LoginID.Replace("'", "''") & "')"
                db.Execute(strS)
            Else
                MsgBox(GL("pb_msg9", "System can't find the record file!"))
            End If

        Catch ex As Exception
            ' Errors from the query, the file checks and the log insert all end here, with the
            ' exception text appended.
            MsgBox(GL("pb_msg4", "Can't find the record file or database error!") & ex.Message)
        End Try

    End Sub

    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        Try
            ' Stop runs first, so the current clip halts even when no file is selected.
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
            If Trim(RFList.Text) = "" Then
                MsgBox(GL("pb_msg5", "Please choose a record file to play!"))
                RFList.Focus()
                Exit Sub
            End If
            AxWindowsMediaPlayer1.URL = Trim(RFList.Text)
            AxWindowsMediaPlayer1.Ctlcontrols.play()
        Catch ex As Exception
            ' Any failure disables both buttons until the form loads again.
            cmdPlay.Enabled = False
            cmdStop.Enabled = False
        End Try
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Try
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
        Catch ex As Exception
            cmdPlay.Enabled = False
            cmdStop.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected file into a folder the user chooses and keeps its file name. Nothing is
    ''' copied if the dialog is cancelled.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        If RFList.Text = "" Then
            MsgBox(GL("pb_msg5", "Please choose a record file to download!"))
            RFList.Focus()
            Exit Sub
        End If
        Dim sSourcePath As String = RFList.Text
        Dim sFileName As String = My.Computer.FileSystem.GetName(sSourcePath)
        Dim sDesPath As String

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            sDesPath = FolderBrowserDialog1.SelectedPath
            Try
                ' AllDialogs shows the Windows copy progress and overwrite prompts; cancelling them
                ' throws, so the failure message is shown instead of the finish message.
                FileIO.FileSystem.CopyFile(sSourcePath, sDesPath & "\" & sFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)
                MsgBox(GL("pb_msg6", "File download finish."))
            Catch ex As Exception
                MsgBox(GL("pb_msg7", "File download fail!") & "error: " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Process.Start with a web address opens it in the default browser.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.free-codecs.com/download/K_Lite_Codec_Pack.htm")
    End Sub
End Class
