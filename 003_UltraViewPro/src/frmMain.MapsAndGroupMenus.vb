' Runs the main form's e-map panel (Panel3) and a set of menu commands that change the live view,
' open modal dialogs or toggle a local web server process. Clicking a map row hides all 32 camera
' markers (Cam1–Cam32), loads that map's background image, then queries its camera placements and
' shows and positions one marker for each row. Clicking a marker takes the two-digit prefix from
' its tooltip, matches it against the channel table dev_ch/dev_camid, and opens frmMapView once
' ShowCameraID is set. The group and user-defined menus load camera info and then replay the
' layout handler chosen by nowSplit. The dialog menus pause Timer4 and afterwards re-enable it
' only when LabSwitch has text.
Imports System.Windows.Forms
Imports System.Data
Imports System.IO.FileStream
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when the map list is empty. Otherwise it reads the first selected row, whose
    ''' columns are map number, map name and image path, and lays out the markers for that map.
    ''' </summary>
    Private Sub MAPList2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MAPList2.MouseClick
        Dim sql, tipText, camId As String
        Dim nvrCam As Integer
        If MAPList2.Items.Count > 0 Then
            ' Every marker is hidden first, so markers from the previously shown map do not stay
            ' visible when the new map places fewer cameras; the loop below re-shows only the
            ' cameras that have rows.
            Cam1.Visible = False
            Cam2.Visible = False
            Cam3.Visible = False
            Cam4.Visible = False
            Cam5.Visible = False
            Cam6.Visible = False
            Cam7.Visible = False
            Cam8.Visible = False
            Cam9.Visible = False
            Cam10.Visible = False
            Cam11.Visible = False
            Cam12.Visible = False
            Cam13.Visible = False
            Cam14.Visible = False
            Cam15.Visible = False
            Cam16.Visible = False
            Cam17.Visible = False
            Cam18.Visible = False
            Cam19.Visible = False
            Cam20.Visible = False
            Cam21.Visible = False
            Cam22.Visible = False
            Cam23.Visible = False
            Cam24.Visible = False
            Cam25.Visible = False
            Cam26.Visible = False
            Cam27.Visible = False
            Cam28.Visible = False
            Cam29.Visible = False
            Cam30.Visible = False
            Cam31.Visible = False
            Cam32.Visible = False


            ' EMAPSQNO and EMAPPAth are form-level fields, so other handlers can read the current
            ' map after this click; EMAPSQNO is also spliced into the query below.
            EMAPSQNO = MAPList2.SelectedItems(0).SubItems(0).Text
            LabEmapname.Text = gl("map_name", "MAP Name") & " : " & MAPList2.SelectedItems(0).SubItems(1).Text
            EMAPPAth = MAPList2.SelectedItems(0).SubItems(2).Text
            ' A missing image file leaves the map with no background instead of failing in
            ' Image.FromFile.
            ' The previous map's image is released with its file.
            If Panel16.BackgroundImage IsNot Nothing Then Panel16.BackgroundImage.Dispose()
            If My.Computer.FileSystem.FileExists(EMAPPAth) Then


                Panel16.BackgroundImage = System.Drawing.Image.FromFile(EMAPPAth)
            Else
                Panel16.BackgroundImage = Nothing

            End If


            ' A new connection is opened on each click and closed on both exits: the early return
            ' for an empty result and the normal end after the loop.
            Dim adoDB As New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
            Dim dt As DataTable
            Dim i As Integer

            ' The query filters by map and orders by ms_sqno. Non-admin logins also get a subquery
            ' that limits the rows to cameras listed in usercamera. For LoginUserno 5 the tail
            ' reads "and cameraid in (select cameraid from usercamera where userno=5) order by
            ' ms_sqno".
            sql = "select * from vEMAPSET where ms_mp_sqno=" & EMAPSQNO & " "


            If LoginID <> "admin" Then
                sql = sql & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
            End If
            sql = sql & " order by ms_sqno"



            dt = adoDB.GetDataTable(sql)

            ' With no placement rows the background has already been changed and every marker
            ' stays hidden.
            If (dt.Rows.Count = 0) Then
                adoDB.CloseDB()
                Exit Sub
            End If

            For i = 0 To dt.Rows.Count - 1
                camId = dt.Rows(i).Item("ms_camid")
                ' The tooltip starts with nvrcam padded to two digits. nvrcam 7 and name "Lobby"
                ' give "07:Lobby". Cam1_Click reads the first two characters back as the channel,
                ' so the "00" format and the leading position must stay in step with that parser.
                tipText = Format(dt.Rows(i).Item("nvrcam"), "00") & ":" & dt.Rows(i).Item("cameraName")
                nvrCam = dt.Rows(i).Item("nvrcam")

                ' nvrcam chooses which marker to use. A value outside 1–32 matches no Case, so its
                ' row is silently skipped. ms_direct becomes the marker's Top and ms_posindex its
                ' Left, both in pixels inside the marker's container. If two rows share an nvrcam,
                ' the later row in ms_sqno order sets the final position and tooltip.
                Select Case nvrCam

                    Case 1
                        Cam1.Top = dt.Rows(i).Item("ms_direct")
                        Cam1.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam1, tipText)
                        Cam1.Visible = True
                    Case 2
                        Cam2.Top = dt.Rows(i).Item("ms_direct")
                        Cam2.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam2, tipText)
                        Cam2.Visible = True
                    Case 3
                        Cam3.Top = dt.Rows(i).Item("ms_direct")
                        Cam3.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam3, tipText)
                        Cam3.Visible = True
                    Case 4
                        Cam4.Top = dt.Rows(i).Item("ms_direct")
                        Cam4.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam4, tipText)
                        Cam4.Visible = True
                    Case 5
                        Cam5.Top = dt.Rows(i).Item("ms_direct")
                        Cam5.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam5, tipText)
                        Cam5.Visible = True
                    Case 6
                        Cam6.Top = dt.Rows(i).Item("ms_direct")
                        Cam6.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam6, tipText)
                        Cam6.Visible = True
                    Case 7
                        Cam7.Top = dt.Rows(i).Item("ms_direct")
                        Cam7.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam7, tipText)
                        Cam7.Visible = True
                    Case 8
                        Cam8.Top = dt.Rows(i).Item("ms_direct")
                        Cam8.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam8, tipText)
                        Cam8.Visible = True
                    Case 9
                        Cam9.Top = dt.Rows(i).Item("ms_direct")
                        Cam9.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam9, tipText)
                        Cam9.Visible = True
                    Case 10
                        Cam10.Top = dt.Rows(i).Item("ms_direct")
                        Cam10.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam10, tipText)
                        Cam10.Visible = True
                    Case 11
                        Cam11.Top = dt.Rows(i).Item("ms_direct")
                        Cam11.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam11, tipText)
                        Cam11.Visible = True
                    Case 12
                        Cam12.Top = dt.Rows(i).Item("ms_direct")
                        Cam12.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam12, tipText)
                        Cam12.Visible = True

                    Case 13
                        Cam13.Top = dt.Rows(i).Item("ms_direct")
                        Cam13.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam13, tipText)
                        Cam13.Visible = True
                    Case 14
                        Cam14.Top = dt.Rows(i).Item("ms_direct")
                        Cam14.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam14, tipText)
                        Cam14.Visible = True
                    Case 15
                        Cam15.Top = dt.Rows(i).Item("ms_direct")
                        Cam15.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam15, tipText)
                        Cam15.Visible = True
                    Case 16
                        Cam16.Top = dt.Rows(i).Item("ms_direct")
                        Cam16.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam16, tipText)
                        Cam16.Visible = True


                    Case 17
                        Cam17.Top = dt.Rows(i).Item("ms_direct")
                        Cam17.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam17, tipText)
                        Cam17.Visible = True
                    Case 18
                        Cam18.Top = dt.Rows(i).Item("ms_direct")
                        Cam18.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam18, tipText)
                        Cam18.Visible = True
                    Case 19
                        Cam19.Top = dt.Rows(i).Item("ms_direct")
                        Cam19.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam19, tipText)
                        Cam19.Visible = True
                    Case 20
                        Cam20.Top = dt.Rows(i).Item("ms_direct")
                        Cam20.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam20, tipText)
                        Cam20.Visible = True
                    Case 21
                        Cam21.Top = dt.Rows(i).Item("ms_direct")
                        Cam21.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam21, tipText)
                        Cam21.Visible = True
                    Case 22
                        Cam22.Top = dt.Rows(i).Item("ms_direct")
                        Cam22.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam22, tipText)
                        Cam22.Visible = True
                    Case 23
                        Cam23.Top = dt.Rows(i).Item("ms_direct")
                        Cam23.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam23, tipText)
                        Cam23.Visible = True
                    Case 24
                        Cam24.Top = dt.Rows(i).Item("ms_direct")
                        Cam24.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam24, tipText)
                        Cam24.Visible = True


                    Case 25
                        Cam25.Top = dt.Rows(i).Item("ms_direct")
                        Cam25.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam25, tipText)
                        Cam25.Visible = True
                    Case 26
                        Cam26.Top = dt.Rows(i).Item("ms_direct")
                        Cam26.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam26, tipText)
                        Cam26.Visible = True
                    Case 27
                        Cam27.Top = dt.Rows(i).Item("ms_direct")
                        Cam27.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam27, tipText)
                        Cam27.Visible = True
                    Case 28
                        Cam28.Top = dt.Rows(i).Item("ms_direct")
                        Cam28.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam28, tipText)
                        Cam28.Visible = True
                    Case 29
                        Cam29.Top = dt.Rows(i).Item("ms_direct")
                        Cam29.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam29, tipText)
                        Cam29.Visible = True
                    Case 30
                        Cam30.Top = dt.Rows(i).Item("ms_direct")
                        Cam30.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam30, tipText)
                        Cam30.Visible = True
                    Case 31
                        Cam31.Top = dt.Rows(i).Item("ms_direct")
                        Cam31.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam31, tipText)
                        Cam31.Visible = True
                    Case 32
                        Cam32.Top = dt.Rows(i).Item("ms_direct")
                        Cam32.Left = dt.Rows(i).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam32, tipText)
                        Cam32.Visible = True

                End Select

            Next
            adoDB.CloseDB()

        End If
    End Sub

    ''' <summary>
    ''' One handler serves all 32 markers. The channel comes from the clicked control's tooltip, so
    ''' a marker only works after MAPList2_MouseClick has set its tooltip. The first of the nowCh
    ''' entries in dev_ch that equals that channel supplies the camera id from dev_camid at the same
    ''' index.
    ''' </summary>
    Private Sub Cam1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam32.Click, Cam31.Click, Cam30.Click, Cam29.Click, Cam28.Click, Cam27.Click, Cam26.Click, Cam25.Click, Cam24.Click, Cam23.Click, Cam22.Click, Cam21.Click, Cam20.Click, Cam19.Click, Cam18.Click, Cam17.Click, Cam16.Click, Cam15.Click, Cam14.Click, Cam13.Click, Cam12.Click, Cam11.Click, Cam10.Click, Cam9.Click, Cam8.Click, Cam7.Click, Cam6.Click, Cam5.Click, Cam4.Click, Cam3.Click, Cam2.Click, Cam1.Click
        Dim tipText As String
        Dim channel, i As Integer
        Dim fmc As frmMapView
        tipText = ToolTip1.GetToolTip(CType(sender, System.Windows.Forms.Control))
        ' It is reset to 0 before the search, so when no channel matches, the check below opens no
        ' dialog.
        ShowCameraID = 0
        For i = 0 To nowCh - 1

            ' Mid is 1-based, so this takes the first two characters of the tooltip. Assigning to
            ' an Integer turns "07" into 7 for the comparison with dev_ch.
            channel = Mid(tipText, 1, 2)

            If channel = dev_ch(i) Then
                ShowCameraID = dev_camid(i)
                Exit For
            End If
        Next

        If ShowCameraID > 0 Then
            fmc = New frmMapView
            fmc.Owner = Me
            ' ShowDialog blocks until the user closes the view. ShowCameraID has already been set
            ' on this form when the dialog appears.
            fmc.ShowDialog()
            fmc.Close()

        End If

    End Sub


    ''' <summary>
    ''' Hides the map panel. Timer4 runs again only when LabSwitch has text; the dialog menus below
    ''' apply the same rule once their dialogs close.
    ''' </summary>
    Private Sub cmdCloseMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseMap.Click
        Panel3.Visible = False
        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Calls GetMapData first, then sizes and places Panel3 from the resolution setting, offset by
    ''' dtw and dth. For example "resolution1" with dtw=100 and dth=50 gives Left 114, Top 92 and
    ''' 800×600. An unrecognised setting keeps the panel's current geometry.
    ''' </summary>
    Private Sub EMAPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMAPToolStripMenuItem.Click
        GetMapData()
        Select Case resolution


            Case "resolution0"

                Panel3.Left = dtw + 9
                Panel3.Top = dth + 31
                Panel3.Width = 625
                Panel3.Height = 468

            Case "resolution1"
                Panel3.Left = dtw + 14
                Panel3.Top = dth + 42
                Panel3.Width = 800
                Panel3.Height = 600
            Case "resolution2"
                Panel3.Left = dtw + 136
                Panel3.Top = dth + 48
                Panel3.Width = 939
                Panel3.Height = 704

            Case Else

        End Select


        ' All markers start hidden because no map is chosen yet; they appear only after a row in
        ' MAPList2 is clicked. BringToFront keeps the panel above sibling controls that overlap
        ' it.
        Cam1.Visible = False
        Cam2.Visible = False
        Cam3.Visible = False
        Cam4.Visible = False
        Cam5.Visible = False
        Cam6.Visible = False
        Cam7.Visible = False
        Cam8.Visible = False
        Cam9.Visible = False
        Cam10.Visible = False
        Cam11.Visible = False
        Cam12.Visible = False
        Cam13.Visible = False
        Cam14.Visible = False
        Cam15.Visible = False
        Cam16.Visible = False
        Cam17.Visible = False
        Cam18.Visible = False
        Cam19.Visible = False
        Cam20.Visible = False
        Cam21.Visible = False
        Cam22.Visible = False
        Cam23.Visible = False
        Cam24.Visible = False
        Cam25.Visible = False
        Cam26.Visible = False
        Cam27.Visible = False
        Cam28.Visible = False
        Cam29.Visible = False
        Cam30.Visible = False
        Cam31.Visible = False
        Cam32.Visible = False
        Panel3.Visible = True
        Panel3.BringToFront()
    End Sub

    ''' <summary>
    ''' Reloads camera info, then re-runs the layout handler for the current split count so the view
    ''' is rebuilt with the new data. Counts 1–8 go to their own handlers, 12 and 16 go to
    ''' PictureBox9 and PictureBox10, and any other value falls back to the single-view handler used
    ''' for 1. Button4_Click then runs and the map panel is hidden.
    ''' </summary>
    Private Sub UserDefineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserDefineToolStripMenuItem.Click

        LoadCameraInfo()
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

        Button4_Click(sender, e)
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Uses the first row of MenuGroupList, not the selected row; column 0 holds the group id,
    ''' converted to Integer. An empty list does nothing at all. The split replay matches the
    ''' user-defined menu, followed by Button2_Click.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim groupid As Integer

        If MenuGroupList.Items.Count > 0 Then
            groupid = MenuGroupList.Items(0).SubItems(0).Text
            LoadGroupCameraInfo(groupid)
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

            Button2_Click(sender, e)
            Panel3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A row with empty text ends the handler before any view change. Otherwise the current split
    ''' is saved in oldSplit before the switch to single view, so a later restore can return to it.
    ''' </summary>
    Private Sub DefineList1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DefineList1.MouseClick
        Dim groupid As Integer

        If DefineList1.SelectedItems(0).Text = "" Then
            Exit Sub
        End If

        groupid = DefineList1.SelectedItems(0).SubItems(2).Text
        oldSplit = nowSplit
        nowSplit = 1
        SwitchFunction()

        ' Each page shows one channel in single view, so the row's position picks the page: the
        ' third row gives Page 3. The page count equals nowCh.
        Page = DefineList1.SelectedItems(0).Index + 1
        DisplayVideo2(Panel1, 1)
        totalPage = nowCh

        ' The paging arrows PictureBox14 and PictureBox23 appear only when there is more than one
        ' page. With 8 channels and Page 3 the label reads "3/8"; a single page clears the label.
        If totalPage > 1 Then
            PictureBox14.Visible = True
            PictureBox23.Visible = True

            labPage.Text = Page & "/" & totalPage
        Else
            PictureBox14.Visible = False
            PictureBox23.Visible = False

            labPage.Text = ""
        End If
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the clicked group's cameras before switching to single view, so the display call uses
    ''' that group's channels.
    ''' </summary>
    Private Sub MenuGroupList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuGroupList.MouseClick
        Dim groupid As Integer

        If MenuGroupList.SelectedItems(0).Text = "" Then
            Exit Sub
        End If

        groupid = MenuGroupList.SelectedItems(0).SubItems(0).Text
        LoadGroupCameraInfo(groupid)
        oldSplit = nowSplit
        nowSplit = 1
        SwitchFunction()
        ' When the group has no channels, the view is still switched to single view, but no video
        ' is drawn and the paging controls and label keep their previous state.
        If nowCh > 0 Then

            ' Always starts at the group's first channel. A group with 4 channels shows "1/4" and
            ' enables both arrows.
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
        End If
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' The three scale items pass 1, 2 and 3 to SetImgScale on the element at Cameraindex, so they
    ''' act on whichever index Cameraindex holds when the menu is used.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        dd(Cameraindex).SetImgScale(1)
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        dd(Cameraindex).SetImgScale(2)
    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        dd(Cameraindex).SetImgScale(3)
    End Sub


    ''' <summary>
    ''' Works as a toggle. If no process found by FindProc is running, it writes the start
    ''' parameters and launches the server. If one is running, it kills every matching process. The
    ''' caption and Tag are swapped to show the new state.
    ''' </summary>
    Private Sub StartScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartScheduleToolStripMenuItem.Click
        If FindProc("aspwebserver") = False Then

            ' The parameter file is overwritten, not appended to, in ASCII. With startup path
            ' C:\App and Httpport "8080" the content is "C:\App\web&8080&default.asp&". CInt makes
            ' a non-numeric port throw before the file is written.
            Dim FilePath As String = Application.StartupPath + "\webpara.src"
            Dim Content As String = Application.StartupPath + "\web&" + CStr(CInt(Httpport)) + "&default.asp" + "&"

            My.Computer.FileSystem.WriteAllText(FilePath, Content, False, System.Text.Encoding.ASCII)

            Try
                ' A failed launch is reported in a message box, and the handler continues to the
                ' caption change.
                Process.Start(Application.StartupPath + "\AspWebServer.exe")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            StartScheduleToolStripMenuItem.Text = gl("menu_stop_web", "Stop Web Service")
            StartScheduleToolStripMenuItem.Tag = "Start"


        Else
            ' Like with a pattern that has no wildcards acts as a plain equality test on the name
            ' returned by ProcName, so only processes with exactly that name are killed.
            Dim p As Process
            For Each p In Process.GetProcesses
                If ProcName(p) Like "aspwebserver" Then
                    p.Kill()
                End If
            Next

            StartScheduleToolStripMenuItem.Text = gl("menu_start_web", "Start Web Service")
            StartScheduleToolStripMenuItem.Tag = "Stop"
        End If
    End Sub

    ''' <summary>
    ''' Timer4 is stopped while the modal status dialog is open, so it cannot fire behind the
    ''' dialog. Afterwards it is restored by the LabSwitch rule rather than to its earlier state.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim fcs As New frmCameraStaus
        Timer4.Enabled = False
        fcs.Owner = Me

        fcs.ShowDialog()
        fcs.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the current Cameraindex to LinkEMAP, so it acts on whichever camera index is current
    ''' when the menu is clicked.
    ''' </summary>
    Private Sub EMapToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMapToolStripMenuItem1.Click
        LinkEMAP(Cameraindex)
    End Sub

    ''' <summary>
    ''' Follows the same pause-and-restore pattern for Timer4 around the modal system dialog.
    ''' </summary>
    Private Sub SystemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemToolStripMenuItem.Click
        Dim fsys As New frmSystem
        Timer4.Enabled = False
        fsys.Owner = Me

        fsys.ShowDialog()
        fsys.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub



    ''' <summary>
    ''' Follows the same pause-and-restore pattern for Timer4 around the modal event-trigger dialog.
    ''' The form is created after the timer is stopped, so no tick runs while it is being built.
    ''' </summary>
    Private Sub AlarmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmToolStripMenuItem.Click
        Dim fTrigger As frmEventTrigger
        Timer4.Enabled = False
        fTrigger = New frmEventTrigger

        fTrigger.Owner = Me

        fTrigger.ShowDialog()
        fTrigger.Close()

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub
End Class
