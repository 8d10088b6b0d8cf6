Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Public Class frmLogin
    ''' <summary>
    ''' Message texts filled by LoadString and used as the body and title of the message boxes in
    ''' OK_Click and Cancel_Click.
    ''' </summary>
    Dim login_prompt1, login_prompt2, login_prompt3 As String
    ''' <summary>
    ''' Counts running processes with this process's name, the current one included. With one copy
    ''' running the array has one element, so UBound is 0 and the result is False. A second copy
    ''' makes UBound 1, so the result is True.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        Dim myprocess() As Process
        Dim applicationName As String
        applicationName = Process.GetCurrentProcess.ProcessName
        myprocess = Process.GetProcessesByName(applicationName)
        If UBound(myprocess) > 0 Then
            PrevInstance = True
        Else
            PrevInstance = False
        End If
    End Function
    Private Sub UILayout()
        Me.Label1.ForeColor = Color.Black
        Me.PasswordLabel.ForeColor = Color.Black
        Me.UsernameLabel.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Sets every caption and the three prompt fields from GL calls, each given a key and an
    ''' English text.
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("system_name", "UltraView Pro")
        Me.OK.Text = GL("login_ok", "OK")
        Me.Cancel.Text = GL("login_exit", "Exit")
        Me.Label1.Text = GL("login_title", "Please enter user name and password")
        Me.UsernameLabel.Text = GL("login_username", "User name:")
        Me.PasswordLabel.Text = GL("login_password", "Password:")
        login_prompt1 = GL("login_prompt1", "Error user id or password,please input again!")
        login_prompt2 = GL("login_prompt2", "Do you want to exit the system?")
        login_prompt3 = GL("login_prompt3", "System Login")
    End Sub

    ''' <summary>
    ''' Runs on every activation, so layout and texts are reapplied each time the form regains
    ''' focus. APRun is set to False at the end of frmLogin_Load. While it is True the form stays
    ''' hidden and out of the taskbar.
    ''' </summary>
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If APRun = False Then
            Call UILayout()
            Call LoadString()
            Me.ShowInTaskbar = True
            Me.BringToFront()
            txtUserID.Focus()
        Else
            Me.Hide()
            Me.ShowInTaskbar = False
        End If
    End Sub

    ''' <summary>
    ''' Start-up sequence: a second instance exits; missing databases are created; a crash marker
    ''' triggers a reset; settings, language data and skin are loaded; the next CMD_ALST sequence
    ''' number and the host address are found. Any exit condition ends the process before the form
    ''' is shown.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim p As Process
        Dim prs() As Process

        If PrevInstance() = True Then
            End
        End If

        DBNewPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\UltraView Pro"
        ' The .mdc files next to the executable are the templates, copied under the .mdb name. The
        ' folder is created only in this branch. The EVENT check below runs afterwards, so by then
        ' the folder exists whether AHERA.mdb was just created or already present.
        If Not My.Computer.FileSystem.FileExists(DBNewPath & "\AHERA.mdb") Then
            If Not My.Computer.FileSystem.DirectoryExists(DBNewPath) Then
                My.Computer.FileSystem.CreateDirectory(DBNewPath)
            End If
            Dim sourcefile As String = Application.StartupPath & "\AHERA.mdc"
            Dim copyfile As String = DBNewPath & "\AHERA.mdb"
            My.Computer.FileSystem.CopyFile(sourcefile, copyfile, True)
        End If


        If Not My.Computer.FileSystem.FileExists(DBNewPath & "\EVENT.mdb") Then
            Dim sourcefile As String = Application.StartupPath & "\EVENT.mdc"
            Dim copyfile As String = DBNewPath & "\EVENT.mdb"
            My.Computer.FileSystem.CopyFile(sourcefile, copyfile, True)
        End If

        ' The presence of DBLog.txt is taken as the sign of an unclean shutdown. No ends the
        ' process; Yes resets both databases to the templates.
        If My.Computer.FileSystem.FileExists(DBNewPath & "\DBLog.txt") Then
            If MsgBox(GL("menu_db_crash", "Database was damaged due to inappropriate shutdown, Click [Yes] will restore to factory default settings, click [No] will close the system."), MsgBoxStyle.YesNo, "Database damage") = vbNo Then
                End
            Else
                ' Matching processes are killed before the databases are copied and replaced.
                If FindProc("nvr stream server pro") = True Then
                    prs = System.Diagnostics.Process.GetProcesses()
                    Dim i As Integer
                    For i = 0 To prs.Length - 1
                        p = prs(i)
                        If ProcName(p) Like "nvr stream server pro" Then
                            p.Kill()
                        End If
                    Next
                End If

                Dim bkPath As String = DBNewPath & "\Backup"
                Dim copyerrdb1, copyerrdb2, res_db1, res_db2, source_db1, source_db2 As String
                Dim aheraStamp, eventStamp As String

                If Not My.Computer.FileSystem.DirectoryExists(bkPath) Then
                    My.Computer.FileSystem.CreateDirectory(bkPath)
                End If

                ' The two stamps use the 14-digit yyyyMMddHHmmss format and are read separately,
                ' so they can differ by a second.
                aheraStamp = Format(Now(), "yyyyMMddHHmmss")
                eventStamp = Format(Now(), "yyyyMMddHHmmss")

                copyerrdb1 = bkPath & "\Error_AHERA" & aheraStamp & ".mdb"
                copyerrdb2 = bkPath & "\Error_Event" & eventStamp & ".mdb"

                source_db1 = DBNewPath & "\AHERA.mdb"
                source_db2 = DBNewPath & "\EVENT.mdb"

                ' The damaged files are kept in Backup under time-stamped Error_ names before the
                ' templates overwrite the originals.
                My.Computer.FileSystem.CopyFile(source_db1, copyerrdb1, True)
                My.Computer.FileSystem.CopyFile(source_db2, copyerrdb2, True)

                res_db1 = DBNewPath & "\AHERA.mdb"
                res_db2 = DBNewPath & "\EVENT.mdb"

                source_db1 = Application.StartupPath & "\AHERA.mdc"
                source_db2 = Application.StartupPath & "\EVENT.mdc"
                ' Each template is copied only if it exists. The completion message is shown
                ' either way.
                If My.Computer.FileSystem.FileExists(source_db1) Then My.Computer.FileSystem.CopyFile(source_db1, res_db1, True)
                If My.Computer.FileSystem.FileExists(source_db2) Then My.Computer.FileSystem.CopyFile(source_db2, res_db2, True)
                MsgBox(GL("bk_message17", "Database reset completed."))
                ' Removing the marker keeps the reset prompt from appearing on the next start.
                My.Computer.FileSystem.DeleteFile(DBNewPath & "\DBLog.txt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
            End If
        End If
        Dim DB As New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
        Dim dt As DataTable
        Dim storedInterval As Integer
        Dim dbsql, LangPath, resolutionpath, imgpath As String

        dbsql = "select * from systeminfo "
        dt = DB.GetDataTable(dbsql)
        ' With no systeminfo row, or with syslan equal to ENG, fixed defaults are used and the
        ' other stored columns are ignored.
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("syslan") = "ENG" Then
                syslang = 0
                syslangtext = "English"
                SwitchInterval = 30
                Httpport = "80"
                nvrver = "0"
            Else
                syslang = dt.Rows(0).Item("syslan")
                syslangtext = dt.Rows(0).Item("sysname")
                storedInterval = dt.Rows(0).Item("sysdno")
                Httpport = dt.Rows(0).Item("systxt")
                nvrver = dt.Rows(0).Item("nvrver")
                ' The interval has a floor of 30. A stored value of 20 or 30 gives 30, and 45
                ' gives 45.
                If storedInterval > 30 Then
                    SwitchInterval = storedInterval
                Else
                    SwitchInterval = 30
                End If
            End If
        Else
            syslang = 0
            syslangtext = "English"
            SwitchInterval = 30
            Httpport = "80"
            nvrver = "0"
        End If
        LangPath = Application.StartupPath & "\wds.lng"
        ' A failure here only shows a message, and loading continues with whatever myDS holds.
        Try
            myDS.ReadXml(LangPath, XmlReadMode.InferSchema)
        Catch ex As System.Exception
            MsgBox("Load language definition file error:" & ex.Message)
        End Try
        loginsw = Screen.PrimaryScreen.Bounds.Width
        loginsh = Screen.PrimaryScreen.Bounds.Height
        ' The skin folder is picked by screen width. A width of 1280 gives resolution1 and 1920
        ' gives resolution2.
        If loginsw >= 1024 And loginsw < 1440 Then resolution = "resolution1"
        If loginsw >= 1440 Then resolution = "resolution2"
        ' Taken together, the two tests exit for any width under 1024, such as 800.
        If loginsw < 768 Or loginsw < 1024 Then
            MsgBox(GL("menu_prompt2", "The best resolution is 1024 x 768, system will close now."))
            End
        End If

        resolutionpath = IO.Path.Combine(Application.StartupPath, "skin", resolution) & IO.Path.DirectorySeparatorChar
        ' The background comes from the chosen skin folder. If login_bg.jpg is missing,
        ' Bitmap.FromFile throws.
        Me.BackgroundImage = Bitmap.FromFile(resolutionpath & "login_bg.jpg")
        If Not My.Computer.Network.IsAvailable Then
        End If
        TotalRecChannel = 32
        '======================================================================
        Try
            ' The next sequence number is one past the stored maximum. A maximum of 57 gives 58.
            ' An empty table returns DBNull, and any query error falls back to 1.
            dbsql = "select max(cl_sqno) as sqno_index from CMD_ALST"
            dt = DB.GetDataTable(dbsql)
            If IsDBNull(dt.Rows(0).Item("sqno_index")) Then
                sqno_index = 1
            Else
                sqno_index = dt.Rows(0).Item("sqno_index") + 1
            End If
        Catch ex As System.Exception
            sqno_index = 1
        End Try
        '======================================================================
        HostName = System.Net.Dns.GetHostName
        Dim Ip As System.Net.IPAddress
        ' Only the first address in the list is kept, whatever its address family.
        For Each Ip In System.Net.Dns.GetHostEntry(HostName).AddressList
            HostIP = Ip.ToString
            Exit For
        Next
        APRun = False
    End Sub

    ''' <summary>
    ''' Enter in the user field moves the focus to the password field.
    ''' </summary>
    Private Sub txtUserID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserID.KeyDown
        If e.KeyValue = Keys.Enter Then
            txtPwd.Focus()
            txtPwd.Select()
        End If
    End Sub

    Private Sub txtPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        If e.KeyValue = Keys.Enter Then
            ' Enter in the password field runs the same login path as the OK button.
            OK_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The user name admin is checked against kc_user and every other name against carduser. A
    ''' match stores the account data in shared fields, clears both boxes, hides this form and shows
    ''' a new frmMain. No match shows the error and empties the password.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim DB As New AccessDB(DBNewPath & "\AHERA.mdb", "<ACCESS_DB_PASSWORD>")
        Dim myTable As DataTable
        Dim sqlStr As String
        Dim sqlPwd As String

        If Trim(txtUserID.Text) = "admin" Then
            sqlPwd = Trim(txtPwd.Text)
            ' Single quotes are doubled so the password stays inside its SQL literal. For example,
            ' a'b becomes a''b.
            sqlPwd = sqlPwd.Replace("'", "''")
            sqlStr = "select * from kc_user where user_id='" & Trim(txtUserID.Text) & "' and pswd='" & sqlPwd & "'"
            myTable = DB.GetDataTable(sqlStr)
            If myTable.Rows.Count = 0 Then
                MsgBox(login_prompt1, MsgBoxStyle.Critical, login_prompt3)
                txtUserID.Focus()
                txtPwd.Text = ""
            Else
                LoginName = myTable.Rows(0).Item("User_Nm")
                LoginPwd = myTable.Rows(0).Item("pswd")
                LoginSplit = myTable.Rows(0).Item("ln_udefine")
                LoginID = Trim(txtUserID.Text)
                ' Admin always gets group 1. NowFun is set only in this branch.
                LoginGroup = 1
                txtUserID.Text = "" : txtPwd.Text = ""
                Dim mymain As New frmMain
                Me.Hide()
                NowFun = "Login"
                SaveSystemLog("Login")
                mymain.Show()
            End If

        Else
            sqlStr = "select Userid,UserName,Password,Userno,departmentid,ln_udefine from carduser where Userid='" & Trim(txtUserID.Text).Replace("'", "''") & "' and Password='" & Trim(txtPwd.Text).Replace("'", "''") & "'"
            myTable = DB.GetDataTable(sqlStr)
            If myTable.Rows.Count = 0 Then
                MsgBox(login_prompt1, MsgBoxStyle.Critical, login_prompt3)
                txtUserID.Focus()
                txtPwd.Text = ""
            Else
                LoginName = myTable.Rows(0).Item("UserName")
                LoginPwd = myTable.Rows(0).Item("Password")
                LoginUserno = myTable.Rows(0).Item("Userno")
                LoginSplit = myTable.Rows(0).Item("ln_udefine")
                ' A carduser account gets group 1 only when its departmentid is 1; all others get
                ' 0.
                If myTable.Rows(0).Item("departmentid") = 1 Then LoginGroup = 1 Else LoginGroup = 0
                LoginID = Trim(txtUserID.Text)
                txtUserID.Text = "" : txtPwd.Text = ""
                Dim mymain As New frmMain
                ' The login form is hidden, not closed, so closing it does not end the session.
                Me.Hide()
                SaveSystemLog("Login")
                mymain.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation first. On Yes, Close is logged only if LoginID holds a user from an
    ''' earlier login.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        If MsgBox(login_prompt2, MsgBoxStyle.YesNo, login_prompt3) = vbYes Then
            If Not LoginID = "" Then SaveSystemLog("Close")
            If FindProc("nvr stream server pro") = True Then
                ' If the first SendMSG returns False, it is retried once after a one-second pause;
                ' the second result is not checked.
                If SendMSG(10, 10) = False Then
                    Sleep(1000)
                    SendMSG(10, 10)
                End If
            End If
            ' End then stops the whole application, not just this form.
            Me.Close()
            End
        Else
            Exit Sub
        End If
    End Sub

End Class
