' Manages the camera list on the device form. A search reads cameras from the AHERA Access
' database into the DeviceCamera ListView, and the New, Modify and Remove handlers all work from
' that list. Modify and Remove read the selected row by fixed sub-item positions, so the column
' order built by the search is shared by all three handlers. New and Modify reset capability
' fields such as nTriggerIn and nMotionDetect, then swap the DeviceList view for the DeviceSetting
' panel. The record-mode radio handlers use those same fields to decide which record types can be
' chosen.
Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

#Region "Event"
    Private Sub cmdSearchCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchCamera.Click
        Dim m_DBrel As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim rstCam As System.Data.DataTable, sql As String
        Dim cntCam As Integer, recStatus As String

        ' Only cameras tied to a device id above zero are listed, ordered by channel number, so
        ' row order in the list follows channel order.
        sql = "select * from vDeviceCamera where camerainfo.deviceid>0 "
        sql = sql & " order by camerainfo.nvrcam"
        rstCam = m_DBrel.GetDataTable(sql)
        ' Clear on a ListView drops columns as well as items, which is why every column is added
        ' again below without piling up on repeated searches; it also restarts item indexes at 0,
        ' so Items(cntCam) matches row cntCam.
        DeviceCamera.Clear()
        DeviceCamera.View = View.Details
        ' Other handlers read columns by index: 0 name, 1 IP, 2 port, 3 channel, 4 brand, 5 model,
        ' 6 status, 7 camera id, 8 account, 9 password, 10 device id, 11 dno, 12 record type text,
        ' 13 raw stream format, 14 stream name. Width-0 columns stay hidden but still hold data,
        ' and inserting a column shifts every later index.
        DeviceCamera.Columns.Add(GL("devicelist_col1", "Camera Name"), 120, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col2", "Camera IP"), 120, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add(GL("devicelist_col3", "HTTP"), 50, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add(GL("devicelist_col4", "Channel"), 60, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col5", "Brand Name"), 90, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col6", "Model Name"), 130, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col7", "Status"), 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Cameraid", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Account", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Passwd", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Deviceid", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("dno", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col8", "RecordType"), 140, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("StreamType", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("stream_type", "Stream Type"), 90, HorizontalAlignment.Center)
        For cntCam = 0 To rstCam.Rows.Count - 1
            DeviceCamera.Items.Add(rstCam.Rows(cntCam)("DeviceName"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Deviceip"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Webport"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("camerainfo.nvrcam"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("db_title"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("camerainfo.remark"))
            ' The status comes from GetEvent_Live_Rec for this row's channel and fills the hidden
            ' status column.
            recStatus = GetEvent_Live_Rec(rstCam.Rows(cntCam)("camerainfo.nvrcam"))
            DeviceCamera.Items(cntCam).SubItems.Add(recStatus)
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Cameraid"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Account"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Passwd"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("Camerainfo.Deviceid"))
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("dno"))

            Dim rtType As String, rt_flag As String

            rtType = GL("rec_type1", "No Record")

            ' A null rec_type is treated as code 0, so such cameras show as No Record.
            If IsDBNull(rstCam.Rows(cntCam)("rec_type")) Then
                rt_flag = "0"
            Else
                rt_flag = rstCam.Rows(cntCam)("rec_type")
            End If

            ' Maps the stored code to localized text; for example, rec_type 4 shows the Schedule
            ' text. Codes outside 0 to 5 fall back to No Record. cmdModifyDevice_Click matches
            ' this text back against the same GL keys, so the two lists must stay in step.
            Select Case rt_flag
                Case "0"
                    rtType = GL("rec_type0", "No Record")

                Case "1"
                    rtType = GL("rec_type1", "Continuously")

                Case "2"
                    rtType = GL("rec_type2", "Motion")

                Case "3"
                    rtType = GL("rec_type3", "Digital Input")

                Case "4"
                    rtType = GL("rec_type4", "Schedule")

                Case "5"
                    rtType = GL("rec_type5", "Motion by Schedule")
                Case Else
                    rtType = GL("rec_type0", "No Record")
            End Select
            DeviceCamera.Items(cntCam).SubItems.Add(rtType)


            ' The raw cam_format goes to hidden column 13, which Modify uses to pick the stream
            ' radio button. The name column maps 0 to MPEG4, 1 to MJPEG, 2 to H.264 and anything
            ' else to MPEG4.
            DeviceCamera.Items(cntCam).SubItems.Add(rstCam.Rows(cntCam)("cam_format"))
            Dim stream_type As String
            Select Case rstCam.Rows(cntCam)("cam_format")
                Case 0
                    stream_type = "MPEG4"
                Case 1
                    stream_type = "MJPEG"
                Case 2
                    stream_type = "H.264"
                Case Else
                    stream_type = "MPEG4"
            End Select
            DeviceCamera.Items(cntCam).SubItems.Add(stream_type)
        Next

        MyAutoFitListView(DeviceCamera)
    End Sub
    Private Sub cmdNewDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewDevice.Click
        ' Adding is refused once the list holds TotalRecChannel rows; the count comes from the
        ' list on screen, not from the database.
        If DeviceCamera.Items.Count = TotalRecChannel Then
            If syslang = 4 Then
                MsgBox(GL("dv_msg44", "Over the maximum number of network camera"))
            Else
                MsgBox(GL("dv_msg41", "The system can only manage up to ") & TotalRecChannel & GL("dv_msg42", " network cameras."))
            End If
        Else
            ' DeviceMode marks this as an add. Zeroing the capability fields makes
            ' RBRecord1_CheckedChanged keep the digital input and motion choices disabled.
            DeviceMode = "New"
            titleDeviceSet.Text = GL("menu_device", "Device") & " > " & GL("new_camera", "New Camera")
            labMode.Text = GL("new_camera", "New Camera")
            nTriggerOut = 0
            nTriggerIn = 0
            m_nPlatFormType = 0
            nStreamMode = 0
            m_nH264 = 0
            m_nMPEG4 = 0
            m_nMJPEG = 0
            nMotionDetect = 0
            cmdPreview.Enabled = True
            cmdSearchDevice.Enabled = True
            cmdDisconnect.Enabled = True
            cmdCancelDevice.Enabled = True
            cmdBack.Enabled = True
            Button1.Enabled = False
            cmdSaveDevice.Enabled = False
            txtCameraTitle.Enabled = True
            txtIPAddress.Enabled = True
            txtWebport.Enabled = True
            txtConnectAct.Enabled = True
            txtConnectPwd.Enabled = True
            RBStreamType.Enabled = True
            RBStreamType1.Enabled = True
            RBStreamType2.Enabled = True
            RBRecord.Enabled = True
            RBRecord1.Enabled = True
            RBRecordType0.Enabled = True
            RBRecordType1.Enabled = True
            Add_Sch.Enabled = True
            cboSchedule.Enabled = True
            RBRecordType2.Enabled = False
            RBRecordType4.Enabled = False
            RBRecordType3.Enabled = False
            cboSchedule2.Enabled = False
            ' Defaults for a new camera are port 80 and admin for both account and password; the
            ' stream and record radios start on their first choice with no schedule selected.
            txtModelName.Text = ""
            txtCameraTitle.Text = GL("camera", "Camera")
            txtIPAddress.Text = ""
            txtWebport.Text = "80"
            txtConnectAct.Text = "admin"
            txtConnectPwd.Text = "admin"
            RBStreamType.Checked = True
            RBRecord.Checked = True
            RBRecordType0.Checked = True
            cboSchedule.SelectedIndex = -1
            cboSchedule2.SelectedIndex = -1
            pnlResolution.Visible = False

            txtCameraID.Text = ""

            txtCameraTitle.Focus()

            ' The settings panel is placed over the list area and shown while the list is hidden,
            ' so only one of the two views is visible.
            DeviceSetting.Top = 9
            DeviceSetting.Left = 9
            DeviceSetting.Width = 870
            DeviceSetting.Height = 640
            DeviceSetting.Visible = True
            DeviceList.Visible = False
            TabControl4.SelectedIndex = 0


            Button1.Enabled = False 'turn off detection
        End If


    End Sub
    Private Sub cmdModifyDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyDevice.Click
        Dim cntD As Integer
        Dim recTypeText As String, tmpsq As String, SchedNo As String, SchedNo2 As String

        ' Only the first selected item is used.
        If DeviceCamera.SelectedItems.Count > 0 Then
            DeviceMode = "Modify"
            titleDeviceSet.Text = GL("menu_device", "Device") & " > " & GL("modify_camera", "Modify Camera") & " " & DeviceCamera.SelectedItems(0).SubItems(0).Text
            labMode.Text = GL("modify_camera", "Modify Camera")
            nTriggerOut = 0
            nTriggerIn = 0
            m_nPlatFormType = 0
            nStreamMode = 0
            m_nH264 = 0
            m_nMPEG4 = 0
            m_nMJPEG = 0
            nMotionDetect = 0
            txtCameraTitle.Text = DeviceCamera.SelectedItems(0).SubItems(0).Text
            txtIPAddress.Text = DeviceCamera.SelectedItems(0).SubItems(1).Text
            txtWebport.Text = DeviceCamera.SelectedItems(0).SubItems(2).Text
            txtConnectAct.Text = DeviceCamera.SelectedItems(0).SubItems(8).Text
            txtConnectPwd.Text = DeviceCamera.SelectedItems(0).SubItems(9).Text

            ' Column 13 holds the raw cam_format: 1 selects RBStreamType1, 2 selects RBStreamType2
            ' and anything else selects RBStreamType, matching MJPEG, H.264 and MPEG4 in the
            ' search. CDbl throws if the text is not numeric.
            If CDbl(DeviceCamera.SelectedItems(0).SubItems(13).Text) = 1 Then
                RBStreamType1.Enabled = True
                RBStreamType1.Checked = True
            ElseIf CDbl(DeviceCamera.SelectedItems(0).SubItems(13).Text) = 2 Then
                RBStreamType2.Enabled = True
                RBStreamType2.Checked = True
            Else
                RBStreamType.Enabled = True
                RBStreamType.Checked = True
            End If



            cmdSaveDevice.Enabled = False

            cmdPreview.Enabled = True
            cmdSearchDevice.Enabled = True
            cmdDisconnect.Enabled = True
            cmdCancelDevice.Enabled = True
            cmdBack.Enabled = True
            cmdSaveDevice.Enabled = False
            txtCameraTitle.Enabled = True
            txtIPAddress.Enabled = True
            txtWebport.Enabled = True
            txtConnectAct.Enabled = True
            txtConnectPwd.Enabled = True
            RBStreamType.Enabled = True
            RBStreamType1.Enabled = True
            RBStreamType2.Enabled = True
            RBRecord.Enabled = True
            RBRecord1.Enabled = True
            RBRecordType0.Enabled = True
            RBRecordType1.Enabled = True
            Add_Sch.Enabled = True
            cboSchedule.Enabled = True
            Button1.Enabled = False
            RBRecordType2.Enabled = False
            RBRecordType4.Enabled = False
            cboSchedule2.Enabled = False
            RBRecordType3.Enabled = False
            txtModelName.Text = DeviceCamera.SelectedItems(0).SubItems(5).Text


            ' The record type is recovered by comparing column 12 text with the same GL strings
            ' the search wrote; text that matches none of them falls to Case Else.
            recTypeText = DeviceCamera.SelectedItems(0).SubItems(12).Text
            cboSchedule.SelectedIndex = -1
            cboSchedule2.SelectedIndex = -1
            ' Each recording case checks RBRecord1 first, which runs RBRecord1_CheckedChanged.
            ' With the trigger and motion fields zeroed, that handler disables the motion and
            ' digital input choices, so the saved choice is enabled and checked only afterwards.
            Select Case recTypeText
                Case GL("rec_type0", "No Record")
                    RBRecord.Checked = True
                    RBRecordType0.Enabled = True
                    RBRecordType0.Checked = True
                Case GL("rec_type1", "Continuously")
                    RBRecord1.Checked = True
                    RBRecordType0.Enabled = True
                    RBRecordType0.Checked = True
                Case GL("rec_type2", "Motion")
                    RBRecord1.Checked = True
                    RBRecordType2.Enabled = True
                    RBRecordType2.Checked = True
                Case GL("rec_type3", "Digital Input")
                    RBRecord1.Checked = True
                    RBRecordType3.Enabled = True
                    RBRecordType3.Checked = True
                Case GL("rec_type4", "Schedule")
                    RBRecord1.Checked = True
                    RBRecordType1.Enabled = True
                    RBRecordType1.Checked = True
                    ' Column 11 (dno) holds the schedule number. sch_sqno is read with the combo's
                    ' item index, so it must list numbers in the same order as cboSchedule's
                    ' items; with no match the combo stays at -1.
                    SchedNo = DeviceCamera.SelectedItems(0).SubItems(11).Text
                    For cntD = 0 To cboSchedule.Items.Count - 1
                        tmpsq = sch_sqno(cntD)
                        If tmpsq = SchedNo Then
                            cboSchedule.SelectedIndex = cntD
                            Exit For
                        End If
                    Next
                Case GL("rec_type5", "Motion by Schedule")
                    RBRecord1.Checked = True
                    RBRecordType4.Enabled = True
                    RBRecordType4.Checked = True
                    ' Same lookup for cboSchedule2, also through sch_sqno, so both combos are
                    ' expected to list schedules in the same order.
                    SchedNo2 = DeviceCamera.SelectedItems(0).SubItems(11).Text
                    For cntD = 0 To cboSchedule2.Items.Count - 1
                        tmpsq = sch_sqno(cntD)
                        If tmpsq = SchedNo2 Then
                            cboSchedule2.SelectedIndex = cntD
                            Exit For
                        End If
                    Next
                Case Else
                    RBRecord.Checked = True
                    RBRecordType0.Enabled = True
                    RBRecordType0.Checked = True
            End Select
            txtCameraID.Text = DeviceCamera.SelectedItems(0).SubItems(7).Text

            txtCameraTitle.Focus()
            DeviceSetting.Top = 9
            DeviceSetting.Left = 9
            DeviceSetting.Width = 870
            DeviceSetting.Height = 640
            DeviceSetting.Visible = True
            DeviceList.Visible = False
            TabControl4.SelectedIndex = 0

        Else
            MsgBox(GL("dv_msg1", "Empty list can not modify any device list information!"))
        End If
    End Sub
    Private Sub cmdRemoveDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDevice.Click
        Dim m_ID As String, m_Dev As String, m_Item As Integer, recType As Integer, channel As Integer, cname As String, devip As String, Webport As String, user As String, passwd As String


        If DeviceCamera.SelectedItems.Count > 0 Then
            ' The three list buttons are disabled while removal runs and re-enabled at the end
            ' whatever the outcome, including a No answer or an empty selection.
            cmdRemoveDevice.Enabled = False
            cmdModifyDevice.Enabled = False
            cmdNewDevice.Enabled = False
            m_ID = DeviceCamera.SelectedItems(0).SubItems(7).Text
            m_Dev = DeviceCamera.SelectedItems(0).SubItems(10).Text
            ' The row index is taken before the prompt so the same row can be removed from the
            ' list after the database deletes.
            m_Item = DeviceCamera.SelectedItems(0).Index

            If MsgBox(GL("dv_msg2", "Do you want to remove the camera infomation?"), MsgBoxStyle.YesNo, GL("dv_msg3", "Remove camera")) = vbYes Then
                Try
                    m_ID = DeviceCamera.SelectedItems(0).SubItems(7).Text
                    ' CLng turns the id text into a number before it goes into the delete
                    ' statements; text that is not a number throws and lands in the Catch below
                    ' before anything is deleted.
                    m_ID = CLng(m_ID).ToString()
                    recType = 0
                    channel = DeviceCamera.SelectedItems(0).SubItems(3).Text
                    devip = DeviceCamera.SelectedItems(0).SubItems(1).Text
                    Webport = DeviceCamera.SelectedItems(0).SubItems(2).Text
                    user = DeviceCamera.SelectedItems(0).SubItems(8).Text
                    passwd = DeviceCamera.SelectedItems(0).SubItems(9).Text
                    cname = DeviceCamera.SelectedItems(0).SubItems(0).Text


                    Dim m_DB As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")

                    ' Rows that refer to the camera in the group, user, e-map, define and relation
                    ' tables are deleted first; the device and camera rows go last, further down.
                    m_DB.Execute("delete from groupcamera where cameraid=" & m_ID)
                    m_DB.Execute("delete from UserCamera where cameraid=" & m_ID)
                    m_DB.Execute("delete from EMAPSET where ms_camid=" & m_ID)
                    m_DB.Execute("delete from definecamera where cameraid=" & m_ID)
                    m_DB.Execute("delete from DEV_AB_REL where dar_dev_sqno=" & m_ID)
                    m_DB.Execute("delete from DEV_EW_REL where der_cam_sqno=" & m_ID)


                    ' When FindProc finds no process under that name, event rows for the camera
                    ' and its channel are deleted directly from EVENT.mdb. Otherwise INS_CMD_REC
                    ' is called with code "3" and the camera's connection details, followed by
                    ' MySleep(3) before the device rows are deleted.
                    If FindProc("nvr stream server pro") = False Then
                        Dim m_evnt As New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")


                        m_evnt.Execute("delete from Cam_Event where el_cam_sqno=" & m_ID)
                        m_evnt.Execute("delete from EVENT_LIVE where el_type=1 and el_cam_sqno=" & m_ID)

                        ' Live events are also removed by channel number, which covers rows keyed
                        ' by channel rather than by camera id.
                        m_evnt.Execute("delete from EVENT_LIVE where el_type=1 and el_ch_id=" & channel)
                    Else
                        Call INS_CMD_REC(recType, m_ID, channel, devip, Webport, user, passwd, cname, "3", 100, 100, 100)
                        Call MySleep(3)
                    End If

                    ' The device id from column 10 gets the same numeric conversion before
                    ' deviceinfo and its camerainfo rows are deleted.
                    m_Dev = CLng(m_Dev).ToString()
                    m_DB.Execute("delete from deviceinfo where deviceid=" & m_Dev)
                    m_DB.Execute("delete from camerainfo where deviceid=" & m_Dev)


                    ' The list row is dropped only after every delete has succeeded; on an
                    ' exception the row stays and the message shows the error text.
                    ' DeviceChangeMode records that a removal happened.
                    DeviceCamera.Items.RemoveAt(m_Item)
                    DeviceChangeMode = "Remove"
                    MsgBox(GL("dv_msg4", "Device camera information remove finish."))
                Catch ex As Exception
                    MsgBox(GL("dv_msg5", "Database operation error: ") & ex.Message)
                End Try
            End If
        Else
            MsgBox(GL("dv_msg6", "Empty list can not remove any device camera information!"))
        End If
        cmdRemoveDevice.Enabled = True
        cmdModifyDevice.Enabled = True
        cmdNewDevice.Enabled = True
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Adds one per tick, so WaitSec counts Timer2 ticks while the timer runs.
        WaitSec = WaitSec + 1
    End Sub
    Private Sub cmdSearchDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchDevice.Click
        Dim sform As New frmSearch
        ' When ViewOCX_Flag1 is -1, the preview video is stopped and hidden and the flag reset
        ' before the search dialog opens.
        If ViewOCX_Flag1 = -1 Then
            AxUltraCamX2.StopVideo()
            AxUltraCamX2.Visible = False
            ViewOCX_Flag1 = 0
        End If

        ' The dialog is owned by this form and shown modally, then closed and disposed once it
        ' returns.
        sform.Owner = Me
        sform.ShowDialog()
        sform.Close()
        sform.Dispose()
    End Sub
#End Region

    Private Sub RBRecord1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRecord1.CheckedChanged
        pnlRecord.Visible = True
        If RBRecord1.Checked = True Then
            ' Digital input needs at least one trigger input, at least one trigger output, and a
            ' platform type other than 4 or 5. If the choice becomes unavailable while selected,
            ' the selection falls back to RBRecordType0, so no disabled button stays checked.
            If nTriggerIn >= 1 And nTriggerOut >= 1 And m_nPlatFormType <> 4 And m_nPlatFormType <> 5 Then
                RBRecordType3.Enabled = True
            Else
                RBRecordType3.Enabled = False
                If RBRecordType3.Checked Then
                    RBRecordType0.Checked = True
                End If
            End If

            ' Motion and motion by schedule, together with cboSchedule2 and Button1, are available
            ' only when nMotionDetect is 1; the same fallback to RBRecordType0 applies.
            If nMotionDetect = 1 Then 'motion detection
                Button1.Enabled = True
                cboSchedule2.Enabled = True
                RBRecordType2.Enabled = True
                RBRecordType4.Enabled = True
            Else
                Button1.Enabled = False
                cboSchedule2.Enabled = False
                RBRecordType2.Enabled = False
                RBRecordType4.Enabled = False
                If RBRecordType2.Checked Or RBRecordType4.Checked Then
                    RBRecordType0.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This runs on any change of RBRecord, including when it becomes unchecked.
    ''' </summary>
    Private Sub RBRecord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRecord.CheckedChanged
        pnlRecord.Visible = False
    End Sub

    ''' <summary>
    ''' Both CheckedChanged handlers fire on each switch and set visibility whether their button
    ''' became checked or unchecked, so these Click handlers set the panel once more after a user
    ''' click.
    ''' </summary>
    Private Sub RBRecord1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBRecord1.Click
        pnlRecord.Visible = True
    End Sub

    Private Sub RBRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBRecord.Click
        pnlRecord.Visible = False
    End Sub
End Class
