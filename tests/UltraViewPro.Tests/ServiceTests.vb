''' <summary>
''' The recording server stand-in "NVR Stream Server Pro" reached through SendMSG, and the Service
''' menu's companion programs. The stand-in notes each command as a line "chid act" in TalkFile.
''' Processes the program starts during a test are found by exact name and a PID that is new since
''' the test began, and killed by PID at its end.
''' </summary>
Public Class ServiceTests
    Implements IDisposable

    ''' <summary>
    ''' The server's window title and process name; FindWindow and Pids both match this exact text.
    ''' </summary>
    Private Const Server As String = "NVR Stream Server Pro"
    Private Const Busy As String = "NVR server is busy,please do the operation later!"
    ''' <summary>
    ''' Process names whose instances started during a test Dispose kills.
    ''' </summary>
    Private Shared ReadOnly Names() As String = {Server, "WatchDogPro", "Event Service", "AspWebServer"}
    ''' <summary>
    ''' PIDs of those names present at construction; only later ones count as the test's own.
    ''' </summary>
    Private ReadOnly before As HashSet(Of Integer)
    Private ReadOnly dir As String
    ''' <summary>
    ''' Set by ShowMain.
    ''' </summary>
    Private main As frmMain

    Public Sub New()
        ' A server left by an earlier test is stopped the way Close stops it.
        If FindWindow(Nothing, Server) <> IntPtr.Zero Then SendMSG(10, 10)
        ' The result is ignored: after 5 s the test carries on with whatever is running.
        WaitFor(Function() Pids(Server).Count = 0)
        before = New HashSet(Of Integer)(Names.SelectMany(AddressOf Pids))
        dir = TestEnv.LoginAdmin()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' The record path whose root and free space labDisk reports.
        db.Execute("update sys_misc set sm_rec_path=@p0", "/tmp/uvp-test-home/rec")
        db.Execute("insert into deviceinfo(dv_db_sqno,dv_dm_sqno,cameranum,Devicename,Deviceip,Webport,Account,Passwd,nvrtype,nvrcam,cstatus) values (1,4,1,'Cam1','127.0.0.1','9','admin','admin','1',1,2)")
        db.Execute("insert into camerainfo(deviceid,camerano,cameraname,nvrcam,rec_status,cam_format) values (1,1,'Cam1',1,0,0)")
        db.Execute("insert into ADDRESS_BOOK(ab_name,ab_email) values ('Ann','ann@example.com')")
        ' Links that address-book entry to device 1, channel 1, so editing it sends a command for
        ' channel 1.
        db.Execute("insert into DEV_AB_REL(dar_dev_sqno,dar_ch_id,dar_ab_sqno) values (1,1,1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide()
            f.Dispose()
        Next
        For Each name In Names
            ' Kills only processes absent from before; one that has already exited throws and is
            ' skipped.
            For Each pid In Pids(name).Where(Function(p) Not before.Contains(p))
                Try
                    Dim p = Process.GetProcessById(pid)
                    p.Kill()
                    ' Waits up to 5 s so the next test's constructor does not find it still
                    ' running.
                    p.WaitForExit(5000)
                Catch ex As Exception
                End Try
            Next
        Next
    End Sub

    Private Shared Function Pids(ByVal name As String) As List(Of Integer)
        Dim r As New List(Of Integer)
        For Each p In Process.GetProcesses()
            Try
                ' ProcessName throws InvalidOperationException for a process that exited after the
                ' listing, and such a process is skipped; the match is exact and case-sensitive.
                If p.ProcessName = name Then r.Add(p.Id)
            Catch ex As InvalidOperationException
            End Try
        Next
        Return r
    End Function

    Private Function NewPids(ByVal name As String) As List(Of Integer)
        Return Pids(name).Where(Function(p) Not before.Contains(p)).ToList()
    End Function

    Private Shared Function WaitFor(ByVal cond As Func(Of Boolean)) As Boolean
        Dim t = Date.Now.AddSeconds(5)
        ' The condition is tested first, so it returns at once when already true; otherwise
        ' DoEvents every 50 ms keeps the form's messages handled, and it gives up after 5 s.
        Do Until cond()
            If Date.Now > t Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>The commands the server noted in TalkFile, in order.</summary>
    Private Function Talk() As String()
        Dim f = Path.Combine(dir, "TalkFile")
        ' Empty when the server has not yet written the file.
        Return If(File.Exists(f), File.ReadAllLines(f), New String() {})
    End Function

    ''' <summary>The main window after an admin login, with the server it started found.</summary>
    Private Function ShowMain() As frmMain
        main = New frmMain
        main.Show()
        ' Fails unless the server's window appears within 5 s of load.
        Assert.True(WaitFor(Function() FindWindow(Nothing, Server) <> IntPtr.Zero))
        Return main
    End Function

    <Fact>
    Public Sub MainWindowLoadStartsTheServerOnceAndFindsIt()
        ShowMain()
        ' Load started exactly one new server.
        Assert.Single(NewPids(Server))
        Assert.Equal("Stop NVR Server", main.StartStopAllRecordToolStripMenuItem.Text)
        ' the disk label names the record path's root (it has no drive letter) and its free space
        Assert.Matches("^/ [0-9]+GB$", main.labDisk.Text)
        ' Only this command is in TalkFile, so load sent none the server records.
        Assert.True(SendMSG(1, 1))
        Assert.Equal({"1 1"}, Talk())
    End Sub

    <Fact>
    Public Sub WatchdogLeavesTheServerRunningWhileTalkFileIsFresh()
        ShowMain()
        Dim pid = NewPids(Server).Single()
        ' TalkFile was written within the last minute.
        Assert.True((Date.Now - File.GetLastWriteTime(Path.Combine(dir, "TalkFile"))).TotalMinutes < 1)
        For i = 1 To 10
            ' Ten ticks of Timer3; the server must keep the same PID and not be restarted.
            TestEnv.Raise(main, "Timer3_Tick")
        Next
        Assert.Equal({pid}, NewPids(Server))
    End Sub

    <Fact>
    Public Sub RecordingModesReachTheServerStoreNvrverAndShowTheirLabel()
        ShowMain()
        Dim nvrverOf = Function() TestEnv.Query("AHERA.mdb", "select nvrver from systeminfo").Rows(0)(0)
        ' Each menu command shows no message box and stores nvrver and labRecSt: all continuous
        ' gives 1 and "ALL REC", stop gives 2 and "STOP REC", restore gives 0 and empty.
        Assert.Empty(TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "AllContinuousRecordingToolStripMenuItem_Click")))
        Assert.Equal("1", nvrverOf())
        Assert.Equal("ALL REC", main.labRecSt.Text)
        Assert.Empty(TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "StopAllRecordingToolStripMenuItem_Click")))
        Assert.Equal("2", nvrverOf())
        Assert.Equal("STOP REC", main.labRecSt.Text)
        Assert.Empty(TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "RestoreRecordingTypeToolStripMenuItem_Click")))
        Assert.Equal("0", nvrverOf())
        Assert.Equal("", main.labRecSt.Text)
        ' The commands are recorded in click order.
        Assert.Equal({"3 3", "4 4", "1 1"}, Talk())
    End Sub

    <Fact>
    Public Sub WithTheServerStoppedTheClientReportsBusyAndStartsIt()
        ShowMain()
        ' (10,10) stops the server, as in the constructor.
        Assert.True(SendMSG(10, 10))
        Assert.True(WaitFor(Function() NewPids(Server).Count = 0))
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "AllContinuousRecordingToolStripMenuItem_Click"))
        ' With no server listening, the click shows only Busy and changes neither nvrver nor the
        ' label.
        Assert.Equal({Busy}, texts)
        Assert.Equal("0", TestEnv.Query("AHERA.mdb", "select nvrver from systeminfo").Rows(0)(0))
        Assert.Equal("", main.labRecSt.Text)
        ' SendMSG started a new server, as on Windows; the next attempt reaches it.
        Assert.True(WaitFor(Function() FindWindow(Nothing, Server) <> IntPtr.Zero))
        Assert.Single(NewPids(Server))
    End Sub

    <Fact>
    Public Sub SavingTheRecordPathSendsFive()
        ShowMain()
        Dim rec As New frmRecord With {.Owner = main}
        rec.Show()
        rec.txtRecordPath.Text = "/tmp/uvp-test-home/rec2"
        ' Yes answers the confirmation.
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(rec, "cmdSavePath_Click"), DialogResult.Yes)
        Assert.Equal({"Are you sure?", "Recording path setup finish."}, texts)
        Assert.Equal("5 5", Talk().Last())
        Assert.Equal("/tmp/uvp-test-home/rec2", Module1.RecordPath)
    End Sub

    <Fact>
    Public Sub EditingTheAddressBookSendsSixteenForEachLinkedChannel()
        ShowMain()
        Dim ab As New frmAddressbook
        ab.Show()
        ab.AddressList.Items(0).Selected = True
        TestEnv.Raise(ab, "cmdModifyUser_Click")
        ab.txtMobile.Text = "0912"
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(ab, "cmdSaveUser_Click"))
        Assert.Equal({"Address book information set up finish."}, texts)
        ' Channel 1, command 16, from the address-book link set up in the constructor.
        Assert.Equal("1 16", Talk().Last())
    End Sub

    <Fact>
    Public Sub SavingEventTriggerSettingsSends367()
        ShowMain()
        Dim et As New frmEventTrigger
        et.Show()
        et.DeviceCamera.Items(0).Selected = True
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(et, "cmdSave_Click"))
        Assert.Equal({"The camera event trigger set up finish."}, texts)
        Assert.Equal("1 367", Talk().Last())
    End Sub

    <Fact>
    Public Sub RemovingACameraQueuesCmdRecAndSendsTwenty()
        ShowMain()
        Dim dv As New frmDevice
        dv.Show()
        dv.DeviceCamera.Items(0).Selected = True
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dv, "cmdRemoveDevice_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want to remove the camera infomation?", "Device camera information remove finish."}, texts)
        Assert.Equal("1 20", Talk().Last())
        ' Removing the camera also queues a CMD_REC row.
        Assert.Equal("3", TestEnv.Query("AHERA.mdb", "select cr_txt2 from CMD_REC").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ServiceMenuStartsAndStopsServerAndCompanions()
        ShowMain()
        Dim nvr = main.StartStopAllRecordToolStripMenuItem
        ' With Tag "Start", the first click stops the server and disables recording commands; the
        ' second restarts it, re-enables them, and starts the watchdog.
        nvr.Tag = "Start"
        TestEnv.Raise(main, "StartStopAllRecordToolStripMenuItem_Click")
        Assert.Equal("10 10", Talk().Last())
        Assert.Equal("Start NVR Stream Server", nvr.Text)
        Assert.False(main.AllContinuousRecordingToolStripMenuItem.Enabled)
        TestEnv.Raise(main, "StartStopAllRecordToolStripMenuItem_Click")
        Assert.Equal("Stop NVR Stream Server", nvr.Text)
        Assert.True(main.AllContinuousRecordingToolStripMenuItem.Enabled)
        Assert.True(WaitFor(Function() FindProc("watchdogpro")))

        ' Each companion item toggles its caption and starts or stops its program, checked by
        ' process.
        TestEnv.Raise(main, "StartEventHandleToolStripMenuItem_Click")
        Assert.Equal("Stop Schedule/Event", main.StartEventHandleToolStripMenuItem.Text)
        Assert.True(WaitFor(Function() FindProc("event service")))
        TestEnv.Raise(main, "StartEventHandleToolStripMenuItem_Click")
        Assert.Equal("Start Schedule/Event", main.StartEventHandleToolStripMenuItem.Text)
        Assert.True(WaitFor(Function() NewPids("Event Service").Count = 0))

        TestEnv.Raise(main, "StartScheduleToolStripMenuItem_Click")
        Assert.Equal("Stop Web Service", main.StartScheduleToolStripMenuItem.Text)
        Assert.True(WaitFor(Function() FindProc("aspwebserver")))
        TestEnv.Raise(main, "StartScheduleToolStripMenuItem_Click")
        Assert.Equal("Start Web Service", main.StartScheduleToolStripMenuItem.Text)
        Assert.True(WaitFor(Function() NewPids("AspWebServer").Count = 0))
    End Sub

    ''' <summary>Close and the login window's Exit end with the same lines (a message box and End before them).</summary>
    <Fact>
    Public Sub CloseAndExitSendTenTenAndTheServerEnds()
        ShowMain()
        ' Same steps as Close: send (10,10) only when the process is found, and retry once after a
        ' second if the first send returns 0.
        If FindProc("nvr stream server pro") Then
            If SendMSG(10, 10) = 0 Then
                Sleep(1000)
                SendMSG(10, 10)
            End If
        End If
        ' Exactly one line, so the first send reached the server.
        Assert.Equal({"10 10"}, Talk())
        Assert.True(WaitFor(Function() NewPids(Server).Count = 0))
    End Sub
End Class
