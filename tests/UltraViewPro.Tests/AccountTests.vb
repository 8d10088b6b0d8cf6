''' <summary>
''' Drives frmAccount end to end. Each test logs in as admin, adds two cameras on channels 1 and 2,
''' and calls the form's handlers through TestEnv.Raise. Message boxes are answered and their texts
''' collected, and the results are checked in the database. LoginAs then signs in through frmLogin
''' and reads what the main window offers the account: its camera list and whether the Account menu
''' is enabled.
''' </summary>
Public Class AccountTests

    ''' <summary>
    ''' These texts are compared word for word with the message boxes that the Save and Add helpers
    ''' collect.
    ''' </summary>
    Private Const Saved As String = "User account set up finish."
    Private Const Exists As String = "User account already exist in the user list."

    ''' <summary>Admin login with two cameras (channels 1 and 2) and frmAccount open.</summary>
    Private Function OpenAccount() As frmAccount
        TestEnv.LoginAdmin()
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "")
        For ch As Integer = 1 To 2
            ' Each pass adds a device and then a camera tied to the newest deviceid, using ch as
            ' the channel. The cameras are named Cam1 and Cam2.
            db.Execute("insert into deviceinfo (dv_db_sqno,dv_dm_sqno,cameranum,Devicename,Deviceip,Webport,Account,Passwd,nvrtype,nvrcam,cstatus) values (1,2,1,@p0,'127.0.0.1','1','u','p','1',@p1,2)", "Cam" & ch, ch)
            db.Execute("insert into camerainfo (deviceid,camerano,cameraname,nvrcam,cam_format) values ((select max(deviceid) from deviceinfo),1,@p0,@p1,1)", "Cam" & ch, ch)
        Next
        Dim f As New frmAccount
        f.Show()
        Return f
    End Function

    ''' <summary>Fills the editor (after New or Modify) and presses Save; returns the messages.</summary>
    Private Function Save(ByVal f As frmAccount, ByVal id As String, ByVal pwd As String, ByVal admin As Boolean, ByVal cam As Integer) As List(Of String)
        f.txtUserid.Text = id : f.txtUsername.Text = "Name " & id : f.txtPassword.Text = pwd : f.txtEmail.Text = id & "@example.com"
        f.chkAdmin.Checked = admin
        For i As Integer = 0 To f.CameraList.Items.Count - 1
            ' cam is an index into CameraList, and only that item ends up ticked. Index 1 is the
            ' second camera, which the first test expects as cameraid 2.
            f.CameraList.Items(i).Checked = (i = cam)
        Next
        Return TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdSaveUser_Click"))
    End Function

    Private Function AddUser(ByVal f As frmAccount, ByVal id As String, ByVal pwd As String, ByVal admin As Boolean, ByVal cam As Integer) As List(Of String)
        TestEnv.Raise(f, "cmdNewUser_Click")
        Return Save(f, id, pwd, admin, cam)
    End Function

    Private Sub SelectUser(ByVal f As frmAccount, ByVal id As String)
        For Each it As ListViewItem In f.UserList.Items
            ' Column 2 of the user list holds the user id. Matching rows are selected and every
            ' other row is deselected.
            it.Selected = (it.SubItems(2).Text = id)
        Next
    End Sub

    ''' <summary>
    ''' Logs in through frmLogin (on the existing data); returns the main window's camera list
    ''' (Nothing when refused) and whether the Account menu is enabled, then closes the window.
    ''' </summary>
    Private Function LoginAs(ByVal user As String, ByVal pwd As String, ByRef accountMenu As Boolean) As String()
        Dim f As New frmLogin
        f.Show()
        ' Raises Activated before filling in the fields, as the form would on being shown.
        TestEnv.Raise(f, "frmLogin_Activated")
        f.txtUserID.Text = user
        f.txtPwd.Text = pwd
        TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "OK_Click"))
        f.Dispose()
        ' A login counts as accepted only when a main window is open afterwards. Otherwise Nothing
        ' is returned and accountMenu is left unchanged.
        Dim main As frmMain = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
        If main Is Nothing Then Return Nothing
        accountMenu = main.AccountToolStripMenuItem.Enabled
        Dim cams = main.DefineList1.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(1).Text).ToArray()
        main.Hide() : main.Dispose()
        ' The main window starts the stream server stand-in.
        TestEnv.StopServer()
        Return cams
    End Function

    <Fact>
    Public Sub NewUserLogsInAndSeesOnlyHisCamerasWithRestrictedMenus()
        Dim f = OpenAccount()
        Assert.Equal({Saved}, AddUser(f, "bob", "pw1", False, 1))
        Assert.Equal("bob", f.UserList.Items(0).SubItems(2).Text)
        f.Dispose()
        Dim row = TestEnv.Query("AHERA.mdb", "select Userno, departmentid, ln_udefine from carduser where Userid='bob'").Rows(0)
        ' A non-admin account is stored with departmentid 0 and ln_udefine 1.
        Assert.Equal(0L, row("departmentid"))
        Assert.Equal(1L, row("ln_udefine"))
        Dim uc = TestEnv.Query("AHERA.mdb", "select cameraid from usercamera where userno=@p0", row("Userno"))
        Assert.Equal(1, uc.Rows.Count)
        Assert.Equal(2L, uc.Rows(0)("cameraid"))

        ' Starts as True, so the False assertion shows that LoginAs actually wrote the value.
        Dim accountMenu As Boolean = True
        Assert.Equal({"Cam2"}, LoginAs("bob", "pw1", accountMenu))
        Assert.False(accountMenu)
        Assert.Equal(0, Module1.LoginGroup)

        Dim pb As New frmPlayback
        pb.Show()
        ' Playback and report camera lists show only the account's one camera, with its channel
        ' and address.
        Assert.Equal({"2:Cam2(127.0.0.1)"}, pb.cboCameraL.Items.Cast(Of String)())
        pb.Dispose()
        Dim rp As New frmReport
        rp.Show()
        ' Both report combos begin with an empty entry, and the account list holds only the
        ' logged-in user.
        Assert.Equal({"", "2:Cam2(127.0.0.1)-2"}, rp.cboCameraL1.Items.Cast(Of String)())
        Assert.Equal({"", "bob"}, rp.cboAccount.Items.Cast(Of String)())
        rp.Dispose()
    End Sub

    <Fact>
    Public Sub ModifiedUserLogsInWithNewPasswordCamerasAndGroup()
        Dim f = OpenAccount()
        AddUser(f, "bob", "pw1", False, 0)
        SelectUser(f, "bob")
        TestEnv.Raise(f, "cmdModifyUser_Click")
        ' Modify loads the stored password and the camera ticks back into the editor.
        Assert.Equal("pw1", f.txtPassword.Text)
        Assert.True(f.CameraList.Items(0).Checked)
        Assert.Equal({Saved}, Save(f, "bob", "pw2", True, 1))
        f.Dispose()

        Dim accountMenu As Boolean
        ' After the change the old password is refused, so no main window opens.
        Assert.Null(LoginAs("bob", "pw1", accountMenu))
        Assert.Equal({"Cam2"}, LoginAs("bob", "pw2", accountMenu))
        Assert.True(accountMenu)
        ' Saving with the admin box ticked gives LoginGroup 1 and an enabled Account menu.
        Assert.Equal(1, Module1.LoginGroup)
    End Sub

    <Fact>
    Public Sub RemovedUserAndHisCamerasAreGoneAndHeCannotLogIn()
        Dim f = OpenAccount()
        AddUser(f, "bob", "pw1", False, 0)
        AddUser(f, "ann", "pw", False, 0)
        SelectUser(f, "bob")
        ' DialogResult.Yes answers the confirmation box, and both the question and the result
        ' message are collected.
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "cmdRemoveUser_Click"), DialogResult.Yes)
        Assert.Equal({"Do you want to remove the user account?", "User account remove finish."}, texts)
        Assert.Equal(1, f.UserList.Items.Count)
        f.Dispose()
        ' Only the remaining user's usercamera row is left.
        Assert.Equal(1, TestEnv.Query("AHERA.mdb", "select * from usercamera").Rows.Count)
        Assert.Equal(0, TestEnv.Query("AHERA.mdb", "select * from carduser where Userid='bob'").Rows.Count)
        Dim accountMenu As Boolean
        Assert.Null(LoginAs("bob", "pw1", accountMenu))
    End Sub

    <Fact>
    Public Sub ExistingUserIdOrAdminIsRefusedWithTheProgramsMessage()
        Dim f = OpenAccount()
        AddUser(f, "bob", "pw1", False, 0)
        ' The duplicate check ignores case, so an id differing only in capitals is refused.
        Assert.Equal({Exists}, AddUser(f, "Bob", "x", False, 0))
        ' After the refused add the editor is still in new mode, so saving the id admin is refused
        ' as an existing account.
        Assert.Equal({Exists}, Save(f, "admin", "x", False, 0))
        Assert.Equal({"User account can't be empty string."}, Save(f, " ", "x", False, 0))
        f.Dispose()
        ' Of all the attempts, only the first user was stored.
        Assert.Equal(1, TestEnv.Query("AHERA.mdb", "select * from carduser").Rows.Count)
    End Sub
End Class
