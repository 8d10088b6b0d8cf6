''' <summary>
''' Device Setting and the main window's camera jobs against camera stand-ins (stubs/camera,
''' started here on free ports and killed by PID at the end). Each stand-in writes every request it
''' gets to its log as "&lt;status&gt; &lt;method&gt; &lt;path?query&gt;".
''' </summary>
Public Class CameraTests
    Implements IDisposable

    ''' <summary>
    ''' Holds one camera process started by StartCamera: its Process, the port it reported, and the
    ''' log file it appends each received request to. Dispose kills the process and deletes the log.
    ''' </summary>
    Private Class Camera
        Public Proc As Process, Port As Integer, Log As String
        ''' <summary>
        ''' Reads the whole log again on every call, so it returns each request received up to that
        ''' moment, one line each, such as "200 GET /cgi/admin/param.cgi?action=alllist".
        ''' </summary>
        Public Function Requests() As String()
            Return File.ReadAllLines(Log)
        End Function
        ''' <summary>A CGI request of the test's own (to read or change the camera's settings).</summary>
        Public Function [Get](ByVal pathAndQuery As String) As String
            Using c As New Net.WebClient
                ' Always sends admin:admin as Basic credentials, whatever password the camera was
                ' started with.
                c.Headers(Net.HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("admin:admin"))
                Return c.DownloadString("http://127.0.0.1:" & Port & pathAndQuery)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Every camera this instance started, so Dispose can stop each process and remove its log.
    ''' </summary>
    Private ReadOnly cams As New List(Of Camera)
    ''' <summary>
    ''' Only OpenMain sets this, and only then does Dispose stop the stream server, because the main
    ''' window is what starts it.
    ''' </summary>
    Private mainShown As Boolean

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from its own admin
        ' login.
        TestEnv.LoginAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies OpenForms first because disposing a form removes it from that collection,
        ' and changing a collection while enumerating it throws.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide() : f.Dispose()
        Next
        For Each c In cams
            ' A test may already have killed a camera, so Kill is skipped then. WaitForExit still
            ' runs, so the process has ended before its log is deleted.
            If Not c.Proc.HasExited Then c.Proc.Kill()
            c.Proc.WaitForExit()
            File.Delete(c.Log)
        Next
        ' The main window started the stream server stand-in.
        If mainShown Then TestEnv.StopServer()
    End Sub

    Private Function StartCamera(Optional ByVal password As String = "admin") As Camera
        ' The GUID in the log name keeps apart the logs of cameras started in the same run.
        Dim c As New Camera With {.Log = Path.Combine(Path.GetTempPath(), "uvp-camera-" & Guid.NewGuid().ToString("N") & ".log")}
        ' Arguments are port, user, password and log path. Port 0 lets the system pick a free
        ' port, and the log path is quoted in case the temp folder contains spaces.
        Dim si As New ProcessStartInfo(Path.Combine(Application.StartupPath, "camera-standin"), "0 admin " & password & " """ & c.Log & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        c.Proc = Process.Start(si)
        ' The process's first output line carries its port after the last colon, e.g. a line
        ' ending in ":51234" gives 51234. Reading it blocks until the camera has reported in.
        c.Port = CInt(c.Proc.StandardOutput.ReadLine().Split(":"c).Last())
        cams.Add(c)
        Return c
    End Function
    ''' <summary>Runs action; while the modal dialog it opens is up, check gets it; then it is closed.</summary>
    Private Shared Sub WithDialog(ByVal action As Action, ByVal check As Action(Of Form))
        Dim seen As Form = Nothing
        TestEnv.WhileTicking(action, Sub()
                                         ' Takes the first form that is both modal and visible;
                                         ' any such form counts, not only one opened by action.
                                         Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                         ' The callback keeps firing while action is still inside
                                         ' the dialog's modal loop, so seen makes check run and
                                         ' the dialog close only once.
                                         If f IsNot Nothing AndAlso seen Is Nothing Then seen = f : check(f) : f.Close()
                                     End Sub)
        ' Fails the test if action never opened a modal dialog.
        Assert.NotNull(seen)
    End Sub

    ''' <summary>The colour at a point of what a viewer control paints.</summary>
    Private Shared Function PixelAt(ByVal c As Control, ByVal fx As Double, ByVal fy As Double) As Color
        ' The fractions are of the control's size: on an 800 x 600 control, fx 0.02 and fy 0.1
        ' read the pixel at (16, 60).
        Using b As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
            Return b.GetPixel(CInt(c.Width * fx), CInt(c.Height * fy))
        End Using
    End Function

    Private Function OpenDevice() As frmDevice
        Dim dev As New frmDevice
        dev.Show()
        Return dev
    End Function

    ''' <summary>The Device Setting editor on a new camera at cam, probed with Preview.</summary>
    Private Function PreviewNew(ByVal cam As Camera, Optional ByVal password As String = "admin") As frmDevice
        Dim dev = OpenDevice()
        ' New Device comes first, so the fields filled next belong to a fresh record. Preview then
        ' probes the camera at that address and port with the given password.
        TestEnv.Raise(dev, "cmdNewDevice_Click")
        dev.txtIPAddress.Text = "127.0.0.1"
        dev.txtWebport.Text = CStr(cam.Port)
        dev.txtConnectPwd.Text = password
        TestEnv.Raise(dev, "cmdPreview_Click")
        Return dev
    End Function

    Private Function Sensitivities(ByVal title As String) As Object()
        ' Rows(0) throws if no camera with that title was saved. ItemArray keeps the select's
        ' column order, which the tests compare against directly.
        Return TestEnv.Query("AHERA.mdb", "select sensitivity1, sensitivity2, sensitivity3, rec_type, cam_format, remark from camerainfo where cameraname=@p0", title).Rows(0).ItemArray
    End Function

    <Fact>
    Public Sub SearchListsBothCamerasAndAddCopiesOne()
        ' With two cameras the search lists more than one entry, which shows that the selected row
        ' is the one copied, not simply the first.
        Dim a = StartCamera(), b = StartCamera()
        Dim dev = OpenDevice()
        TestEnv.Raise(dev, "cmdNewDevice_Click")
        Dim s As New frmSearch With {.Owner = dev}
        s.Show()
        Assert.Equal({"Search complete."}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(s, "Button1_Click")))
        ' Rows are filtered by port because the search may also list other devices it finds.
        ' Column 0 is the address, 1 the port, 2 the title and 4 the model.
        Dim rows = s.DeviceList.Items.Cast(Of ListViewItem)().Where(Function(i) i.SubItems(1).Text = CStr(a.Port) Or i.SubItems(1).Text = CStr(b.Port)).ToList()
        Assert.Equal(2, rows.Count)
        Dim ra = rows.First(Function(r) r.SubItems(1).Text = CStr(a.Port))
        Assert.Equal({"127.0.0.1", "Camera-" & a.Port, "IPCAM-SIM"}, {ra.Text, ra.SubItems(2).Text, ra.SubItems(4).Text})
        rows.First(Function(r) r.SubItems(1).Text = CStr(b.Port)).Selected = True
        TestEnv.Raise(s, "cmdAddDevice_Click")
        Assert.Equal({"127.0.0.1", CStr(b.Port), "Camera-" & b.Port, "IPCAM-SIM"}, {dev.txtIPAddress.Text, dev.txtWebport.Text, dev.txtCameraTitle.Text, dev.txtModelName.Text})
        ' After Add, the address and port boxes are locked, so the copied address cannot be
        ' edited.
        Assert.False(dev.txtIPAddress.Enabled Or dev.txtWebport.Enabled)
    End Sub

    <Fact>
    Public Sub NewCameraIsProbedShownAndSavedWithItsMotionSensitivities()
        Dim cam = StartCamera()
        ' Window 2 is set to 45 before the probe, so finding 45 in the saved sensitivity2 shows
        ' the values were read from this camera.
        cam.Get("/cgi/admin/param.cgi?action=update&group=Motion.2&sensitivity=45")
        Dim dev = PreviewNew(cam)
        Assert.Equal("IPCAM-SIM", dev.txtModelName.Text)
        Assert.True(dev.cmdSaveDevice.Enabled, "save")
        Assert.True(dev.Button1.Enabled, "motion")
        Assert.True(dev.RBRecordType2.Enabled, "type")
        Assert.True(dev.AxUltraCamX2.Visible, "visible")
        ' the preview shows the camera's picture (the viewer's colour bars)
        TestEnv.Pump(Function() PixelAt(dev.AxUltraCamX2, 0.02, 0.1).ToArgb() = Color.Silver.ToArgb())
        dev.txtCameraTitle.Text = "Door"
        dev.RBRecord1.Checked = True
        dev.RBRecordType2.Checked = True
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dev, "cmdSaveDevice_Click"))
        Assert.Contains("Device camera information set up finish.", texts)
        ' The columns are sensitivity1 to 3, rec_type, cam_format and remark. The 45 is the value
        ' written to window 2, rec_type 2 goes with RBRecordType2 being checked, and the model
        ' lands in remark.
        Assert.Equal(New Object() {80L, 45L, 60L, 2L, 0L, "IPCAM-SIM"}, Sensitivities("Door"))
        ' Both the parameter list and the motion list must have been requested, and each must have
        ' been answered with 200.
        Assert.Contains("200 GET /cgi/admin/param.cgi?action=alllist", cam.Requests())
        Assert.Contains("200 GET /cgi/motion/md.cgi?action=listall", cam.Requests())
        Assert.Equal("Door", dev.DeviceCamera.Items(0).Text)
    End Sub

    <Fact>
    Public Sub ModifyReadsTheSensitivitiesAgainAndRemoveDeletesTheCamera()
        Dim cam = StartCamera()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' The device and camera rows are written straight to the database and point at this
        ' camera's port, so Modify has an existing entry to load.
        db.Execute("insert into deviceinfo (dv_db_sqno, dv_dm_sqno, Devicename, Deviceip, Webport, Account, Passwd, nvrcam) values (1, 4, 'Door', '127.0.0.1', @p0, 'admin', 'admin', 1)", CStr(cam.Port))
        db.Execute("insert into camerainfo (deviceid, camerano, cameraname, nvrcam, rec_type) values (1, 1, 'Door', 1, 0)")
        db.CloseDB()
        Dim dev = OpenDevice()
        dev.DeviceCamera.Items(0).Selected = True
        TestEnv.Raise(dev, "cmdModifyDevice_Click")
        TestEnv.Raise(dev, "cmdPreview_Click")
        ' Window 3 changes after Preview, so sensitivity3 reads 20 only if Save asks the camera
        ' again instead of reusing what Preview read.
        cam.Get("/cgi/admin/param.cgi?action=update&group=Motion.3&sensitivity=20")
        dev.txtCameraTitle.Text = "Gate"
        dev.RBStreamType1.Checked = True
        dev.RBRecord1.Checked = True
        dev.RBRecordType2.Checked = True
        Assert.Contains("Device camera information set up finish.", TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dev, "cmdSaveDevice_Click")))
        ' cam_format is now 1, where the new-camera test saved 0, matching RBStreamType1 being
        ' checked here.
        Assert.Equal(New Object() {80L, 70L, 20L, 2L, 1L, "IPCAM-SIM"}, Sensitivities("Gate"))
        dev.DeviceCamera.Items(0).Selected = True
        ' Yes answers the confirmation. Both the question and the result message are then checked
        ' in order.
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dev, "cmdRemoveDevice_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want to remove the camera infomation?", "Device camera information remove finish."}, texts)
        ' The camera table ends empty because the single inserted camera was removed.
        Assert.Equal(0, TestEnv.Query("AHERA.mdb", "select * from camerainfo").Rows.Count)
    End Sub

    <Fact>
    Public Sub SetMotionChangesAWindowsSensitivityOnTheCameraAndSaveStoresIt()
        Dim cam = StartCamera()
        Dim dev = PreviewNew(cam)
        WithDialog(Sub() TestEnv.Raise(dev, "Button1_Click"),
                   Sub(f)
                       Dim view = CType(f, frmMotion).AxUltraCamX1
                       Assert.True(view.Visible)
                       ' The dialog's viewer connects to the same port as the device being edited.
                       Assert.Equal(cam.Port, view.RemotePort)
                       ' the motion view lists the camera's windows; window 1 is set to 35
                       CType(view.Controls.Find("Motion.1", False).Single(), NumericUpDown).Value = 35
                   End Sub)
        Assert.Contains("sensitivity=35", cam.Get("/cgi/admin/param.cgi?action=list&group=Motion.1"))
        dev.RBRecord1.Checked = True
        dev.RBRecordType2.Checked = True
        Assert.Contains("Device camera information set up finish.", TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dev, "cmdSaveDevice_Click")))
        ' The test never sets a title, so the saved row is looked up under "Camera". Its first
        ' sensitivity holds the 35 set in the dialog.
        Assert.Equal(35L, Sensitivities("Camera")(0))
    End Sub

    <Fact>
    Public Sub WrongPasswordFailsTheProbe()
        Dim cam = StartCamera("secret")
        Dim dev As frmDevice = Nothing
        ' A failed probe shows no message box. dev is assigned inside the lambda so the form can
        ' still be checked afterwards.
        Assert.Empty(TestEnv.AnswerMessageBoxes(Sub() dev = PreviewNew(cam, "wrong")))
        Assert.Equal("", dev.txtModelName.Text)
        Assert.False(dev.cmdSaveDevice.Enabled Or dev.Button1.Enabled)
        ' The camera answered the probe with 401, and that refusal left the model box empty and
        ' Save and Motion disabled.
        Assert.Contains("401 GET /cgi/admin/param.cgi?action=alllist", cam.Requests())
        ' the preview shows the program's "Connecting..." in yellow on black
        Assert.True(dev.AxUltraCamX2.Visible)
        Assert.Equal(0.0, dev.AxUltraCamX2.FrameRate)
        ' No frames arrive, so the frame rate stays 0 and the sampled point is black instead of
        ' the silver of a live picture.
        Assert.Equal(Color.Black.ToArgb(), PixelAt(dev.AxUltraCamX2, 0.02, 0.1).ToArgb())
    End Sub

    ''' <summary>The main window in single view with one tile per camera stand-in.</summary>
    Private Function OpenMain(ByVal ParamArray list() As Camera) As frmMain
        ' Camera i becomes a device named "Dev" & i with nvrcam i, plus a camera "Cam" & i on it;
        ' for example, the second camera becomes Dev2/Cam2 at its own port.
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        For i As Integer = 1 To list.Length
            db.Execute("insert into deviceinfo (dv_db_sqno, Devicename, Deviceip, Webport, Account, Passwd, nvrcam) values (1, @p0, '127.0.0.1', @p1, 'admin', 'admin', @p2)", "Dev" & i, CStr(list(i - 1).Port), i)
            db.Execute("insert into camerainfo (deviceid, camerano, cameraname, nvrcam) values (@p0, 1, @p1, @p0)", i, "Cam" & i)
        Next
        db.CloseDB()
        Dim main As New frmMain
        main.Show()
        ' Records that the stream server was started, for Dispose.
        mainShown = True
        Return main
    End Function

    Private Shared Function Tile(ByVal main As frmMain, ByVal cam As Camera) As AxUCamManagerLib.AxUCamManagerX
        ' First throws if no tile is connected to that camera's port.
        Return main.Panel1.Controls.OfType(Of AxUCamManagerLib.AxUCamManagerX)().First(Function(c) c.RemotePort = cam.Port)
    End Function

    <Fact>
    Public Sub TilesShowTheirCamerasAndAStoppedCameraShowsConnecting()
        Dim a = StartCamera(), b = StartCamera()
        Dim main = OpenMain(a, b)
        ' And evaluates both sides, so the wait ends only once both tiles report a frame rate
        ' above zero.
        TestEnv.Pump(Function() Tile(main, a).FrameRate > 0 And Tile(main, b).FrameRate > 0)
        Dim ta = Tile(main, a)
        Assert.True(ta.Visible)
        Assert.Equal(Color.Silver.ToArgb(), PixelAt(ta, 0.02, 0.1).ToArgb())
        ' Killing b cuts its tile's stream. The wait below ends once that tile's frame rate falls
        ' to 0.
        b.Proc.Kill()
        TestEnv.Pump(Function() Tile(main, b).FrameRate = 0)
        Assert.Equal(Color.Black.ToArgb(), PixelAt(Tile(main, b), 0.02, 0.1).ToArgb())
    End Sub

    <Fact>
    Public Sub PanTiltZoomFocusAndPresetsReachTheCamera()
        Dim cam = StartCamera()
        Dim main = OpenMain(cam)
        ' Five pan, tilt, zoom and focus buttons are clicked. Each must produce one of the
        ' requests asserted below.
        For Each b In {"PictureBox29", "PictureBox30", "PictureBox36", "PictureBox38", "PictureBox43"}
            TestEnv.Raise(main, b & "_Click")
        Next
        TestEnv.Raise(main, "ToolStripMenuItem7_Click")   ' set preset 2
        TestEnv.Raise(main, "PictureBox31_Click")         ' home
        TestEnv.Raise(main, "ToolStripMenuItem15_Click")  ' go to preset 2
        ' The log is read once, after all clicks, and each expected request must appear in it with
        ' status 200.
        Dim r = cam.Requests()
        For Each q In {"/cgi/admin/ptctrl.cgi?action=move&Cmd=up", "/cgi/admin/ptctrl.cgi?action=move&Cmd=right",
                       "/cgi/admin/rs485ctl.cgi?action=move&Cmd=zoomin", "/cgi/admin/rs485ctl.cgi?action=move&Cmd=focusfar",
                       "/cgi/admin/rs485ctl.cgi?action=move&Cmd=autofocus&Set=off", "/cgi/admin/rs485ctl.cgi?action=addpreset&Cmd=2",
                       "/admin/ptctl.cgi?position=1&positionname=p1", "/cgi/admin/ptctrl.cgi?action=move&Cmd=Position2"}
            Assert.Contains("200 GET " & q, r)
        Next
        ' the camera went back to where preset 2 was stored
        Assert.StartsWith("Pan=1" & vbCrLf & "Tilt=1" & vbCrLf & "Zoom=2" & vbCrLf, cam.Get("/cgi/admin/param.cgi?action=list&group=PTZ"))
    End Sub

    <Fact>
    Public Sub SnapshotWritesAJpegAndDigitalZoomScalesThePicture()
        Dim cam = StartCamera()
        Dim main = OpenMain(cam)
        Dim t = Tile(main, cam)
        ' The snapshot is taken from a live picture, so the test waits for frames first.
        TestEnv.Pump(Function() t.FrameRate > 0)
        Dim folder = Path.Combine(Module1.DBNewPath.Replace("\", "/"), "Snapshot", "CAM000")
        WithDialog(Sub() TestEnv.Raise(main, "SnapshotToolStripMenuItem_Click"),
                   Sub(f)
                       ' Single requires exactly one JPEG in the folder while the dialog is up.
                       ' The raw-format GUID checks that the file really is JPEG, not just named
                       ' so.
                       Dim jpg = Directory.GetFiles(folder, "*.jpg").Single()
                       Using img = Image.FromFile(jpg)
                           Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                       End Using
                   End Sub)
        Assert.Equal(Color.Silver.ToArgb(), PixelAt(t, 0.02, 0.1).ToArgb())
        TestEnv.Raise(main, "ToolStripMenuItem23_Click")   ' Digital Zoom x2
        ' Zoom x2 enlarges the picture, so a different part of it, painted gold, now lies under
        ' the same point.
        Assert.Equal(Color.Gold.ToArgb(), PixelAt(t, 0.02, 0.1).ToArgb())
        TestEnv.Raise(main, "ToolStripMenuItem22_Click")
        ' ToolStripMenuItem22 brings back the unzoomed picture, silver again at that point.
        Assert.Equal(Color.Silver.ToArgb(), PixelAt(t, 0.02, 0.1).ToArgb())
    End Sub

    <Fact>
    Public Sub ListenAndTalkFollowTheCamerasAudioSettings()
        Dim cam = StartCamera()
        Dim main = OpenMain(cam)
        ' Each click swaps the button's image, showing it was switched on. The PictureBox26 click
        ' also asks the camera whether its speaker is enabled.
        TestEnv.Raise(main, "PictureBox24_Click")
        Assert.EndsWith("N_ButtonO_r2_c12.jpg", main.PictureBox12.ImageLocation)
        TestEnv.Raise(main, "PictureBox26_Click")
        Assert.EndsWith("N_Button_r2_c1.jpg", main.PictureBox7.ImageLocation)
        Assert.Contains("200 GET /cgi/admin/param.cgi?action=list&group=Audio&name=SpeakerEnabled", cam.Requests())
        ' speaker and microphone switched off on the camera: the program says so
        cam.Get("/cgi/admin/param.cgi?action=update&group=Audio&SpeakerEnabled=no&MicEnabled=no")
        ' With speaker and microphone disabled on the camera, each click now shows exactly one
        ' message naming what is disabled.
        Assert.Equal({"Camera speraker is disabled."}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "PictureBox26_Click")))
        Assert.Equal({"Camera microphone is disabled."}, TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "PictureBox24_Click")))
        ' leaving single view for 8 x 8 switches listen and talk off
        TestEnv.Raise(main, "X8ToolStripMenuItem_Click")
        ' Both buttons return to their off images after the layout change.
        Assert.EndsWith("2N_Button_r1_c14.jpg", main.PictureBox12.ImageLocation)
        Assert.EndsWith("2N_Button_r1_c1.jpg", main.PictureBox7.ImageLocation)
    End Sub
End Class
