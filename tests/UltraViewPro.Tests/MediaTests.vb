''' <summary>
''' The media player (AxWindowsMediaPlayer stand-in) in Event Trigger's sound test, in
''' Playback and as frmMain's alarm. Camera Cam2 (cameraid 2) records on channel 2; map 1 "Floor 1"
''' shows it.
''' </summary>
Public Class MediaTests
    Implements IDisposable

    ''' <summary>
    ''' Data folder from TestEnv.LoginAdmin; MakeWav writes its wave files here, and the playback
    ''' test builds its recordings under it.
    ''' </summary>
    Private ReadOnly dir As String
    ' Saving a trigger and showing frmMain start the stream server stand-in.
    Private serverStarted As Boolean

    Public Sub New()
        dir = TestEnv.LoginAdmin()
        ' Inserts two devices: DevN with nvrcam N, owning camera CamN on deviceid N, channel N.
        ' The trigger tests pick index 1 for camera 2 and index 0 for camera 1, as their saved
        ' rows show.
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        For i As Integer = 1 To 2
            db.Execute("insert into deviceinfo (dv_db_sqno, Devicename, Deviceip, Webport, Account, Passwd, nvrcam) values (1, @p0, '127.0.0.1', '1', 'admin', 'admin', @p1)", "Dev" & i, i)
            db.Execute("insert into camerainfo (deviceid, camerano, cameraname, nvrcam) values (@p0, 1, @p1, @p0)", i, "Cam" & i)
        Next
        ' The first EMAP row becomes map 1 "Floor 1"; EMAPSET places camera 2 on it, which is why
        ' later rows carry emap_sqno 1.
        db.Execute("insert into EMAP (mp_title, mp_file) values ('Floor 1', '')")
        db.Execute("insert into EMAPSET (ms_mp_sqno, ms_camid, ms_direct, ms_posindex) values (1, 2, 40, 50)")
    End Sub

    ''' <summary>Closes the forms and stops the stream server the program started, as Close does.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies OpenForms first, since disposing a form removes it from that collection
        ' during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide() : f.Dispose()
        Next
        If serverStarted Then TestEnv.StopServer()
    End Sub

    ''' <summary>A wave file of ms milliseconds (8 kHz, 8-bit mono) in the data folder.</summary>
    Private Function MakeWav(ByVal name As String, ByVal ms As Integer) As String
        ' At 8000 one-byte samples a second, each millisecond is 8 bytes: 300 ms gives n = 2400.
        Dim n As Integer = 8 * ms
        Dim fn As String = Path.Combine(dir, name)
        Using w As New BinaryWriter(File.Create(fn))
            ' The RIFF size counts everything after its own 8-byte header (36 header bytes plus
            ' n), so 2436 for 300 ms.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + n) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt chunk is 16 bytes: PCM format 1, one channel, 8000 Hz, 8000 bytes a second,
            ' block align 1, 8 bits.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            ' The data chunk is its length n followed by n zero bytes.
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(n) : w.Write(New Byte(n - 1) {})
        End Using
        Return fn
    End Function

    ''' <summary>Runs action, answering its message boxes and its folder dialog with OK.</summary>
    Private Shared Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As List(Of String) = Nothing
        ' Message-box answering runs inside the folder-dialog answering, so both are in effect
        ' while action runs; texts is assigned within the lambda and holds the box texts in order.
        TestEnv.AnswerFolderDialog(Sub() texts = TestEnv.AnswerMessageBoxes(action))
        Return texts
    End Function

    ''' <summary>Runs action; in the file dialog it opens, types file as the file name and presses Open.</summary>
    Private Shared Sub PickFile(ByVal dlg As FileDialog, ByVal file As String, ByVal action As Action)
        ' Reads a non-public instance field of FileDialog by name from dlg, as a Control.
        Dim field = Function(n As String) CType(GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg), Control)
        TestEnv.WhileTicking(action, Sub()
                                         ' Each tick returns early until the dialog's Open button
                                         ' is shown, so the name is typed only once the dialog is
                                         ' up.
                                         If Not field("openSaveButton").Visible Then Exit Sub
                                         field("fileNameComboBox").Text = file
                                         CType(field("openSaveButton"), Button).PerformClick()
                                     End Sub)
    End Sub
    Private Shared Sub ClickCamera(ByVal f As frmEventTrigger, ByVal index As Integer)
        ' Setting Selected does not run the click handler (see the keyboard test), so the handler
        ' that loads the camera's saved settings is raised by hand.
        f.DeviceCamera.Items(index).Selected = True
        TestEnv.Raise(f, "DeviceCamera_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    <Fact>
    Public Sub EventTriggerSavesAndLoadsSoundAndMapAndTestsTheSound()
        Dim wav = MakeWav("alarm.wav", 300)
        Dim ev As New AccessDB(Module1.DBNewPath & "\EVENT.mdb", "")
        ' Existing live row for camera 2, channel 2 with el_ftp and el_smtp 0; the save below
        ' changes both to 9.
        ev.Execute("insert into EVENT_LIVE (el_cam_sqno, el_ch_id, el_type, el_ftp, el_smtp) values (2, 2, 1, 0, 0)")
        Dim f As New frmEventTrigger
        f.Show()
        serverStarted = True
        ClickCamera(f, 1)
        ' Browse opens OpenFileDialog1; PickFile types wav and presses Open, which puts the path
        ' in SoundPath.
        PickFile(f.OpenFileDialog1, wav, Sub() TestEnv.Raise(f, "cmdFind_Click"))
        Assert.Equal(wav, f.SoundPath.Text)
        f.chkSound.Checked = True : f.chkEMAP.Checked = True : f.cboEMAP.SelectedIndex = 0
        Assert.Equal({"The camera event trigger set up finish."}, Answer(Sub() TestEnv.Raise(f, "cmdSave_Click")))
        Dim row = TestEnv.Query("EVENT.mdb", "select * from Cam_Event").Rows.Cast(Of DataRow)().Single()
        ' Access yes/no fields read back as -1 for true: camera 2, channel 2, sound on with its
        ' path, map on with map 1.
        Assert.Equal({2L, 2L, -1L, wav, -1L, 1L}, {row("el_cam_sqno"), row("el_ch_id"), row("EnableSound"), row("soundPath"), row("emap"), row("emap_sqno")})
        Assert.Equal({9L, 9L}, TestEnv.Query("EVENT.mdb", "select el_ftp, el_smtp from EVENT_LIVE").Rows(0).ItemArray)

        ' the saved settings come back when the camera is clicked, and a second save updates them
        ClickCamera(f, 1)
        ' Clicking the camera again reloads the saved row; the map combo shows "sqno:title".
        Assert.True(f.chkSound.Checked)
        Assert.Equal(wav, f.SoundPath.Text)
        Assert.Equal("1:Floor 1", f.cboEMAP.Text)
        f.chkEMAP.Checked = False
        Answer(Sub() TestEnv.Raise(f, "cmdSave_Click"))
        ' The second save updates the existing row, so unchecking the map stores emap 0.
        Assert.Equal(0L, TestEnv.Query("EVENT.mdb", "select emap from Cam_Event where el_cam_sqno=2").Rows(0)(0))
        ' Reloads before the sound test so SoundPath holds the wave file.
        ClickCamera(f, 1)

        ' Test plays the sound; the button turns back when it ends, or when pressed again
        TestEnv.Raise(f, "cmdTest_Click")
        ' cmdTest toggles between Test and Stop; Pump waits for the 300 ms file to end and the
        ' caption to revert.
        Assert.Equal("Stop", f.cmdTest.Text)
        TestEnv.Pump(Function() f.cmdTest.Text = "Test")
        ' Plays again, and this time a second press stops it before the end.
        TestEnv.Raise(f, "cmdTest_Click")
        Assert.Equal("Stop", f.cmdTest.Text)
        TestEnv.Raise(f, "cmdTest_Click")
        Assert.Equal("Test", f.cmdTest.Text)
    End Sub

    <Fact>
    Public Sub EventTriggerSavedTwiceForACameraSelectedFromTheKeyboardKeepsOneRow()
        Dim f As New frmEventTrigger
        f.Show()
        serverStarted = True
        ' selected as the arrow keys do: the click handler does not run
        f.DeviceCamera.Items(0).Selected = True
        f.chkTriggerOut.Checked = True
        ' The first save inserts the row for camera 1.
        Answer(Sub() TestEnv.Raise(f, "cmdSave_Click"))
        f.chkTriggerOut.Checked = True
        ' The second save must update that row, not add another; Single fails on two rows.
        Assert.Equal({"The camera event trigger set up finish."}, Answer(Sub() TestEnv.Raise(f, "cmdSave_Click")))
        Dim row = TestEnv.Query("EVENT.mdb", "select * from Cam_Event").Rows.Cast(Of DataRow)().Single()
        Assert.Equal({1L, 1L, -1L}, {row("el_cam_sqno"), row("el_ch_id"), row("EnableDO")})
    End Sub

    <Fact>
    Public Sub PlaybackFindsPlaysStopsAndDownloadsTheRecordingsOfARange()
        Directory.CreateDirectory(Path.Combine(dir, "rec"))
        ' Two recordings exist on disk; the REC_FILES rows below point at them through
        ' Module1.DBNewPath.
        File.WriteAllText(Path.Combine(dir, "rec", "ch02_0910.avi"), "video")
        File.WriteAllText(Path.Combine(dir, "rec", "ch02_1000.avi"), "video")
        Dim rec = Module1.DBNewPath & "\rec\"
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' For camera 2 in 09:00–09:30: the 09:10 file exists, gone.avi has no file, 10:00 is
        ' outside the range, and the 09:15 row is camera 1's. Only ch02_0910.avi is expected.
        For Each r In {(2, "09:10", "ch02_0910.avi"), (2, "09:20", "gone.avi"), (2, "10:00", "ch02_1000.avi"), (1, "09:15", "ch02_1000.avi")}
            db.Execute("insert into REC_FILES (rf_nvrcam, rf_res_date, rf_file_path) values (@p0, @p1, @p2)", r.Item1, Date.Parse("2024-03-05 " & r.Item2), rec & r.Item3)
        Next
        Dim f As New frmPlayback
        f.Show()
        ' Index 1 picks camera 2, as the logged cameraid shows.
        f.cboCameraL.SelectedIndex = 1
        f.DTP_BD.Value = New Date(2024, 3, 5) : f.DTP_ED.Value = New Date(2024, 3, 5)
        f.DTP_BT.Value = New Date(2024, 3, 5, 9, 0, 0) : f.DTP_ET.Value = New Date(2024, 3, 5, 9, 30, 0)
        Assert.Empty(Answer(Sub() TestEnv.Raise(f, "cmdSearchPB_Click")))
        Assert.Equal({rec & "ch02_0910.avi"}, f.RFList.Items.Cast(Of String)())
        Dim log = TestEnv.Query("AHERA.mdb", "select deviceid, cameraid, startdate, enddate, INP_User from Playback_Log").Rows.Cast(Of DataRow)().Single()
        ' The search logs one row: deviceid 0, cameraid 2, the range as text, and the login.
        Assert.Equal({0L, 2L, "2024-03-05 09:00:00", "2024-03-05 09:30:00", "admin"}, log.ItemArray)

        Dim states As New List(Of Integer)
        AddHandler f.AxWindowsMediaPlayer1.PlayStateChange, Sub(s, e) states.Add(e.newState)
        ' Play with nothing selected only warns.
        Assert.Equal({"Please choose a record file to play!"}, Answer(Sub() TestEnv.Raise(f, "cmdPlay_Click")))
        f.RFList.SelectedIndex = 0
        TestEnv.Raise(f, "cmdPlay_Click")
        Assert.Equal(rec & "ch02_0910.avi", f.AxWindowsMediaPlayer1.URL)
        TestEnv.Raise(f, "cmdStop_Click")
        ' In the Windows Media Player numbering, 1 is stopped and 3 is playing: Play reports
        ' stopped, stopped, playing, and Stop reports stopped.
        Assert.Equal({1, 1, 3, 1}, states)
        ' Both buttons stay enabled after Stop.
        Assert.True(f.cmdPlay.Enabled And f.cmdStop.Enabled)

        Dim target = Path.Combine(dir, "download")
        Directory.CreateDirectory(target)
        ' The preset path survives because Answer presses OK on the folder dialog.
        f.FolderBrowserDialog1.SelectedPath = target
        Assert.Equal({"File download finish."}, Answer(Sub() TestEnv.Raise(f, "cmdDownload_Click")))
        ' The selected recording is copied byte for byte under its own name.
        Assert.Equal("video", File.ReadAllText(Path.Combine(target, "ch02_0910.avi")))
    End Sub

    <Fact>
    Public Sub MotionOnACameraWithSoundAndMapPlaysTheAlarmAndShowsItsMap()
        Dim wav = MakeWav("alarm.wav", 300)
        Dim ev As New AccessDB(Module1.DBNewPath & "\EVENT.mdb", "")
        ' Sound and map 1 are enabled for camera 2, and its live row has motion set with a current
        ' update time.
        ev.Execute("insert into Cam_Event (el_cam_sqno, el_ch_id, EnableSound, soundPath, emap, emap_sqno) values (2, 2, True, @p0, True, 1)", wav)
        ev.Execute("insert into EVENT_LIVE (el_cam_sqno, el_ch_id, el_type, el_motion, el_upd_date) values (2, 2, 1, 1, @p0)", Now)
        Dim main As New frmMain
        serverStarted = True
        main.Show()
        Dim states As New List(Of Integer)
        AddHandler main.AlarmSound.PlayStateChange, Sub(s, e) states.Add(e.newState)
        ' The map panel stays hidden until an alarm.
        Assert.False(main.Panel3.Visible)
        ' every tenth tick of Timer3 reads EVENT_LIVE
        For i As Integer = 1 To 10
            TestEnv.Raise(main, "Timer3_Tick")
        Next
        ' After the tenth tick, the alarm player has loaded the wave file and reported stopped,
        ' then playing.
        Assert.Equal(wav, main.AlarmSound.URL)
        Assert.Equal({1, 3}, states)
        ' The panel shows map 1 with its Cam2 marker.
        Assert.True(main.Panel3.Visible)
        Assert.Equal("MAP Name : Floor 1", main.LabEmapname.Text)
        Assert.True(main.Cam2.Visible)
        ' the alarm stops at the end of the file
        TestEnv.Pump(Function() states.Count = 3)
    End Sub
End Class
