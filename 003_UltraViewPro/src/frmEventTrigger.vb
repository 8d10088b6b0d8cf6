''' <summary>
''' Lets the user pick a camera and choose what its event triggers: FTP, email to address-book
''' contacts, trigger out, a preset move, a sound and an EMAP popup. On load the form fills the
''' camera list, the map combo and the address book from the database. Clicking a camera reads its
''' Cam_Event row and linked contacts back into the controls. Save checks the inputs, rewrites the
''' contact links and mail text, inserts or updates Cam_Event, updates Event_Live, then calls
''' SendMSG for the channel. Hidden list columns carry the Cameraid, Deviceid and address keys that
''' tie these tables together.
''' </summary>
Public Class frmEventTrigger
  ''' <summary>
  ''' Holds "New" or "Modify". The camera click handler sets it, and cmdSave sets it again from the
  ''' database just before it is read, so a stale value here never picks the SQL branch.
  ''' </summary>
  Dim triggermode As String
  ''' <summary>
  ''' Moves and resizes controls in code at load. Most changes widen a control by 100 pixels, move
  ''' the combo boxes to x=194, or line the check boxes up at x=15.
  ''' </summary>
  Private Sub UILayout()
    titleDeviceSet.Size = New System.Drawing.Size(187 + 100, 23)
    Add_AB.Location = New System.Drawing.Point(313, 34)
    Add_AB.Size = New System.Drawing.Size(104 + 100, 18 + 5)
    cboEMAP.Location = New System.Drawing.Point(98 + 96, 441)
    cboEMAP.Size = New System.Drawing.Size(65 + 100, 24)
    cboPreset.Location = New System.Drawing.Point(98 + 96, 366)
    chkPreset.Size = New System.Drawing.Size(6 + 100, 31)
    chkTriggerOut.Size = New System.Drawing.Size(6 + 100, 30)
    chkSMTP.Location = New System.Drawing.Point(36 - 21, 60)
    chkSMTP.Size = New System.Drawing.Size(63, 20)
    chkEMAP.Location = New System.Drawing.Point(36 - 21, 443)
    chkEMAP.Size = New System.Drawing.Size(67 + 100, 22)
    chkSound.Location = New System.Drawing.Point(36 - 21, 403)
    chkSound.Size = New System.Drawing.Size(67 + 100, 27)
    SoundPath.Location = New System.Drawing.Point(98 + 96, 405)
    SoundPath.Size = New System.Drawing.Size(65 + 100, 22)
    txtMessage.Location = New System.Drawing.Point(123 + 100, 254)
    txtMessage.Size = New System.Drawing.Size(178 + 100, 85)
    txtSubject.Location = New System.Drawing.Point(123 + 100, 219)
    txtSubject.Size = New System.Drawing.Size(178 + 100, 22)
  End Sub
  ''' <summary>
  ''' Sets every caption through GL, passing a key and the English text shown in the form. The title
  ''' joins two such results with " &gt; ".
  ''' </summary>
  Private Sub LoadString()
    Me.Text = GL("menu_event_alarm", "Event Trigger")
    titleDeviceSet.Text = GL("menu_event", "Event") + " > " + GL("menu_event_alarm", "Event Trigger")
    GroupBox12.Text = GL("menu_camera_list", "Camera List")
    GroupBox13.Text = GL("trigger_setting", "Trigger Setting")
    chkFTP.Text = GL("trigger_ftp", "FTP")
    chkSMTP.Text = GL("trigger_smtp", "SMTP")
    GroupBox39.Text = GL("ab_list", "Address Book List")
    Label114.Text = GL("mail_subject", "Subject") + ":"
    Label111.Text = GL("mail_message", "Message") + ":"
    chkTriggerOut.Text = GL("trigger_out", "Trigger Out")
    chkPreset.Text = GL("goto_preset", "Goto Preset")
    chkSound.Text = GL("play_sound", "Play Sound")
    cmdTest.Text = GL("test_sound", "Test")
    chkEMAP.Text = GL("emap_popup", "EMAP Popup")
    cmdSave.Text = GL("trigger_save", "Save")
    cmdCancel.Text = GL("trigger_cancel", "Cancel")
    Add_AB.Text = GL("trigger_add_ab", "Add Address Book")
    cmdFind.Text = GL("rs_browse", "Browse")
  End Sub
  ''' <summary>
  ''' Resets every trigger input, including every address-book tick, but keeps the selected camera.
  ''' Both Save and a camera click rely on this to start from a blank state.
  ''' </summary>
  Private Sub ClearSettings()
    chkFTP.Checked = False
    chkSMTP.Checked = False
    chkTriggerOut.Checked = False
    chkPreset.Checked = False
    chkSound.Checked = False
    chkEMAP.Checked = False
    cboPreset.SelectedIndex = -1
    cboEMAP.SelectedIndex = -1
    SoundPath.Text = ""
    txtSubject.Text = ""
    txtMessage.Text = ""

    Dim i As Integer

    ' Loops over all rows, so contacts ticked for one camera do not carry over to the next.
    For i = 0 To AddressList.Items.Count - 1
      AddressList.Items.Item(i).Checked = False
    Next i
  End Sub
  ''' <summary>
  ''' Rebuilds the contact list from ADDRESS_BOOK. Any ticks already set are lost, so
  ''' Add_AB_LinkClicked clears the user's current selection when it calls this.
  ''' </summary>
  Private Sub LoadAddressBookList()


    Dim accdb As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
    Dim rec As DataTable
    Dim sql As String

    Dim i As Integer
    ' Only rows with ab_sqno above zero are listed, sorted by name.
    sql = "select * from ADDRESS_BOOK where ab_sqno>0  order by ab_name"
    rec = accdb.GetDataTable(sql)

    ' Clear removes the columns as well as the items, so calling this again does not add duplicate
    ' columns.
    AddressList.Clear()
    AddressList.View = View.Details
    AddressList.Columns.Add(GL("ab_name", "Name"), 120, HorizontalAlignment.Left)
    AddressList.Columns.Add(GL("ab_mail", "Email"), 200, HorizontalAlignment.Left)
    ' Zero-width column holding ab_sqno as SubItems(2). Save writes it to DEV_AB_REL, and the
    ' camera click matches against it.
    AddressList.Columns.Add("Userno", 0, HorizontalAlignment.Center)

    For i = 0 To rec.Rows.Count - 1
      AddressList.Items.Add(rec.Rows(i)("ab_name"))
      AddressList.Items(i).SubItems.Add(rec.Rows(i)("ab_email"))
      AddressList.Items(i).SubItems.Add(rec.Rows(i)("ab_sqno"))
    Next i
    MyAutoFitListView(AddressList)

  End Sub
  ''' <summary>
  ''' Fills the camera list and the EMAP combo. Each camera row keeps its Cameraid in SubItems(4)
  ''' and its Deviceid in SubItems(5), and the rest of the form reads them from there.
  ''' </summary>
  Private Sub LoadCameraList()
    Dim accdb As AccessDB
    Dim rec As DataTable
    Dim sql As String
    Dim i As Integer
    accdb = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
    sql = "select * from vDeviceCamera where camerainfo.deviceid>0 "
    ' Users other than "admin" see only the cameras linked to their LoginUserno in usercamera.
    If LoginID <> "admin" Then
      sql = sql & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
    End If
    sql = sql & " order by camerainfo.nvrcam"

    rec = accdb.GetDataTable(sql)
    DeviceCamera.Clear()
    DeviceCamera.View = View.Details
    DeviceCamera.Columns.Add(GL("camera_ch", "CH#"), 35, HorizontalAlignment.Center)
    DeviceCamera.Columns.Add(GL("camera_name2", "Name"), 75, HorizontalAlignment.Left)
    DeviceCamera.Columns.Add(GL("camera_ip", "IP address"), 100, HorizontalAlignment.Center)
    DeviceCamera.Columns.Add(GL("camera_port", "Port"), 50, HorizontalAlignment.Center)
    ' The Cameraid and Deviceid columns have width 0, so they stay hidden while still holding the
    ' keys.
    DeviceCamera.Columns.Add("Cameraid", 0, HorizontalAlignment.Center)
    DeviceCamera.Columns.Add("Deviceid", 0, HorizontalAlignment.Center)

    For i = 0 To rec.Rows.Count - 1
      ' Columns are read by their table-qualified names, such as "camerainfo.nvrcam", to match the
      ' names the query returns.
      DeviceCamera.Items.Add(rec.Rows(i)("camerainfo.nvrcam"))
      DeviceCamera.Items(i).SubItems.Add(rec.Rows(i)("DeviceName"))
      DeviceCamera.Items(i).SubItems.Add(rec.Rows(i)("Deviceip"))
      DeviceCamera.Items(i).SubItems.Add(rec.Rows(i)("Webport"))
      DeviceCamera.Items(i).SubItems.Add(rec.Rows(i)("Cameraid"))
      DeviceCamera.Items(i).SubItems.Add(rec.Rows(i)("Camerainfo.Deviceid"))
    Next i

    ' Each map becomes an item of the form "Mapid:MapName", for example "3:Floor1". Save and the
    ' camera click take the text before the colon as the map id.
    sql = "select mp_sqno as Mapid,mp_title as MapName,mp_file as Picture  from EMAP order by mp_sqno"
    rec = accdb.GetDataTable(sql)
    cboEMAP.Items.Clear()
    For i = 0 To rec.Rows.Count - 1
      cboEMAP.Items.Add(rec.Rows(i)("Mapid") & ":" & rec.Rows(i)("MapName"))
    Next i
    MyAutoFitListView(DeviceCamera)

  End Sub
  ''' <summary>
  ''' Stops the preview sound if it is still playing when the form closes. The Tag value "Play"
  ''' marks playback as running.
  ''' </summary>
  Private Sub frmEventTrigger_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    If SoundPath.Text <> "" Then
      If cmdTest.Tag = "Play" Then
        AxWindowsMediaPlayer1.Ctlcontrols.stop()
      End If
    End If

  End Sub

  ''' <summary>
  ''' The order matters: layout and captions come first, then the camera and map lists, the address
  ''' book, presets 1 to 8 and the .wav filter.
  ''' </summary>
  Private Sub frmEventTrigger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim i As Integer
    UILayout()

    LoadString()
    LoadCameraList()
    LoadAddressBookList()
    cboPreset.Items.Clear()
    For i = 1 To 8
      cboPreset.Items.Add(i)
    Next i
    OpenFileDialog1.Filter = "Wavefile(*.wav)|*.wav"

  End Sub

  ''' <summary>
  ''' Saves the selected camera's trigger settings. Save is disabled at the start, and every exit
  ''' path turns it back on.
  ''' </summary>
  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    Dim sql1 As String
    Dim sql As String
    Dim live_set As String = ""
    Dim acc As AccessDB
    Dim i As Integer
    Dim cc As Integer
    Dim mail_sub As String
    Dim mail_msg As String
    Dim ch_id As Integer
    cmdSave.Enabled = False
    ' A camera must be selected, because every statement below takes its keys from
    ' SelectedItems(0).
    If DeviceCamera.SelectedItems.Count > 0 Then
      If chkFTP.Checked Then
        live_set = live_set & " el_ftp=0,"
      Else
        live_set = live_set & " el_ftp=9,"
      End If
      If chkSMTP.Checked Then
        cc = 0
        ' Counts the ticked contacts. With SMTP on and zero ticked, the save stops before anything
        ' is written.
        For i = 0 To AddressList.Items.Count - 1
          If AddressList.Items.Item(i).Checked Then
            cc = cc + 1
          End If
        Next i
        If cc = 0 Then
          MsgBox(GL("tri_msg1", "Please set the address book."))
          AddressList.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
        If Trim(txtSubject.Text) = "" Then
          MsgBox(GL("tri_msg2", "The email subject can't be empty string."))
          txtSubject.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
        If Trim(txtMessage.Text) = "" Then
          MsgBox(GL("tri_msg3", "The email Message can't be empty string."))
          txtMessage.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
        Dim accdb2 As AccessDB
        accdb2 = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
        ' Deletes the camera's existing contact links and then re-inserts one row per ticked
        ' contact. The stored set therefore always equals the current ticks. Each row holds the
        ' Cameraid, the channel number from SubItems(0) and the contact's ab_sqno.
        sql1 = "delete from DEV_AB_REL where dar_dev_sqno=" & DeviceCamera.SelectedItems.Item(0).SubItems(4).Text
        accdb2.Execute(sql1)

        For i = 0 To AddressList.Items.Count - 1
          If AddressList.Items(i).Checked Then
            sql1 = "insert into DEV_AB_REL(dar_dev_sqno,dar_ch_id,dar_ab_sqno) values (" & DeviceCamera.SelectedItems.Item(0).SubItems(4).Text & "," & _
                   DeviceCamera.SelectedItems.Item(0).SubItems(0).Text & "," & AddressList.Items(i).SubItems(2).Text & ")"

            accdb2.Execute(sql1)
          End If
        Next i
        mail_sub = Trim(txtSubject.Text)
        ' Doubles single quotes so the subject fits inside the quoted SQL literal. For example,
        ' it's becomes it''s.
        mail_sub = Replace(mail_sub, "'", "''")
        mail_msg = Trim(txtMessage.Text)
        mail_msg = Replace(mail_msg, "'", "''")
        ' Stores the subject in remark and the message in dtxt on the device row matched by
        ' Deviceid (SubItems(5)). The camera click reads them back through vDeviceCamera.
        sql1 = "update deviceinfo set remark='" & mail_sub & "',dtxt='" & mail_msg & "' where deviceid=" & DeviceCamera.SelectedItems.Item(0).SubItems(5).Text
        accdb2.Execute(sql1)
        live_set = live_set & " el_smtp=0 "
      Else
        live_set = live_set & " el_smtp=9 "
      End If
      ' The preset, sound and EMAP checks only require a value when their box is ticked. An
      ' unticked option can stay empty.
      If chkPreset.Checked Then
        If cboPreset.Text = "" Then
          MsgBox(GL("tri_msg4", "Please set the goto preset point."))
          cboPreset.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
      End If
      If chkSound.Checked Then
        If SoundPath.Text = "" Then
          MsgBox(GL("tri_msg5", "Please choose a sound file."))
          cmdFind.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
      End If
      If chkEMAP.Checked Then
        If cboEMAP.Text = "" Then
          MsgBox(GL("tri_msg6", "Please set the emap link."))
          cboEMAP.Focus()
          cmdSave.Enabled = True
          Exit Sub
        End If
      End If
    Else
      MsgBox(GL("tri_msg7", "Please choose one camera first."))
      cmdSave.Enabled = True
      Exit Sub
    End If


    ' Cam_Event and Event_Live live in EVENT.mdb, while the contact links and mail text written
    ' above live in the other database.
    acc = New AccessDB(DBNewPath & "\EVENT.mdb", "DB_PASSWORD_PLACEHOLDER")

    ' The selected camera's Cam_Event row decides between insert and update, however the camera
    ' was selected and however often it is saved.
    triggermode = If(acc.GetDataTable("select * from Cam_Event where el_cam_sqno=@p0", DeviceCamera.SelectedItems.Item(0).SubItems(4).Text).Rows.Count > 0, "Modify", "New")

    ' "New" inserts a full row keyed by Cameraid and channel. "Modify" updates the same columns on
    ' the row matched by el_cam_sqno.
    Select Case triggermode
      Case "New"
        sql = "Insert into Cam_Event"
        sql = sql & "(el_cam_sqno,el_ch_id,EnableFTP,EnableSMTP,EnableDO,EnablePreset,preset,EnableSound,soundPath,emap,emap_sqno) values (" & _
               DeviceCamera.SelectedItems.Item(0).SubItems(4).Text & "," & _
               DeviceCamera.SelectedItems.Item(0).SubItems(0).Text & ""
        ' Each Boolean is joined into the string as the text True or False.
        sql = sql & "," & chkFTP.Checked & ""
        sql = sql & "," & chkSMTP.Checked & ""
        sql = sql & "," & chkTriggerOut.Checked & ""
        sql = sql & "," & chkPreset.Checked & ""
        ' An empty preset is stored as 0. Filled values are 1 to 8, from the items added at load.
        If cboPreset.Text = "" Then
          sql = sql & ",0"
        Else
          sql = sql & "," & cboPreset.Text & ""
        End If
        sql = sql & "," & chkSound.Checked & ""
        sql = sql & ",'" & Replace(SoundPath.Text, "'", "''") & "'"
        sql = sql & "," & chkEMAP.Checked & ""
        If cboEMAP.Text = "" Then
          sql = sql & ",0)"
        Else
          ' Takes the text before the colon as the map id. For "3:Floor1", InStr returns 2, so
          ' Mid(text, 1, 1) gives "3".
          sql = sql & "," & Mid(cboEMAP.Text, 1, InStr(cboEMAP.Text, ":") - 1) & ")"
        End If
        acc.Execute(sql)
      Case "Modify"
        sql = "update Cam_Event set EnableFTP=" & chkFTP.Checked & ""
        sql = sql & ",EnableSMTP=" & chkSMTP.Checked & ""
        sql = sql & ",EnableDO=" & chkTriggerOut.Checked & ""
        sql = sql & ",EnablePreset=" & chkPreset.Checked & ""
        If cboPreset.Text = "" Then
          sql = sql & ",preset=0"
        Else
          sql = sql & ",preset=" & cboPreset.Text & ""
        End If
        sql = sql & ",EnableSound=" & chkSound.Checked & ""
        sql = sql & ",soundPath='" & Replace(SoundPath.Text, "'", "''") & "'"
        sql = sql & ",emap=" & chkEMAP.Checked & ""
        If cboEMAP.Text = "" Then
          sql = sql & ",emap_sqno=0 "
        Else
          sql = sql & ",emap_sqno=" & Mid(cboEMAP.Text, 1, InStr(cboEMAP.Text, ":") - 1) & " "
        End If
        sql = sql & " where el_cam_sqno = " & DeviceCamera.SelectedItems.Item(0).SubItems(4).Text
        acc.Execute(sql)
    End Select

    ' live_set is built in two parts, the FTP part ending in a comma and the SMTP part not, giving
    ' e.g. "update Event_Live set  el_ftp=9, el_smtp=0  where el_ch_id=3". Enabled is written as
    ' 0, disabled as 9.
    sql1 = "update Event_Live set " & live_set & " where el_ch_id=" & DeviceCamera.SelectedItems.Item(0).SubItems(0).Text
    acc.Execute(sql1)

    Try
      ' Converts the channel text to an Integer. A non-numeric value throws and ends in the Catch
      ' below.
      ch_id = DeviceCamera.SelectedItems.Item(0).SubItems(0).Text
      ' If the first SendMSG call returns False, it is tried once more after Sleep(2000). A second
      ' failure shows the busy message and stops.
      If Not SendMSG(ch_id, &H16F) Then
        Sleep(2000)
        If Not SendMSG(ch_id, &H16F) Then
          MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
          cmdSave.Enabled = True
          Exit Sub
        End If
      End If

      Sleep(6000)

    Catch ex As Exception
      MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
      cmdSave.Enabled = True
      Exit Sub
    End Try

    MsgBox(GL("tri_msg8", "The camera event trigger set up finish."))
    ' On success the inputs are cleared, but the camera stays selected.
    ClearSettings()
    cmdSave.Enabled = True
  End Sub

  ''' <summary>
  ''' Only the chosen path is stored. The .wav filter is set at load.
  ''' </summary>
  Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
    If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      SoundPath.Text = OpenFileDialog1.FileName
    End If
  End Sub

  Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
    If SoundPath.Text <> "" Then
      ' Tag toggles playback. An empty Tag or "Stop" starts playing, and "Play" stops it. A path
      ' to a file that does not exist does nothing.
      If cmdTest.Tag = "" Or cmdTest.Tag = "Stop" Then
        If My.Computer.FileSystem.FileExists(SoundPath.Text) Then
          AxWindowsMediaPlayer1.URL = SoundPath.Text
          AxWindowsMediaPlayer1.Ctlcontrols.play()
          cmdTest.Tag = "Play"
          cmdTest.Text = GL("sound_stop", "Stop")
        End If
      Else
        If cmdTest.Tag = "Play" Then
          AxWindowsMediaPlayer1.Ctlcontrols.stop()
          cmdTest.Tag = "Stop"
          cmdTest.Text = GL("test_sound", "Test")
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Loads the selected camera's stored settings into the cleared inputs. Its event arguments are
  ''' never read.
  ''' </summary>
  Private Sub DeviceCamera_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceCamera.MouseClick
    Dim sql As String
    Dim rec As DataTable
    Dim acc As AccessDB
    Dim acc2 As AccessDB
    Dim i As Integer
    Dim cam_sqno As String
    Dim j As Integer
    Dim ab_sqno As String

    If DeviceCamera.SelectedItems.Count > 0 Then
      ClearSettings()

      acc = New AccessDB(DBNewPath & "\EVENT.mdb", "DB_PASSWORD_PLACEHOLDER")
      ' cam_sqno is the camera's Cameraid column (SubItems 4); it keys Cam_Event, DEV_AB_REL
      ' and vDeviceCamera below.
      cam_sqno = DeviceCamera.SelectedItems.Item(0).SubItems(4).Text
      sql = "select * from Cam_Event where el_cam_sqno=" & cam_sqno
      rec = acc.GetDataTable(sql)
      If rec.Rows.Count > 0 Then
        triggermode = "Modify"
        chkFTP.Checked = rec.Rows(0)("EnableFTP")
        chkSMTP.Checked = rec.Rows(0)("EnableSMTP")
        chkTriggerOut.Checked = rec.Rows(0)("EnableDO")
        chkPreset.Checked = rec.Rows(0)("EnablePreset")
        If chkPreset.Checked Then
          ' Combo items 1 to 8 sit at indexes 0 to 7, so a stored preset 3 selects index 2.
          cboPreset.SelectedIndex = rec.Rows(0)("Preset") - 1
        Else
          cboPreset.SelectedIndex = -1
        End If
        chkSound.Checked = rec.Rows(0)("EnableSound")
        If chkSound.Checked Then
          SoundPath.Text = rec.Rows(0)("SoundPath")
        Else
          SoundPath.Text = ""
        End If
        chkEMAP.Checked = rec.Rows(0)("emap")
        If chkEMAP.Checked Then
          Dim mp As String
          ' Finds the map item whose id before the colon equals emap_sqno. If none matches, no map
          ' is selected.
          For i = 0 To cboEMAP.Items.Count - 1
            mp = cboEMAP.Items(i)
            mp = Mid(mp, 1, InStr(mp, ":") - 1)
            If CInt(mp) = rec.Rows(0)("emap_sqno") Then
              cboEMAP.SelectedIndex = i
              Exit For

            End If
          Next i
        End If
        ' Contacts, subject and message are loaded only when SMTP is enabled; otherwise they stay
        ' as ClearSettings left them.
        If chkSMTP.Checked Then
          acc2 = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
          sql = "select * from DEV_AB_REL where dar_dev_sqno=" & cam_sqno
          rec = acc2.GetDataTable(sql)
          For i = 0 To rec.Rows.Count - 1
            ab_sqno = rec.Rows(i)("dar_ab_sqno")
            For j = 0 To AddressList.Items.Count - 1
              ' Compares the stored ab_sqno text with the hidden column of each contact row and
              ' ticks the first match.
              If AddressList.Items(j).SubItems(2).Text = ab_sqno Then
                AddressList.Items(j).Checked = True
                Exit For
              End If
            Next j
          Next i
          sql = "select * from vDeviceCamera where cameraid=" & cam_sqno
          rec = acc2.GetDataTable(sql)
          If rec.Rows.Count > 0 Then
            txtSubject.Text = rec.Rows(0)("vdeviceinfo.remark")
            txtMessage.Text = rec.Rows(0)("dtxt")
          Else
            txtSubject.Text = ""
            txtMessage.Text = ""
          End If
        End If
      Else
        triggermode = "New"
      End If

    End If
  End Sub

  ''' <summary>
  ''' Discards edits by reloading the selected camera's stored settings. It passes Nothing because
  ''' that handler never reads its arguments.
  ''' </summary>
  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    DeviceCamera_MouseClick(sender, Nothing)
  End Sub

  ''' <summary>
  ''' Opens the address book as a modal dialog, then rebuilds the contact list so new entries
  ''' appear.
  ''' </summary>
  Private Sub Add_AB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Add_AB.LinkClicked
    Dim frm As frmAddressbook
    frm = New frmAddressbook()
    frm.Owner = Me
    frm.ShowDialog()
    frm.Close()
    LoadAddressBookList()
  End Sub

  ''' <summary>
  ''' When the player reports state 1 while Tag is "Play", the button goes back to Test. The next
  ''' click then starts playback again.
  ''' </summary>
  Private Sub AxWindowsMediaPlayer1_PlayStateChange(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
    Try
      Select Case e.newState
        Case 1
          If cmdTest.Tag = "Play" Then
            cmdTest.Tag = "Stop"
            cmdTest.Text = GL("test_sound", "Test")
          End If
      End Select
    Catch ex As Exception

    End Try
  End Sub
End Class
