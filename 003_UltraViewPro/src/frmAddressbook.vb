' Maintains a small contact list in the ADDRESS_BOOK table of an Access database and lets the user
' pick contacts from the system's user accounts. On load the form fills UserList from carduser and
' AddressList from ADDRESS_BOOK, then locks the edit group. New, Modify and a click in UserList
' set UserMode, and Save uses it to choose between an insert and an update. After an update or a
' delete, each channel linked in DEV_AB_REL is sent SendMSG(ChID, 16), with one retry after
' Sleep(2000). Save refreshes AddressList by calling cmdSearchUser_Click, so the current search
' filters also apply to the refreshed list.
Imports System.Data.OleDb

Public Class frmAddressbook
    ''' <summary>
    ''' Holds "New", "Modify" or an empty string. InitUserData empties it, and cmdSaveUser_Click
    ''' does nothing while it is empty.
    ''' </summary>
    Dim UserMode As String
    ''' <summary>
    ''' Set from the selected row by cmdModifyUser_Click. The Modify branch of cmdSaveUser_Click
    ''' skips its duplicate check when the trimmed name still equals this value.
    ''' </summary>
    Dim OldUsername As String
    Dim OldEmail As String
    ''' <summary>
    ''' Runs first in frmAddressbook_Load, before LoadString sets the captions, and applies fixed
    ''' positions and sizes to the edit controls, search boxes and their labels.
    ''' </summary>
    Private Sub UILayout()
        txtMobile.Location = New Point(125, 122)
        txtMobile.Size = New Size(137, 22)
        Label28.Size = New Size(91, 16)

        txtUserEmail.Location = New Point(142, 85)
        txtUserEmail.Size = New Size(233, 22)
        Label111.Size = New Size(45, 16)

        txtUserno.Size = New Size(42, 22)

        txtUsername.Location = New Point(142, 44)
        txtUsername.Size = New Size(185, 22)
        Label114.Size = New Size(46, 16)

        txtUEmail.Size = New Size(286, 22)
        txtUName.Size = New Size(168, 22)

        Label69.Size = New Size(45, 16)
        Label70.Size = New Size(46, 16)
        Label71.Size = New Size(33, 16)

        Label56.Size = New Size(600, 34)

        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)

    End Sub
    ''' <summary>
    ''' Each caption comes from GL with a key and an English fallback. The Event &gt; Address Book
    ''' heading is padded with trailing spaces, and GroupBox38 is left without a caption.
    ''' </summary>
    Private Sub LoadString()
        Me.Text = GL("ab_title", "Address Book")

        Label56.Text = GL("menu_event", "Event") & " > " & GL("ab_title", "Address Book") & "             "
        Label70.Text = GL("ab_name", "Name") & ":"
        Label69.Text = GL("ab_mail", "Email") & ":"
        Label71.Text = GL("ab_list1", "List") & ":"
        cmdSearchUser.Text = GL("ab_search", "Search")
        cmdNewUser.Text = GL("ab_new", "New")
        cmdModifyUser.Text = GL("ab_modify", "Modify")
        cmdRemoveUser.Text = GL("ab_remove", "Remove")
        cmdSaveUser.Text = GL("ab_save", "Save")
        cmdCancelUser.Text = GL("ab_cancel", "Camcel")

        Label114.Text = GL("ab_name", "Name") & ":"
        Label111.Text = GL("ab_mail", "Email") & ":"
        Label28.Text = GL("ab_mobile", "MobilePhone") & ":"

        GroupBox12.Text = GL("ab_list", "Address Book List")
        GroupBox13.Text = GL("ab_info", "Address Book Information")
        GroupBox38.Text = ""
        GroupBox39.Text = GL("ab_sysacc", "System Account")

    End Sub
    ''' <summary>
    ''' Loads accounts with userno&gt;0, sorted by userid, into six columns. Userno, Password, User
    ''' Account and User Group have zero width, so only name and email are visible.
    ''' UserList_MouseClick reads subitems 3 and 4, so the column order must stay as it is.
    ''' </summary>
    Private Sub LoadAccount2List()
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim SQL1 As String
        Dim users As DataTable
        Dim index As Integer
        SQL1 = "select * from carduser where userno>0 "
        SQL1 = SQL1 & " order by userid"
        users = db.GetDataTable(SQL1)
        ' Clear also removes the columns, which is why every column is added again on each call.
        UserList.Clear()
        UserList.View = View.Details
        UserList.Columns.Add("Userno", 0, HorizontalAlignment.Center)
        UserList.Columns.Add("Password", 0, HorizontalAlignment.Center)
        UserList.Columns.Add("User Account", 0, HorizontalAlignment.Left)
        UserList.Columns.Add(GL("user_name", "User Name"), 100, HorizontalAlignment.Left)
        UserList.Columns.Add(GL("user_email", "Email"), 200, HorizontalAlignment.Left)
        UserList.Columns.Add("User Group", 0, HorizontalAlignment.Left)
        For index = 0 To users.Rows.Count - 1
            ' The row is added and then addressed as Items(index). This works because the list was
            ' just cleared, so the nth added row sits at position n.
            UserList.Items.Add(users.Rows(index).Item("Userno"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Password"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Userid"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Username"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Email"))
            UserList.Items(index).SubItems.Add(users.Rows(index).Item("Departmentid"))
        Next
        MyAutoFitListView(UserList)
    End Sub

    ''' <summary>
    ''' Returns the form to idle. It clears the three edit boxes, empties UserMode and disables
    ''' GroupBox13, but leaves txtUserno unchanged.
    ''' </summary>
    Private Sub InitUserData()
        txtUsername.Text = ""
        txtUserEmail.Text = ""
        txtMobile.Text = ""
        UserMode = ""
        GroupBox13.Enabled = False
    End Sub
    Private Sub cmdNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewUser.Click
        ' Counts only the rows the last search displayed, so a filtered list can show fewer than
        ' two even when two are stored.
        If AddressList.Items.Count >= 2 Then
            MsgBox(GL("ab_message10", "The system can only manage 2 mail address."))
            Exit Sub
        End If
        ' InitUserData empties UserMode and disables the group, so it must run before the two
        ' lines that set New mode.
        Call InitUserData()
        UserMode = "New"
        GroupBox13.Enabled = True
        txtUsername.Focus()
    End Sub
    Private Sub cmdSaveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveUser.Click
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim SQL1 As String
        Dim i As Integer
        Dim nameText As String
        Dim emailText As String
        Dim quotedName As String

        ' Disabled while the save runs; every early Exit Sub below turns it back on before
        ' leaving.
        cmdSaveUser.Enabled = False

        Select Case UserMode
            Case "New"
                ' This repeats the two-contact check because UserList_MouseClick can enter New
                ' mode without passing through cmdNewUser_Click. It counts the stored contacts, as
                ' a search may show only some of them.
                If db.GetDataTable("select * from ADDRESS_BOOK where ab_sqno>0").Rows.Count >= 2 Then
                    MsgBox(GL("ab_message10", "The system can only manage 2 mail address."))
                    cmdSaveUser.Enabled = True
                    Exit Sub
                End If
                ' Both name and email are checked after trimming, and the name is checked first. A
                ' blank name reaches the Else branch even when the email is also blank.
                If Trim(txtUsername.Text) <> "" Then
                    If Trim(txtUserEmail.Text) = "" Then
                        MsgBox(GL("ab_message1", "Email can't be empty string."))
                        txtUserEmail.Focus()
                        cmdSaveUser.Enabled = True
                        Exit Sub
                    End If
                    ' A duplicate needs both the name and the email to match exactly, so "Ann"
                    ' with a new address is accepted. Only rows shown by the last search are
                    ' compared.
                    For i = 0 To AddressList.Items.Count - 1
                        nameText = AddressList.Items(i).SubItems.Item(1).Text
                        emailText = AddressList.Items(i).SubItems.Item(2).Text
                        If nameText = Trim(txtUsername.Text) And Trim(txtUserEmail.Text) = emailText Then
                            MsgBox(GL("user_message10", "User account already exist in the user list."), MsgBoxStyle.Information)
                            txtUsername.Focus()
                            cmdSaveUser.Enabled = True
                            Exit Sub
                        End If
                    Next
                    quotedName = Trim(txtUsername.Text)
                    ' Doubles single quotes so the value stays inside the SQL literal: O'Brien
                    ' becomes O''Brien. The email and mobile values below are escaped the same
                    ' way.
                    quotedName = Replace(quotedName, "'", "''")
                    SQL1 = "Insert into Address_Book"
                    SQL1 = SQL1 & "(ab_name,ab_email,ab_mobile) values ('" & quotedName & "','" & Replace(Trim(txtUserEmail.Text), "'", "''") & "','" & Replace(Trim(txtMobile.Text), "'", "''") & "')"
                    db.Execute(SQL1)
                Else
                    MsgBox(GL("ab_message2", "User name can't be empty string."), MsgBoxStyle.Information)
                    txtUsername.Focus()
                    cmdSaveUser.Enabled = True
                    Exit Sub
                End If
                ' Reruns the search with whatever is in txtUName and txtUEmail, so a filter can
                ' hide the new row.
                Call cmdSearchUser_Click(sender, e)
                MsgBox(GL("ab_message3", "Address book set up finish."), MsgBoxStyle.Information)
                txtUsername.Text = ""
                Call InitUserData()
                cmdSaveUser.Enabled = True
            ' The duplicate check runs only when the name was changed. If the user edits only the
            ' email, the row is saved without comparison.
            Case "Modify"
                If Trim(txtUsername.Text) <> "" Then
                    If Trim(txtUserEmail.Text) = "" Then
                        MsgBox(GL("ab_message1", "Email can't be empty string."))
                        txtUserEmail.Focus()
                        cmdSaveUser.Enabled = True
                        Exit Sub
                    End If
                    If Trim(txtUsername.Text) <> OldUsername Then
                        For i = 0 To AddressList.Items.Count - 1
                            nameText = AddressList.Items(i).SubItems.Item(1).Text
                            emailText = AddressList.Items(i).SubItems.Item(2).Text
                            If nameText = Trim(txtUsername.Text) And Trim(txtUserEmail.Text) = emailText Then
                                MsgBox(GL("ab_message9", "The same name is already exist in the address book."), MsgBoxStyle.Information)
                                txtUsername.Focus()
                                cmdSaveUser.Enabled = True
                                Exit Sub
                            End If
                        Next
                    End If
                    nameText = Trim(txtUsername.Text)
                    nameText = Replace(nameText, "'", "''")
                    ' The row key comes from txtUserno, which cmdModifyUser_Click filled from
                    ' hidden column 0 of the selected row.
                    SQL1 = "update Address_Book set ab_name='" & nameText & "',ab_mobile='" & Replace(Trim(txtMobile.Text), "'", "''") & "',ab_email='" & Replace(Trim(txtUserEmail.Text), "'", "''") & "' where ab_sqno=" & txtUserno.Text & ""
                    db.Execute(SQL1)
                    Try

                        Dim links As DataTable
                        Dim linkIndex As Integer
                        Dim ChID As Integer
                        ' Every channel linked to this contact is sent message 16. If a send fails
                        ' it waits 2000 and tries once more, and a second failure shows the busy
                        ' notice before moving to the next channel.
                        links = db.GetDataTable("select * from DEV_AB_REL where dar_ab_sqno= " & txtUserno.Text & "")
                        For linkIndex = 0 To links.Rows.Count - 1
                            ChID = links.Rows(linkIndex).Item("dar_ch_id")
                            If Not SendMSG(ChID, 16) Then
                                Sleep(2000)
                                If Not SendMSG(ChID, 16) Then
                                    MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                                    Continue For
                                End If
                            End If

                        Next
                    Catch ex As Exception

                    End Try

                Else
                    MsgBox(GL("ab_message2", "User name can't be empty string."), MsgBoxStyle.Information)
                    txtUsername.Focus()
                    cmdSaveUser.Enabled = True
                    Exit Sub
                End If
                Call cmdSearchUser_Click(sender, e)
                MsgBox(GL("ab_message3", "Address book information set up finish."), MsgBoxStyle.Information)
                txtUsername.Text = ""
                Call InitUserData()
                cmdSaveUser.Enabled = True
        End Select
        ' Also covers the case where UserMode is empty and neither branch ran.
        cmdSaveUser.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds the query from two optional LIKE filters joined by AND. For example, a name of "an"
    ''' and an empty email give "where ab_sqno&gt;0 and ab_name like '%an%' order by ab_name".
    ''' </summary>
    Private Sub cmdSearchUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchUser.Click
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim cSQL As String
        Dim contacts As DataTable
        Dim index As Integer

        cSQL = "select * from ADDRESS_BOOK where ab_sqno>0 "
        If Trim(txtUName.Text) <> "" Then
            cSQL = cSQL & " and ab_name like '%" & Replace(Trim(txtUName.Text), "'", "''") & "%'"
        End If
        If Trim(txtUEmail.Text) <> "" Then
            cSQL = cSQL & " and ab_email like '%" & Replace(Trim(txtUEmail.Text), "'", "''") & "%'"
        End If
        cSQL = cSQL & " order by ab_name"
        contacts = db.GetDataTable(cSQL)
        AddressList.Clear()
        AddressList.View = View.Details
        ' Column 0 (ab_sqno) and column 3 (mobile) have zero width. Modify and Remove read
        ' subitems 0 to 3 by position.
        AddressList.Columns.Add("Userno", 0, HorizontalAlignment.Center)
        AddressList.Columns.Add(GL("ab_name", "Name"), 150, HorizontalAlignment.Left)
        AddressList.Columns.Add(GL("ab_mail", "Email"), 270, HorizontalAlignment.Left)
        AddressList.Columns.Add(GL("ab_mobile", "Mobile Phone"), 0, HorizontalAlignment.Left)
        For index = 0 To contacts.Rows.Count - 1
            AddressList.Items.Add(contacts.Rows(index).Item("ab_sqno"))
            AddressList.Items(index).SubItems.Add(contacts.Rows(index).Item("ab_name"))
            AddressList.Items(index).SubItems.Add(contacts.Rows(index).Item("ab_email"))

            ' A null mobile becomes an empty string so that every row has a subitem 3 for
            ' cmdModifyUser_Click to read.
            If IsDBNull(contacts.Rows(index).Item("ab_mobile")) Then
                AddressList.Items.Item(index).SubItems.Add("")
            Else
                AddressList.Items(index).SubItems.Add(contacts.Rows(index).Item("ab_mobile"))
            End If

        Next
        MyAutoFitListView(AddressList)
    End Sub
    ''' <summary>
    ''' If the user answers Yes, the entry handler for the current mode runs again. In New mode the
    ''' fields are cleared, or the two-entry notice appears. In Modify mode the selected row's
    ''' values are reloaded. If UserMode is empty, nothing happens.
    ''' </summary>
    Private Sub cmdCancelUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelUser.Click
        If MsgBox(GL("ab_prompt1", "Address book setting will be erased,  Are you sure?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Select Case UserMode
                Case "New"
                    Call cmdNewUser_Click(sender, e)
                Case "Modify"
                    Call cmdModifyUser_Click(sender, e)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Copies the first selected row into the edit boxes and records the original name. Without a
    ''' selection it only shows a message and leaves UserMode unchanged.
    ''' </summary>
    Private Sub cmdModifyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyUser.Click
        Dim abSqno As String
        If AddressList.SelectedItems.Count > 0 Then
            UserMode = "Modify"
            abSqno = AddressList.SelectedItems(0).SubItems(0).Text
            txtUsername.Text = AddressList.SelectedItems(0).SubItems(1).Text
            OldUsername = AddressList.SelectedItems(0).SubItems(1).Text
            txtUserEmail.Text = AddressList.SelectedItems(0).SubItems(2).Text
            OldEmail = AddressList.SelectedItems(0).SubItems(2).Text
            txtMobile.Text = AddressList.SelectedItems(0).SubItems(3).Text
            txtUserno.Text = abSqno
            GroupBox13.Enabled = True
            txtUsername.Focus()
        Else
            MsgBox(GL("ab_message4", "Empty list can not modify any address book information!"))
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected contact, notifies its linked channels, then deletes the links. The link
    ''' lookup must come before the DEV_AB_REL delete, or no channels would be found to notify.
    ''' </summary>
    Private Sub cmdRemoveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveUser.Click
        Dim abSqno As String
        Dim index As Integer
        If AddressList.SelectedItems.Count > 0 Then
            abSqno = AddressList.SelectedItems(0).SubItems(0).Text
            ' Saved before the confirmation dialog so the same row can be removed from the list
            ' without running a new search.
            index = AddressList.SelectedItems(0).Index
            If MsgBox(GL("ab_message5", "Do you want to remove the address book infomation?"), MsgBoxStyle.YesNo, GL("ab_message8", "Remove address book")) = MsgBoxResult.Yes Then
                Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")

                db.Execute("delete from Address_Book where ab_sqno=" & abSqno)
                Try
                    Dim links As DataTable
                    Dim linkIndex As Integer
                    Dim ChID As Integer
                    links = db.GetDataTable("select * from DEV_AB_REL where dar_ab_sqno= " & abSqno & "")
                    For linkIndex = 0 To links.Rows.Count - 1
                        ChID = links.Rows(linkIndex).Item("dar_ch_id")
                        If Not SendMSG(ChID, 16) Then
                            ' Uses the same retry as in Save: one more attempt after Sleep(2000),
                            ' then a busy notice, and failures do not stop the link cleanup below.
                            Sleep(2000)
                            If Not SendMSG(ChID, 16) Then
                                MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                                Continue For
                            End If
                        End If
                    Next
                Catch ex As Exception

                End Try

                db.Execute("delete from DEV_AB_REL where dar_ab_sqno=" & abSqno)
                ' Only the displayed row is removed; the list is not reloaded from the database.
                AddressList.Items.RemoveAt(index)
                MsgBox(GL("ab_message6", "Address book information remove finish."))
                Call InitUserData()
            End If
        Else
            MsgBox(GL("ab_message7", "Empty list can not remove any address book information!"))
        End If
    End Sub
    ''' <summary>
    ''' Order matters. Layout and captions come first, then the function-tracking globals and the
    ''' log entry, then both lists. InitUserData runs last so the edit group starts disabled.
    ''' </summary>
    Private Sub frmAddressbook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call UILayout()
        Call LoadString()
        ' The previous NowFun value is kept in PreFun before the name of this screen replaces it.
        PreFun = NowFun
        NowFun = "Address Book"

        Call SaveSystemLog("Address Book")

        Call LoadAccount2List()
        Call cmdSearchUser_Click(sender, e)
        Call InitUserData()
    End Sub

    ''' <summary>
    ''' Copies the clicked account's name and email (subitems 3 and 4) into the edit boxes, clears
    ''' mobile and enters New mode, so the next Save inserts the account as a new contact.
    ''' </summary>
    Private Sub UserList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserList.MouseClick
        If UserList.SelectedItems.Count > 0 Then
            txtUsername.Text = UserList.SelectedItems(0).SubItems(3).Text
            txtUserEmail.Text = UserList.SelectedItems(0).SubItems(4).Text
            txtMobile.Text = ""
            UserMode = "New"
            GroupBox13.Enabled = True
            txtUsername.Focus()
        End If
    End Sub
End Class
