' Runs the main form's recording-mode menu actions, a watchdog for the stream server and the
' database, timed page cycling of the video grid, the PTZ lens buttons and several modal dialogs.
' The recording menus first ask the server to accept a command through SendMSG and, only if it
' does, store the new mode in the systeminfo table and mirror it in nvrver and labRecSt. Timer3
' acts every tenth tick: it either resets a damaged database and shuts the form down, or restarts
' or kills the stream server process. Timer4 advances Page and redraws the current split layout.
' The dialog handlers pause Timer4 while a dialog is open.
Imports System.IO
Imports System
Imports Microsoft.Win32
Imports System.Threading
Imports System.Drawing.Graphics
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Common Variables"
    ''' <summary>
    ''' Tick counter for automatic page switching; Timer4 increments it and clears it after each
    ''' page change.
    ''' </summary>
    Dim SwitchTm As Integer = 0
    Dim iconc_Click As Integer = 0
    ''' <summary>
    ''' Set to -1 while Timer4 redraws a page and back to 0 once the redraw is done.
    ''' </summary>
    Dim Switch_flag As Integer = 0
    ''' <summary>
    ''' Each per-channel array below is declared with upper bound totalCh, so indices run 0 to 32,
    ''' one more slot than the channel count.
    ''' </summary>
    Dim totalCh As Integer = 32

    Dim dev_title(totalCh) As String
    Dim dev_ip(totalCh) As String
    Dim dev_port(totalCh) As Integer
    Dim dev_dm(totalCh) As String
    Dim dev_txt1(totalCh) As String
    Dim dev_uid(totalCh) As String
    Dim dev_pwd(totalCh) As String
    Dim dev_format(totalCh) As String
    Dim dev_camid(totalCh) As Integer
    Dim dev_ch(totalCh) As Integer
    Dim old_event(totalCh) As Integer
    Dim new_event(totalCh) As Integer
    Dim CN(totalCh) As Label
    Dim UT(totalCh) As Label
    Dim S1(totalCh) As PictureBox
    Dim S2(totalCh) As PictureBox
    Dim S3(totalCh) As PictureBox
    Dim S4(totalCh) As PictureBox
    Dim S5(totalCh) As PictureBox
    ''' <summary>
    ''' Current page of the split view, 1-based; Timer4 wraps it back to 1 once it passes totalPage.
    ''' </summary>
    Dim Page As Integer = 1
    Dim dd(totalCh) As Video
    Dim pp(totalCh) As PictureBox
    Dim ci(totalCh) As ToolStripMenuItem
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sends command 1 and, if the server accepts it, records mode '0' in systeminfo and clears the
    ''' recording label. The handler does nothing unless a channel exists and labDisk shows a disk.
    ''' Both operands of And are always evaluated, because And does not short-circuit.
    ''' </summary>
    Private Sub RestoreRecordingTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreRecordingTypeToolStripMenuItem.Click
        If Not (nowCh > 0 And labDisk.Text <> "") Then Exit Sub
        Try
            ' The database and the in-memory nvrver are changed only after SendMSG succeeds, so a
            ' busy server leaves the stored mode unchanged.
            If SendMSG(1, 1) Then
                Dim ADB As AccessDB = New AccessDB(DBNewPath & "\" & "AHERA.mdb", "YOUR_DB_PASSWORD")
                ADB.Execute("update systeminfo set nvrver='0'")
                ADB.CloseDB()
                ' The pause after closing the database runs on both branches and blocks the UI
                ' thread for that time.
                MySleep(1)
                nvrver = "0"
                labRecSt.Text = ""
            Else
                MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                MySleep(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the restore handler, but command 3 stores mode '1' and labels the status as
    ''' recording all.
    ''' </summary>
    Private Sub AllContinuousRecordingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllContinuousRecordingToolStripMenuItem.Click
        If Not (nowCh > 0 And labDisk.Text <> "") Then Exit Sub
        Try
            If SendMSG(3, 3) Then
                Dim ADB As AccessDB = New AccessDB(DBNewPath & "\" & "AHERA.mdb", "YOUR_DB_PASSWORD")
                ADB.Execute("update systeminfo set nvrver='1'")
                ADB.CloseDB()

                MySleep(1)
                nvrver = "1"
                labRecSt.Text = GL("menu_rec_all_1", "ALL REC")
            Else
                MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                MySleep(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again; command 4 stores mode '2' and labels the status as stopped.
    ''' </summary>
    Private Sub StopAllRecordingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopAllRecordingToolStripMenuItem.Click
        If Not (nowCh > 0 And labDisk.Text <> "") Then Exit Sub
        Try
            If SendMSG(4, 4) Then
                Dim ADB As AccessDB = New AccessDB(DBNewPath & "\" & "AHERA.mdb", "YOUR_DB_PASSWORD")
                ADB.Execute("update systeminfo set nvrver='2'")
                ADB.CloseDB()

                MySleep(1)
                nvrver = "2"
                labRecSt.Text = GL("menu_rec_stop_1", "STOP REC")
            Else
                MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                MySleep(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts ticks and does its work only on the tenth. The timer is disabled during that work so
    ''' a long check or a message box cannot start another run, and it is re-enabled with the
    ''' counter reset at the end.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        WaitSec3 = WaitSec3 + 1

        If WaitSec3 >= 10 Then
            Timer3.Enabled = False
            GetCameraStatus3()

            Dim talkFile As FileInfo = New FileInfo(DBNewPath & "\" & "TalkFile")

            Dim objThisProcess As System.Diagnostics.Process
            '檢查資料庫檔是否完整
            If My.Computer.FileSystem.FileExists(DBNewPath & "\" & "DBLog.txt") Then
                ' Answering No kills every process matched as the stream server and ends the
                ' application at once with End, without running the form's close logic.
                If MsgBox(GL("menu_db_crash", "Database was damaged due to inappropriate shutdown, Click [Yes] will restore to factory default settings, click [No] will close the system."), MsgBoxStyle.YesNo, "Database damage") = MsgBoxResult.No Then
                    Dim process As System.Diagnostics.Process
                    If FindProc("nvr stream server pro") Then

                        For Each process In System.Diagnostics.Process.GetProcesses
                            If ProcName(process) Like "nvr stream server pro" Then
                                process.Kill()
                            End If
                        Next
                    End If
                    End
                Else
                    ' Stops the other timers first so no display or paging work touches the
                    ' database or video controls while they are being replaced.
                    Timer1.Enabled = False
                    Timer2.Enabled = False
                    Timer4.Enabled = False
                    Dim process As System.Diagnostics.Process
                    ' Get a list of running Processes. 
                    If FindProc("nvr stream server pro") Then
                        For Each process In System.Diagnostics.Process.GetProcesses
                            If ProcName(process) Like "nvr stream server pro" Then
                                process.Kill()
                            End If
                        Next
                    End If

                    Dim Backup_path As String
                    Dim Backup_ahera As String
                    Dim Backup_event As String
                    Dim SourceFile_1 As String
                    Dim SourceFile_2 As String
                    Backup_path = DBNewPath & "\" & "Backup"

                    If Not My.Computer.FileSystem.DirectoryExists(Backup_path) Then
                        My.Computer.FileSystem.CreateDirectory(Backup_path)
                    End If

                    ' Each backup name carries a timestamp to the second. CopyFile is called with
                    ' overwrite enabled, so a second reset within the same second replaces the
                    ' earlier backup.
                    Backup_ahera = Backup_path & "\" & "Error_AHERA" & Format(Now(), "yyyyMMddHHmmss") & ".mdb"
                    Backup_event = Backup_path & "\" & "Error_Event" & Format(Now(), "yyyyMMddHHmmss") & ".mdb"

                    SourceFile_1 = DBNewPath & "\" & "AHERA.mdb"
                    SourceFile_2 = DBNewPath & "\" & "EVENT.mdb"

                    ' Both live databases are copied before the defaults overwrite them, so the
                    ' damaged data can still be inspected.
                    My.Computer.FileSystem.CopyFile(SourceFile_1, Backup_ahera, True)
                    My.Computer.FileSystem.CopyFile(SourceFile_2, Backup_event, True)

                    ' The databases are restored from the .mdc defaults in the startup folder.
                    Dim DB = DBNewPath & "\" & "AHERA.mdb"
                    Dim DBevent = DBNewPath & "\" & "EVENT.mdb"
                    Dim DBdefault = Application.StartupPath & "\" & "AHERA.mdc"
                    Dim DBeventDefault = Application.StartupPath & "\" & "EVENT.mdc"
                    ' Each default is restored only if its .mdc file exists; a missing default
                    ' leaves the damaged database in place, but DBLog.txt is still deleted below.
                    If My.Computer.FileSystem.FileExists(DBdefault) Then
                        My.Computer.FileSystem.CopyFile(DBdefault, DB, True)
                    End If
                    If My.Computer.FileSystem.FileExists(DBeventDefault) Then
                        My.Computer.FileSystem.CopyFile(DBeventDefault, DBevent, True)
                    End If
                    MsgBox(GL("bk_message17", "Database reset completed."))
                    My.Computer.FileSystem.DeleteFile(DBNewPath & "\" & "DBLog.txt")

                    ' Only the first nowCh video controls are stopped, because only those are in
                    ' use; the single-view control d13 is stopped separately.
                    For i = 0 To nowCh - 1
                        dd(i).StopVideo()
                        dd(i).Visible = False
                    Next i
                    d13.StopVideo()
                    d13.Visible = False

                    For i = 0 To totalCh - 1
                        pp(i).Visible = False
                    Next i

                    For i = 0 To totalCh - 1
                        pp(i).Visible = False
                    Next i
                    ' Clears APRun before closing the form.
                    APRun = False
                    Me.Close()
                End If
            Else
                ' With no corrupt database, this is the health check: if the server is not
                ' running, it is launched from the startup folder.
                If Not FindProc("nvr stream server pro") Then
                    System.Diagnostics.Process.Start(Application.StartupPath + "\NVR Stream Server Pro.exe")
                Else
                    ' TalkFile's write time is used as the server's heartbeat. If the file is more
                    ' than 3 minutes old, the server is killed. For example, a last write 4
                    ' minutes ago gives TotalMinutes 4 > 3, so it is killed, and ten ticks later
                    ' the not-running branch starts it again. A missing TalkFile never triggers a
                    ' kill.
                    If talkFile.Exists Then
                        Dim lastWrite As DateTime = talkFile.LastWriteTime
                        Dim sinceWrite As TimeSpan = Now() - lastWrite
                        If sinceWrite.TotalMinutes > 3 Then
                            If FindProc("nvr stream server pro") Then
                                For Each objThisProcess In System.Diagnostics.Process.GetProcesses()
                                    If ProcName(objThisProcess) Like "nvr stream server pro" Then
                                        objThisProcess.Kill()
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
            WaitSec3 = 0
            Timer3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Cycles pages only while LabSwitch has text. The test is strictly greater than, so with
    ''' SwitchInterval 5 the page changes on the sixth tick after the last switch.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If LabSwitch.Text = "" Then Exit Sub
        SwitchTm = SwitchTm + 1

        If SwitchTm > SwitchInterval Then 'Second
            Switch_flag = -1
            ' Increments before the wrap check. With totalPage 3, Page 3 becomes 4 and then 1, so
            ' paging loops.
            Page = Page + 1

            ' Records the current split as the previous one before redrawing; the page count
            ' changes but the layout stays the same.
            oldSplit = nowSplit
            If Page > totalPage Then Page = 1

            ' Layouts 12 and 16 have their own drawing routines; every other split count goes
            ' through DisplayVideo2 with the split passed in.
            Select Case nowSplit
                Case 12
                    DisplayVideo12(Panel1)
                Case 16
                    DisplayVideo16(Panel1)
                Case Else
                    DisplayVideo2(Panel1, nowSplit)
            End Select
            labPage.Text = Page & "/" & totalPage

            SwitchTm = 0

            Switch_flag = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads the pressed image on click but sends the PTZ command only in single view (nowSplit 1)
    ''' with at least one channel. In grid views the click only changes the image. The PTZ buttons
    ''' below follow the same pattern, each with its own image column and command.
    ''' </summary>
    Private Sub PictureBox36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox36.Click
        PictureBox36.Load(imgPath & "N_Button_r8_c1.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("zoomin")
        End If
    End Sub

    ''' <summary>
    ''' Loads the N_ButtonO image when the pointer leaves, the counterpart of the image loaded on
    ''' click and mouse move.
    ''' </summary>
    Private Sub PictureBox36_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox36.MouseLeave
        PictureBox36.Load(imgPath & "N_ButtonO_r8_c1.jpg")
    End Sub

    ''' <summary>
    ''' Reloads the image file from disk on every mouse move over the button, not only on entry.
    ''' </summary>
    Private Sub PictureBox36_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox36.MouseMove
        PictureBox36.Load(imgPath & "N_Button_r8_c1.jpg")
    End Sub
    ''' <summary>
    ''' Sends the zoom-out command, under the same single-view and channel check as zoom-in.
    ''' </summary>
    Private Sub PictureBox37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox37.Click
        PictureBox37.Load(imgPath + "N_Button_r8_c2.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("zoomout")
        End If
    End Sub

    Private Sub PictureBox37_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox37.MouseLeave
        PictureBox37.Load(imgPath & "N_ButtonO_r8_c2.jpg")
    End Sub

    Private Sub PictureBox37_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox37.MouseMove
        PictureBox37.Load(imgPath & "N_Button_r8_c2.jpg")
    End Sub
    ''' <summary>
    ''' Sends the far-focus command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.Click
        PictureBox38.Load(imgPath + "N_Button_r8_c3.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("focusfar")
        End If
    End Sub

    Private Sub PictureBox38_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.MouseLeave
        PictureBox38.Load(imgPath & "N_ButtonO_r8_c3.jpg")
    End Sub

    Private Sub PictureBox38_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox38.MouseMove
        PictureBox38.Load(imgPath & "N_Button_r8_c3.jpg")
    End Sub
    ''' <summary>
    ''' Sends the near-focus command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.Click
        PictureBox39.Load(imgPath + "N_Button_r8_c4.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("focusnear")
        End If
    End Sub

    Private Sub PictureBox39_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.MouseLeave
        PictureBox39.Load(imgPath & "N_ButtonO_r8_c4.jpg")
    End Sub

    Private Sub PictureBox39_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox39.MouseMove
        PictureBox39.Load(imgPath & "N_Button_r8_c4.jpg")
    End Sub
    ''' <summary>
    ''' Sends the iris-open command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox40.Click
        PictureBox40.Load(imgPath + "N_Button_r8_c5.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("irisopen")
        End If
    End Sub

    Private Sub PictureBox40_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox40.MouseLeave
        PictureBox40.Load(imgPath & "N_ButtonO_r8_c5.jpg")
    End Sub

    Private Sub PictureBox40_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox40.MouseMove
        PictureBox40.Load(imgPath & "N_Button_r8_c5.jpg")
    End Sub
    ''' <summary>
    ''' Sends the iris-close command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox41.Click
        PictureBox41.Load(imgPath + "N_Button_r8_c6.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("irisclose")
        End If
    End Sub

    Private Sub PictureBox41_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox41.MouseLeave
        PictureBox41.Load(imgPath & "N_ButtonO_r8_c6.jpg")
    End Sub

    Private Sub PictureBox41_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox41.MouseMove
        PictureBox41.Load(imgPath & "N_Button_r8_c6.jpg")
    End Sub
    ''' <summary>
    ''' Sends the autofocus command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.Click
        PictureBox42.Load(imgPath + "N_Button_r8_c7.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("autofocus")
        End If
    End Sub

    Private Sub PictureBox42_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.MouseLeave
        PictureBox42.Load(imgPath & "N_ButtonO_r8_c7.jpg")
    End Sub

    Private Sub PictureBox42_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox42.MouseMove
        PictureBox42.Load(imgPath & "N_Button_r8_c7.jpg")
    End Sub
    ''' <summary>
    ''' Sends the manual-focus command, under the same single-view check.
    ''' </summary>
    Private Sub PictureBox43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.Click
        PictureBox43.Load(imgPath + "N_Button_r8_c8.jpg")
        If nowSplit = 1 And nowCh > 0 Then
            PTZAction("focusmanual")
        End If
    End Sub

    Private Sub PictureBox43_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.MouseLeave
        PictureBox43.Load(imgPath & "N_ButtonO_r8_c8.jpg")
    End Sub

    Private Sub PictureBox43_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox43.MouseMove
        PictureBox43.Load(imgPath & "N_Button_r8_c8.jpg")
    End Sub

    ''' <summary>
    ''' Pauses page cycling so Timer4 cannot redraw the grid behind the modal account dialog.
    ''' Afterwards the timer is re-enabled only if LabSwitch is still non-empty, since the dialog
    ''' may have changed whether switching is on.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Timer4.Enabled = False
        Dim f As New frmAccount()
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pause-and-restore of Timer4 around the modal version dialog.
    ''' </summary>
    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        Timer4.Enabled = False
        Dim f As New frmVersion
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pause-and-restore of Timer4 around the modal system dialog. The dialog is created
    ''' before the timer is stopped, so its constructor runs while paging may still be active.
    ''' </summary>
    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        Dim f As New frmSystem
        Timer4.Enabled = False
        f.Owner = Me
        f.ShowDialog()
        f.Close()
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub


End Class
