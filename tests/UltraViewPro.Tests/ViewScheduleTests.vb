''' <summary>
''' View Setting (maps with camera markers, camera groups) and Schedule Configure, with three cameras
''' Cam1..Cam3 (channels 1..3, ports 11..13) and each dialog opened by its caller.
''' </summary>
Public Class ViewScheduleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with a fresh data folder,
    ''' the admin login globals and three devices, each with one camera, before any form is opened.
    ''' </summary>
    Public Sub New()
        TestEnv.LoginAdmin()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        For i As Integer = 1 To 3
            ' Device i gets name "Cam"&i and web port "1"&i, so ports 11, 12 and 13. The
            ' camerainfo insert below uses i as deviceid, so it relies on the fresh table
            ' numbering these devices 1..3.
            db.Execute("insert into deviceinfo (dv_db_sqno, Devicename, Deviceip, Webport, Account, Passwd, nvrcam) values (1, @p0, '127.0.0.1', @p1, 'admin', 'admin', @p2)", "Cam" & i, "1" & i, i)
            ' @p0 is used twice, so deviceid and nvrcam both get i; each camera is number 1 on its
            ' device and carries the device's name.
            db.Execute("insert into camerainfo (deviceid, camerano, cameraname, nvrcam) values (@p0, 1, @p1, @p0)", i, "Cam" & i)
        Next
    End Sub

    ''' <summary>
    ''' Only NewMain sets this; Dispose uses it to decide whether the server started by the main
    ''' window must be stopped.
    ''' </summary>
    Private mainShown As Boolean

    ''' <summary>Closes the forms; the main window started the stream server stand-in: (10,10) stops it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to a list first, because disposing a form removes it from
        ' Application.OpenForms while it is being enumerated.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide() : f.Dispose()
        Next
        ' Tests that never showed frmMain skip StopServer, which would otherwise poll for up to 5
        ' s for a window that never appears.
        If mainShown Then TestEnv.StopServer()
    End Sub

    ''' <summary>Runs action; when it shows a dialog of type T, fill works it and it is closed.</summary>
    Private Sub InDialog(Of T As Form)(ByVal action As Action, ByVal fill As Action(Of T))
        ' seen makes fill run at most once. The timer keeps ticking during fill, which may run
        ' nested dialogs, and after Close, so a later tick could otherwise find the same dialog
        ' again.
        Dim seen As Boolean = False
        ' An exception thrown inside a tick would surface in the dialog's message loop, not in the
        ' test. It is kept here and rethrown once action has returned.
        Dim err As Exception = Nothing
        TestEnv.WhileTicking(action, Sub()
                                         ' Only a visible T counts, so a form that has been
                                         ' created but not yet shown is left for a later tick.
                                         Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                         If f Is Nothing OrElse seen Then Exit Sub
                                         seen = True
                                         Try
                                             fill(f)
                                         Catch ex As Exception
                                             err = ex
                                         End Try
                                         ' Close ends the dialog that action is waiting on, so
                                         ' action can return. It runs even when fill failed, which
                                         ' keeps a failing test from hanging.
                                         f.Close()
                                     End Sub)
        If err IsNot Nothing Then Throw err
        ' If action returns without ever showing a T, the test fails here with the form's type
        ' name.
        Assert.True(seen, GetType(T).Name & " was not shown")
    End Sub

    ''' <summary>
    ''' Shows the main window modelessly and records that Dispose must stop the server it starts.
    ''' </summary>
    Private Function NewMain() As frmMain
        Dim main As New frmMain
        main.Show()
        mainShown = True
        Return main
    End Function

    <Fact>
    Public Sub MapWithTwoMarkersShowsInEmapAndMarkerOpensLiveView()
        ' DBNewPath is built with a backslash, and the replace turns it into a usable path under
        ' the /tmp home. For example, home "/tmp/x" gives DBNewPath "/tmp/x\UltraView Pro" and pic
        ' "/tmp/x/UltraView Pro/floor.png".
        Dim pic = Path.Combine(Module1.DBNewPath.Replace("\", "/"), "floor.png")
        Using b As New Bitmap(400, 300)
            b.Save(pic, Imaging.ImageFormat.Png)
        End Using
        Dim main = NewMain()
        InDialog(Of frmViewSetting)(Sub() TestEnv.Raise(main, "ToolStripMenuItem1_Click"),
            Sub(f)
                Assert.Equal("View > View Setting", f.Label1.Text)
                ' The map editor lives on TabPage2.
                f.TabControl1.SelectedTab = f.TabPage2
                f.txtMapTitle.Text = "Floor 1"
                f.txtMapFile.Text = pic
                ' Rows 0 and 2 are Cam1 and Cam3. Each row gets a checked flag, keeps its camera
                ' cell unchanged and takes x, y as text. Row 1 (Cam2) stays unchecked, which is
                ' why its marker is hidden below.
                f.MapCameraGrid.Rows(0).SetValues(True, f.MapCameraGrid.Rows(0).Cells(1).Value, "50", "40")
                f.MapCameraGrid.Rows(2).SetValues(True, f.MapCameraGrid.Rows(2).Cells(1).Value, "200", "120")
                TestEnv.Raise(f, "cmdSaveMap_Click")
                Assert.Equal({"Floor 1"}, f.MapList.Items.Cast(Of String)())
            End Sub)

        ' the main window reloaded its map lists; picking the map shows both markers on the picture
        main.MAPList1.Items(0).Selected = True
        ' The handler works on the selected item, so the item is selected first and then a left
        ' click at (5,5) is passed in.
        TestEnv.Raise(main, "MAPList1_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(main.Panel3.Visible)
        Assert.NotNull(main.Panel16.BackgroundImage)
        Assert.True(main.Cam1.Visible And main.Cam3.Visible)
        Assert.False(main.Cam2.Visible)
        Assert.Equal(New Point(50, 40), main.Cam1.Location)
        Assert.Equal(New Point(200, 120), main.Cam3.Location)
        ' The tooltip puts the two-digit channel before the name: Cam3 on channel 3 gives
        ' "03:Cam3".
        Assert.Equal("03:Cam3", main.ToolTip1.GetToolTip(main.Cam3))

        ' clicking Cam3's marker opens that camera's live view
        Dim label As String = Nothing
        ' OnClick is protected on Control, so it is invoked through reflection to raise the
        ' marker's Click event as a real click would. fill only reads the camera label before the
        ' dialog is closed.
        InDialog(Of frmMapView)(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.Cam3, {EventArgs.Empty}),
            Sub(v) label = v.labCamera.Text)
        Assert.Equal("Camera Name:Cam3", label)
    End Sub

    <Fact>
    Public Sub GroupListsItsCamerasUnderGroupViewAndInTheTiles()
        ' Here the picture only has to exist, so a small image is enough.
        Dim pic = Path.Combine(Module1.DBNewPath.Replace("\", "/"), "floor.png")
        Using b As New Bitmap(40, 30)
            b.Save(pic, Imaging.ImageFormat.Png)
        End Using
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' In the fresh database this map becomes number 1, which the EMAPSET row's ms_mp_sqno
        ' refers to when it puts camera 3 on it.
        db.Execute("insert into EMAP (mp_title, mp_file) values ('Floor 1', @p0)", pic)
        db.Execute("insert into EMAPSET (ms_mp_sqno, ms_camid, ms_direct, ms_posindex) values (1, 3, 10, 10)")
        Dim main = NewMain()
        Dim texts As List(Of String) = Nothing
        InDialog(Of frmViewSetting)(Sub() TestEnv.Raise(main, "ToolStripMenuItem1_Click"),
            Sub(f)
                TestEnv.Raise(f, "cmdNewGroup_Click")
                f.txtGroupName.Text = "Entrance"
                ' a group without cameras is refused
                texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSaveGroup_Click"))
                ' Items 1 and 2 are Cam2 and Cam3, so the group holds channels 02 and 03.
                f.GroupCameraList.SetItemChecked(1, True)
                f.GroupCameraList.SetItemChecked(2, True)
                TestEnv.Raise(f, "cmdSaveGroup_Click")
            End Sub)
        Assert.Equal({"Please choose the cameras of the group."}, texts)
        Assert.Equal({"1", "Entrance", "2"}, main.MenuGroupList.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))

        ' Group View opens the group: its cameras in the list and, in the 2x2 layout, in the tiles
        TestEnv.Raise(main, "ToolStripMenuItem5_Click")
        Assert.Equal({"02", "03"}, main.DefineList1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        TestEnv.Raise(main, "PictureBox5_Click")
        ' The control type is matched by its name and RemotePort is read late-bound through CObj.
        ' The ports are sorted because tile order is not checked: 12 and 13 are the web ports of
        ' Cam2 and Cam3.
        Dim ports = main.Panel1.Controls.Cast(Of Control)().Where(Function(c) c.GetType().Name = "AxUCamManagerX" AndAlso c.Visible).Select(Function(c) CInt(CObj(c).RemotePort))
        Assert.Equal({12, 13}, ports.OrderBy(Function(p) p))

        ' in Group View a map marker still opens its own camera
        main.MAPList1.Items(0).Selected = True
        TestEnv.Raise(main, "MAPList1_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim label As String = Nothing
        InDialog(Of frmMapView)(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.Cam3, {EventArgs.Empty}),
            Sub(v) label = v.labCamera.Text)
        Assert.Equal("Camera Name:Cam3", label)
    End Sub

    <Fact>
    Public Sub ScheduleMadeInSchConfigIsOfferedInDeviceAndSavedWithCamera()
        ' frmDevice is shown without frmMain, so mainShown stays False and Dispose sends no stop
        ' message.
        Dim dev As New frmDevice
        dev.Show()
        InDialog(Of frmSchConfig)(Sub() TestEnv.Raise(dev, "Add_Sch_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)),
            Sub(f)
                Assert.Equal("Schedule > Schedule Configure", f.Label1.Text)
                TestEnv.Raise(f, "cmdNew_Click")
                f.txtTitle.Text = "Night"
                TestEnv.Raise(f, "cmdSave_Click")
                ' The list entry is the schedule's key in parentheses followed by its title; in
                ' the fresh table the first schedule gets key 1.
                Assert.Equal({"(1)Night"}, f.SchList.Items.Cast(Of String)())
            End Sub)
        ' After frmSchConfig has closed, both schedule boxes of frmDevice list the new schedule.
        Assert.Equal({"(1)Night"}, dev.cboSchedule.Items.Cast(Of String)())
        Assert.Equal({"(1)Night"}, dev.cboSchedule2.Items.Cast(Of String)())

        ' a new camera recording on that schedule
        TestEnv.Raise(dev, "cmdNewDevice_Click")
        dev.txtCameraTitle.Text = "Gate" : dev.txtIPAddress.Text = "127.0.0.1" : dev.txtWebport.Text = "14"
        dev.txtModelName.Text = "IPCAM"
        dev.RBRecord1.Checked = True
        dev.RBRecordType1.Checked = True
        dev.cboSchedule.SelectedIndex = 0
        ' Both boxes are answered OK, and their texts come back in the order they were shown.
        Dim saved = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(dev, "cmdSaveDevice_Click"))
        Assert.Equal({"Device camera information set up finish.", "No recording path."}, saved)
        ' Only one schedule exists, so its single row gives its key.
        Dim sid = TestEnv.Query("AHERA.mdb", "select ew_sqno from EVENT_WEEKLY").Rows(0)(0)
        Dim cam = TestEnv.Query("AHERA.mdb", "select c.cameraid, c.rec_type, d.dno from camerainfo c join deviceinfo d on c.deviceid=d.deviceid where c.cameraname='Gate'")
        Assert.Equal(4L, cam.Rows(0)("rec_type"))
        ' The device's dno holds the schedule key, and a DEV_EW_REL row links the camera to that
        ' schedule.
        Assert.Equal(sid, cam.Rows(0)("dno"))
        Assert.Equal(1, TestEnv.Query("AHERA.mdb", "select * from DEV_EW_REL where der_cam_sqno=@p0 and der_ew_sqno=@p1", cam.Rows(0)("cameraid"), sid).Rows.Count)
    End Sub

    <Fact>
    Public Sub RenamedScheduleKeepsItsCamerasAndRemovedOneLeavesNoneOnIt()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        ' Schedules 1 "Day" and 2 "Night". Devices 1 and 2 point at Night through dno and their
        ' relation rows, while camera 3 is linked to Day.
        db.Execute("insert into EVENT_WEEKLY (ew_title) values ('Day'), ('Night')")
        db.Execute("update deviceinfo set dno=2 where deviceid in (1,2)")
        db.Execute("insert into DEV_EW_REL (der_cam_sqno, der_ch_id, der_ew_sqno) values (1,1,2), (2,2,2), (3,3,1)")
        Dim f As New frmSchConfig
        f.Show()
        Assert.Equal({"(1)Day", "(2)Night"}, f.SchList.Items.Cast(Of String)())
        ' Selecting the second entry loads Night into the editor.
        f.SchList.SelectedIndex = 1
        Assert.Equal("Night", f.txtTitle.Text)
        f.txtTitle.Text = "Weekend"
        TestEnv.Raise(f, "cmdSave_Click")
        Assert.Equal({"(1)Day", "(2)Weekend"}, f.SchList.Items.Cast(Of String)())
        ' Renaming keeps dno=2 on both devices.
        Assert.Equal(2, TestEnv.Query("AHERA.mdb", "select * from deviceinfo where dno=2").Rows.Count)

        ' Yes confirms the removal.
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdDelete_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want to remove the schedule?"}, texts)
        Assert.Equal({"(1)Day"}, f.SchList.Items.Cast(Of String)())
        ' Removing Night clears dno on its devices and drops their relation rows; only camera 3's
        ' link to Day is left.
        Assert.Equal(0, TestEnv.Query("AHERA.mdb", "select * from deviceinfo where dno=2").Rows.Count)
        Assert.Equal({3L}, TestEnv.Query("AHERA.mdb", "select der_cam_sqno from DEV_EW_REL").Rows.Cast(Of DataRow)().Select(Function(r) CLng(r(0))))
    End Sub
End Class
