''' <summary>
''' Maintains the accounts in carduser and their camera rights in usercamera, both in AHERA.mdb.
''' Load sets the captions, fills the account list and leaves the detail panel disabled with
''' UserMode "". New or Modify fills and enables the panel and sets UserMode; Save checks the id,
''' writes carduser, replaces the account's usercamera rows from the checked cameras, then reloads
''' the list and resets the panel. The list's hidden columns are the state that Modify, Remove and
''' the duplicate check share, so they depend on LoadUserList's column order. Each database call
''' opens and closes its own connection.
''' </summary>
Public Class frmAccount
    ''' <summary>
    ''' UserMode is "", "New" or "Modify". Save acts only on the last two.
    ''' </summary>
    Dim UserMode As String

    Private Sub LoadString()
        Me.Text = GL("menu_system_account", "Account")

        Label56.Text = GL("menu_system", "System") & " > " & GL("menu_system_account", "Account") & "             "
        GroupBox1.Text = GL("user_list", "Account List")
        GroupBox2.Text = GL("user_info", "Account Information")
        cmdNewUser.Text = GL("user_new", "New")
        cmdModifyUser.Text = GL("user_modify", "Modify")
        cmdRemoveUser.Text = GL("user_remove", "Remove")
        cmdSaveUser.Text = GL("user_save", "Save")
        cmdCancelUser.Text = GL("user_cancel", "Cancel")

        Label1.Text = GL("user_id", "User ID") & ":"
        Label2.Text = GL("user_name", "User Name") & ":"
        Label3.Text = GL("user_password", "Password") & ":"
        Label4.Text = GL("user_email", "Email") & ":"
        Label5.Text = GL("user_camera", "Camera") & ":"
        chkAdmin.Text = GL("user_admin", "Administrator group")
    End Sub

    ''' <summary>
    ''' Lists the accounts of carduser. The admin account lives in kc_user and is not listed.
    ''' </summary>
    Private Sub LoadUserList()
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
        Dim users As DataTable
        Dim index As Integer
        ' Rows with a Userno of 0 or less are not listed.
        users = db.GetDataTable("select * from carduser where userno>0 order by userid")
        db.CloseDB()
        ' Clear drops the columns as well as the items, so they are rebuilt below, and the empty
        ' list makes Items(index) the row just added.
        UserList.Clear()
        UserList.View = View.Details
        ' Zero-width columns are hidden. Modify, Remove and the duplicate check read SubItems by
        ' position: 0 Userno, 1 Password, 2 Userid, 3 UserName, 4 Email, 5 departmentid.
        UserList.Columns.Add("Userno", 0, HorizontalAlignment.Center)
        UserList.Columns.Add("Password", 0, HorizontalAlignment.Center)
        UserList.Columns.Add(GL("user_id", "User ID"), 120, HorizontalAlignment.Left)
        UserList.Columns.Add(GL("user_name", "User Name"), 150, HorizontalAlignment.Left)
        UserList.Columns.Add(GL("user_email", "Email"), 200, HorizontalAlignment.Left)
        UserList.Columns.Add("User Group", 0, HorizontalAlignment.Left)
        For index = 0 To users.Rows.Count - 1
            UserList.Items.Add(users.Rows(index).Item("Userno"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Password"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Userid"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("UserName"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Email"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("departmentid"))
        Next
        MyAutoFitListView(UserList)
    End Sub

    ''' <summary>
    ''' Lists every camera and checks those that usercamera gives to the account uno (0: none).
    ''' </summary>
    Private Sub LoadCameraList(ByVal uno As Integer)
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
        Dim cameras As DataTable
        Dim userCameras As DataTable
        Dim index As Integer
        Dim i As Integer
        ' The "from v" in this query makes AccessDB bracket camerainfo.deviceid and
        ' camerainfo.nvrcam into the view's own column names, which is why the same dotted names
        ' are read back as row keys below.
        cameras = db.GetDataTable("select * from vDeviceCamera where camerainfo.deviceid>0  order by camerainfo.nvrcam")
        userCameras = db.GetDataTable("select cameraid from usercamera where userno=@p0", uno)
        db.CloseDB()
        CameraList.Clear()
        CameraList.View = View.Details
        ' SubItems(2) holds the cameraid that Save writes to usercamera.
        CameraList.Columns.Add(GL("menu_title_cameraid", "Cam#"), 60, HorizontalAlignment.Center)
        CameraList.Columns.Add(GL("menu_title_cameraname", "Name"), 200, HorizontalAlignment.Left)
        CameraList.Columns.Add("Cameraid", 0, HorizontalAlignment.Left)
        For index = 0 To cameras.Rows.Count - 1
            ' The "00" format pads the channel, so 3 shows as "03" and 12 stays "12".
            CameraList.Items.Add(Format(cameras.Rows(index).Item("camerainfo.nvrcam"), "00"))
            CameraList.Items(index).SubItems.Add(cameras.Rows(index).Item("DeviceName"))
            CameraList.Items(index).SubItems.Add(cameras.Rows(index).Item("cameraid"))
            ' Each camera is compared with every usercamera row. A cameraid in usercamera that is
            ' absent from the view checks nothing.
            For i = 0 To userCameras.Rows.Count - 1
                If userCameras.Rows(i).Item("cameraid") = cameras.Rows(index).Item("cameraid") Then CameraList.Items(index).Checked = True
            Next
        Next
    End Sub

    Private Sub InitUserData()
        txtUserno.Text = ""
        txtUserid.Text = ""
        txtUsername.Text = ""
        txtPassword.Text = ""
        txtEmail.Text = ""
        chkAdmin.Checked = False
        ' Clearing CameraList also removes its columns, so LoadCameraList must run before the
        ' panel is used again.
        CameraList.Clear()
        ' With UserMode "" Save exits at once, so only New or Modify can re-arm it.
        UserMode = ""
        GroupBox2.Enabled = False
    End Sub

    Private Sub cmdNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewUser.Click
        ' InitUserData must run first because it clears UserMode and disables the panel, which the
        ' next lines then set again.
        Call InitUserData()
        Call LoadCameraList(0)
        UserMode = "New"
        GroupBox2.Enabled = True
        txtUserid.Focus()
    End Sub

    Private Sub cmdModifyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyUser.Click
        If UserList.SelectedItems.Count > 0 Then
            Call InitUserData()
            UserMode = "Modify"
            ' txtUserno keeps the key that Save uses in its update and to skip this row in the
            ' duplicate check.
            txtUserno.Text = UserList.SelectedItems(0).SubItems(0).Text
            txtPassword.Text = UserList.SelectedItems(0).SubItems(1).Text
            txtUserid.Text = UserList.SelectedItems(0).SubItems(2).Text
            txtUsername.Text = UserList.SelectedItems(0).SubItems(3).Text
            txtEmail.Text = UserList.SelectedItems(0).SubItems(4).Text
            ' Only a departmentid of "1" checks the box; any other value leaves it unchecked, and
            ' Save then writes 0, so a value such as 2 becomes 0.
            chkAdmin.Checked = (UserList.SelectedItems(0).SubItems(5).Text = "1")
            Call LoadCameraList(CInt(txtUserno.Text))
            GroupBox2.Enabled = True
            txtUserid.Focus()
        Else
            MsgBox(GL("user_message4", "Empty list can not modify any user account!"))
        End If
    End Sub

    Private Sub cmdSaveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveUser.Click
        Dim db As AccessDB
        Dim dt As DataTable
        Dim sUserid As String
        Dim uno As Integer
        Dim dept As Integer
        Dim i As Integer
        Dim bExist As Boolean

        If UserMode <> "New" And UserMode <> "Modify" Then Exit Sub
        ' Login trims the user id and the password it compares, so they are stored trimmed.
        sUserid = Trim(txtUserid.Text)
        If sUserid = "" Then
            MsgBox(GL("user_message1", "User account can't be empty string."), MsgBoxStyle.Information)
            txtUserid.Focus()
            Exit Sub
        End If
        ' Login sends the id admin to kc_user, so it already exists. User ids are matched without
        ' regard to case, as Jet compares them at login; the row being modified is skipped.
        bExist = (sUserid = "admin")
        For i = 0 To UserList.Items.Count - 1
            ' In New mode txtUserno is "", which matches no listed Userno, so every row is
            ' compared; in Modify, with Userno 5 and id "bob", another row "Bob" is a duplicate
            ' but row 5 itself is skipped.
            If LCase(UserList.Items(i).SubItems(2).Text) = LCase(sUserid) And UserList.Items(i).SubItems(0).Text <> txtUserno.Text Then bExist = True
        Next
        If bExist Then
            MsgBox(GL("user_message10", "User account already exist in the user list."), MsgBoxStyle.Information)
            txtUserid.Focus()
            Exit Sub
        End If
        ' departmentid 1 is the administrator group (LoginGroup 1); 0 gets the restricted menus.
        If chkAdmin.Checked Then dept = 1 Else dept = 0

        ' Each Execute opens its own connection, and no transaction groups the statements, so an
        ' exception partway leaves earlier statements applied and leaves this handler with no
        ' Catch.
        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
        If UserMode = "New" Then
            ' Userno is generated by the table; ln_udefine 1 starts the first login in single view.
            db.Execute("insert into carduser (Userid,UserName,Password,Email,departmentid,ln_udefine) values (@p0,@p1,@p2,@p3,@p4,@p5)", _
                             sUserid, Trim(txtUsername.Text), Trim(txtPassword.Text), Trim(txtEmail.Text), dept, 1)
            ' The highest Userno is taken as the number of the row just inserted, and it keys the
            ' usercamera rows written below.
            dt = db.GetDataTable("select max(Userno) from carduser")
            uno = dt.Rows(0).Item(0)
        Else
            uno = CInt(txtUserno.Text)
            db.Execute("update carduser set Userid=@p0,UserName=@p1,Password=@p2,Email=@p3,departmentid=@p4 where Userno=@p5", _
                             sUserid, Trim(txtUsername.Text), Trim(txtPassword.Text), Trim(txtEmail.Text), dept, uno)
        End If
        ' The checked cameras replace the account's usercamera rows.
        db.Execute("delete from usercamera where userno=@p0", uno)
        For i = 0 To CameraList.Items.Count - 1
            If CameraList.Items(i).Checked Then
                ' SubItems(2) is the hidden cameraid column that LoadCameraList filled.
                db.Execute("insert into usercamera (userno,cameraid) values (@p0,@p1)", uno, CInt(CameraList.Items(i).SubItems(2).Text))
            End If
        Next
        db.CloseDB()

        ' The list is reloaded before the panel is reset, so the saved values are already listed
        ' when the message appears.
        Call LoadUserList()
        MsgBox(GL("user_message3", "User account set up finish."), MsgBoxStyle.Information)
        Call InitUserData()
    End Sub

    Private Sub cmdCancelUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelUser.Click
        Call InitUserData()
    End Sub

    Private Sub cmdRemoveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveUser.Click
        Dim uno As Integer
        If UserList.SelectedItems.Count > 0 Then
            ' Userno is read from the hidden first column before the confirmation, while the
            ' selection is still certain.
            uno = CInt(UserList.SelectedItems(0).SubItems(0).Text)
            If MsgBox(GL("user_message5", "Do you want to remove the user account?"), MsgBoxStyle.YesNo, GL("user_message8", "Remove user account")) = MsgBoxResult.Yes Then
                Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
                ' The account's camera rows go with it.
                db.Execute("delete from carduser where Userno=@p0", uno)
                db.Execute("delete from usercamera where userno=@p0", uno)
                db.CloseDB()
                Call LoadUserList()
                MsgBox(GL("user_message6", "User account remove finish."))
                Call InitUserData()
            End If
        Else
            MsgBox(GL("user_message7", "Empty list can not remove any user account!"))
        End If
    End Sub

    Private Sub frmAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadString()
        Call LoadUserList()
        ' InitUserData runs last, so the form opens with the panel disabled and nothing to save.
        Call InitUserData()
    End Sub
End Class
