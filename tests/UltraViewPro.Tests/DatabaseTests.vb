''' <summary>
''' The database jobs run from their forms (AHERA.mdb and EVENT.mdb through AccessDB) on data
''' made here. The report data lie on one day at 09:10, 15:10, 15:20 and 17:30; the searches ask for
''' 15:00-16:00. User bob (Userno 1, group 1) is given camera 2 only.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' The day all report rows lie on. OpenReport sets every date picker to it and every time
    ''' picker to hours after its midnight.
    ''' </summary>
    Private Shared ReadOnly Day As New Date(2024, 3, 5)

    Private Shared Function Save(ByVal f As Form, ByVal handler As String, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        ' Raises the handler with every message box answered by answer, and returns the box texts
        ' in order.
        Return TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, handler), answer)
    End Function

    Private Shared Function Names(ByVal list As ListView) As String()
        ' Column 1 holds the entry's name.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    Private Shared Function OpenAddressBook() As frmAddressbook
        TestEnv.LoginAdmin()
        Dim f As New frmAddressbook
        f.Show()
        For Each c In {({"Bob", "bob@example.com"}), ({"alice", "alice@example.com"})}
            TestEnv.Raise(f, "cmdNewUser_Click")
            f.txtUsername.Text = c(0) : f.txtUserEmail.Text = c(1)
            ' Each save must end with exactly one message, so a failed insert stops the test here.
            Assert.Equal({"Address book set up finish."}, Save(f, "cmdSaveUser_Click"))
        Next
        Return f
    End Function

    <Fact>
    Public Sub AddressBookAddAndSearch()
        Dim f = OpenAddressBook()
        ' The lower-case name is listed before the capitalised one, so the list's order ignores
        ' case.
        Assert.Equal({"alice", "Bob"}, Names(f.AddressList))
        ' "ALI" still finds the lower-case entry, so the search ignores case too.
        f.txtUName.Text = "ALI"
        TestEnv.Raise(f, "cmdSearchUser_Click")
        Assert.Equal({"alice"}, Names(f.AddressList))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AddressBookEditAndDelete()
        Dim f = OpenAddressBook()
        ' Given the sorted order above, item 1 is the capitalised entry, whose address is edited.
        f.AddressList.Items(1).Selected = True
        TestEnv.Raise(f, "cmdModifyUser_Click")
        f.txtUserEmail.Text = "bob@example.org"
        Assert.Equal({"Address book information set up finish."}, Save(f, "cmdSaveUser_Click"))
        ' Item 0 is removed, with Yes answering the confirmation.
        f.AddressList.Items(0).Selected = True
        Assert.Equal({"Do you want to remove the address book infomation?", "Address book information remove finish."}, Save(f, "cmdRemoveUser_Click", DialogResult.Yes))
        Dim rows = TestEnv.Query("AHERA.mdb", "select ab_name, ab_email from ADDRESS_BOOK")
        ' Exactly one row remains, and it holds the edited address.
        Assert.Equal("Bob bob@example.org", String.Join(" ", rows.Rows.Cast(Of DataRow)().Single().ItemArray))
        Assert.Equal({"Bob"}, Names(f.AddressList))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RecordPathAndFileLengthAreSavedAndReadBack()
        Dim dir = TestEnv.LoginAdmin()
        ' The save tells the recording server (its stand-in answers; started here unless one runs),
        ' and the form's owner is frmMain.
        Dim server As Process = Nothing
        ' FindWindow looks up a top-level window by its title. The server is started only when no
        ' such window is open, and Finally kills only a server started here.
        If Module1.FindWindow(Nothing, "NVR Stream Server Pro") = IntPtr.Zero Then server = Process.Start(Path.Combine(Application.StartupPath, "NVR Stream Server Pro.exe"))
        Dim main As New frmMain
        Try
            ' Waits up to 50 x 100 ms, about five seconds, for the server window to appear. The
            ' test goes on either way.
            For i = 1 To 50
                If Module1.FindWindow(Nothing, "NVR Stream Server Pro") <> IntPtr.Zero Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim f As New frmRecord With {.Owner = main}
            f.Show()
            f.txtRecordPath.Text = dir
            ' Index 2 of the file-length list reads back below as "180".
            f.cboSecond.SelectedIndex = 2
            Assert.Equal({"Are you sure?", "Recording path setup finish."}, Save(f, "cmdSavePath_Click", DialogResult.Yes))
            f.Dispose()
            ' A second form with no owner reloads the stored path and length, which proves they
            ' were saved rather than just kept on the first form.
            Dim g As New frmRecord
            g.Show()
            Assert.Equal(dir, g.txtRecordPath.Text)
            Assert.Equal("180", g.cboSecond.Text)
            g.Dispose()
        Finally
            If server IsNot Nothing AndAlso Not server.HasExited Then server.Kill() : server.WaitForExit()
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LanguageIsSaved()
        TestEnv.LoginAdmin()
        Dim f As New frmLanguage
        f.Show()
        f.RBLang2.Checked = True
        Assert.Equal({"Language set up success."}, Save(f, "cmdSave_Click"))
        ' The second radio button stores "2".
        Assert.Equal("2", TestEnv.Query("AHERA.mdb", "select syslan from systeminfo").Rows(0)(0))
        ' a stored language 11 ("Others", not shown) is kept by a save
        Module1.syslang = 11
        Dim g As New frmLanguage
        g.Show()
        ' Saves with no button changed. The stored 11 must survive even though no radio button
        ' stands for it.
        Save(g, "cmdSave_Click")
        Assert.Equal("11", TestEnv.Query("AHERA.mdb", "select syslan from systeminfo").Rows(0)(0))
        ' Reset so later tests in the process see language 0 again.
        Module1.syslang = 0
    End Sub

    <Fact>
    Public Sub ReportTitleIsSavedAndLoadedAgain()
        TestEnv.LoginAdmin()
        Dim f As New frmReport
        f.Show()
        f.txtReport.Text = "Site A"
        Assert.Equal({"Report title information setup finish."}, Save(f, "Button44_Click"))
        f.Dispose()
        Dim g As New frmReport
        g.Show()
        Assert.Equal("Site A", g.txtReport.Text)
        g.Dispose()
    End Sub

    <Fact>
    Public Sub DeviceListReadsTheCameraSavedByFrmDevice()
        TestEnv.LoginAdmin()
        Dim f As New frmDevice
        f.Show()
        TestEnv.Raise(f, "cmdNewDevice_Click")
        f.txtCameraTitle.Text = "Gate" : f.txtIPAddress.Text = "127.0.0.1" : f.txtModelName.Text = "M1"
        Assert.Equal({"Device camera information set up finish."}, Save(f, "cmdSaveDevice_Click"))
        Dim row = f.DeviceCamera.Items.Cast(Of ListViewItem)().Single()
        ' Columns 0 to 5 are the title, the address, the port 80 the form fills in, "1", the type
        ' "IP Camera" and the model.
        Assert.Equal({"Gate", "127.0.0.1", "80", "1", "IP Camera", "M1"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(6).Select(Function(s) s.Text))
        ' the schedule type picked, then no recording and no schedule: saved with none
        TestEnv.Raise(f, "cmdNewDevice_Click")
        f.txtCameraTitle.Text = "Door" : f.txtIPAddress.Text = "127.0.0.1" : f.txtModelName.Text = "M1"
        ' The schedule type is chosen first and RBRecord is selected after it, yet the saved dno
        ' must still be 0.
        f.RBRecord1.Checked = True : f.RBRecordType1.Checked = True : f.RBRecord.Checked = True
        Assert.Equal({"Device camera information set up finish."}, Save(f, "cmdSaveDevice_Click"))
        Assert.Equal(0L, TestEnv.Query("AHERA.mdb", "select dno from deviceinfo where devicename='Door'").Rows(0)(0))
        f.Dispose()
    End Sub

    ''' <summary>frmReport for user on the report data, its pickers set to 15:00-16:00 of Day.</summary>
    Private Shared Function OpenReport(ByVal user As String) As frmReport
        TestEnv.LoginAdmin()
        TestEnv.Query("AHERA.mdb", "insert into carduser (Userid, UserName, Password, departmentid) values ('bob', 'Bob', 'pw', 1)")
        ' Gives user 1, who becomes LoginUserno below for a non-admin run, camera 2 only.
        TestEnv.Query("AHERA.mdb", "insert into usercamera values (1, 2)")
        ' Of the four rows, only those at 15:10 and 15:20 lie in the 15:00-16:00 window. The rows
        ' at 09:10 and 17:30 fall outside it.
        TestEnv.Query("AHERA.mdb", "insert into userlog values ('admin','Login','2024-03-05 09:10:00','pc'), ('admin','Login','2024-03-05 15:10:00','pc'), ('bob','Login','2024-03-05 15:20:00','pc'), ('admin','Logout','2024-03-05 17:30:00','pc')")
        ' As frmPlayback writes them: start and end in the culture's "yyyy/MM/dd HH:mm".
        TestEnv.Query("AHERA.mdb", "insert into Playback_Log values (0,1,'2024/03/05 09:00','2024/03/05 09:10','','admin'), (0,1,'2024/03/05 15:10','2024/03/05 15:20','','admin'), (0,2,'2024/03/05 15:20','2024/03/05 15:30','','bob'), (0,2,'2024/03/05 17:00','2024/03/05 17:30','','bob')")
        ' Camera 2 rows are titled Door and camera 1 rows Gate, so a user given camera 2 only sees
        ' Door events.
        TestEnv.Query("EVENT.mdb", "insert into EVENT_LOG (el_cam_sqno,el_ch_id,el_dev_title,el_type,el_motion,el_rec,el_upd_date) values (2,2,'Door',1,1,0,'2024-03-05 09:00:00'), (1,1,'Gate',1,1,0,'2024-03-05 15:10:00'), (2,2,'Door',1,0,1,'2024-03-05 15:20:00'), (1,1,'Gate',1,1,0,'2024-03-05 17:30:00')")
        ' For admin, the login made by LoginAdmin stays. Otherwise the program's login globals are
        ' switched to the other user.
        If user <> "admin" Then Module1.LoginID = user : Module1.LoginUserno = 1
        Dim f As New frmReport
        f.Show()
        ' The from and to dates of all three tabs are set, so every tab searches the same range.
        For Each p In {f.DTP_BD1, f.DTP_ED1, f.DTP_BD2, f.DTP_ED2, f.DTP_BD3, f.DTP_ED3}
            p.Value = Day
        Next
        For Each p In {f.DTP_BT1, f.DTP_BT2, f.DTP_BT3}
            ' AddHours(15) on a midnight value gives 15:00, and AddHours(16) below gives 16:00.
            p.Value = Day.AddHours(15)
        Next
        For Each p In {f.DTP_ET1, f.DTP_ET2, f.DTP_ET3}
            p.Value = Day.AddHours(16)
        Next
        Return f
    End Function

    ''' <summary>
    ''' Search, export CSV, delete and search again on one tab (log: SysLog, PBLog, EventLog); csv holds
    ''' the expected CSV rows (split by |), left the rows the table keeps after the delete.
    ''' </summary>
    <Theory>
    <InlineData("admin", "SysLog", "", "admin,Login,2024-03-05 15:10:00,pc", 3)>
    <InlineData("bob", "SysLog", "de-DE", "bob,Login,2024-03-05 15:20:00,pc", 3)>
    <InlineData("admin", "PBLog", "fi-FI", "1,2024-03-05 15:10:00,2024-03-05 15:20:00,admin|2,2024-03-05 15:20:00,2024-03-05 15:30:00,bob", 2)>
    <InlineData("bob", "PBLog", "", "2,2024-03-05 15:20:00,2024-03-05 15:30:00,bob", 3)>
    <InlineData("admin", "EventLog", "", "Gate,1,2024-03-05 15:10:00,Record,MotionAlarm |Door,2,2024-03-05 15:20:00,Record,RecordAlarm ", 2)>
    <InlineData("bob", "EventLog", "nl-NL", "Door,2,2024-03-05 15:20:00,Record,RecordAlarm ", 3)>
    Public Sub ReportSearchExportAndDeleteWithinADateAndTimeRange(ByVal user As String, ByVal log As String, ByVal culture As String, ByVal csv As String, ByVal left As Integer)
        Dim f = OpenReport(user)
        ' Saved so Finally can restore the culture even when an assert fails.
        Dim ui = Threading.Thread.CurrentThread.CurrentCulture
        ' The cultures named in the data write dates differently, yet the expected CSV is the same
        ' for each, so export must not depend on the thread's culture.
        If culture <> "" Then Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Try
            If log = "SysLog" Then f.cboAccount.Text = user
            ' The export writes to this folder, and the file is read back from it below.
            f.FolderBrowserDialog1.SelectedPath = Module1.DBNewPath.Replace("\", "/")
            Dim grid = CType(f.Controls.Find(log & "DGridView", True).Single(), DataGridView)
            Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSearch" & log & "_Click"))
            Assert.Empty(texts)
            ' The count leaves out the blank new row a DataGridView may show, so it equals the
            ' number of expected CSV rows, e.g. 2 for admin on the playback log.
            Assert.Equal(csv.Split("|"c).Length, grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            TestEnv.AnswerFolderDialog(Sub() texts.AddRange(TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdExport" & log & "_Click"))))
            ' The file is named after the tab, except that PBLog becomes PlaybackLog.csv.
            Dim lines = File.ReadAllLines(Path.Combine(f.FolderBrowserDialog1.SelectedPath, log.Replace("PB", "Playback") & ".csv"))
            ' The first three lines of the file are not compared; every line after them must equal
            ' the expected rows exactly.
            Assert.Equal(csv.Split("|"c), lines.Skip(3))
            texts.AddRange(Save(f, "cmdDel" & log & "_Click", DialogResult.Yes))
            Assert.Equal(0, grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            texts.AddRange(Save(f, "cmdSearch" & log & "_Click"))
            Dim name = If(log = "SysLog", "System log", If(log = "PBLog", "Playback log", "Event log"))
            ' All four messages must appear, in this order: export, the delete question, the
            ' delete result and the empty search.
            Assert.Equal({name & " data export finish!", "Are you sure?", name & " delete finish.", "Can't find any data."}, texts)
            ' The test inserts no rows logged as 'Report Setting', so such rows are left out of
            ' the count.
            Dim table = If(log = "SysLog", "AHERA.mdb:userlog where program_id<>'Report Setting'", If(log = "PBLog", "AHERA.mdb:Playback_Log", "EVENT.mdb:EVENT_LOG")).Split(":"c)
            ' Only the searched rows are deleted. The playback log starts with 4 rows: admin
            ' deletes the 2 in the window and 2 remain, while the other user deletes 1 and 3
            ' remain.
            Assert.Equal(left, TestEnv.Query(table(0), "select * from " & table(1)).Rows.Count)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ui
            f.Dispose()
        End Try
    End Sub

    ''' <summary>bob (in the administrator group) leaves the account filter on its empty first entry.</summary>
    <Fact>
    Public Sub SystemLogOfAUserOtherThanAdminHoldsOnlyTheirOwnRows()
        Dim f = OpenReport("bob")
        Assert.Empty(TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSearchSysLog_Click")))
        ' Only the user's own login at 15:20 is listed, even though admin's 15:10 login lies in
        ' the same window.
        Assert.Equal({"bob"}, f.SysLogDGridView.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Save(f, "cmdDelSysLog_Click", DialogResult.Yes)
        ' admin's three rows, at 09:10, 15:10 and 17:30, all survive the delete.
        Assert.Equal(3, TestEnv.Query("AHERA.mdb", "select * from userlog where user_id='admin'").Rows.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EventSearchOnAMissingDatabaseShowsTheFormsErrorAndCreatesNoFile()
        Dim f = OpenReport("admin")
        Dim file = Path.Combine(Module1.DBNewPath.Replace("\", "/"), "EVENT.mdb")
        ' The event database is removed after the form has opened.
        IO.File.Delete(file)
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSearchEventLog_Click"))
        Assert.StartsWith("Can't find the event log data. error:", texts.Single())
        ' The search reports the error and does not create a new database in its place.
        Assert.False(IO.File.Exists(file))
        f.Dispose()
    End Sub
End Class
