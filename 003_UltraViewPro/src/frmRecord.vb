' Lets the user choose and save the root folder and the seconds value used for recording, and
' lists the configured cameras. On load, the form lays out controls, sets its texts, fills the
' seconds list and then reads the saved values from the sys_misc table into the form and the
' shared RecordPath variable. Saving writes both values back, waits, and signals through SendMSG
' with one retry. RecordPath is the value Cancel restores into the text box. MySleep and Timer2
' share the WaitSec counter to pause without blocking the UI.
Imports System.IO

Public Class frmRecord
    ''' <summary>
    ''' Counts Timer2 ticks; only Timer2_Tick increments it, and MySleep resets it.
    ''' </summary>
    Dim WaitSec As Integer

    ''' <summary>
    ''' Busy-waits with DoEvents so the form keeps painting and handling events while WaitSec
    ''' climbs. The loop ends only once WaitSec exceeds n, so n = 3 waits four ticks. How long a
    ''' tick lasts depends on Timer2's interval.
    ''' </summary>
    Private Sub MySleep(ByVal n As Integer)
        WaitSec = 0
        Timer2.Enabled = True
        While WaitSec <= n
            Application.DoEvents()
        End While
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets fixed positions and sizes, with a separate set of offsets when syslang is 4 so the
    ''' longer captions fit. For example, the path box starts at x = 190 instead of 175.
    ''' </summary>
    Private Sub UILayout()
        Label46.Size = New Size(238, 39)
        TabPage22.Location = New Point(4, 25)
        TabPage22.Size = New Size(802, 566)
        If syslang = 4 Then
            Label2.Location = New Point(251, 88)
            Label2.Size = New Size(56, 24)
        Else
            Label2.Location = New Point(241, 88)
            Label2.Size = New Size(56, 24)
        End If
        If syslang = 4 Then
            cboSecond.Location = New Point(190, 85)
            cboSecond.Size = New Size(60, 24)
        Else
            cboSecond.Location = New Point(175, 85)
            cboSecond.Size = New Size(60, 24)
        End If
        Label1.Size = New Size(141, 21)
        Label117.Size = New Size(410, 16)
        Label116.Size = New Size(12, 16)
        Label44.Size = New Size(12, 16)
        Label43.Size = New Size(403, 16)
        Label42.Size = New Size(224, 16)
        Label40.Size = New Size(79, 16)
        labHelp.Size = New Size(361, 16)

        If syslang = 4 Then
            Button33.Location = New Point(617, 33)
        Else
            Button33.Location = New Point(607, 33)
        End If

        If syslang = 4 Then
            txtRecordPath.Location = New Point(190, 36)
            txtRecordPath.Size = New Size(413, 22)
        Else
            txtRecordPath.Location = New Point(175, 36)
            txtRecordPath.Size = New Size(413, 22)
        End If
        If syslang = 4 Then
            Label47.Location = New Point(25, 39)
            Label1.Location = New Point(25, 88)
        Else
            Label47.Location = New Point(38, 39)
            Label1.Location = New Point(38, 88)
        End If

        If syslang = 4 Then
            Label47.Size = New Size(160, 22)
        Else
            Label47.Size = New Size(140, 22)
        End If
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    End Sub


    Private Sub LoadString()
        Me.Text = GL("menu_record_setting", "Recording Setting")
        Label46.Text = GL("menu_device", "Device") & " > " & GL("menu_record_setting", "Recording Setting")
        TabPage22.Text = GL("rs_tab1", "Basic")
        Label47.Text = GL("rs_path", "Recording Path") & ":"
        Button33.Text = GL("rs_browse", "Browse")
        labHelp.Text = GL("rs_help1", "* Please choose  the recording target root folder. (default: c:\)")
        Label40.Text = GL("rs_help2", "For example:")
        Label42.Text = GL("rs_help3", "If the Recording Path is D:\VideoData")
        Label43.Text = GL("rs_help4", "Your IP camera  will be recorded to D:\VideoData\Video Record\CH1")
        Label117.Text = GL("rs_help5", "Your IP camera  will be recorded to D:\VideoData\Video Record\CH32")
        cmdSavePath.Text = GL("rs_save", "Save")
        Button35.Text = GL("rs_cancel", "Cancel")
        Label1.Text = GL("rs_rec_file", "Record File") & ":"
        Label2.Text = GL("rs_rec_sec", "Second")
    End Sub

    ''' <summary>
    ''' Reads only the first row of sys_misc. A null path becomes an empty string, and the shared
    ''' RecordPath is kept equal to the text box. The seconds list must already be filled, which
    ''' frmRecord_Load does first. If no item equals sm_rec_value, the selection stays at index 0.
    ''' </summary>
    Private Sub LoadRecordPath()
        Dim ahdb As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD")
        Dim SQL As String
        Dim DT As DataTable
        Dim i As Integer

        SQL = "select * from sys_misc"
        DT = ahdb.GetDataTable(SQL)
        If DT.Rows.Count > 0 Then
            If IsDBNull(DT.Rows(0).Item("sm_rec_path")) Then
                txtRecordPath.Text = ""
            Else
                txtRecordPath.Text = DT.Rows(0).Item("sm_rec_path")
            End If
            RecordPath = txtRecordPath.Text

            For i = 0 To cboSecond.Items.Count - 1
                If cboSecond.Items(i) = DT.Rows(0).Item("sm_rec_value") Then
                    cboSecond.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            txtRecordPath.Text = ""
            RecordPath = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills the seconds list with 60, 120, 180, 240 and 300, and defaults it to 60 before the
    ''' saved value is matched.
    ''' </summary>
    Private Sub frmRecord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UILayout()
        LoadString()
        cboSecond.Items.Clear()
        For i As Integer = 60 To 300 Step 60
            cboSecond.Items.Add(i)
        Next
        cboSecond.SelectedIndex = 0

        LoadRecordPath()
    End Sub

    ''' <summary>
    ''' A path is accepted only if the chosen directory exists and GetDriveInfo succeeds on it. If
    ''' the drive probe throws, the box is cleared. If the directory does not exist, the box is left
    ''' unchanged.
    ''' </summary>
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        Dim driveReadable As Boolean = True
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If My.Computer.FileSystem.DirectoryExists(FolderBrowserDialog1.SelectedPath) = True Then

                Try
                    My.Computer.FileSystem.GetDriveInfo(FolderBrowserDialog1.SelectedPath)
                Catch ex As Exception
                    driveReadable = False
                End Try

                If driveReadable Then
                    txtRecordPath.Text = FolderBrowserDialog1.SelectedPath
                Else
                    txtRecordPath.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub cmdSavePath_Click(sender As Object, e As EventArgs) Handles cmdSavePath.Click
        ' Both buttons stay disabled for the whole save because MySleep pumps events, and a second
        ' click could otherwise start another save. Every exit path re-enables them.
        cmdSavePath.Enabled = False
        Button35.Enabled = False
        If Trim(txtRecordPath.Text) <> "" Then
            If MsgBox(GL("rs_msg1", "Are you sure?"), MsgBoxStyle.YesNo, GL("rs_msg2", "Change Record Path")) = MsgBoxResult.Yes Then
                Dim ahdb As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD")
                Dim SQL As String
                ' Single quotes are doubled so the path stays inside the SQL string literal. The
                ' UPDATE has no WHERE clause, so it sets every row of sys_misc.
                SQL = "update sys_misc set sm_rec_path='" & Replace(Trim(txtRecordPath.Text), "'", "''") & "'"
                If cboSecond.Text <> "" Then
                    ' The seconds value is appended unquoted as a numeric column value.
                    SQL = SQL & ",sm_rec_value=" & cboSecond.Text
                End If
                ahdb.Execute(SQL)
                MySleep(3)
                ' SendMSG is tried once, and after a further wait it is tried a second time. If
                ' both attempts return False, the user is told the server is busy and the method
                ' exits without updating RecordPath.
                If SendMSG(5, 5) Then
                    MySleep(3)
                Else
                    MySleep(3)
                    If Not SendMSG(5, 5) Then
                        MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                        cmdSavePath.Enabled = True
                        Button35.Enabled = True
                        Exit Sub
                    End If
                End If
                ' Assumes the form was shown with a frmMain as its Owner. Its recording status
                ' label is cleared after a successful save.
                Dim frm As frmMain = Owner
                frm.labRecSt.Text = ""
                MsgBox(GL("rs_msg3", "Recording path setup finish."))
                ' RecordPath changes only here, so Cancel afterwards restores the newly saved
                ' path.
                RecordPath = Trim(txtRecordPath.Text)
            End If
        Else
            MsgBox(GL("rs_msg4", "Recording path can not be an empty string."))
            txtRecordPath.Focus()
        End If
        cmdSavePath.Enabled = True
        Button35.Enabled = True
    End Sub

    ''' <summary>
    ''' Restores the last loaded or saved path. The seconds selection is not reset.
    ''' </summary>
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        txtRecordPath.Text = RecordPath
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch on each click. Because the list is empty after Clear,
    ''' Items(i) is the row just added for DT row i. The four zero-width columns keep the camera id,
    ''' account, password and device id on each item without showing them.
    ''' </summary>
    Private Sub cmdSearchCamera_Click(sender As Object, e As EventArgs) Handles cmdSearchCamera.Click
        Dim ahdb As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD")
        Dim SQL As String
        Dim DT As DataTable
        Dim i As Integer
        SQL = "select * from vDeviceCamera where camerainfo.deviceid>0 "
        SQL = SQL & " order by camerainfo.nvrcam"
        DT = ahdb.GetDataTable(SQL)
        DeviceCamera.Clear()
        DeviceCamera.View = View.Details
        DeviceCamera.Columns.Add("Device Name", 110, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Device IP", 110, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add("Port", 50, HorizontalAlignment.Left)
        DeviceCamera.Columns.Add("Channel", 60, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Brand Name", 90, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Model Name", 120, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Rec Type", 80, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Cameraid", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Account", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Passwd", 0, HorizontalAlignment.Center)
        DeviceCamera.Columns.Add("Deviceid", 0, HorizontalAlignment.Center)
        For i = 0 To DT.Rows.Count - 1
            DeviceCamera.Items.Add(DT.Rows(i).Item("DeviceName"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Deviceip"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Webport"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("camerainfo.nvrcam"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("db_title"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("camerainfo.remark"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("rec_type"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Cameraid"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Account"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Passwd"))
            DeviceCamera.Items(i).SubItems.Add(DT.Rows(i).Item("Camerainfo.Deviceid"))
        Next
        MyAutoFitListView(DeviceCamera)
    End Sub

    ''' <summary>
    ''' Each tick adds one to WaitSec, which is the only thing that ends the loop in MySleep.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        WaitSec = WaitSec + 1
    End Sub

End Class
