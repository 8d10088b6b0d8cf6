' Runs the main window's toolbar picture buttons and settings menu items for a multi-channel video
' viewer. Each settings item opens a modal dialog with Timer4 paused, reloads whatever that dialog
' may have changed, and restarts Timer4 only when LabSwitch.Text is non-empty, which is how auto
' switching is marked as on. Layout buttons set nowSplit, call SwitchFunction, reset Page to 1,
' redraw Panel1 and compute totalPage from nowCh and the tiles per page, showing the page arrows
' only when there is more than one page. After device or schedule changes, the camerainfo table is
' read and each recording camera's NVR is sent message 15, with one retry. Picture buttons swap
' between two image files on hover and leave, and layout buttons keep their active image while
' their layout is selected.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the device settings dialog. If the dialog leaves DeviceChangeMode non-empty, every
    ''' running player is stopped, camera info is reloaded, each channel is restarted, the previous
    ''' layout is redrawn and the NVRs are notified. If DeviceChangeMode is empty, only Timer4 is
    ''' restored.
    ''' </summary>
    Private Sub DeviceSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeviceSettingToolStripMenuItem.Click
        Dim dbtmp As AccessDB
        Dim i As Integer
        Dim rs As DataTable
        Dim sql As String
        Dim nvrCam As Integer
        ' Timer4 stays off while the modal dialog is open. It is turned back on at the end only if
        ' auto switching is on.
        Timer4.Enabled = False

        Dim FormSet As New frmDevice
        Dim playingCh As Integer

        ' The channel count is saved before the dialog because LoadCameraInfo may change nowCh.
        ' The stop loop must cover the players that were actually started. For example, it stops 9
        ' old channels even if only 6 remain after the reload.
        playingCh = nowCh

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        If DeviceChangeMode <> "" Then
            ' Audio and video are both stopped, and both the pp and dd controls are hidden, so no
            ' old tile stays on screen during the reload.
            For i = 0 To playingCh - 1
                pp(i).Visible = False
                dd(i).StopAudio()
                dd(i).StopVideo()
                dd(i).Visible = False
            Next

            ' Refills nowCh and the dev_ arrays that the play loop below reads by index.
            LoadCameraInfo()

            ' If no channels are left after the reload, nothing is played and the layout is not
            ' redrawn.
            If nowCh > 0 Then
                For i = 0 To nowCh - 1
                    ' Channel i is started on dd(i) with the address, port, credentials, channel
                    ' and format from the dev_ arrays at the same index.
                    dd(i).PlayVideo1(dev_dm(i), dev_ip(i), dev_port(i), dev_uid(i), dev_pwd(i), dev_ch(i), 1, 0, 0, 320, 240, dev_format(i))
                Next
                ' Re-applies the current layout by calling the same handler its button or menu
                ' item uses, which also resets Page to 1 and recomputes totalPage. An unlisted
                ' value, such as 0, falls back to the single-channel view.
                Select Case nowSplit
                    Case 1
                        PictureBox4_Click(sender, e)
                    Case 2
                        PictureBox5_Click(sender, e)
                    Case 3
                        PictureBox6_Click(sender, e)
                    Case 4
                        X4ToolStripMenuItem_Click(sender, e)
                    Case 5
                        X5ToolStripMenuItem_Click(sender, e)
                    Case 6
                        X6ToolStripMenuItem_Click(sender, e)
                    Case 7
                        X7ToolStripMenuItem_Click(sender, e)
                    Case 8
                        X8ToolStripMenuItem_Click(sender, e)
                    Case 12
                        PictureBox9_Click(sender, e)
                    Case 16
                        PictureBox10_Click(sender, e)
                    Case Else
                        PictureBox4_Click(sender, e)
                End Select
            End If

            ' Any exception in this block, including a failed database open, is swallowed, so the
            ' NVR notification is skipped without a message.
            Try
                dbtmp = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")

                ' Only cameras with rec_type 4 or 5 are selected. Users other than admin are
                ' further limited to the cameras linked to their userno in usercamera.
                sql = "select * from camerainfo where (rec_type=4 or rec_type=5)"
                If LoginID <> "admin" Then
                    sql = sql & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
                End If

                ' Ordering by nvrcam keeps messages to the same NVR together. A message is sent
                ' for every row, so an NVR with three matching cameras receives three messages.
                sql = sql & " order by nvrcam"

                rs = dbtmp.GetDataTable(sql)
                If rs.Rows.Count > 0 Then
                    For i = 0 To rs.Rows.Count - 1
                        nvrCam = rs.Rows(i).Item("nvrcam")
                        ' On success the loop pauses 1000 before the next row. On failure it
                        ' pauses 2000 and tries once more. If the retry also fails, the busy
                        ' message is shown and the loop goes on with the next row.
                        If SendMSG(nvrCam, 15) = True Then
                            Sleep(1000)
                        Else
                            Sleep(2000)
                            If SendMSG(nvrCam, 15) = False Then
                                MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                            End If
                        End If
                    Next
                End If
                dbtmp.CloseDB()
            Catch ex As Exception

            End Try

            ' Cleared so the next dialog run reloads only if the dialog sets it again.
            DeviceChangeMode = ""
        End If


        ' LabSwitch.Text is the on/off flag for auto switching. Every dialog handler in this file
        ' uses this check to decide whether Timer4 resumes.
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The menu opens at the button's top-left corner.
        ContextMenuStrip11.Show(PictureBox1, 0, 0)
    End Sub
    ''' <summary>
    ''' Handles the recording settings dialog with the same Timer4 pause and resume.
    ''' </summary>
    Private Sub RecordSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordSettingToolStripMenuItem.Click
        Timer4.Enabled = False

        Dim FormSet As New frmRecord

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        ' Runs after the dialog closes, so values changed there are read again before Timer4
        ' resumes.
        Getdiskinfo()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles the event server dialog. Nothing is reloaded afterwards; only the Timer4 state is
    ''' restored.
    ''' </summary>
    Private Sub EventHandleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventHandleToolStripMenuItem.Click
        Timer4.Enabled = False

        Dim FormSet As New frmEventServer

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles the address book dialog. Like the event server item, it only pauses and restores
    ''' Timer4.
    ''' </summary>
    Private Sub AddressBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressBookToolStripMenuItem.Click
        Timer4.Enabled = False
        Dim FormSet As New frmAddressbook

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles the view settings dialog. Group data is reloaded first, then map data, both before
    ''' Timer4 resumes.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim FormSet As New frmViewSetting

        Timer4.Enabled = False

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        GetGroupData()

        GetMapData()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' In layouts 4 to 8, a value of n means n by n tiles, so a page holds n*n channels. For
    ''' example, with 20 channels in layout 4, (19\16)+1 gives 2 pages and the label shows "1/2".
    ''' These handlers do not check nowCh. With nowCh 0, -1\16 truncates to 0, giving one page.
    ''' </summary>
    Private Sub X4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X4ToolStripMenuItem.Click
        nowSplit = 4

        SwitchFunction()

        Page = 1
        DisplayVideo2(Panel1, 4)
        totalPage = ((nowCh - 1) \ 16) + 1

        ' The two page arrows, PictureBox14 and PictureBox23, are shown only when there is more
        ' than one page. With a single page the label is blank.
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A page holds 25 channels. For example, 26 channels give (25\25)+1 = 2 pages.
    ''' </summary>
    Private Sub X5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X5ToolStripMenuItem.Click
        nowSplit = 5

        SwitchFunction()
        Page = 1
        DisplayVideo2(Panel1, 5)
        totalPage = ((nowCh - 1) \ 25) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A page holds 36 channels. For example, 36 channels give (35\36)+1 = 1 page, so the arrows
    ''' stay hidden.
    ''' </summary>
    Private Sub X6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X6ToolStripMenuItem.Click
        nowSplit = 6

        SwitchFunction()
        Page = 1
        DisplayVideo2(Panel1, 6)
        totalPage = ((nowCh - 1) \ 36) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A page holds 49 channels. For example, 50 channels give (49\49)+1 = 2 pages.
    ''' </summary>
    Private Sub X7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X7ToolStripMenuItem.Click
        nowSplit = 7

        SwitchFunction()
        Page = 1
        DisplayVideo2(Panel1, 7)
        totalPage = ((nowCh - 1) \ 49) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A page holds 64 channels. For example, 64 channels give (63\64)+1 = 1 page, and 65 give 2.
    ''' </summary>
    Private Sub X8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X8ToolStripMenuItem.Click
        nowSplit = 8

        SwitchFunction()
        Page = 1
        DisplayVideo2(Panel1, 8)
        totalPage = ((nowCh - 1) \ 64) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Hover pairing used by most buttons here: MouseLeave loads the image whose name contains
    ''' ButtonO, and MouseMove loads the plain Button image.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Load(imgPath & "M_ButtonO_r2_c1.jpg")
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        PictureBox1.Load(imgPath & "M_Button_r2_c1.jpg")
    End Sub
    ''' <summary>
    ''' Panel3 is hidden before the menu opens. The y offset of -70 places the menu above the
    ''' button.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        PictureBox16.Load(imgPath & "M_Button_r2_c3.jpg")
        Panel3.Visible = False
        ContextMenuStrip1.Show(PictureBox16, 0, -70)
    End Sub
    Private Sub PictureBox16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        PictureBox16.Load(imgPath & "M_ButtonO_r2_c3.jpg")
    End Sub
    Private Sub PictureBox16_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseMove
        PictureBox16.Load(imgPath & "M_Button_r2_c3.jpg")
    End Sub
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        PictureBox17.Load(imgPath & "M_Button_r2_c5.jpg")
        ' Uses the same -70 offset, so this menu also opens above its button.
        ContextMenuStrip2.Show(PictureBox17, 0, -70)
    End Sub
    Private Sub PictureBox17_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseLeave
        PictureBox17.Load(imgPath & "M_ButtonO_r2_c5.jpg")
    End Sub
    Private Sub PictureBox17_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseMove
        PictureBox17.Load(imgPath & "M_Button_r2_c5.jpg")
    End Sub
    ''' <summary>
    ''' Handles the playback dialog with the same Timer4 pause and resume. The button image is
    ''' loaded before the dialog opens.
    ''' </summary>
    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        PictureBox18.Load(imgPath & "M_Button_r2_c9.jpg")
        Timer4.Enabled = False
        Dim FormSet As New frmPlayback

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
    Private Sub PictureBox18_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseLeave
        PictureBox18.Load(imgPath & "M_ButtonO_r2_c9.jpg")
    End Sub
    Private Sub PictureBox18_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseMove
        PictureBox18.Load(imgPath & "M_Button_r2_c9.jpg")
    End Sub
    ''' <summary>
    ''' Handles the schedule dialog. Afterwards, NVRs are notified every time, unlike the device
    ''' dialog, which notifies them only when DeviceChangeMode was set.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        Dim dbtmp As AccessDB
        Dim i As Integer
        Dim rs As DataTable
        Dim sql As String
        Dim nvrCam As Integer

        PictureBox19.Load(imgPath & "M_Button_r2_c7.jpg")
        Timer4.Enabled = False

        Dim FormSet As New frmSchConfig

        FormSet.Owner = Me
        FormSet.ShowDialog()
        FormSet.Close()

        ' Exceptions are swallowed here too, so a database failure silently skips the
        ' notification.
        Try
            dbtmp = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")

            ' Uses the same camera filter as the device settings handler: rec_type 4 or 5, limited
            ' by usercamera for users other than admin.
            sql = "select * from camerainfo where (rec_type=4 or rec_type=5) "
            If LoginID <> "admin" Then
                sql = sql & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
            End If

            sql = sql & " order by nvrcam"

            rs = dbtmp.GetDataTable(sql)
            If rs.Rows.Count > 0 Then
                For i = 0 To rs.Rows.Count - 1
                    nvrCam = rs.Rows(i).Item("nvrcam")
                    ' Uses the same retry rule: pause 1000 on success, or pause 2000 and retry
                    ' once on failure, with the busy message if the retry fails.
                    If SendMSG(nvrCam, 15) = True Then
                        Sleep(1000)
                    Else
                        Sleep(2000)
                        If SendMSG(nvrCam, 15) = False Then
                            MsgBox(GL("nvr_msg1", "NVR server is busy,please do the operation later!"))
                        End If
                    End If
                Next
            End If
            dbtmp.CloseDB()
        Catch ex As Exception

        End Try


        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
    Private Sub PictureBox19_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox19.MouseLeave
        PictureBox19.Load(imgPath & "M_ButtonO_r2_c7.jpg")
    End Sub
    Private Sub PictureBox19_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseMove
        PictureBox19.Load(imgPath & "M_Button_r2_c7.jpg")
    End Sub
    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        PictureBox20.Load(imgPath & "M_Button_r2_c11.jpg")
        ' Opens 70 above the button, like the other toolbar menus.
        ContextMenuStrip4.Show(PictureBox20, 0, -70)
    End Sub
    Private Sub PictureBox20_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox20.MouseLeave
        PictureBox20.Load(imgPath & "M_ButtonO_r2_c11.jpg")
    End Sub
    Private Sub PictureBox20_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseMove
        PictureBox20.Load(imgPath & "M_Button_r2_c11.jpg")
    End Sub
    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        ' Panel3 is hidden, as for PictureBox16. This menu uses a smaller offset of -48 above the
        ' button.
        Panel3.Visible = False
        PictureBox21.Load(imgPath & "M_Button_r2_c13.jpg")
        ContextMenuStrip5.Show(PictureBox21, 0, -48)
    End Sub
    Private Sub PictureBox21_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseLeave
        PictureBox21.Load(imgPath & "M_ButtonO_r2_c13.jpg")
    End Sub
    Private Sub PictureBox21_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseMove
        PictureBox21.Load(imgPath & "M_Button_r2_c13.jpg")
    End Sub
    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        PictureBox22.Load(imgPath & "M_Button_r2_c15.jpg")
        ' Uses a larger offset of -95 above the button.
        ContextMenuStrip6.Show(PictureBox22, 0, -95)
    End Sub
    Private Sub PictureBox22_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseLeave
        PictureBox22.Load(imgPath & "M_ButtonO_r2_c15.jpg")
    End Sub
    Private Sub PictureBox22_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseMove
        PictureBox22.Load(imgPath & "M_Button_r2_c15.jpg")
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PictureBox3.Load(imgPath & "N_Button_r9_c11.jpg")
        ' Minimizes the main window after showing the pressed image.
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Load(imgPath & "N_ButtonO_r9_c11.jpg")
    End Sub
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox3.Load(imgPath & "N_Button_r9_c11.jpg")
    End Sub
    ''' <summary>
    ''' Single-channel layout: one channel per page, so totalPage equals nowCh. For example, 5
    ''' channels give "1/5".
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' With no channels, the layout and page state are left unchanged.
        If nowCh <= 0 Then Exit Sub

        ' oldSplit keeps the layout in use before the switch. Each layout button in this group
        ' records it before changing nowSplit.
        oldSplit = nowSplit
        nowSplit = 1

        SwitchFunction()

        Page = 1
        DisplayVideo2(Panel1, 1)
        totalPage = nowCh
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If


    End Sub
    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        ' While layout 1 is selected, leaving the button keeps the plain image so the active
        ' layout stays marked.
        If nowSplit = 1 Then
            PictureBox4.Load(imgPath & "M_Button_r1_c17.jpg")
        Else
            PictureBox4.Load(imgPath & "M_ButtonO_r1_c17.jpg")
        End If
    End Sub
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        PictureBox4.Load(imgPath & "M_Button_r1_c17.jpg")
    End Sub
    ''' <summary>
    ''' Two-by-two layout: a page holds 4 channels. For example, 9 channels give (8\4)+1 = 3 pages.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If nowCh <= 0 Then Exit Sub

        oldSplit = nowSplit
        nowSplit = 2

        SwitchFunction()

        Page = 1
        DisplayVideo2(Panel1, 2)
        totalPage = ((nowCh - 1) \ 4) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        ' Keeps the marked image while layout 2 is active.
        If nowSplit = 2 Then
            PictureBox5.Load(imgPath & "M_Button_r1_c19.jpg")
        Else
            PictureBox5.Load(imgPath & "M_ButtonO_r1_c19.jpg")
        End If
    End Sub
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        PictureBox5.Load(imgPath & "M_Button_r1_c19.jpg")
    End Sub
    ''' <summary>
    ''' Three-by-three layout: a page holds 9 channels. For example, 9 channels give (8\9)+1 = 1
    ''' page, so the arrows are hidden.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If nowCh <= 0 Then Exit Sub

        oldSplit = nowSplit
        nowSplit = 3

        SwitchFunction()

        Page = 1
        DisplayVideo2(Panel1, 3)
        totalPage = ((nowCh - 1) \ 9) + 1
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        ' Keeps the marked image while layout 3 is active.
        If nowSplit = 3 Then
            PictureBox6.Load(imgPath & "M_Button_r1_c21.jpg")
        Else
            PictureBox6.Load(imgPath & "M_ButtonO_r1_c21.jpg")
        End If
    End Sub
    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        PictureBox6.Load(imgPath & "M_Button_r1_c21.jpg")
    End Sub
    ''' <summary>
    ''' Records oldSplit and opens ContextMenuStrip7 without changing nowSplit. The layout itself
    ''' changes only if an item in that menu is chosen.
    ''' </summary>
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        If nowCh <= 0 Then Exit Sub

        oldSplit = nowSplit
        ContextMenuStrip7.Show(PictureBox11, -10, -70)
    End Sub
    Private Sub PictureBox11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseLeave
        ' While the menu is still open, leaving the button keeps the plain image.
        If ContextMenuStrip7.Visible = True Then
            PictureBox11.Load(imgPath & "M_Button_r4_c21.jpg")
        Else
            PictureBox11.Load(imgPath & "M_ButtonO_r4_c21.jpg")
        End If
    End Sub
    Private Sub PictureBox11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseMove
        PictureBox11.Load(imgPath & "M_Button_r4_c21.jpg")
    End Sub
    ''' <summary>
    ''' Twelve-channel layout, drawn by DisplayVideo12. A page holds 12 channels, so 13 channels
    ''' give (12\12)+1 = 2 pages.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        If nowCh <= 0 Then Exit Sub

        oldSplit = nowSplit
        nowSplit = 12
        SwitchFunction()

        Page = 1
        DisplayVideo12(Panel1)
        totalPage = ((nowCh - 1) \ 12) + 1

        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If

    End Sub
    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave

        PictureBox9.Load(imgPath & "M_ButtonO_r4_c17.jpg")

        ' The image left showing depends on whether the 12-channel layout is the one selected.
        If nowSplit = 12 Then
            PictureBox9.Load(imgPath & "M_Button_r4_c17.jpg")
        Else
            PictureBox9.Load(imgPath & "M_ButtonO_r4_c17.jpg")
        End If
    End Sub
    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseMove
        PictureBox9.Load(imgPath & "M_Button_r4_c17.jpg")
    End Sub
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        If nowCh <= 0 Then Exit Sub

        oldSplit = nowSplit
        nowSplit = 16
        SwitchFunction()
        Page = 1
        ' nowSplit 16 uses DisplayVideo16. Its page size matches the 4x4 layout, but it is drawn
        ' by a different routine.
        DisplayVideo16(Panel1)
        ' For example, 16 channels give (15\16)+1 = 1 page, and 17 give 2.
        totalPage = ((nowCh - 1) \ 16) + 1
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True
            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False
            labPage.Text = ""
        End If
    End Sub
    Private Sub PictureBox10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseLeave
        ' Keeps the marked image while layout 16 is active.
        If nowSplit = 16 Then
            PictureBox10.Load(imgPath & "M_Button_r4_c19.jpg")
        Else
            PictureBox10.Load(imgPath & "M_ButtonO_r4_c19.jpg")

        End If
    End Sub
    Private Sub PictureBox10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseMove
        PictureBox10.Load(imgPath & "M_Button_r4_c19.jpg")
    End Sub
    ''' <summary>
    ''' Toggles auto switching. Nothing happens unless there are channels and more than one page.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        If nowCh <= 0 Then Exit Sub
        If totalPage <= 1 Then Exit Sub


        ' Before switching starts, listening is turned off on all totalCh players and its two
        ' button images are reset. Talk is handled the same way below.
        If listenState = "on" Then
            listenState = "off"

            For i As Integer = 0 To totalCh - 1
                dd(i).StopAudio()
            Next

            PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
            PictureBox24.Load(imgPath & "N_ButtonO_r1_c11.jpg")
        End If

        If talkState = "on" Then
            talkState = "off"

            For i As Integer = 0 To totalCh - 1
                dd(i).TalkOff()
            Next

            PictureBox7.Load(imgPath & "2N_Button_r1_c1.jpg")
            PictureBox26.Load(imgPath & "N_ButtonO_r1_c1.jpg")
        End If


        SwitchFunction()

        ' bAutoSwitch tracks which PictureBox8 image is loaded, not whether switching is running.
        If bAutoSwitch = False Then

            PictureBox8.Load(imgPath & "M_Button_r1_c23.jpg")
            bAutoSwitch = True

        End If
        ' SwitchTm is reset to 0 whether switching turns on or off.
        SwitchTm = 0
        ' If the text is empty, it is set to the localized "Switch On" text and Timer4 starts.
        ' Otherwise the text is cleared and Timer4 stops. The text itself is the flag the dialog
        ' handlers check.
        If LabSwitch.Text = "" Then
            LabSwitch.Text = GL("menu_prompt3", "Switch On")
            Timer4.Enabled = True
        Else
            LabSwitch.Text = ""
            Timer4.Enabled = False
        End If
        ' The page label is rewritten in both cases, even though the layout handlers blank it on
        ' single-page views.
        labPage.Text = Page & "/" & totalPage
    End Sub
    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        ' Brings the image back in line with LabSwitch after hovering. It shows the ButtonO image
        ' when switching is off and the plain image when it is on.
        If LabSwitch.Text = "" Then

            If bAutoSwitch = True Then

                PictureBox8.Load(imgPath & "M_ButtonO_r1_c23.jpg")
                bAutoSwitch = False
            End If

        Else

            If bAutoSwitch = False Then

                PictureBox8.Load(imgPath & "M_Button_r1_c23.jpg")
                bAutoSwitch = True

            End If
        End If

    End Sub
    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        ' Hovering always shows the plain image and marks it loaded. The next MouseLeave restores
        ' the ButtonO image if switching is off.
        If bAutoSwitch = False Then
            PictureBox8.Load(imgPath & "M_Button_r1_c23.jpg")
            bAutoSwitch = True
        End If

    End Sub
    ''' <summary>
    ''' Enlarges the view. It needs channels and at least one page, and Timer4 is paused while the
    ''' panel is resized.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If nowCh <= 0 Then Exit Sub
        If totalPage <= 0 Then Exit Sub

        Timer4.Enabled = False
        PictureBox13.Load(imgPath & "M_Button_r4_c23.jpg")

        SwitchFunction()
        ' Panel1 takes the form's full width and height at 0,0 and is brought in front of the
        ' other controls. ChangeViewSize then runs with the panel already at its new size.
        Panel1.Width = Me.Width
        Panel1.Height = Me.Height
        Panel1.Left = 0
        Panel1.Top = 0
        Panel1.BringToFront()
        ChangeViewSize()
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
    Private Sub PictureBox13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseLeave
        PictureBox13.Load(imgPath & "M_ButtonO_r4_c23.jpg")
    End Sub
    Private Sub PictureBox13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseMove
        PictureBox13.Load(imgPath & "M_Button_r4_c23.jpg")
    End Sub
    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        PictureBox25.Load(imgPath & "N_Button_r2_c9.jpg")
        ' The menu opens only in the single-channel layout with at least one channel. The pressed
        ' image loads either way.
        If nowSplit = 1 And nowCh > 0 Then
            ContextMenuStrip9.Show(PictureBox25, -10, -170)
        End If
    End Sub
    Private Sub PictureBox25_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox25.MouseLeave
        PictureBox25.Load(imgPath & "N_ButtonO_r2_c9.jpg")
    End Sub
    Private Sub PictureBox25_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseMove
        PictureBox25.Load(imgPath & "N_Button_r2_c9.jpg")
    End Sub
    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        PictureBox28.Load(imgPath & "N_Button_r2_c2.jpg")
        ' Same condition as PictureBox25: ContextMenuStrip8 opens only in the single-channel
        ' layout with channels.
        If nowSplit = 1 And nowCh > 0 Then
            ContextMenuStrip8.Show(PictureBox28, -10, -170)
        End If
    End Sub
    Private Sub PictureBox28_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox28.MouseLeave
        PictureBox28.Load(imgPath & "N_ButtonO_r2_c2.jpg")
    End Sub
    Private Sub PictureBox28_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseMove
        PictureBox28.Load(imgPath & "N_Button_r2_c2.jpg")
    End Sub

    ''' <summary>
    ''' Goes back one page, wrapping around. For example, page 1 of 3 becomes 0, which is then set
    ''' to 3. Timer4 is paused during the redraw and restored from LabSwitch afterwards.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        Timer4.Enabled = False
        oldSplit = nowSplit
        SwitchFunction()

        PictureBox14.Load(imgPath & "2N_ButtonO_r2_c3.jpg")


        Page = Page - 1
        If Page = 0 Then Page = totalPage

        ' The redraw uses the routine that matches the layout: 12 and 16 have their own routines,
        ' and every other value goes to DisplayVideo2 with nowSplit as its grid size.
        Select Case nowSplit
            Case 12
                DisplayVideo12(Panel1)
            Case 16
                DisplayVideo16(Panel1)
            Case Else
                DisplayVideo2(Panel1, nowSplit)
        End Select

        labPage.Text = Page & "/" & totalPage

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If


    End Sub
    Private Sub PictureBox14_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave
        ' This button swaps the usual pairing: leaving loads the plain Button image, and MouseMove
        ' loads the ButtonO image.
        PictureBox14.Load(imgPath & "2N_Button_r2_c3.jpg")
    End Sub
    Private Sub PictureBox14_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseMove
        PictureBox14.Load(imgPath & "2N_ButtonO_r2_c3.jpg")
    End Sub
End Class
