''' <summary>
''' The main window after an admin login with two cameras (Dev1/Cam1 and Dev2/Cam2, one group, one
''' map with Cam2 on it): its skin, clock, toolbar, split layouts, paging, auto switch, full screen,
''' side lists, logout and close, each driven through frmMain's own handlers.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' The window the constructor shows. Some tests dispose it themselves, so Dispose checks first.
    ''' </summary>
    Private ReadOnly main As frmMain

    Public Sub New()
        TestEnv.LoginAdmin()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        For i As Integer = 1 To 2
            ' No camera runs at these addresses. The tests check layout and lists, not pictures.
            db.Execute("insert into deviceinfo (dv_db_sqno, Devicename, Deviceip, Webport, Account, Passwd, nvrcam) values (1, @p0, '127.0.0.1', '1', 'admin', 'admin', @p1)", "Dev" & i, i)
            db.Execute("insert into camerainfo (deviceid, camerano, cameraname, nvrcam) values (@p0, 1, @p1, @p0)", i, "Cam" & i)
            db.Execute("insert into groupcamera (groupid, Groupname, cameraid) values (1, 'Lobby', @p0)", i)
        Next
        db.Execute("insert into EMAP (mp_title, mp_file) values ('Floor 1', '')")
        ' Camera 2 is placed on map 1 with position index 50 and direction 40, which the map test
        ' later finds as the location (50, 40).
        db.Execute("insert into EMAPSET (ms_mp_sqno, ms_camid, ms_direct, ms_posindex) values (1, 2, 40, 50)")
        main = New frmMain
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Logout and some tests have already disposed the window.
        If Not main.IsDisposed Then main.Hide() : main.Dispose()
        ' Logout leaves a login window open, and it is closed here.
        For Each f In Application.OpenForms.OfType(Of frmLogin)().ToList()
            f.Hide() : f.Dispose()
        Next
        ' The main window started the stream server stand-in.
        TestEnv.StopServer()
    End Sub

    ''' <summary>The video controls showing in the video wall.</summary>
    Private Function Tiles(Optional ByVal f As frmMain = Nothing) As List(Of Control)
        ' Tiles are matched by type name and visibility, so hidden tiles left in the panel are not
        ' counted.
        Return If(f, main).Panel1.Controls.Cast(Of Control)().Where(Function(c) c.GetType().Name = "AxUCamManagerX" AndAlso c.Visible).ToList()
    End Function

    ''' <summary>Runs action; returns the type of the dialog it opened, closing the dialog.</summary>
    Private Function DialogOpenedBy(ByVal action As Action) As Type
        Dim seen As Type = Nothing
        ' Forms open before action are excluded, so only dialogs opened by action are closed.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        TestEnv.WhileTicking(action, Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form)().Except(before).Where(Function(x) x.Modal).ToList()
                                             ' Every new modal form is closed. The type of the
                                             ' last one is returned, or Nothing if none opened.
                                             seen = f.GetType() : f.Close()
                                         Next
                                     End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub WindowLaysOutItsSkin()
        ' The skin is centred on the screen: on 1920 x 1080, dtw = (1920 - 1024) \ 2 = 448 and dth
        ' = 156, so Panel1 starts at (462, 198).
        Dim dtw = (Screen.PrimaryScreen.Bounds.Width - 1024) \ 2, dth = (Screen.PrimaryScreen.Bounds.Height - 768) \ 2
        Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, main.Size)
        Assert.Equal(New Rectangle(dtw, dth, 1024, 768), main.Backgroup.Bounds)
        Assert.Equal(New Rectangle(dtw + 14, dth + 42, 800, 600), main.Panel1.Bounds)
        Assert.Equal(New Rectangle(dtw + 46, dth + 656, 84, 89), main.PictureBox1.Bounds)
        For i As Integer = 1 To 45
            Assert.NotNull(CType(main.Controls("PictureBox" & i), PictureBox).Image)
        Next
        For Each pb In {main.Backgroup, main.PB_Redball, main.Cam1, main.Cam32}
            Assert.NotNull(pb.Image)
        Next
        Assert.NotNull(main.Panel2.BackgroundImage)
        Assert.NotNull(main.Button4.BackgroundImage)
        ' the artwork lies behind every control, the page label in front of its frame
        Assert.Equal(main.Controls.Count - 1, main.Controls.GetChildIndex(main.Backgroup))
        Assert.True(main.Controls.GetChildIndex(main.labPage) < main.Controls.GetChildIndex(main.PictureBox15))
    End Sub

    <Fact>
    Public Sub ClockAndDateTick()
        ' Waits for the clock's first tick, then for its next change.
        TestEnv.Pump(Function() main.TimeLabel.Text <> "")
        Dim first = main.TimeLabel.Text
        TestEnv.Pump(Function() main.TimeLabel.Text <> first)
        ' The date uses the current culture's short date format.
        Assert.Equal(Date.Now.ToShortDateString, main.DateLabel.Text)
    End Sub

    <Fact>
    Public Sub EachToolbarButtonOpensItsMenuOrDialog()
        ' the saved layout is single view, where the preset menus are offered
        For Each b In {(main.PictureBox16, main.ContextMenuStrip1, 6), (main.PictureBox17, main.ContextMenuStrip2, 6),
                       (main.PictureBox20, main.ContextMenuStrip4, 3), (main.PictureBox21, main.ContextMenuStrip5, 2),
                       (main.PictureBox22, main.ContextMenuStrip6, 7), (main.PictureBox11, main.ContextMenuStrip7, 5),
                       (main.PictureBox28, main.ContextMenuStrip8, 8), (main.PictureBox25, main.ContextMenuStrip9, 8),
                       (main.PictureBox1, main.ContextMenuStrip11, 2)}
            ' Each button must show its menu with the expected number of items. The menu is closed
            ' before the next button is tried.
            TestEnv.Raise(main, b.Item1.Name & "_Click")
            Assert.True(b.Item2.Visible, b.Item1.Name)
            Assert.Equal(b.Item3, b.Item2.Items.Count)
            b.Item2.Close()
        Next
        Assert.True(main.LogoutToolStripMenuItem.Enabled And main.CloseToolStripMenuItem.Enabled)
        Assert.Equal("Alarm", main.EventHandleToolStripMenuItem1.DropDownItems(0).Text)
        Assert.Equal("4 x 4", main.X4ToolStripMenuItem.Text)
        ' These two buttons open modal dialogs instead of menus.
        Assert.Equal(GetType(frmPlayback), DialogOpenedBy(Sub() TestEnv.Raise(main, "PictureBox18_Click")))
        Assert.Equal(GetType(frmSchConfig), DialogOpenedBy(Sub() TestEnv.Raise(main, "PictureBox19_Click")))
    End Sub

    <Fact>
    Public Sub SplitLayoutsBuildTheirTiles()
        ' two cameras: every layout shows both; 13 and 17 add the big centre tile
        For Each s In {("PictureBox4", 1, 800), ("PictureBox5", 2, 400), ("PictureBox6", 2, 266), ("PictureBox9", 3, 200),
                       ("PictureBox10", 3, 158), ("X4ToolStripMenuItem", 2, 200), ("X5ToolStripMenuItem", 2, 160),
                       ("X6ToolStripMenuItem", 2, 132), ("X7ToolStripMenuItem", 2, 114), ("X8ToolStripMenuItem", 2, 100)}
            ' Tile width is Panel1's 800 divided by the number of columns, using integer division:
            ' 800 \ 2 = 400, 800 \ 3 = 266 and 800 \ 8 = 100.
            TestEnv.Raise(main, s.Item1 & "_Click")
            Assert.Equal(s.Item2, Tiles().Count)
            ' Min picks the smallest tile, so layouts with a big centre tile are measured by their
            ' small tiles.
            Assert.Equal(s.Item3, Tiles().Min(Function(c) c.Width))
        Next
    End Sub

    <Fact>
    Public Sub NextAndPreviousPageTurnAndWrap()
        ' Single view shows one camera per page, so two cameras give two pages.
        Assert.Equal("1/2", main.labPage.Text)
        Assert.True(main.PictureBox23.Visible)
        TestEnv.Raise(main, "PictureBox23_Click")
        Assert.Equal("2/2", main.labPage.Text)
        ' Next on the last page wraps to page 1.
        TestEnv.Raise(main, "PictureBox23_Click")
        Assert.Equal("1/2", main.labPage.Text)
        ' Previous on page 1 wraps to the last page.
        TestEnv.Raise(main, "PictureBox14_Click")
        Assert.Equal("2/2", main.labPage.Text)
        Assert.Single(Tiles())
    End Sub

    <Fact>
    Public Sub AutoSwitchTurnsPages()
        ' An interval of 0 keeps the wait for the page turn short.
        Module1.SwitchInterval = 0
        TestEnv.Raise(main, "PictureBox8_Click")
        Assert.Equal("Switch On", main.LabSwitch.Text)
        TestEnv.Pump(Function() main.labPage.Text = "2/2")
        TestEnv.Raise(main, "PictureBox8_Click")
        ' Switching off clears the label and stops Timer4.
        Assert.Equal("", main.LabSwitch.Text)
        Assert.False(main.Timer4.Enabled)
    End Sub

    <Fact>
    Public Sub FullScreenAndEscRestore()
        Dim normal = main.Panel1.Bounds
        TestEnv.Raise(main, "PictureBox13_Click")
        Assert.Equal(New Rectangle(0, 0, main.Width, main.Height), main.Panel1.Bounds)
        ' Index 0 puts Panel1 in front of every other control.
        Assert.Equal(0, main.Controls.GetChildIndex(main.Panel1))
        ' And Not 1 clears the lowest bit: a window 1366 pixels wide gives a 1366-wide tile, and a
        ' 1367-wide one also gives 1366.
        Assert.Equal(main.Width And Not 1, Tiles().Single().Width)
        ' Esc pressed in the camera list reaches the window (KeyPreview)
        Dim esc = Message.Create(main.DefineList1.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
        ' WndProc is protected, so it is called through reflection to hand the message straight to
        ' the list.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.DefineList1, New Object() {esc})
        Assert.Equal(normal, main.Panel1.Bounds)
        ' The tile returns to the panel's normal width of 800.
        Assert.Equal(800, Tiles().Single().Width)
    End Sub

    <Fact>
    Public Sub CameraGroupAndEmapListsFill()
        ' Cameras are listed by two-digit number.
        Assert.Equal({"01", "02"}, main.DefineList1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.Equal("Dev2", main.DefineList1.Items(1).SubItems(1).Text)
        TestEnv.Raise(main, "Button2_Click")
        Assert.Equal({"1", "Lobby", "2"}, main.MenuGroupList.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
        TestEnv.Raise(main, "Button3_Click")
        Assert.Equal("Floor 1", main.MAPList1.Items(0).SubItems(1).Text)
        Assert.Equal("Floor 1", main.MAPList2.Items(0).SubItems(1).Text)
        ' the accordion restacks: the opened map list sits below the opened group list
        Assert.Equal(26 + 120, main.Panel10.Top)
        Assert.Equal(172, main.Panel10.Height)
        ' picking the map opens the map panel over the video wall with Cam2's marker on it
        main.MAPList1.Items(0).Selected = True
        ' With the map selected, the handler is raised directly with a left click inside the list.
        TestEnv.Raise(main, "MAPList1_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 30, 0))
        Assert.True(main.Panel3.Visible)
        ' The map panel covers exactly the video wall's area.
        Assert.Equal(main.Panel1.Bounds, main.Panel3.Bounds)
        Assert.True(main.Cam2.Visible)
        ' The marker takes x from ms_posindex (50) and y from ms_direct (40).
        Assert.Equal(New Point(50, 40), main.Cam2.Location)
        Assert.Equal("02:Cam2", main.ToolTip1.GetToolTip(main.Cam2))
        TestEnv.Raise(main, "cmdCloseMap_Click")
        Assert.False(main.Panel3.Visible)
    End Sub

    <Fact>
    Public Sub LogoutReturnsToTheLoginWindow()
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "LogoutToolStripMenuItem_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want logout the system?"}, texts)
        Assert.True(main.IsDisposed)
        Assert.False(main.Timer1.Enabled)
        Assert.True(Application.OpenForms.OfType(Of frmLogin)().Single().Visible)
        Assert.Equal("Logout", TestEnv.Query("AHERA.mdb", "select program_id from userlog").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub WithoutCamerasTheWindowSaysSoAndLayoutsStayEmpty()
        ' The constructor's window is closed first, so the one made here is the only main window.
        main.Hide() : main.Dispose()
        Call New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "").Execute("delete from camerainfo")
        Dim f As New frmMain
        Try
            ' The message appears while Show runs, so Show itself is wrapped.
            Assert.Equal({"No device data established!!"}, TestEnv.AnswerMessageBoxes(Sub() f.Show()))
            TestEnv.Raise(f, "PictureBox5_Click")
            ' A two-way split with no cameras shows no tiles.
            Assert.Empty(Tiles(f))
            Assert.Equal(0, f.DefineList1.Items.Count)
        Finally
            f.Hide() : f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AMissingSkinImageIsReported()
        main.Hide() : main.Dispose()
        Dim img = Path.Combine(Application.StartupPath, "skin", "resolution1", "Camera.jpg")
        ' The file is moved aside and restored in Finally, so later tests still find it.
        File.Move(img, img & ".away")
        Dim f As New frmMain
        Try
            ' Exactly one message is shown, and it names the missing file.
            Assert.Contains("Camera.jpg", TestEnv.AnswerMessageBoxes(Sub() f.Show()).Single())
        Finally
            File.Move(img & ".away", img)
            f.Hide() : f.Dispose()
        End Try
    End Sub

    ''' <summary>Yes ends the process (End), so only the question and the No answer run here.</summary>
    <Fact>
    Public Sub CloseAsksBeforeExiting()
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(main, "CloseToolStripMenuItem_Click"), DialogResult.No)
        Assert.Equal({"Do you want close the system?"}, texts)
        ' Answering No leaves the window open.
        Assert.True(main.Visible)
    End Sub
End Class
