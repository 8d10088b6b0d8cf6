' Handles the main form's camera controls: paging through the split view, direction and patrol
' commands, talk and listen toggles, preset recall and storage, connect, disconnect and snapshot
' for one index, and logout or close. Most camera actions run only when nowSplit is 1 and nowCh is
' above zero. They act on the entry at Page - 1 of dd and dev_dm, and the dev_dm code picks which
' command routine and wording is used. Handlers that may block first stop Timer4, then restart it
' only when LabSwitch.Text is non-empty, so that label is the shared switch flag. Picture boxes
' work as image buttons that swap files under imgPath on hover, leave and click, and the talk and
' listen buttons keep their pressed image while their state string is "on".
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------

    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        ' Timer4 is held off for the whole page change and restarted at the end only if
        ' LabSwitch.Text is non-empty, so a stopped switch stays stopped.
        Timer4.Enabled = False
        oldSplit = nowSplit
        SwitchFunction()
        ' Click shows the same highlighted O image that MouseMove loads, so the button looks
        ' pressed until the pointer leaves.
        PictureBox23.Load(imgPath & "2N_ButtonO_r2_c11.jpg")
        ' Page is 1-based and wraps: with totalPage = 3, a click on page 3 makes Page 4, which
        ' resets to 1, and the label then reads 1/3.
        Page += 1
        If Page > totalPage Then Page = 1

        ' Layouts of 12 and 16 have their own display routines; every other split count, including
        ' 1, goes through DisplayVideo2 with nowSplit passed in.
        Select Case nowSplit
            Case 12
                DisplayVideo12(Panel1)
            Case 16
                DisplayVideo16(Panel1)
            Case Else
                DisplayVideo2(Panel1, nowSplit)
        End Select

        labPage.Text = Page & "/" & totalPage
        ' A non-empty LabSwitch.Text is the signal that Timer4 should run; every handler here that
        ' stops the timer ends with this same check.
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    Private Sub PictureBox23_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.MouseLeave
        ' Leaving restores the plain image; on this button MouseMove and Click load the O variant,
        ' the reverse of the direction buttons below.
        PictureBox23.Load(imgPath & "2N_Button_r2_c11.jpg")
    End Sub

    Private Sub PictureBox23_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseMove
        PictureBox23.Load(imgPath & "2N_ButtonO_r2_c11.jpg")
    End Sub

    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        ' Here the plain N_Button image is the hover and click image, and N_ButtonO is restored
        ' when the pointer leaves.
        PictureBox29.Load(imgPath & "N_Button_r5_c5.jpg")

        ' Direction and patrol buttons act only in single view (nowSplit = 1) with nowCh above
        ' zero; Page - 1 picks the dev_dm entry, so in single view Page is the index that is
        ' controlled.
        If nowSplit = 1 And nowCh > 0 Then
            ' Code "2" sends lowercase command words to PTZAction and code "3" sends capitalized
            ' ones to PTZAction3; any other code leaves the click with only its image change.
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("up")
                Case "3"
                    PTZAction3("Up")
            End Select
        End If
    End Sub

    Private Sub PictureBox29_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.MouseLeave
        PictureBox29.Load(imgPath & "N_ButtonO_r5_c5.jpg")
    End Sub

    Private Sub PictureBox29_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseMove
        PictureBox29.Load(imgPath & "N_Button_r5_c5.jpg")
    End Sub

    Private Sub PictureBox30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.Click
        PictureBox30.Load(imgPath & "N_Button_r6_c9.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' Same guard and dispatch as the up button; only the word differs, "right" for code
            ' "2" and "Right" for code "3".
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("right")
                Case "3"
                    PTZAction3("Right")
            End Select
        End If
    End Sub

    Private Sub PictureBox30_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.MouseLeave
        PictureBox30.Load(imgPath & "N_ButtonO_r6_c9.jpg")
    End Sub

    Private Sub PictureBox30_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseMove
        PictureBox30.Load(imgPath & "N_Button_r6_c9.jpg")
    End Sub

    Private Sub PictureBox31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.Click
        PictureBox31.Load(imgPath & "N_Button_r6_c6.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' Home is "home" for code "2" and "Home" for code "3"; the two routines take different
            ' spellings of every command.
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("home")
                Case "3"
                    PTZAction3("Home")
            End Select
        End If
    End Sub

    Private Sub PictureBox31_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.MouseLeave
        PictureBox31.Load(imgPath & "N_ButtonO_r6_c6.jpg")
    End Sub

    Private Sub PictureBox31_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseMove
        PictureBox31.Load(imgPath & "N_Button_r6_c6.jpg")
    End Sub

    Private Sub PictureBox32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.Click
        PictureBox32.Load(imgPath & "N_Button_r6_c5.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' Left follows the same pattern: "left" for code "2", "Left" for code "3".
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("left")
                Case "3"
                    PTZAction3("Left")
            End Select
        End If
    End Sub

    Private Sub PictureBox32_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.MouseLeave
        PictureBox32.Load(imgPath & "N_ButtonO_r6_c5.jpg")
    End Sub

    Private Sub PictureBox32_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseMove
        PictureBox32.Load(imgPath & "N_Button_r6_c5.jpg")
    End Sub

    Private Sub PictureBox33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox33.Click
        PictureBox33.Load(imgPath & "N_Button_r7_c5.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' Down follows the same pattern: "down" for code "2", "Down" for code "3".
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("down")
                Case "3"
                    PTZAction3("Down")
            End Select
        End If
    End Sub

    Private Sub PictureBox33_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox33.MouseLeave
        PictureBox33.Load(imgPath & "N_ButtonO_r7_c5.jpg")
    End Sub

    Private Sub PictureBox33_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox33.MouseMove
        PictureBox33.Load(imgPath & "N_Button_r7_c5.jpg")
    End Sub

    Private Sub PictureBox34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox34.Click
        PictureBox34.Load(imgPath & "N_Button_r9_c8.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' For code "2" the stop word is "stoppatrol", while code "3" uses "Stop"; each word
            ' has to stay matched to what PTZAction or PTZAction3 accepts.
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("stoppatrol")
                Case "3"
                    PTZAction3("Stop")
            End Select
        End If
    End Sub

    Private Sub PictureBox34_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox34.MouseLeave
        PictureBox34.Load(imgPath & "N_ButtonO_r9_c8.jpg")
    End Sub

    Private Sub PictureBox34_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox34.MouseMove
        PictureBox34.Load(imgPath & "N_Button_r9_c8.jpg")
    End Sub

    Private Sub PictureBox35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.Click
        PictureBox35.Load(imgPath & "N_Button_r9_c4.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            ' Patrol starts with "autopatrol" for code "2" and "Patrol" for code "3"; PictureBox34
            ' sends the matching stop.
            Select Case dev_dm(Page - 1)
                Case "2"
                    PTZAction("autopatrol")
                Case "3"
                    PTZAction3("Patrol")
            End Select
        End If
    End Sub

    Private Sub PictureBox35_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.MouseLeave
        PictureBox35.Load(imgPath & "N_ButtonO_r9_c4.jpg")
    End Sub

    Private Sub PictureBox35_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox35.MouseMove
        PictureBox35.Load(imgPath & "N_Button_r9_c4.jpg")
    End Sub

    'Talk
    Private Sub PictureBox26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        ' The talk button's own image turns pressed on every click; PictureBox7 is the image that
        ' shows whether talking is on or off.
        PictureBox26.Load(imgPath & "N_Button_r1_c1.jpg")

        ' Outside single view, or with nowCh at zero, only the image changes and Timer4 is left
        ' exactly as it was.
        If nowSplit = 1 And nowCh > 0 Then
            '停止切換
            Timer4.Enabled = False

            Select Case dev_dm(Page - 1)
                Case "2"
                    ' For code "2", CGI_ParamGet on the entry at Page - 1 must report hardware
                    ' AudioOut as "1" and bAutoSwitch must be False; otherwise nothing happens and
                    ' no message appears. VB And does not short-circuit, so the query runs even
                    ' when bAutoSwitch is True.
                    If dd(Page - 1).CGI_ParamGet("Hardware", "AudioOut") = "1" And bAutoSwitch = False Then
                        ' Only a SpeakerEnabled value of exactly "yes" lets the toggle run; any
                        ' other reply shows the disabled-speaker message and leaves talkState
                        ' unchanged.
                        If dd(Page - 1).CGI_ParamGet("Audio", "SpeakerEnabled") = "yes" Then
                            ' talkState is a string flag: "off" turns talking on, and any other
                            ' value, not only "on", takes the branch that turns it off.
                            If talkState = "off" Then
                                talkState = "on"
                                PictureBox7.Load(imgPath & "N_Button_r2_c1.jpg")
                                dd(Page - 1).TalkOn()
                            Else
                                talkState = "off"
                                PictureBox7.Load(imgPath & "2N_Button_r1_c1.jpg")
                                dd(Page - 1).TalkOff()
                            End If
                        Else
                            MsgBox(GL("speraker_disabled", "Camera speraker is disabled."))
                        End If
                    End If
                ' Code "5" toggles talk with no parameter queries and no bAutoSwitch test.
                Case "5"
                    If talkState = "off" Then
                        talkState = "on"
                        PictureBox7.Load(imgPath & "N_Button_r2_c1.jpg")
                        dd(Page - 1).TalkOn()
                    Else
                        talkState = "off"
                        PictureBox7.Load(imgPath & "2N_Button_r1_c1.jpg")
                        dd(Page - 1).TalkOff()
                    End If
                ' Code "6", like any code not listed, changes nothing here apart from the timer
                ' handling below.
                Case "6"

            End Select
            If LabSwitch.Text = "" Then
                Timer4.Enabled = False
            Else
                Timer4.Enabled = True
            End If
        End If
    End Sub

    Private Sub PictureBox26_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.MouseLeave
        ' While talkState is "on" the pressed image stays after the pointer leaves, so the button
        ' also acts as an on indicator.
        If talkState = "on" Then
            PictureBox26.Load(imgPath & "N_Button_r1_c1.jpg")
        Else
            PictureBox26.Load(imgPath & "N_ButtonO_r1_c1.jpg")
        End If
    End Sub

    Private Sub PictureBox26_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseMove
        ' Hover always shows the pressed image, whatever the talk state.
        PictureBox26.Load(imgPath & "N_Button_r1_c1.jpg")
    End Sub

    'Listen
    Private Sub PictureBox24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        ' Listen works like talk, with listenState as the flag and PictureBox12 showing the state.
        PictureBox24.Load(imgPath & "N_Button_r1_c11.jpg")

        If nowSplit = 1 And nowCh > 0 Then
            '停止切換
            Timer4.Enabled = False

            Select Case dev_dm(Page - 1)
                Case "2"
                    ' Code "2" requires MicIn "1", bAutoSwitch False and MicEnabled "yes"; as with
                    ' talk, the hardware query runs even when bAutoSwitch is True.
                    If dd(Page - 1).CGI_ParamGet("Hardware", "MicIn") = "1" And bAutoSwitch = False Then
                        If dd(Page - 1).CGI_ParamGet("Audio", "MicEnabled") = "yes" Then
                            If listenState = "off" Then
                                listenState = "on"
                                PictureBox12.Load(imgPath & "N_ButtonO_r2_c12.jpg")
                                dd(Page - 1).PlayAudio()
                            Else
                                listenState = "off"
                                PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
                                dd(Page - 1).StopAudio()
                            End If
                        Else
                            MsgBox(GL("mic_disabled", "Camera microphone is disabled."))
                        End If
                    End If
                Case "4"
                    ' For codes "4", "5" and "6", bAutoSwitch only blocks turning on. When it is
                    ' True the else branch runs, so a click sets listenState "off" and calls
                    ' StopAudio even if listening was already off.
                    If listenState = "off" And bAutoSwitch = False Then
                        listenState = "on"
                        PictureBox12.Load(imgPath & "N_ButtonO_r2_c12.jpg")
                        dd(Page - 1).PlayAudio()
                    Else
                        listenState = "off"
                        PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
                        dd(Page - 1).StopAudio()
                    End If
                Case "5"
                    If listenState = "off" And bAutoSwitch = False Then
                        listenState = "on"
                        PictureBox12.Load(imgPath & "N_ButtonO_r2_c12.jpg")
                        dd(Page - 1).PlayAudio()
                    Else
                        listenState = "off"
                        PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
                        dd(Page - 1).StopAudio()
                    End If
                Case "6"
                    If listenState = "off" And bAutoSwitch = False Then
                        listenState = "on"
                        PictureBox12.Load(imgPath & "N_ButtonO_r2_c12.jpg")
                        dd(Page - 1).PlayAudio()
                    Else
                        listenState = "off"
                        PictureBox12.Load(imgPath & "2N_Button_r1_c14.jpg")
                        dd(Page - 1).StopAudio()
                    End If
            End Select
            ' Timer4 is restarted only if LabSwitch.Text holds text, and only on this path where
            ' the guard above passed.
            If LabSwitch.Text = "" Then
                Timer4.Enabled = False
            Else
                Timer4.Enabled = True
            End If
        End If
    End Sub

    Private Sub PictureBox24_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.MouseLeave
        ' The pressed image stays after the pointer leaves while listenState is "on", the same
        ' indicator rule as the talk button.
        If listenState = "on" Then
            PictureBox24.Load(imgPath & "N_Button_r1_c11.jpg")
        Else
            PictureBox24.Load(imgPath & "N_ButtonO_r1_c11.jpg")
        End If
    End Sub

    Private Sub PictureBox24_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseMove
        PictureBox24.Load(imgPath & "N_Button_r1_c11.jpg")
    End Sub

    '-------------------------------------------------------

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        ' Recall items 14 to 21 cover presets 1 to 8: code "2" goes to a named position
        ' "Position1" to "Position8", while code "3" passes the bare number "1" to "8". Both are
        ' 1-based.
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position1")
                Case "3"
                    GoPreset3("1")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position2")
                Case "3"
                    GoPreset3("2")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position3")
                Case "3"
                    GoPreset3("3")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        ' Fourth recall item: "Position4" for code "2", "4" for code "3".
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position4")
                Case "3"
                    GoPreset3("4")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position5")
                Case "3"
                    GoPreset3("5")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position6")
                Case "3"
                    GoPreset3("6")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position7")
                Case "3"
                    GoPreset3("7")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    GoPreset("Position8")
                Case "3"
                    GoPreset3("8")
            End Select
        End If
    End Sub

    '-------------------------------------------------------

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' Storing numbers presets differently: for code "2" SetPreset is 0-based, so this first
        ' item sends "0" while SetPreset3 gets "1". Items 6 to 13 map in order to "0" to "7" and
        ' "1" to "8".
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("0")
                Case "3"
                    SetPreset3("1")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("1")
                Case "3"
                    SetPreset3("2")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("2")
                Case "3"
                    SetPreset3("3")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' Fourth store item: code "2" gets "3" and code "3" gets "4"; the code "2" value is one
        ' less in every store item.
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("3")
                Case "3"
                    SetPreset3("4")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("4")
                Case "3"
                    SetPreset3("5")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("5")
                Case "3"
                    SetPreset3("6")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("6")
                Case "3"
                    SetPreset3("7")
            End Select
        End If
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        ' Last store item: "7" for code "2", "8" for code "3".
        If nowSplit = 1 And nowCh > 0 Then
            Select Case dev_dm(Page - 1)
                Case "2"
                    SetPreset("7")
                Case "3"
                    SetPreset3("8")
            End Select
        End If
    End Sub

    '-------------------------------------------------------

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        ' Connect and disconnect act on Cameraindex rather than Page - 1. They use the rectangle
        ' in CameraX, CameraY, CameraWidth and CameraHeight and the dev_format entry at the same
        ' index.
        dd(Cameraindex).PlayVideo(CameraX, CameraY, CameraWidth, CameraHeight, dev_format(Cameraindex))
        dd(Cameraindex).Visible = True
        ' Snapshot is enabled only after video has been started through this menu, and Disconnect
        ' turns it off again.
        SnapshotToolStripMenuItem.Enabled = True
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        ' Video is stopped before the entry is hidden, the reverse of Connect's order.
        dd(Cameraindex).StopVideo()
        dd(Cameraindex).Visible = False
        SnapshotToolStripMenuItem.Enabled = False
    End Sub

    Private Sub SnapshotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnapshotToolStripMenuItem.Click
        Dim sp As String
        Dim f As frmSnapshot
        ' Timer4 is held off through the snapshot, the modal dialog and both waits.
        Timer4.Enabled = False

        ' Each index has its own folder with a three-digit number; for example, Cameraindex 7
        ' gives Snapshot\CAM007 under DBNewPath.
        sp = DBNewPath & "\Snapshot\CAM" & Format(Cameraindex, "000")
        ' The folder is created only when missing, so Snapshot is given a folder that exists.
        If My.Computer.FileSystem.DirectoryExists(sp) = False Then
            My.Computer.FileSystem.CreateDirectory(sp)
        End If

        dd(Cameraindex).Snapshot(sp)
        ' MySleep(1) holds this handler until Timer2 has ticked past 1 before SnapshotPath is set
        ' and the dialog opens.
        MySleep(1)
        ' SnapshotPath is assigned before the dialog is created, and it is also the folder removed
        ' at the end.
        SnapshotPath = sp
        f = New frmSnapshot
        f.Owner = Me
        ' ShowDialog blocks until the dialog closes; Close and Dispose then release it, because a
        ' form shown modally is not disposed on closing.
        f.ShowDialog()
        f.Close()
        f.Dispose()

        ' A second wait of two Timer2 ticks runs before the timer restarts and the folder is
        ' deleted.
        MySleep(2)

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If

        'delete
        If (My.Computer.FileSystem.DirectoryExists(SnapshotPath)) Then
            Try
                ' The folder and every file in it are removed once the dialog is gone. Any error
                ' is swallowed, so a file that cannot be deleted leaves the folder in place with
                ' no message.
                My.Computer.FileSystem.DeleteDirectory(SnapshotPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception
            End Try
        End If
    End Sub

    '-------------------------------------------------------

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' WaitSec grows by one per Timer2 tick; MySleep resets it to 0 and waits until it passes its argument.
        WaitSec += 1
    End Sub

    '-------------------------------------------------------

    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
        ' Timer4 stays off while the confirmation box is open, and answering No restores it by the
        ' LabSwitch.Text rule.
        Timer4.Enabled = False
        If MsgBox(GL("menu_prompt4", "Do you want logout the system?"), MsgBoxStyle.YesNo, GL("menu_msg_title1", "Logout system")) = MsgBoxResult.Yes Then
            Try
                '停止所有cams
                Dim tc, i As Integer
                tc = nowSplit * nowSplit
                ' Indices 0 through nowCh - 1 of dd get TalkOff, StopAudio and StopVideo and are
                ' hidden; with nowCh = 0 the loop body never runs. d13 then gets the same sequence
                ' on its own.
                For i = 0 To nowCh - 1
                    dd(i).TalkOff()
                    dd(i).StopAudio()
                    dd(i).StopVideo()
                    dd(i).Visible = False

                Next
                d13.TalkOff()
                d13.StopAudio()
                d13.StopVideo()
                d13.Visible = False

                'webcam
                For i = 0 To totalCh - 1
                    ' pp entries 0 through totalCh - 1 are hidden.
                    pp(i).Visible = False
                Next

                For i = 0 To totalCh - 1
                    pp(i).Visible = False
                Next

                'SystemLog
                SaveSystemLog("Logout")
                'ln_udefine
                Dim adb As AccessDB
                ' A new AccessDB is opened on AHERA.mdb under DBNewPath for a single update and
                ' closed once APRun is cleared.
                adb = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
                ' The split count in use is stored in ln_udefine of the user's row: in Carduser by
                ' LoginUserno for any login other than admin, and in kc_user for admin.
                If LoginID <> "admin" Then
                    adb.Execute("update Carduser set ln_udefine=" & nowSplit & " where userno=" & LoginUserno)
                Else
                    adb.Execute("update kc_user set ln_udefine=" & nowSplit & " where user_id='admin'")
                End If
                ' Logout clears APRun before the form closes; the close path below does not touch
                ' it.
                APRun = False
                adb.CloseDB()

                Me.Close()
            Catch ex As Exception
                ' An exception in any shutdown step skips the steps after it but still closes the
                ' form.
                Me.Close()
            End Try
        Else
            If LabSwitch.Text = "" Then
                Timer4.Enabled = False
            Else
                Timer4.Enabled = True
            End If
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Timer4.Enabled = False
        ' Close runs the same stop, log and ln_udefine steps as logout, then ends the whole
        ' program instead of only closing the form.
        If MsgBox(GL("menu_prompt5", "Do you want close the system?"), MsgBoxStyle.YesNo, GL("menu_msg_title2", "Close system")) = MsgBoxResult.Yes Then
            Try
                '停止所有cams
                Dim tc, i As Integer
                tc = nowSplit * nowSplit
                ' Same stop order as logout: dd 0 to nowCh - 1, then d13, then pp up to totalCh -
                ' 1.
                For i = 0 To nowCh - 1
                    dd(i).TalkOff()
                    dd(i).StopAudio()
                    dd(i).StopVideo()
                    dd(i).Visible = False
                Next
                d13.TalkOff()
                d13.StopAudio()
                d13.StopVideo()
                d13.Visible = False
                'webcam
                For i = 0 To totalCh - 1
                    pp(i).Visible = False
                Next
                'SystemLog
                SaveSystemLog("Close")
                'ln_udefine
                Dim adb As AccessDB
                adb = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
                If LoginID <> "admin" Then
                    ' ln_udefine is written the same way as on logout, keyed by LoginUserno or by
                    ' user_id admin.
                    adb.Execute("update Carduser set ln_udefine=" & nowSplit & " where userno=" & LoginUserno)
                Else
                    adb.Execute("update kc_user set ln_udefine=" & nowSplit & " where user_id='admin'")
                End If

                ' When FindProc finds a process by that name, SendMSG(10, 10) is sent; a result of
                ' 0 leads to one wait of Sleep(1000) and a single repeat.
                If FindProc("nvr stream server pro") Then
                    If SendMSG(10, 10) = 0 Then
                        Sleep(1000)
                        SendMSG(10, 10)
                    End If
                End If

                ' End follows Close and stops the program at once, so no code after it runs; the
                ' Catch path ends the same way.
                Me.Close()
                End
            Catch ex As Exception
                Me.Close()
                End
            End Try
        Else
            If LabSwitch.Text = "" Then
                Timer4.Enabled = False
            Else
                Timer4.Enabled = True
            End If
        End If
    End Sub


End Class
