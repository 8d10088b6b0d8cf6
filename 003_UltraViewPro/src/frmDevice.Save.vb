Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the form's device in one of two ways chosen by DeviceMode. "New" inserts a Deviceinfo
    ''' row and one Camerainfo row on the first free recording channel. "Modify" updates the rows of
    ''' the camera selected in DeviceCamera. Both paths validate the inputs, lock the form, write
    ''' the main database, push the trigger setting to the camera, link schedules in DEV_EW_REL,
    ''' update the event side and then return through cmdBack_Click. Each validation failure shows a
    ''' message, focuses the field and enables Save again before leaving.
    ''' </summary>
    Private Sub cmdSaveDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveDevice.Click


        ' Both branches write through this one connection to the main database in DBNewPath; the
        ' event database is opened separately further down.
        Dim MyDB As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim strSQL As String
        Dim CameraID, DeviceID, FirstCam, CamFMT, StreamModeNo As String
        Dim MyTable As DataTable
        Dim newChannel As Integer
        Dim EWid As String
        ' The three motion sensitivity values saved with the camera. They stay at 100 unless
        ' motion recording (type 2 or type 4) is chosen and the camera's motion reply supplies
        ' values.
        Dim sensitivities() As String = {"100", "100", "100"}
        Dim RetVal As String
        Dim TSensty1, TSensty2, TSensty3 As Integer
        ' Disabled first so a second click cannot start another save while this one runs; each
        ' early exit and the end of the method enable it again.
        cmdSaveDevice.Enabled = False
        ' A DeviceMode other than "New" or "Modify" writes nothing and only enables Save again at
        ' the end.
        Select Case DeviceMode
            Case "New"
                'new device
                If Trim(txtCameraTitle.Text) <> "" Then
                    'get cam info

                    If Trim(txtModelName.Text) = "" Then
                        ' With no model name yet, the camera is queried first so the model and the
                        ' values GetCameraInfo reads are filled in. Its result is not checked, so
                        ' validation goes on either way.
                        GetCameraInfo()
                        cmdSaveDevice.Enabled = True
                    End If
                    If Trim(txtIPAddress.Text) = "" Then
                        MsgBox(GL("dv_msg18", "You must input ip address data."))
                        txtIPAddress.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If

                    ' The address, port and account checks run in this order, and the first empty
                    ' field is the one that gets focus.
                    If Trim(txtWebport.Text) = "" Then
                        MsgBox(GL("dv_msg19", "You must input web port data."))
                        txtWebport.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If


                    ' Only the upper limit is checked here. A port that is not a number makes CLng
                    ' throw at this point, before any database write.
                    If CLng(Trim(txtWebport.Text)) > 65535 Then
                        MsgBox(GL("sys_message2", "This is a error prot number!"))
                        txtWebport.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If


                    If Trim(txtConnectAct.Text) = "" Then
                        MsgBox(GL("dv_msg20", "You must input account data."))
                        txtConnectAct.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If

                    ' A schedule is required only when recording is on (RBRecord1) with record
                    ' type 1; type 4 needs the second list instead.
                    If RBRecordType1.Checked And RBRecord1.Checked Then
                        If cboSchedule.Text = "" Then
                            MsgBox(GL("dv_msg21", "You must record schedule setting."))
                            cboSchedule.Focus()
                            cmdSaveDevice.Enabled = True
                            Exit Sub

                        End If
                    End If
                    If RBRecordType4.Checked And RBRecord1.Checked Then
                        If cboSchedule2.Text = "" Then
                            MsgBox(GL("dv_msg21", "You must record schedule setting."))
                            cboSchedule2.Focus()
                            cmdSaveDevice.Enabled = True
                            Exit Sub

                        End If
                    End If

                    ' For the two listed model names the user is only reminded to match the
                    ' camera's own stream setting, and the save still goes ahead.
                    If Trim(txtModelName.Text) = "TV-IP301" Or Trim(txtModelName.Text) = "TV-IP301W" Then
                        MsgBox(GL("dv_msg38", "Please be sure the setting of stream type is the same as network camera streaming."))
                    End If

                    '-----------------------------------------------
                    '    check Camera no for new device
                    Dim CamNo As Integer
                    ' Finds the lowest channel from 1 upward that no DeviceCamera row uses in
                    ' column 3. Example with TotalRecChannel = 4 and channels 1 and 2 taken: CamNo
                    ' 1 and 2 are found in the list, 3 is free, so newChannel = 3. With 1 to 4 all
                    ' taken, CamNo 5 passes the list check, but CamNo then becomes 6, which is
                    ' above 5, so newChannel is reset to 0.
                    Dim i As Integer
                    CamNo = 1
                    newChannel = 0

                    While newChannel = 0
                        newChannel = CamNo

                        For i = 0 To DeviceCamera.Items.Count - 1
                            ' CInt throws if a list row holds a channel that is not a number.
                            If CInt(DeviceCamera.Items.Item(i).SubItems(3).Text) = CamNo Then
                                newChannel = 0
                                Exit For
                            End If
                        Next
                        CamNo = CamNo + 1

                        ' This limit ends the loop even when every channel is taken, because
                        ' otherwise CamNo would keep growing.
                        If CamNo > TotalRecChannel + 1 Then
                            newChannel = 0
                            Exit While
                        End If

                    End While

                    ' 0 means every channel up to TotalRecChannel is already in use, and nothing
                    ' is written.
                    If newChannel = 0 Then
                        MsgBox("The system can only manage up to " & TotalRecChannel & " network cameras.")
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If

                    ' All inputs are locked from here on. This is the same set the preview locks,
                    ' so the values being written cannot change during the save.
                    cmdPreview.Enabled = False
                    cmdSearchDevice.Enabled = False
                    cmdDisconnect.Enabled = False
                    cmdCancelDevice.Enabled = False
                    cmdBack.Enabled = False
                    Button1.Enabled = False
                    cmdSaveDevice.Enabled = False
                    txtCameraTitle.Enabled = False
                    txtIPAddress.Enabled = False
                    txtWebport.Enabled = False
                    txtConnectAct.Enabled = False
                    txtConnectPwd.Enabled = False
                    RBStreamType.Enabled = False
                    RBStreamType1.Enabled = False
                    RBStreamType2.Enabled = False
                    RBRecord.Enabled = False
                    RBRecord1.Enabled = False
                    RBRecordType0.Enabled = False
                    RBRecordType1.Enabled = False
                    Add_Sch.Enabled = False
                    cboSchedule.Enabled = False
                    RBRecordType2.Enabled = False
                    RBRecordType4.Enabled = False
                    RBRecordType3.Enabled = False
                    cboSchedule2.Enabled = False

                    'insert camera info
                    FirstCam = "0"

                    StreamModeNo = "0"

                    ' dv_dm_sqno comes from nStreamMode: 1, 2 and 4 are copied and any other value
                    ' is stored as "4", so nStreamMode = 3 gives "4".
                    StreamModeNo = "4"

                    If nStreamMode = 1 Then
                        StreamModeNo = "1"
                    ElseIf nStreamMode = 2 Then
                        StreamModeNo = "2"
                    ElseIf nStreamMode = 4 Then
                        StreamModeNo = "4"
                    End If

                    Dim camTitle As String
                    camTitle = Trim(txtCameraTitle.Text)
                    ' Apostrophes are removed from the title rather than doubled as in the other
                    ' text fields, because the title is put inside quotes in several statements,
                    ' the event database included. For example, "Lab's Cam" is saved as "Labs
                    ' Cam".
                    camTitle = Replace(camTitle, "'", "")

                    strSQL = "Insert into Deviceinfo"

                    ' The brand column is written only when dev_BrandNo(0) is not blank; otherwise
                    ' it is left out of the column list. Both forms set cameranum to 1 and nvrtype
                    ' to '1'.
                    If Trim(dev_BrandNo(0)) <> "" Then
                        strSQL = strSQL & "(dv_db_sqno,dv_dm_sqno,cameranum,Devicename,Deviceip,Webport,Account,Passwd,nvrtype,nvrcam,cstatus,inputdate,inputuser,dno) values (" & Trim(dev_BrandNo(0)) & "," & StreamModeNo & ",1,'" & camTitle & "','" & Replace(Trim(txtIPAddress.Text), "'", "''") & "','" & Replace(Trim(txtWebport.Text), "'", "''") & "','" & Replace(Trim(txtConnectAct.Text), "'", "''") & "','" & Replace(Trim(txtConnectPwd.Text), "'", "''") & "','1',"
                    Else
                        strSQL = strSQL & "(dv_dm_sqno,cameranum,Devicename,Deviceip,Webport,Account,Passwd,nvrtype,nvrcam,cstatus,inputdate,inputuser,dno) values (" & StreamModeNo & ",1,'" & camTitle & "','" & Replace(Trim(txtIPAddress.Text), "'", "''") & "','" & Replace(Trim(txtWebport.Text), "'", "''") & "','" & Replace(Trim(txtConnectAct.Text), "'", "''") & "','" & Replace(Trim(txtConnectPwd.Text), "'", "''") & "','1',"
                    End If

                    ' Fills nvrcam with the free channel and cstatus with 2. A channel above
                    ' TotalRecChannel would be stored as 0, and the camera row below follows the
                    ' same rule.
                    If newChannel <= TotalRecChannel Then
                        strSQL = strSQL & newChannel & "," & 2 & ",'"
                    Else
                        strSQL = strSQL & 0 & "," & 2 & ",'"
                    End If

                    ' dno holds the schedule id. sch_sqno is indexed by the position chosen in
                    ' cboSchedule (type 1) or cboSchedule2 (type 4), so its ids must be in the
                    ' same order as the list items. Without schedule recording dno is 0.
                    If RBRecordType1.Checked And RBRecord1.Checked Then
                        'choose schedule
                        EWid = CStr(sch_sqno(cboSchedule.SelectedIndex))
                        ' The input date goes in as quoted text in yyyy-MM-dd HH:mm:ss form,
                        ' followed by the logged-in user.
                        strSQL = strSQL & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & LoginID & "'," & EWid & ")"
                    ElseIf RBRecordType4.Checked And RBRecord1.Checked Then
                        EWid = CStr(sch_sqno(cboSchedule2.SelectedIndex))
                        strSQL = strSQL & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & LoginID & "'," & EWid & ")"
                    Else
                        strSQL = strSQL & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & LoginID & "',0)"
                    End If

                    ' The device row is written first because the camera row below needs the new
                    ' device id.
                    MyDB.Execute(strSQL)

                    'get deviceid
                    MyTable = MyDB.GetDataTable("select max(deviceid) from Deviceinfo")
                    ' The new device id is taken as the largest deviceid, so this relies on the
                    ' row just inserted having the highest id.
                    DeviceID = MyTable.Rows(0).Item(0)

                    'insert  camera info, default is cam no =1

                    strSQL = "Insert into Camerainfo (Deviceid,Camerano,Cameraname,nvrcam,rec_status,cam_format,inputdate,inputuser,rec_type,sensitivity1,sensitivity2,sensitivity3,remark) "
                    ' Each new device gets one camera, numbered 1, on the same channel as the
                    ' device row.
                    strSQL = strSQL & "values (" & DeviceID & ",1,'" & camTitle & "',"
                    If newChannel <= TotalRecChannel Then
                        strSQL = strSQL & newChannel & ","
                    Else
                        strSQL = strSQL & 0 & ","
                    End If
                    Dim tmpRectype As Integer
                    Dim s As String
                    ' rec_status is 0 when recording is off and 1 otherwise. tmpRectype maps the
                    ' radio buttons to stored codes: type 0 gives 1, type 1 gives 4, type 2 gives
                    ' 2, type 3 gives 3 and type 4 gives 5; with recording off it is 0.
                    If RBRecord.Checked = True Then
                        strSQL = strSQL & "0,"
                        tmpRectype = 0
                    Else

                        If RBRecordType0.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 1
                        End If

                        If RBRecordType1.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 4
                        End If
                        If RBRecordType2.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 2


                            ' Pre-fills a 4096-character buffer. Its address and that size go to
                            ' OnGetCGI, and the camera's motion listing is then read back from it.
                            s = ""
                            For i = 0 To 4095
                                s = s & " "
                            Next


                            OnGetCGI(Trim(txtIPAddress.Text), CLng(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), "/cgi/motion/md.cgi?action=listall", 4096, StrPtr(s))


                            ' The reply is read only when it starts with "id=". It is split on CR
                            ' LF, and only the lines between the first and the last are scanned.
                            ' Each line that mentions sensitivity fills the next slot with the
                            ' text after its first "=", so the line "sensitivity=80" gives "80".
                            If Mid(s, 1, 3) = "id=" Then
                                Dim p, q() As Object
                                p = Split(s, vbCrLf)
                                ReDim q(UBound(p))
                                Dim k As Integer
                                k = 0

                                For i = 1 To UBound(p) - 1

                                    If InStr(p(i), "sensitivity") > 0 Then
                                        sensitivities(k) = Mid$(p(i), InStr(p(i), "=") + 1)
                                        k = k + 1
                                    End If

                                Next
                            End If


                        End If

                        If RBRecordType4.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 5
                            Sleep(2000)
                            s = ""
                            For i = 0 To 4095
                                s = s & " "
                            Next

                            OnGetCGI(Trim(txtIPAddress.Text), CLng(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), "/cgi/motion/md.cgi?action=listall", 4096, StrPtr(s))


                            If Mid(s, 1, 3) = "id=" Then
                                Dim p, q() As Object
                                p = Split(s, vbCrLf)
                                ReDim q(UBound(p))
                                Dim k As Integer
                                k = 0


                                For i = 1 To UBound(p) - 1

                                    If InStr(p(i), "sensitivity") > 0 Then
                                        sensitivities(k) = Mid$(p(i), InStr(p(i), "=") + 1)
                                        k = k + 1
                                    End If

                                Next
                            End If

                        End If
                        If RBRecordType3.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 3

                        End If

                    End If


                    ' cam_format uses the same numbers the preview passes to PlayWindow: 0 for
                    ' RBStreamType, 2 for RBStreamType2 and 1 for the remaining choice.
                    If RBStreamType.Checked = True Then
                        strSQL = strSQL & "0,'"
                    ElseIf RBStreamType2.Checked = True Then
                        strSQL = strSQL & "2,'"
                    Else
                        strSQL = strSQL & "1,'"
                    End If



                    strSQL = strSQL & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & LoginID & "'"

                    strSQL = strSQL & "," & tmpRectype & ","

                    ' The sensitivities are written as numbers, and slots the camera did not fill
                    ' give 100. CInt throws if the camera returned text that is not a number.
                    strSQL = strSQL & CInt(sensitivities(0)) & "," & CInt(sensitivities(1)) & "," & CInt(sensitivities(2)) & ","

                    ' The model name from txtModelName is kept in the remark column.
                    strSQL = strSQL & "'" & Replace(txtModelName.Text, "'", "''") & "')"


                    ' The camera row must exist before its id is read back below.
                    MyDB.Execute(strSQL)

                    ' The camera's trigger output is set only when the trigger option is enabled
                    ' and recording is on. The preview enables that option only for cameras with
                    ' trigger inputs and outputs. Type 3 switches the output on and any other type
                    ' switches it off; with recording off the camera is not contacted.
                    If RBRecordType3.Enabled And RBRecord1.Checked = True Then
                        If RBRecordType3.Checked = True Then

                            CGI_SET("/admin/gpiotrig.cgi?enable=1&triggerout=1")

                        Else

                            CGI_SET("/admin/gpiotrig.cgi?enable=0&triggerout=0")
                        End If
                    End If
                    ' The camera id is taken the same way as the device id, as the largest
                    ' cameraid.
                    MyTable = MyDB.GetDataTable("select max(cameraid) from Camerainfo")
                    CameraID = MyTable.Rows(0).Item(0)


                    ' Schedule types get one DEV_EW_REL row that ties camera, channel and schedule
                    ' together. Type 4 uses cboSchedule and type 5 uses cboSchedule2, matching the
                    ' dno written above.
                    If tmpRectype = 4 Then
                        Dim tmpEWTid As String

                        '  link the new camera to its schedule in DEV_EW_REL.
                        tmpEWTid = CStr(sch_sqno(cboSchedule.SelectedIndex))
                        strSQL = "insert into DEV_EW_REL (der_cam_sqno,der_ch_id,der_ew_sqno) values (" & CameraID & "," & newChannel & "," & tmpEWTid & ")"

                        MyDB.Execute(strSQL)


                    End If

                    If tmpRectype = 5 Then
                        Dim tmpEWTid As String
                        tmpEWTid = CStr(sch_sqno(cboSchedule2.SelectedIndex))
                        strSQL = "insert into DEV_EW_REL (der_cam_sqno,der_ch_id,der_ew_sqno) values (" & CameraID & "," & newChannel & "," & tmpEWTid & ")"

                        MyDB.Execute(strSQL)
                    End If


                    ' now insert into event_db  
                    If FindProc("nvr stream server pro") = False Then
                        Dim MyDB_EVENT As AccessDB
                        Dim strSQL_EVENT As String

                        ' When the named process is not running, the event rows are written
                        ' straight into EVENT.mdb. These are one EVENT_LIVE row with the title and
                        ' fixed type and flag values, and one Cam_Event row, both keyed by camera
                        ' id and channel.
                        MyDB_EVENT = New AccessDB(DBNewPath & "\" & "EVENT.mdb", "<db-password>")

                        strSQL_EVENT = "insert into EVENT_LIVE (el_cam_sqno,el_ch_id,el_dev_title,el_type,el_smtp,el_ftp) values(" & CameraID & "," & CStr(newChannel) & "," & "'" & camTitle & "'" & ",1" & ",9,9)"
                        MyDB_EVENT.Execute(strSQL_EVENT)
                        MySleep(1)

                        strSQL_EVENT = "insert into Cam_Event (el_cam_sqno,el_ch_id) values(" & CameraID & "," & CStr(newChannel) & ")"

                        MyDB_EVENT.Execute(strSQL_EVENT)
                        MySleep(1)
                    Else
                        ' When that process is running, the whole camera record goes to
                        ' INS_CMD_REC instead, with "1" for a new camera; the update path passes
                        ' "2".
                        INS_CMD_REC(tmpRectype, CameraID, newChannel, Trim(txtIPAddress.Text), Trim(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), camTitle, "1", CInt(sensitivities(0)), CInt(sensitivities(1)), CInt(sensitivities(2)))

                        MySleep(2)
                    End If
                    MsgBox(GL("dv_msg22", "Device camera information set up finish."))
                    If RBRecord1.Checked = True Then
                        ' The save is already done at this point; this only warns that recording
                        ' was chosen while RecordPath is empty.
                        If RecordPath = "" Then
                            MsgBox(GL("dv_msg43", "No recording path."), MsgBoxStyle.Exclamation)
                        End If
                    End If

                    ' cmdBack_Click runs first and DeviceChangeMode is set afterwards, so it is
                    ' "New" when this handler returns.
                    cmdBack_Click(sender, e)
                    DeviceChangeMode = "New"

                Else
                    MsgBox(GL("dv_msg23", "Camera title can't be empty string."), MsgBoxStyle.Information)
                    cmdSaveDevice.Enabled = True
                    Exit Sub
                End If
            ' Updates the device and camera of the row selected in DeviceCamera. Validation
            ' matches the insert path, but no channel search is made: the camera keeps the channel
            ' shown in its list row.
            Case "Modify"

                'modify device

                'modify camerainfo
                If Trim(txtCameraTitle.Text) <> "" Then
                    'get cam info

                    If Trim(txtModelName.Text) = "" Then
                        GetCameraInfo()
                        cmdSaveDevice.Enabled = True
                    End If
                    If Trim(txtIPAddress.Text) = "" Then
                        MsgBox(GL("dv_msg18", "You must input ip address data."))
                        txtIPAddress.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If

                    If Trim(txtWebport.Text) = "" Then
                        MsgBox(GL("dv_msg19", "You must input web port data."))
                        txtWebport.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If
                    If CLng(Trim(txtWebport.Text)) > 65535 Then
                        MsgBox(GL("sys_message2", "This is a error prot number!"))
                        txtWebport.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If


                    If Trim(txtConnectAct.Text) = "" Then
                        MsgBox(GL("dv_msg20", "You must input account data."))
                        txtConnectAct.Focus()
                        cmdSaveDevice.Enabled = True
                        Exit Sub
                    End If

                    ' Same schedule checks as the insert: type 1 needs cboSchedule and type 4
                    ' needs cboSchedule2.
                    If RBRecordType1.Checked And RBRecord1.Checked Then
                        If cboSchedule.Text = "" Then
                            MsgBox(GL("dv_msg21", "You must one record schedule setting."))
                            cboSchedule.Focus()
                            cmdSaveDevice.Enabled = True
                            Exit Sub

                        End If
                    End If
                    If RBRecordType4.Checked And RBRecord1.Checked Then
                        If cboSchedule2.Text = "" Then
                            MsgBox(GL("dv_msg21", "You must one record schedule setting."))
                            cboSchedule2.Focus()
                            cmdSaveDevice.Enabled = True
                            Exit Sub

                        End If
                    End If
                    If Trim(txtModelName.Text) = "TV-IP301" Or Trim(txtModelName.Text) = "TV-IP301W" Then
                        MsgBox(GL("dv_msg38", "Please be sure the setting of stream type is the same as network camera streaming."))
                    End If

                    cmdPreview.Enabled = False
                    cmdSearchDevice.Enabled = False
                    cmdDisconnect.Enabled = False
                    cmdCancelDevice.Enabled = False
                    cmdBack.Enabled = False
                    Button1.Enabled = False
                    cmdSaveDevice.Enabled = False
                    txtCameraTitle.Enabled = False
                    txtIPAddress.Enabled = False
                    txtWebport.Enabled = False
                    txtConnectAct.Enabled = False
                    txtConnectPwd.Enabled = False
                    RBStreamType.Enabled = False
                    RBStreamType1.Enabled = False
                    RBStreamType2.Enabled = False
                    RBRecord.Enabled = False
                    RBRecord1.Enabled = False
                    RBRecordType0.Enabled = False
                    RBRecordType1.Enabled = False
                    Add_Sch.Enabled = False
                    cboSchedule.Enabled = False
                    RBRecordType2.Enabled = False
                    RBRecordType4.Enabled = False
                    RBRecordType3.Enabled = False
                    cboSchedule2.Enabled = False


                    Dim camTitle As String
                    camTitle = Trim(txtCameraTitle.Text)
                    camTitle = Replace(camTitle, "'", "")

                    ' The device fields are overwritten in place. cstatus is set to 2 in every
                    ' case and dno to the chosen schedule id or 0, as in the insert.
                    strSQL = "update Deviceinfo set Devicename='" & camTitle & "',Deviceip='" & Replace(Trim(txtIPAddress.Text), "'", "''") & "',WebPort='" & Replace(Trim(txtWebport.Text), "'", "''") & "',Account='" & Replace(Trim(txtConnectAct.Text), "'", "''") & "',Passwd='" & Replace(txtConnectPwd.Text, "'", "''") & "',cstatus="
                    If RBRecordType1.Checked And RBRecord1.Checked Then
                        EWid = CStr(sch_sqno(cboSchedule.SelectedIndex))
                        strSQL = strSQL & CStr(2) & ",dno=" & EWid & " "
                    ElseIf RBRecordType4.Checked And RBRecord1.Checked Then
                        EWid = CStr(sch_sqno(cboSchedule2.SelectedIndex))
                        strSQL = strSQL & CStr(2) & ",dno=" & EWid & " "
                    Else

                        strSQL = strSQL & CStr(2) & ",dno=" & CStr(0) & " "
                    End If

                    ' A blank brand number leaves the stored dv_db_sqno unchanged instead of
                    ' clearing it.
                    If Trim(dev_BrandNo(0)) <> "" Then
                        strSQL = strSQL & ",dv_db_sqno=" & Trim(dev_BrandNo(0))
                    End If

                    Dim tmpTid As String
                    tmpTid = "4"

                    ' Same stream mode mapping as the insert: 1, 2 and 4 are kept and anything
                    ' else becomes 4.
                    If nStreamMode = 1 Then
                        tmpTid = "1"
                    ElseIf nStreamMode = 2 Then
                        tmpTid = "2"
                    ElseIf nStreamMode = 4 Then
                        tmpTid = "4"
                    End If


                    strSQL = strSQL & ",dv_dm_sqno=" & tmpTid

                    ' The device id comes from column 10 of the selected row, and SelectedItems(0)
                    ' throws if no row is selected.
                    strSQL = strSQL & " where deviceid=" & DeviceCamera.SelectedItems.Item(0).SubItems(10).Text		'改由deviceid更新，不是cameraid
                    MyDB.Execute(strSQL)


                    ' rec_status and tmpRectype use the same codes as the insert, so a camera gets
                    ' the same code whichever path saved it.
                    strSQL = "update Camerainfo set Cameraname='" & camTitle & "',rec_status="
                    Dim tmpRectype As Integer
                    If RBRecord.Checked = True Then
                        strSQL = strSQL & "0,"
                        tmpRectype = 0
                    Else
                        If RBRecordType0.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 1
                        End If
                        If RBRecordType1.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 4
                        End If
                        If RBRecordType2.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 2
                            Sleep(2000)
                            Dim s As String
                            s = ""
                            Dim i As Integer
                            For i = 0 To 4095
                                s = s & " "
                            Next

                            OnGetCGI(Trim(txtIPAddress.Text), CLng(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), "/cgi/motion/md.cgi?action=listall", 4096, StrPtr(s))


                            ' Same parsing as the insert path; without a reply starting with "id="
                            ' the slots stay at 100.
                            If Mid(s, 1, 3) = "id=" Then
                                Dim p, q() As Object
                                p = Split(s, vbCrLf)
                                ReDim q(UBound(p))
                                Dim k As Integer
                                k = 0

                                For i = 1 To UBound(p) - 1

                                    If InStr(p(i), "sensitivity") > 0 Then
                                        sensitivities(k) = Mid$(p(i), InStr(p(i), "=") + 1)
                                        k = k + 1
                                    End If

                                Next
                            End If

                        End If
                        If RBRecordType4.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 5
                            Dim s As String
                            s = ""
                            Dim i As Integer
                            For i = 0 To 4095
                                s = s & " "
                            Next

                            OnGetCGI(Trim(txtIPAddress.Text), CLng(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), "/cgi/motion/md.cgi?action=listall", 4096, StrPtr(s))


                            If Mid(s, 1, 3) = "id=" Then
                                Dim p, q() As Object
                                p = Split(s, vbCrLf)
                                ReDim q(UBound(p))
                                Dim k As Integer
                                k = 0


                                For i = 1 To UBound(p) - 1

                                    If InStr(p(i), "sensitivity") > 0 Then
                                        sensitivities(k) = Mid$(p(i), InStr(p(i), "=") + 1)
                                        k = k + 1
                                    End If

                                Next
                            End If
                        End If
                        If RBRecordType3.Checked = True Then
                            strSQL = strSQL & "1,"
                            tmpRectype = 3
                        End If

                    End If


                    If RBStreamType.Checked = True Then
                        strSQL = strSQL & "cam_format=0 "
                    ElseIf RBStreamType2.Checked = True Then
                        strSQL = strSQL & "cam_format=2 "
                    Else
                        strSQL = strSQL & "cam_format=1 "
                    End If

                    strSQL = strSQL & ",rec_type=" & tmpRectype
                    strSQL = strSQL & ",sensitivity1=" & CInt(sensitivities(0))
                    strSQL = strSQL & ",sensitivity2=" & CInt(sensitivities(1))
                    strSQL = strSQL & ",sensitivity3=" & CInt(sensitivities(2))
                    strSQL = strSQL & ",remark='" & Replace(txtModelName.Text, "'", "''") & "'"

                    ' The camera row is keyed by txtCameraID, while the device row above is keyed
                    ' by the list's deviceid.
                    strSQL = strSQL & " where cameraid=" & txtCameraID.Text

                    MyDB.Execute(strSQL)

                    ' Unlike the insert, the trigger output is also switched off when recording is
                    ' off, as long as the trigger option is enabled.
                    If RBRecordType3.Enabled = True Then
                        If RBRecordType3.Checked = True And RBRecord1.Checked = True Then

                            CGI_SET("/admin/gpiotrig.cgi?enable=1&triggerout=1")
                        Else

                            CGI_SET("/admin/gpiotrig.cgi?enable=0&triggerout=0")


                        End If
                    End If
                    Dim tmpEWid As String, tmpCh As Integer
                    CameraID = txtCameraID.Text
                    ' The channel is read from column 3 of the selected row and reused for the
                    ' schedule link and the event hand-off.
                    tmpCh = CInt(DeviceCamera.SelectedItems.Item(0).SubItems(3).Text)
                    ' Existing schedule links of this camera are deleted first in both branches.
                    ' After an update the camera has at most one link, and none for types other
                    ' than 4 and 5.
                    If tmpRectype = 4 Or tmpRectype = 5 Then

                        strSQL = "delete from DEV_EW_REL where der_cam_sqno=" & CameraID

                        MyDB.Execute(strSQL)


                        If tmpRectype = 4 Then
                            tmpEWid = CStr(sch_sqno(cboSchedule.SelectedIndex))
                            strSQL = "insert into DEV_EW_REL (der_cam_sqno,der_ch_id,der_ew_sqno) values (" & CameraID & "," & tmpCh & "," & tmpEWid & ")"
                            MyDB.Execute(strSQL)

                        End If
                        If tmpRectype = 5 Then
                            tmpEWid = CStr(sch_sqno(cboSchedule2.SelectedIndex))
                            strSQL = "insert into DEV_EW_REL (der_cam_sqno,der_ch_id,der_ew_sqno) values (" & CameraID & "," & tmpCh & "," & tmpEWid & ")"
                            MyDB.Execute(strSQL)
                        End If


                    Else
                        strSQL = "delete from DEV_EW_REL where der_cam_sqno=" & CameraID

                        MyDB.Execute(strSQL)
                    End If

                    ' Only the title in EVENT_LIVE is updated here; the Cam_Event row written at
                    ' insert stays as it is.
                    If FindProc("nvr stream server pro") = False Then
                        Dim MyDB_EVENT As AccessDB
                        Dim strSQL_EVENT As String

                        MyDB_EVENT = New AccessDB(DBNewPath & "\" & "EVENT.mdb", "<db-password>")
                        strSQL_EVENT = "update EVENT_LIVE set el_dev_title ='" & camTitle & "'  "
                        strSQL_EVENT = strSQL_EVENT & " where el_cam_sqno = " & CameraID

                        MyDB_EVENT.Execute(strSQL_EVENT)

                        MySleep(2)

                    Else
                        ' "2" marks an update for INS_CMD_REC, with the channel taken from the
                        ' list row.
                        INS_CMD_REC(tmpRectype, CameraID, tmpCh, Trim(txtIPAddress.Text), Trim(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), camTitle, "2", CInt(sensitivities(0)), CInt(sensitivities(1)), CInt(sensitivities(2)))

                        MySleep(2)
                    End If

                    MsgBox(GL("dv_msg22", "Device camera information set up finish."))
                    If RBRecord1.Checked = True Then
                        If RecordPath = "" Then
                            MsgBox(GL("dv_msg43", "No recording path."), MsgBoxStyle.Exclamation)
                        End If
                    End If
                    ' DeviceChangeMode becomes "Modify" after cmdBack_Click has run.
                    cmdBack_Click(sender, e)
                    DeviceChangeMode = "Modify"
                Else
                    MsgBox(GL("dv_msg23", "Camera title can't be empty string."), MsgBoxStyle.Information)

                End If
        End Select
        ' Reached after a finished save, after an empty title in the Modify path and for any other
        ' DeviceMode. The early exits above enable Save again themselves.
        cmdSaveDevice.Enabled = True
    End Sub

End Class
