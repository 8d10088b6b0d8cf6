' Sets up and drives the device-setting screen. On Load it fixes control positions, resets the
' stream and trigger state, and applies captions. It then loads camera brands and weekly schedules
' from the Access database into parallel arrays and combo boxes, and fills the camera list. The
' two HTTP helpers build a camera URL from the IP, port, account and password boxes. INS_CMD_REC
' writes a CMD_REC row and then signals the NVR through SendMSG. Load runs UILayout before
' LoadString and builds the list columns before the camera search fills them.
Option Strict Off
Option Explicit On


Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Sockets
Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses fixed pixel geometry. Only the five connection text boxes depend on language: when
    ''' syslang is 4 they start at x 195, and for any other value at x 160. The y values step by 32
    ''' from 106 to 234.
    ''' </summary>
    Private Sub UILayout()

        Me.titleDeviceSet.Size = New System.Drawing.Size(383, 32)
        Me.cboSchedule2.Location = New System.Drawing.Point(208, 78)
        Me.cboSchedule2.Size = New System.Drawing.Size(78, 23)
        Me.RBRecordType4.Size = New System.Drawing.Size(206, 22)
        Me.RBRecordType3.Size = New System.Drawing.Size(152, 20)
        Me.RBRecordType2.Size = New System.Drawing.Size(127, 20)
        Me.cboSchedule.Location = New System.Drawing.Point(208, 34)
        Me.cboSchedule.Size = New System.Drawing.Size(78, 23)
        Me.RBRecordType1.Size = New System.Drawing.Size(206, 24)
        Me.RBRecordType0.Size = New System.Drawing.Size(156, 23)

        ' The password box starts filled in, so a new camera entry has a password before the user
        ' types one.
        Me.txtConnectPwd.Text = "admin"
        Me.cmdSearchDevice.Location = New System.Drawing.Point(160, 15)
        Me.labMode.Location = New System.Drawing.Point(23, 21)
        If syslang = 4 Then
            Me.txtCameraTitle.Location = New System.Drawing.Size(195, 106)
            Me.txtIPAddress.Location = New System.Drawing.Size(195, 138)
            Me.txtWebport.Location = New System.Drawing.Size(195, 170)
            Me.txtConnectAct.Location = New System.Drawing.Size(195, 202)
            Me.txtConnectPwd.Location = New System.Drawing.Size(195, 234)
        Else
            Me.txtCameraTitle.Location = New System.Drawing.Size(160, 106)
            Me.txtIPAddress.Location = New System.Drawing.Size(160, 138)
            Me.txtWebport.Location = New System.Drawing.Size(160, 170)
            Me.txtConnectAct.Location = New System.Drawing.Size(160, 202)
            Me.txtConnectPwd.Location = New System.Drawing.Size(160, 234)
        End If
    End Sub

    ''' <summary>
    ''' Every caption comes from GL with a key and an English text, except labMode and the three
    ''' stream-type options. Those four are fixed strings and do not change with the language.
    ''' </summary>
    Private Sub LoadString()
        Me.Text = GL("menu_device_setting", "Device Setting")

        Me.Label125.Text = GL("menu_device", "Device") & " > " & GL("menu_device_setting", "Device Setting")
        Me.GroupBox27.Text = GL("device_list", "Device List")
        Me.cmdStartRec.Text = GL("rec_all", "Set All Recording")
        Me.cmdStopRec.Text = GL("rec_none", "Stop All Recording")

        Me.cmdNewDevice.Text = GL("device_new", "New")
        Me.cmdModifyDevice.Text = GL("device_modify", "Modify")
        Me.cmdRemoveDevice.Text = GL("device_remove", "Remove")
        Me.cmdRefresh.Text = GL("cs_refresh", "Refresh")

        Me.Device.Text = GL("device_setting", "Setting")
        Me.labMode.Text = "New Camera"
        Me.cmdSearchDevice.Text = GL("device_search", "Device Search")
        Me.Button1.Text = GL("set_motion", "Set Motion")
        Me.Label130.Text = GL("camera_name", "Camera Name") & ":"
        Me.Label129.Text = GL("device_ip", "IP Address") & ":"
        Me.Label133.Text = GL("camera_webport", "Web Port") & ":"
        Me.Label134.Text = GL("device_account", "Account") & ":"
        Me.Label135.Text = GL("device_pwd", "Password") & ":"
        Me.Label136.Text = GL("stream_type", "Stream Type") & ":"
        Me.RBStreamType.Text = "MPEG4"
        Me.RBStreamType1.Text = "MJPEG"
        Me.RBStreamType2.Text = "H.264"
        Me.Label137.Text = GL("device_record", "Record") & ":"
        Me.RBRecord.Text = GL("device_rec_no", "No")
        Me.RBRecord1.Text = GL("device_rec_yes", "Yes")
        Me.RBRecordType0.Text = GL("device_rec_type0", "Continuously")
        Me.RBRecordType1.Text = GL("device_rec_type1", "Schedule")
        Me.RBRecordType2.Text = GL("device_rec_type2", "Motion")
        Me.RBRecordType3.Text = GL("device_rec_type3", "Digital Input")
        Me.RBRecordType4.Text = GL("device_rec_type4", "Motion by Schedule")
        Me.cmdSaveDevice.Text = GL("device_save", "Save")
        Me.cmdCancelDevice.Text = GL("device_cancel", "Cancel")
        Me.cmdBack.Text = GL("back_list", "Back List")
        Me.GroupBox9.Text = GL("preview_window", "Preview Window")
        Me.cmdPreview.Text = GL("device_preview", "Preview")
        Me.cmdDisconnect.Text = GL("device_disconnect", "Disconnect")
        Me.Label98.Text = GL("device_resolution", "Resolution") & ":"
        Me.Label99.Text = GL("device_quality", "Quality") & ":"
        Me.Label91.Text = GL("device_frame", "Frame Rate") & ":"
        Me.cmdApply.Text = GL("device_apply", "Apply to Device")
        Me.Add_Sch.Text = GL("sch_new_link", "Add Schedule")

    End Sub

    ''' <summary>
    ''' Nothing is sent unless both the IP and account boxes are non-blank after trimming. The port
    ''' is not checked.
    ''' </summary>
    Private Sub CGI_SET(ByVal act As String)
        Dim ip As String
        Dim port As String
        Dim account As String
        Dim password As String
        Dim url As String
        Dim response As String

        If (Trim(txtIPAddress.Text) <> "") And (Trim(txtConnectAct.Text) <> "") Then
            ip = Trim(txtIPAddress.Text)
            port = Trim(txtWebport.Text)
            account = Trim(txtConnectAct.Text)
            password = Trim(txtConnectPwd.Text)
            url = "http://" & ip & ":" & port & act
            ' The reply is stored in a local variable that nothing reads, so callers get no sign
            ' of success or failure.
            response = Common.GetWebPage(url, account, password, "")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard and URL building as CGI_SET, but act becomes the move value on a fixed
    ''' path.
    ''' </summary>
    Private Sub PTZAction(ByVal act As String)
        Dim ip As String
        Dim port As String
        Dim account As String
        Dim password As String
        Dim url As String
        Dim response As String

        If (Trim(txtIPAddress.Text) <> "") And (Trim(txtConnectAct.Text) <> "") Then
            ip = Trim(txtIPAddress.Text)
            port = Trim(txtWebport.Text)
            account = Trim(txtConnectAct.Text)
            password = Trim(txtConnectPwd.Text)
            url = "http://" & ip & ":" & port & "/admin/ptctl.cgi?move=" & act
            response = Common.GetWebPage(url, account, password, "")
        End If
    End Sub

    ''' <summary>
    ''' Resets WaitSec, enables Timer2, then pumps messages until WaitSec exceeds n. Because the
    ''' test is &lt;=, the loop ends only once WaitSec reaches n+1. Other event handlers can run
    ''' during the wait, since DoEvents processes the message queue.
    ''' </summary>
    Private Sub MySleep(ByVal n As Integer)
        WaitSec = 0
        Timer2.Enabled = True
        Do While WaitSec <= n
            Application.DoEvents()
        Loop
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds one INSERT for CMD_REC by string concatenation, runs it, then notifies the NVR
    ''' identified by nvrcam. The row stays in the table even if the notification fails. This method
    ''' never disables the three buttons; it only re-enables them on failure.
    ''' </summary>
    Public Sub INS_CMD_REC(ByVal recType As Integer, ByVal cameraid As String, ByVal nvrcam As Integer, ByVal deviceip As String, ByVal webport As String, ByVal Account As String, ByVal passwd As String, ByVal cameraname As String, ByVal fun As String, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer)
        Dim Db4 As AccessDB
        Dim sql As String
        Dim sqno As Integer
        Dim ee As Exception
        ' The connection uses the AHERA.mdb file in the folder held in DBNewPath.
        Db4 = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")

        ' The new row's key comes from Getsqno, not from the database.
        sqno = Getsqno()

        sql = "INSERT INTO CMD_REC(cr_cl_sqno,cr_cameraid,cr_nvrcam,cr_rec_type,cr_rec_path,cr_ip,cr_wport,cr_tport,cr_acc,cr_pwd,cr_crt_date,cr_crt_su,cr_upd_date,cr_upd_su,cr_txt1,cr_txt2,cr_sensitivity1,cr_sensitivity2,cr_sensitivity3) VALUES("
        ' sqno, cameraid, nvrcam, recType and s1 to s3 are written without quotes, so cameraid must
        ' hold numeric text or the insert fails.
        sql = sql & sqno
        sql = sql & "," & cameraid
        sql = sql & "," & nvrcam
        sql = sql & "," & recType
        ' The record path comes from the shared RecordPath value, not from a parameter. Each
        ' quoted text value has its single quotes doubled so it stays a valid SQL literal.
        sql = sql & ",'" & Replace(RecordPath, "'", "''") & "'"
        sql = sql & ",'" & Replace(deviceip, "'", "''") & "'"
        sql = sql & ",'" & Replace(webport, "'", "''") & "'"
        ' cr_tport is always written as an empty string.
        sql = sql & ",''"
        sql = sql & ",'" & Replace(Account, "'", "''") & "'"
        sql = sql & ",'" & Replace(passwd, "'", "''") & "'"
        ' Creation and update both get the current local time as yyyy-MM-dd HH:mm:ss, with user id
        ' 0.
        sql = sql & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sql = sql & "," & 0 & ""
        sql = sql & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sql = sql & "," & 0 & ""
        ' cameraname goes into cr_txt1 and fun into cr_txt2. s1, s2 and s3 map in order to
        ' cr_sensitivity1 to cr_sensitivity3.
        sql = sql & ",'" & Replace(cameraname, "'", "''") & "','" & Replace(fun, "'", "''") & "'," & s1 & "," & s2 & "," & s3 & ")"

        Try
            ' The row is written before the NVR is told. A failed insert jumps to the Catch, so
            ' SendMSG is never called for it.
            Db4.Execute(sql)
            ' If the first SendMSG returns False, it waits 2000 ms and tries once more. The user
            ' is warned only when both attempts fail.
            If SendMSG(nvrcam, 20) = False Then
                Sleep(2000)
                If SendMSG(nvrcam, 20) = False Then
                    cmdCancelDevice.Enabled = True
                    cmdBack.Enabled = True
                    cmdSaveDevice.Enabled = True
                    MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                End If
            End If
        Catch ee
            ' The command was not queued: the buttons come back and the user is told why.
            cmdCancelDevice.Enabled = True
            cmdBack.Enabled = True
            cmdSaveDevice.Enabled = True
            MsgBox(ee.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clear removes both columns and items, then 15 columns are added. Sub-item indexes follow
    ''' this order: for example Cameraid is 7, Passwd 9, dno 11, RecordType 12 and the second stream
    ''' column 14. The zero-width columns hold per-row values without showing them.
    ''' </summary>
    Private Sub InitDeviceList()
        DeviceCamera.Clear()
        DeviceCamera.View = View.Details
        DeviceCamera.Columns.Add(GL("devicelist_col1", "Camera Name"), 120, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col2", "Camera IP"), 120, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add(GL("devicelist_col3", "Port"), 50, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add(GL("devicelist_col4", "Channel"), 60, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col5", "Brand Name"), 90, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col6", "Model Name"), 130, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col7", "Status"), 80, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Cameraid", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Account", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Passwd", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Deviceid", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("dno", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("devicelist_col8", "RecordType"), 140, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("StreamType", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add(GL("stream_type", "Stream Type"), 90, HorizontalAlignment.Center)

        MyAutoFitListView(DeviceCamera)
    End Sub

    ''' <summary>
    ''' Runs only when ViewOCX_Flag1 is -1, the state meaning preview video is running. It stops and
    ''' hides the control and sets the flag to 0.
    ''' </summary>
    Private Sub frmDevice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ViewOCX_Flag1 = -1 Then
            AxUltraCamX2.StopVideo()
            AxUltraCamX2.Visible = False
            ViewOCX_Flag1 = 0
        End If
    End Sub

    ''' <summary>
    ''' Load order is layout, state reset, captions, lookups, list columns, camera search,
    ''' schedules, then preview reset. The camera search gets the Load event's sender and arguments
    ''' as if its button had been clicked.
    ''' </summary>
    Private Sub frmDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call UILayout()

        nTriggerOut = 0
        nTriggerIn = 0
        m_nPlatFormType = 0
        nStreamMode = 0
        m_nH264 = 0
        m_nMPEG4 = 0
        m_nMJPEG = 0
        nMotionDetect = 0

        ' An empty DeviceChangeMode marks that no new or modify operation is in progress when the
        ' form opens.
        DeviceChangeMode = ""

        Call LoadString()

        DeviceList.Left = 12
        DeviceList.Top = 9
        DeviceList.Width = 860
        DeviceList.Height = 600

        Dim Db1 As AccessDB
        Dim sql As String
        Dim dt As DataTable
        Dim t As DataTable
        Dim n As Integer
        Dim i As Integer
        Dim SchSql As String

        Db1 = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")

        sql = "select * from DEVICEBRAND where db_status='2' order by db_title"

        t = Db1.GetDataTable(sql)
        ' Only brands with db_status '2' are kept, sorted by title. dev_BrandName and dev_BrandNo
        ' are parallel, so index n in both is the same row. With zero rows, ReDim to -1 gives
        ' empty arrays.
        ReDim dev_BrandName(t.Rows.Count - 1)
        ReDim dev_BrandNo(t.Rows.Count - 1)

        For n = 0 To t.Rows.Count - 1
            dev_BrandName(n) = t.Rows(n).Item("db_title")
            dev_BrandNo(n) = t.Rows(n).Item("db_sqno")
        Next

        cboResolution.Items.Add("VGA")
        cboResolution.Items.Add("QVGA")
        cboResolution.Items.Add("QQVGA")
        cboResolution.Items.Add("SXGA")
        cboQuality.Items.Add(GL("dv_quality_1", "Lowest"))
        cboQuality.Items.Add(GL("dv_quality_2", "Low"))
        cboQuality.Items.Add(GL("dv_quality_3", "Normal"))
        cboQuality.Items.Add(GL("dv_quality_4", "High"))
        cboQuality.Items.Add(GL("dv_quality_5", "Highest"))
        ' cboRate ends with 27 items: 1 to 25 at indexes 0 to 24, then 30 at index 25 and "auto"
        ' at index 26.
        For n = 1 To 25
            cboRate.Items.Add(n)
        Next
        cboRate.Items.Add(30)
        cboRate.Items.Add("auto")

        ' PreFun keeps the previous screen name before NowFun changes, and the new name is logged.
        PreFun = NowFun
        NowFun = "Device Setting"
        SaveSystemLog(NowFun)

        ' Clear removes columns as well as rows, so the columns are built here; the search below
        ' clears the list and builds them again before filling it.
        InitDeviceList()

        Call cmdSearchCamera_Click(sender, e)

        ' A fresh AccessDB object is created for the schedule query.
        Db1 = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")

        SchSql = "select * from EVENT_WEEKLY order by ew_sqno"
        dt = Db1.GetDataTable(SchSql)
        ' sch_sqno lines up with both schedule combos by index. The combos show the same list, so
        ' a selected index gives the schedule key. For example, a first row titled "Office" shows
        ' as "(1)Office", and its ew_sqno is stored in sch_sqno(0).
        ReDim sch_sqno(dt.Rows.Count - 1)
        cboSchedule.Items.Clear()
        cboSchedule2.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            cboSchedule.Items.Add("(" & i + 1 & ")" & dt.Rows(i).Item("ew_title"))
            cboSchedule2.Items.Add("(" & i + 1 & ")" & dt.Rows(i).Item("ew_title"))
            sch_sqno(i) = dt.Rows(i).Item("ew_sqno")
        Next

        ' Only syslang 4 and 3 move the Add Schedule button; other values keep its existing
        ' position.
        If syslang = 4 Then
            Me.Add_Sch.Location = New System.Drawing.Point(139, 15)
        ElseIf syslang = 3 Then
            Me.Add_Sch.Location = New System.Drawing.Point(177, 15)
        End If

        ' view
        AxUltraCamX2.Width = 320
        ' The preview is 320 by 240. All five view flags start at 0, so closing the form stops no
        ' video until preview code sets Flag1 to -1.
        AxUltraCamX2.Height = 240
        ViewOCX_Flag1 = 0
        ViewOCX_Flag2 = 0
        ViewOCX_Flag3 = 0
        ViewOCX_Flag4 = 0
        ViewOCX_Flag5 = 0
    End Sub

End Class
