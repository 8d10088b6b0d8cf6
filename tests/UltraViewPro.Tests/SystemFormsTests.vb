''' <summary>
''' Tests the system dialogs: version, snapshot, camera status, system settings, event server, and
''' backup with restore. Each test logs in as admin through TestEnv.LoginAdmin, shows the form, sets
''' its controls, and raises its handlers by name. It then checks the form's labels, the rows in
''' AHERA.mdb and EVENT.mdb, and the Module1 globals. TestEnv.AnswerMessageBoxes answers the
''' dialogs, and the texts it returns are compared in the order they appeared. The restore test also
''' stops the stream server and watchdog the restore starts, and it puts XDG_RUNTIME_DIR back
''' afterwards.
''' </summary>
Public Class SystemFormsTests

    <Fact>
    Public Sub VersionShowsProductNameAndProgramVersion()
        TestEnv.LoginAdmin()
        Dim f As New frmVersion
        f.Show()
        Assert.Equal("Version", f.Text)
        Assert.Equal("System > Version", f.Label1.Text)
        Assert.Equal("UltraView Pro", f.labName.Text)
        ' The expected text is built from frmMain's assembly version, so the test holds whatever
        ' version is built.
        Assert.Equal("Version " & GetType(frmMain).Assembly.GetName().Version.ToString(), f.labVersion.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SnapshotShowsThePictureOfTheFolderAndSavesACopy()
        Dim dir = TestEnv.LoginAdmin()
        Dim snapDir = Path.Combine(dir, "Snapshot", "CAM001")
        Directory.CreateDirectory(snapDir)
        Using b As New Bitmap(64, 48)
            b.Save(Path.Combine(snapDir, "snapshot.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Module1.SnapshotPath = Module1.DBNewPath & "\Snapshot\CAM001"
        Dim f As New frmSnapshot
        f.Show()
        Assert.Equal(New Size(64, 48), f.PictureBox1.Image.Size)
        Dim copy = Path.Combine(dir, "copy.jpg")
        ' SaveSnapshot is non-public, so it is invoked by reflection with the target path; the
        ' byte-for-byte compare below shows it copies the file rather than re-encoding it.
        f.GetType().GetMethod("SaveSnapshot", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {copy})
        Assert.Equal(File.ReadAllBytes(Path.Combine(snapDir, "snapshot.jpg")), File.ReadAllBytes(copy))
        ' The caller deletes the folder once the dialog closes (frmMain.CameraButtons.vb).
        f.Close()
        Directory.Delete(snapDir, True)
        Assert.False(Directory.Exists(snapDir))
    End Sub

    Private Function StatusRows(ByVal f As frmCameraStaus) As String()
        ' Each row becomes its subitem texts joined by "|", so an empty column shows as "||".
        Return f.StatusList.Items.Cast(Of ListViewItem)().Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub CameraStatusShowsOnlyTheUsersCamerasAndRefreshes()
        TestEnv.LoginAdmin()
        Dim ev As New AccessDB(Module1.DBNewPath & "\EVENT.mdb", "")
        ev.Execute("insert into EVENT_LIVE (el_cam_sqno, el_ch_id, el_dev_title, el_type, el_rec) values (1, 1, 'Door', 1, 0)")
        ev.Execute("insert into EVENT_LIVE (el_cam_sqno, el_ch_id, el_dev_title, el_type, el_motion, el_rec) values (2, 2, 'Yard', 1, 1, 1)")
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' User 5 is linked only to camera 2, so logged in as that user the list holds just the
        ' "Yard" row.
        db.Execute("insert into usercamera (userno, cameraid) values (5, 2)")
        Module1.LoginID = "bob" : Module1.LoginUserno = 5 : Module1.LoginGroup = 0

        Dim f As New frmCameraStaus
        f.Show()
        Assert.Equal("View > Camera Status", f.Label1.Text)
        ' With el_motion 1 the third column reads Alarm, and el_rec 1 reads "No Record"; the
        ' "Door" row is absent because the user has no link to camera 1.
        Assert.Equal({"2|Yard|Alarm||No Record||"}, StatusRows(f))

        ev.Execute("update EVENT_LIVE set el_motion=0, el_rec=0, el_hd=1 where el_cam_sqno=2")
        TestEnv.Raise(f, "cmdRefresh_Click")
        ' After the update, el_rec 0 reads "Recording" and el_hd 1 puts Alarm in the last column.
        Assert.Equal({"2|Yard|||Recording||Alarm"}, StatusRows(f))

        ' Only LoginID changes (the user number stays 5), yet both cameras show, so the admin case
        ' goes by login ID.
        Module1.LoginID = "admin"
        TestEnv.Raise(f, "cmdRefresh_Click")
        Assert.Equal({"1|Door|||Recording||", "2|Yard|||Recording||Alarm"}, StatusRows(f))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SystemSettingSavesAndAppliesIntervalAndPort()
        TestEnv.LoginAdmin()
        Dim f As New frmSystem
        f.Show()
        ' These are the defaults after LoginAdmin, which the refusal test expects to find
        ' unchanged.
        Assert.Equal(30D, f.numInterval.Value)
        Assert.Equal("80", f.txtPort.Text)
        f.numInterval.Value = 45
        f.txtPort.Text = "8080"
        Assert.Equal({"System set up success."}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSave_Click")))
        Dim row = TestEnv.Query("AHERA.mdb", "select sysdno, systxt from systeminfo").Rows(0)
        Assert.Equal(45L, row("sysdno"))
        Assert.Equal("8080", row("systxt"))
        ' A save also updates the running globals, not just the systeminfo row.
        Assert.Equal(45, Module1.SwitchInterval)
        Assert.Equal("8080", Module1.Httpport)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SystemSettingRefusesAPortThatIsNotANumber()
        TestEnv.LoginAdmin()
        Dim f As New frmSystem
        f.Show()
        f.numInterval.Value = 60
        f.txtPort.Text = "80a"
        ' A non-numeric port is refused: nothing is written, Httpport keeps "80", and the form
        ' stays open.
        Assert.Equal({"This is a error prot number!"}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSave_Click")))
        Dim row = TestEnv.Query("AHERA.mdb", "select sysdno, systxt from systeminfo").Rows(0)
        Assert.Equal(30L, row("sysdno"))
        Assert.Equal("80", row("systxt"))
        Assert.Equal("80", Module1.Httpport)
        Assert.True(f.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EventServerOpensWithItsCaption()
        TestEnv.LoginAdmin()
        Dim f As New frmEventServer
        f.Show()
        Assert.Equal("Event Server", f.Text)
        Assert.Equal("Event > Event Server", f.Label1.Text)
        TestEnv.Raise(f, "cmdClose_Click")
        ' Close disposes the form instead of just hiding it.
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>A backup without its Event copy restores the main database alone.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub BackupCopiesTheLiveDatabasesAndRestoreBringsThemBack(ByVal withEvent As Boolean)
        Dim dir = TestEnv.LoginAdmin()
        ' The restore kills any watchdog: none of another run may be about.
        Assert.False(Module1.FindProc("watchdogpro"))
        Dim f As New frmBackup
        f.Show()
        Assert.Equal({"Database backup finish!"}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdBackup_Click")))
        Assert.Equal(1, f.BackupList.Items.Count)
        ' Characters 5 to 18 of the list text are the 14-character stamp that the backup's Event
        ' file name also carries.
        Dim stamp = f.BackupList.Items(0).Text.Substring(5, 14)
        Assert.True(File.Exists(Path.Combine(dir, "Backup", "Event" & stamp & ".mdb")))
        ' Without the Event copy, the restore has only the main database to bring back.
        If Not withEvent Then File.Delete(Path.Combine(dir, "Backup", "Event" & stamp & ".mdb"))

        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' Both changes come after the backup, so the restore shows through: sysdno returns to 30,
        ' and the EVENT_LIVE row goes away only when the Event copy exists.
        db.Execute("update systeminfo set sysdno=99")
        Dim ev As New AccessDB(Module1.DBNewPath & "\EVENT.mdb", "")
        ev.Execute("insert into EVENT_LIVE (el_cam_sqno, el_ch_id, el_type) values (1, 1, 1)")
        Threading.Thread.Sleep(1100) ' the safety copy made before the restore gets a later stamp

        f.BackupList.Items(0).Selected = True
        ' The restore sends (10,10) to the stream server, which starts one when none listens: its
        ' window (a socket in XDG_RUNTIME_DIR) is kept in the data folder, apart from other runs.
        Dim xdg = Environment.GetEnvironmentVariable("XDG_RUNTIME_DIR")
        Environment.SetEnvironmentVariable("XDG_RUNTIME_DIR", dir)
        ' PIDs present before the restore, so the cleanup kills only watchdogs it started.
        Dim before = Diagnostics.Process.GetProcesses().Select(Function(p) p.Id).ToList()
        Dim texts As List(Of String)
        Dim watchdog As Boolean
        Try
            ' Yes answers all three prompts, including the backup made before the restore, which
            ' is why the list then holds two backups.
            texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdRestore_Click"), DialogResult.Yes)
            ' Checked inside the Try, before the Finally kills the watchdog.
            watchdog = Module1.FindProc("watchdogpro")
        Finally
            ' Stop what the restore started: that stream server and the watchdog.
            TestEnv.StopServer()
            For Each p In Diagnostics.Process.GetProcesses().Where(Function(x) Not before.Contains(x.Id))
                If Module1.ProcName(p) = "watchdogpro" Then p.Kill()
            Next
            Environment.SetEnvironmentVariable("XDG_RUNTIME_DIR", xdg)
        End Try
        Assert.Equal({"Are you sure to restore the database backup file?", "Do you want to backup database before restore?", "Database backup file is restored."}, texts)
        Assert.Equal(30L, TestEnv.Query("AHERA.mdb", "select sysdno from systeminfo").Rows(0)(0))
        ' With the Event copy, EVENT_LIVE is back to empty; without it, the row inserted above
        ' remains.
        Assert.Equal(If(withEvent, 0, 1), TestEnv.Query("EVENT.mdb", "select * from EVENT_LIVE").Rows.Count)
        Assert.True(watchdog)
        Assert.True(f.cmdRestore.Enabled)
        Assert.Equal(2, f.BackupList.Items.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheSelectedBackupPair()
        Dim dir = TestEnv.LoginAdmin()
        Dim f As New frmBackup
        f.Show()
        TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdBackup_Click"))
        ' One backup is a pair of files, the main database and its Event copy.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(dir, "Backup")).Length)
        f.BackupList.Items(0).Selected = True
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdDelBackup_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want to remove the backup database?", "Backup database remove finish."}, texts)
        ' Removing the selected backup deletes both files of the pair.
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "Backup")))
        Assert.Equal(0, f.BackupList.Items.Count)
        f.Dispose()
    End Sub
End Class
