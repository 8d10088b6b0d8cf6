' Drives the device form's live preview of an IP camera through the AxUltraCamX2 control, and
' pushes stream settings to the camera over HTTP. The preview handler locks the inputs and calls
' GetCameraInfo. On failure it starts a placeholder stream. On success it enables options from the
' capability fields (nMotionDetect, nTriggerIn, nTriggerOut, m_nPlatFormType, m_nMPEG4, m_nMJPEG,
' m_nH264) and then connects. ViewOCX_Flag1 is the flag shared by the preview and disconnect
' handlers to know whether video is running, so StopVideo is called only when it is set. The apply
' handler builds a param.cgi update query from the stream radio buttons and combo boxes, then
' requests restart.cgi.
Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inputs stay disabled while GetCameraInfo runs so they cannot be edited during the call. Both
    ''' outcomes re-enable them, with the motion, trigger and stream options enabled only as the
    ''' capability fields allow.
    ''' </summary>
    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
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
        Dim accountCode As String
        ' On failure, record types 2, 3 and 4, Button1 and the save button stay disabled. A
        ' selection on any of those record types falls back to RBRecordType0 so no disabled type
        ' remains checked.
        If Not GetCameraInfo() Then
            cmdPreview.Enabled = True
            cmdSearchDevice.Enabled = True
            cmdDisconnect.Enabled = True
            cmdCancelDevice.Enabled = True
            cmdBack.Enabled = True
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
            cmdSaveDevice.Enabled = False
            RBRecordType2.Enabled = False
            RBRecordType3.Enabled = False
            RBRecordType4.Enabled = False
            cboSchedule2.Enabled = False
            If RBRecordType2.Checked = True Or RBRecordType3.Checked = True Or RBRecordType4.Checked = True Then
                RBRecordType0.Checked = True
            End If
            If ViewOCX_Flag1 = True Then
                AxUltraCamX2.StopVideo()
                AxUltraCamX2.Visible = False
                ViewOCX_Flag1 = 0
            End If
            ' The control is started on stream 1 at 320x240 with account code "fail" and the
            ' "Connecting..." unavailable message set. ViewOCX_Flag1 is set so a later preview or
            ' disconnect stops it. Any exception here is reported with its message appended.
            Try
                AxUltraCamX2.Visible = False
                AxUltraCamX2.AccountCode = "fail"
                AxUltraCamX2.SetAutoScale(1)
                AxUltraCamX2.SetUnavailableMsg(80, RGB(0, 0, 0), RGB(255, 204, 0), 32, "Connecting...")
                AxUltraCamX2.PlayWindow(1, 320, 240)
                ViewOCX_Flag1 = True
                AxUltraCamX2.Visible = True
                AxUltraCamX2.BringToFront()
            Catch ex As Exception
                MsgBox(GL("dv_msg14", "Setting is worong or network fail, can not connect to the IP Camera!") & ex.Message)
            End Try
            Exit Sub
        End If

        ' On the success path, the IP and port fields stay locked while the other inputs reopen,
        ' and cmdSaveDevice becomes usable.
        cmdSaveDevice.Enabled = True
        txtIPAddress.Enabled = False
        txtWebport.Enabled = False
        cmdPreview.Enabled = True
        cmdSearchDevice.Enabled = True
        cmdDisconnect.Enabled = True
        cmdCancelDevice.Enabled = True
        cmdBack.Enabled = True
        txtCameraTitle.Enabled = True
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

        ' Motion detection gates Button1, record types 2 and 4 and the second schedule. When
        ' nMotionDetect is anything but 1 those are disabled, and a checked type 2 or 4 reverts to
        ' type 0.
        If nMotionDetect = 1 Then
            Button1.Enabled = True
            RBRecordType2.Enabled = True
            RBRecordType4.Enabled = True
            cboSchedule2.Enabled = True
        Else
            Button1.Enabled = False
            RBRecordType2.Enabled = False
            RBRecordType4.Enabled = False
            cboSchedule2.Enabled = False
            If RBRecordType2.Checked = True Or RBRecordType4.Checked = True Then
                RBRecordType0.Checked = True
            End If
        End If
        ' Record type 3 needs at least one trigger input and one trigger output on a platform type
        ' other than 4 or 5. For example, nTriggerIn=1 with nTriggerOut=0 disables it and moves a
        ' checked type 3 back to type 0.
        If nTriggerIn >= 1 And nTriggerOut >= 1 And m_nPlatFormType <> 4 And m_nPlatFormType <> 5 Then
            RBRecordType3.Enabled = True
        Else
            RBRecordType3.Enabled = False
            If RBRecordType3.Checked = True Then
                RBRecordType0.Checked = True
            End If
        End If
        If m_nMPEG4 = 0 Then
            RBStreamType.Enabled = False
        Else
            RBStreamType.Enabled = True
        End If
        If m_nMJPEG = 0 Then
            RBStreamType1.Enabled = False
        Else
            RBStreamType1.Enabled = True
        End If
        If m_nH264 = 0 Then
            RBStreamType2.Enabled = False
        Else
            RBStreamType2.Enabled = True
        End If
        ' stream default radio button check
        If m_nMPEG4 = 0 And RBStreamType.Checked = True Then
            If m_nH264 <> 0 Then
                RBStreamType2.Checked = True
            ElseIf m_nMJPEG <> 0 Then
                RBStreamType1.Checked = True
            End If
        End If
        If m_nMJPEG = 0 And RBStreamType1.Checked = True Then
            If m_nH264 <> 0 Then
                RBStreamType2.Checked = True
            ElseIf m_nMPEG4 <> 0 Then
                RBStreamType.Checked = True
            End If
        End If
        If m_nH264 = 0 And RBStreamType2.Checked = True Then
            If m_nMPEG4 <> 0 Then
                RBStreamType.Checked = True
            ElseIf m_nMJPEG <> 0 Then
                RBStreamType1.Checked = True
            End If
        End If
        ' Preview stays disabled until the connection attempt finishes at the end of the method,
        ' and any running video is stopped before the control is reconfigured.
        cmdPreview.Enabled = False
        If ViewOCX_Flag1 = True Then
            AxUltraCamX2.StopVideo()
            ViewOCX_Flag1 = 0
        End If
        Try
            AxUltraCamX2.Visible = False
            txtIPAddress.Focus()
            ' Host and user name are required, but the password may be blank. The credentials are
            ' joined as user:password and passed through b64encs before being assigned as the
            ' control's AccountCode.
            If Trim(txtIPAddress.Text) <> "" And Trim(txtConnectAct.Text) <> "" Then
                AxUltraCamX2.RemoteHost = Trim(txtIPAddress.Text)
                accountCode = Trim(txtConnectAct.Text) & ":" & Trim(txtConnectPwd.Text)
                accountCode = b64encs(accountCode)
                ' A blank port defaults to 80 and is written back to the field. A non-numeric port
                ' makes CInt throw, which lands in the Catch below.
                If Trim(txtWebport.Text) <> "" Then
                    AxUltraCamX2.RemotePort = CInt(txtWebport.Text)
                Else
                    AxUltraCamX2.RemotePort = 80
                    txtWebport.Text = "80"
                End If
                AxUltraCamX2.AccountCode = accountCode
                AxUltraCamX2.SetAutoScale(1)
                AxUltraCamX2.SetUnavailableMsg(80, RGB(0, 0, 0), RGB(255, 204, 0), 32, "Connecting...")
                ' PlayWindow's first argument picks the stream: 0 for RBStreamType, 2 for
                ' RBStreamType2, otherwise 1. These match the MPEG, H264 and MJPEG groups used by
                ' cmdApply_Click.
                If RBStreamType.Checked = True Then
                    AxUltraCamX2.PlayWindow(0, 320, 240)
                ElseIf RBStreamType2.Checked = True Then
                    AxUltraCamX2.PlayWindow(2, 320, 240)
                Else
                    AxUltraCamX2.PlayWindow(1, 320, 240)
                End If
                ViewOCX_Flag1 = True
                AxUltraCamX2.Visible = True
                AxUltraCamX2.BringToFront()
            Else
                MsgBox(GL("dv_msg13", "Please setup the device information!"))
            End If
        Catch ex As Exception
            MsgBox(GL("dv_msg14", "Setting is worong or network fail, can not connect to the IP Camera!") & ex.Message)
        End Try

        cmdPreview.Enabled = True
    End Sub
    ''' <summary>
    ''' Stops and hides the preview only when ViewOCX_Flag1 shows video is running; otherwise
    ''' nothing happens.
    ''' </summary>
    Private Sub cmdDisconnect_Click(sender As Object, e As EventArgs) Handles cmdDisconnect.Click
        If ViewOCX_Flag1 = True Then
            AxUltraCamX2.StopVideo()
            AxUltraCamX2.Visible = False
            ViewOCX_Flag1 = 0
        End If

    End Sub
    Private Sub cmdApply_Click(sender As Object, e As EventArgs) Handles cmdApply.Click
        cmdApply.Enabled = False
        Dim ipcam_url As String
        Dim ipcam_url2 As String
        Dim nChange As Boolean
        Dim lText As String
        Dim lret As String
        nChange = False
        ' The selected stream radio button chooses which Image group on the camera is updated.
        If RBStreamType.Checked = True Then
            ipcam_url = "http://" & txtIPAddress.Text & ":" & txtWebport.Text & "/cgi/admin/param.cgi?action=update&group=Image.MPEG"
        ElseIf RBStreamType2.Checked = True Then
            ipcam_url = "http://" & txtIPAddress.Text & ":" & txtWebport.Text & "/cgi/admin/param.cgi?action=update&group=Image.H264"
        Else
            ipcam_url = "http://" & txtIPAddress.Text & ":" & txtWebport.Text & "/cgi/admin/param.cgi?action=update&group=Image.MJPEG"
        End If
        ' Each combo box with a selection adds one parameter and marks a change. A rate of "auto"
        ' is sent as 30, quality sends the list index rather than its text, and resolution sends
        ' its index except for SXGA, which sends 7. For example, rate auto, quality index 2 and
        ' SXGA append &Framerate=30&Quality=2&Resolution=7.
        If cboRate.SelectedIndex <> -1 Then
            lText = cboRate.Text
            If lText = "auto" Then
                lText = "30"
            End If
            ipcam_url = ipcam_url & "&Framerate=" & lText
            nChange = True
        End If
        If cboQuality.SelectedIndex <> -1 Then
            ipcam_url = ipcam_url & "&Quality=" & CStr(cboQuality.SelectedIndex)
            nChange = True
        End If
        If cboResolution.SelectedIndex <> -1 Then
            If cboResolution.Text = "SXGA" Then
                ipcam_url = ipcam_url & "&Resolution=7"
            Else
                ipcam_url = ipcam_url & "&Resolution=" & CStr(cboResolution.SelectedIndex)
            End If

            nChange = True
        End If
        ' With no selection in any of the three boxes, nothing is sent and the user is asked for
        ' device information.
        If nChange = True Then
            ipcam_url2 = "http://" & txtIPAddress.Text & ":" & txtWebport.Text & "/cgi/admin/restart.cgi"
            ' The settings are sent first, then the restart after a short pause, so the camera
            ' reboots with the new values. A refused or failed update (empty reply) sends no restart.
            lret = Common.GetWebPage(ipcam_url, txtConnectAct.Text, txtConnectPwd.Text, "")
            If lret = "" Then
                MsgBox(GL("dv_msg14", "Setting is worong or network fail, can not connect to the IP Camera!"))
                ' Apply is re-enabled before the early exit so the button does not stay locked
                ' after a failed update.
                cmdApply.Enabled = True
                Exit Sub
            End If
            MySleep(1)
            ' The restart reply is not checked; the reboot message is shown whatever it returns.
            lret = Common.GetWebPage(ipcam_url2, txtConnectAct.Text, txtConnectPwd.Text, "")
            MsgBox(GL("dv_msg15", "IP Camera now will reboot to take effect."))
        Else
            MsgBox(GL("dv_msg24", "Please setup the device information!"))
        End If
        cmdApply.Enabled = True
    End Sub
End Class
