' Handles the device setup screen of frmDevice: navigation buttons, opening the motion and
' schedule dialogs, and probing a camera over HTTP. GetCameraInfo sends the param.cgi "alllist"
' request with the entered address, port and credentials, then scans the reply text. From that
' scan it sets the shared capability fields: trigger, platform, stream mode, motion detection and
' codec flags. cmdBack clears those fields before searching again, so one camera's values do not
' carry over to the next.
Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form


    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        ' Disconnects before switching back to the device list and searching again.
        cmdDisconnect_Click(sender, e)
        DeviceList.Visible = True
        DeviceSetting.Visible = False

        nTriggerOut = 0
        nTriggerIn = 0
        m_nPlatFormType = 0
        nStreamMode = 0
        nMotionDetect = 0
        cmdSearchCamera_Click(sender, e)
    End Sub

    Private Sub cmdCancelDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelDevice.Click


        ' Repeats the New or Modify handler for the current mode; any other DeviceMode value does
        ' nothing.
        Select Case DeviceMode
            Case "New"
                cmdNewDevice_Click(sender, e)

            Case "Modify"
                cmdModifyDevice_Click(sender, e)
        End Select


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Stays disabled while the modal motion dialog is open.
        Button1.Enabled = False

        Dim obj As frmMotion
        obj = New frmMotion
        obj.Owner = Me
        obj.ShowDialog()
        obj.Close()
        Button1.Enabled = True

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        cmdSearchCamera_Click(sender, e)

    End Sub

    Private Sub txtWebport_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtWebport.MaskInputRejected
        txtWebport.Focus()
    End Sub


    Private Sub Add_Sch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Add_Sch.LinkClicked

        Dim obj As frmSchConfig
        obj = New frmSchConfig
        obj.Owner = Me
        obj.ShowDialog()
        obj.Close()

        ' After the schedule dialog closes, both schedule combos are rebuilt from EVENT_WEEKLY so
        ' they show any changes.
        Dim oDB As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD")
        Dim oDT As DataTable
        Dim i As Integer
        Dim strSQL As String = "select * from EVENT_WEEKLY order by ew_sqno"
        oDT = oDB.GetDataTable(strSQL)
        ' Each entry in sch_sqno lines up with the combo item at the same index; an empty table
        ' gives an empty array.
        ReDim sch_sqno(oDT.Rows.Count - 1)

        cboSchedule.Items.Clear()
        cboSchedule2.Items.Clear()

        For i = 0 To oDT.Rows.Count - 1
            ' Here & binds more loosely than +, so the first row gives "(" & 1 = "(1", then + ")"
            ' = "(1)" followed by the title.
            cboSchedule.Items.Add(("(" & i + 1) + ")" & oDT.Rows(i).Item("ew_title"))
            cboSchedule2.Items.Add(("(" & i + 1) + ")" & oDT.Rows(i).Item("ew_title"))
            sch_sqno(i) = oDT.Rows(i).Item("ew_sqno")
        Next

    End Sub

    Private Function GetCameraInfo() As Boolean


        ' Pre-fills 4096 spaces because the same length is passed with the pointer for the CGI
        ' call to write into.
        Dim cgiReply As String = ""
        'Initial the return buffer of CGI data
        For nPad As Integer = 0 To 4095
            cgiReply = cgiReply & " "
        Next

        ' The flags are reset first, so every early False return leaves them at 0.
        nTriggerOut = 0
        nTriggerIn = 0
        m_nPlatFormType = 0
        nStreamMode = 0
        nMotionDetect = 0

        Dim strModelName As String = ""
        Dim strCameraCap As String = ""
        Dim strCameraSystem As String = ""
        Dim platform_t As String = ""
        Dim H264_t As Integer = 0
        Dim MPEG4_t As Integer = 0
        Dim MJPEG_t As Integer = 0


        If Trim(txtIPAddress.Text) = "" Then
            GetCameraInfo = False
            Exit Function
        End If

        Dim cgiResult As Integer = 0


        Try
            ' CLng on a non-numeric port throws an exception, which is shown and returns False.
            cgiResult = OnGetCGI(Trim(txtIPAddress.Text), CLng(txtWebport.Text), Trim(txtConnectAct.Text), Trim(txtConnectPwd.Text), "/cgi/admin/param.cgi?action=alllist", 4096, StrPtr(cgiReply))

        Catch ex As Exception
            MsgBox(ex.ToString)
            GetCameraInfo = False
            Exit Function
        End Try

        ' Removes the unused padding from the reply.
        cgiReply = RTrim(cgiReply)

        If cgiResult <= 0 Then
            GetCameraInfo = False
            Exit Function
        End If

        Dim replyLines() As String = cgiReply.Split(Microsoft.VisualBasic.vbCr)

        Dim i As Integer
        Dim replyLine As String = ""
        For Each replyLine In replyLines

            i = replyLine.IndexOf("ModelName=")
            If i <> -1 Then
                ' IndexOf counts from 0 and Mid from 1, and "ModelName=" is 10 characters long, so
                ' i + 11 is the first character after "=". For "ModelName=ABC", i = 0 and the
                ' result is "ABC".
                strModelName = Mid(replyLine, i + 11, replyLine.Length - 10)
                Exit For
            End If

        Next

        i = cgiReply.IndexOf("[Hardware]")
        If i = -1 Then

            GetCameraInfo = False
            Exit Function

        End If

        ' Only the 200 characters from "[Hardware]" onward are checked for capability keys.
        strCameraCap = Mid(cgiReply, i + 1, 200)
        If strCameraCap.Contains("H.264=1") Then
            H264_t = 1
        End If
        If strCameraCap.Contains("MPEG4=1") Then
            MPEG4_t = 1
        End If
        If strCameraCap.Contains("MJPEG=1") Then
            MJPEG_t = 1
        End If

        If strCameraCap.Contains("MotionDetect=1") Then
            nMotionDetect = 1
        End If

        ' If TriggerIn is absent, the flag stays 0; any value other than 0 sets it to 1.
        If strCameraCap.Contains("TriggerIn=") Then

            If strCameraCap.Contains("TriggerIn=0") Then
                nTriggerIn = 0
            Else
                nTriggerIn = 1
            End If

        End If

        If strCameraCap.Contains("TriggerOut=") Then

            If strCameraCap.Contains("TriggerOut=0") Then
                nTriggerOut = 0
            Else
                nTriggerOut = 1
            End If

        End If

        i = cgiReply.IndexOf("[System.Info]")
        If i <> -1 Then
            strCameraSystem = Mid(cgiReply, i + 1, 200)
            ' Only types 2 to 5 are recognised; any other value leaves the type at 0.
            If strCameraSystem.Contains("PlatformType=") Then
                If strCameraSystem.Contains("PlatformType=2") Then
                    m_nPlatFormType = 2

                ElseIf strCameraSystem.Contains("PlatformType=3") Then
                    m_nPlatFormType = 3

                ElseIf strCameraSystem.Contains("PlatformType=4") Then
                    m_nPlatFormType = 4
                ElseIf strCameraSystem.Contains("PlatformType=5") Then
                    m_nPlatFormType = 5

                End If
            End If

        End If

        ' The codec flags are stored even when the function goes on to return False.
        m_nH264 = H264_t
        m_nMPEG4 = MPEG4_t
        m_nMJPEG = MJPEG_t

        ' Success needs both a model name and at least one codec.
        If ((Trim(strModelName) <> "") And (H264_t = 1 Or MPEG4_t = 1 Or MJPEG_t = 1)) Then

            txtModelName.Text = Trim(strModelName)

            ' Only three codec combinations map to a mode, e.g. MPEG4 and MJPEG without H.264
            ' gives 1. Others, such as H.264 alone, leave nStreamMode at 0.
            If (H264_t = 1 And MPEG4_t = 1 And MJPEG_t = 1) Then
                nStreamMode = 4
            ElseIf (H264_t = 0 And MPEG4_t = 1 And MJPEG_t = 1) Then
                nStreamMode = 1
            ElseIf (H264_t = 0 And MPEG4_t = 0 And MJPEG_t = 1) Then
                nStreamMode = 2

            End If

            GetCameraInfo = True
        Else
            GetCameraInfo = False
        End If
    End Function

End Class
