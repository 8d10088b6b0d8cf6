' Loads the list of maps from the AHERA database into two list views, places up to 32 camera
' markers on the selected map, and responds to a camera event by playing an alarm sound and
' opening a linked map. GetMapData fills both lists and clears the map panel. JumpMap then reads
' the map name and image path back from MAPList2, so GetMapData must have run before any map id
' can be found. EventTrigger reads a channel's event settings from EVENT.mdb and calls JumpMap
' when that event is set to open a map. The methods share form-level state: EMAPSQNO, EMAPPAth,
' Panel16's background image and the Cam1 to Cam32 markers.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub GetMapData()
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim MyDT As DataTable
        Dim I As Integer
        Dim SQL As String
        ' The aliases let the loop below read each row by Mapid, MapName and Picture, and ordering
        ' by mp_sqno keeps both lists in map sequence order.
        SQL = "select mp_sqno as Mapid,mp_title as MapName,mp_file as Picture  from EMAP order by mp_sqno"
        MyDT = db.GetDataTable(SQL)
        LabEmapname.Text = GL("map_name", "Map Name") & ":"
        MAPList1.Clear()
        MAPList1.View = View.Details
        ' Mapid and Picture get zero width, so they stay hidden but remain subitems 0 and 2 of
        ' every item. JumpMap reads them back from there to find a map's id and image path.
        MAPList1.Columns.Add("Mapid", 0, HorizontalAlignment.Center)
        MAPList1.Columns.Add(GL("menu_title_emap", "Map Name"), 115, HorizontalAlignment.Left)
        MAPList1.Columns.Add("Picture", 0, HorizontalAlignment.Left)

        MAPList2.Clear()
        MAPList2.View = View.Details
        MAPList2.Columns.Add("Mapid", 0, HorizontalAlignment.Center)
        MAPList2.Columns.Add(GL("menu_title_emap", "Map Name"), 115, HorizontalAlignment.Left)
        MAPList2.Columns.Add("Picture", 0, HorizontalAlignment.Left)

        ' Each pass adds exactly one item per list before indexing Items(I), so the index is
        ' always the item just added. An empty table leaves both lists with headers and no rows.
        For I = 0 To MyDT.Rows.Count - 1
            MAPList1.Items.Add(MyDT.Rows(I).Item("Mapid"))
            MAPList1.Items(I).SubItems.Add(MyDT.Rows(I).Item("MapName"))
            MAPList1.Items(I).SubItems.Add(MyDT.Rows(I).Item("Picture"))

            MAPList2.Items.Add(MyDT.Rows(I).Item("Mapid"))
            MAPList2.Items(I).SubItems.Add(MyDT.Rows(I).Item("MapName"))
            MAPList2.Items(I).SubItems.Add(MyDT.Rows(I).Item("Picture"))

        Next

        db.CloseDB()
        MyAutoFitListView(MAPList1)
        MyAutoFitListView(MAPList2)
        ' After a reload no map is selected, so every marker is hidden and the panel's image is
        ' dropped below.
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
        ' Disposing before clearing the reference frees the bitmap and the file it was loaded from
        ' right away, rather than whenever garbage collection runs.
        If Panel16.BackgroundImage IsNot Nothing Then Panel16.BackgroundImage.Dispose()
        Panel16.BackgroundImage = Nothing
    End Sub

    Private Sub JumpMap(ByVal mapid As Integer)
        ' Every marker is hidden first, so markers from the previous map that have no row on this
        ' map do not stay on screen.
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


        ' EMAPSQNO is set before the lookup because the camera query below is built from it.
        EMAPSQNO = mapid
        Dim I As Integer
        For I = 0 To MAPList2.Items.Count - 1
            ' The subitem text is compared with the integer id, so the text is converted to a
            ' number. If no item matches, the label and EMAPPAth keep the values from the previous
            ' map, and that map's image is loaded again.
            If MAPList2.Items(I).SubItems(0).Text = mapid Then
                LabEmapname.Text = GL("map_name", "MAP Name") & " : " & MAPList2.Items(I).SubItems(1).Text
                EMAPPAth = MAPList2.Items(I).SubItems(2).Text
                Exit For
            End If
        Next

        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim MyDT As DataTable
        Dim SQL, strchn, chname As String
        Dim nvrcam As Integer
        SQL = "select * from vEMAPSET where ms_mp_sqno=" & EMAPSQNO & " "
        ' The "admin" login sees every camera placed on the map. Any other login sees only the
        ' cameraid values linked to its userno in usercamera.
        If LoginID <> "admin" Then
            SQL = SQL & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        ' Rows come in ms_sqno order. If two rows share the same nvrcam, they move the same
        ' marker, and the later row's position and tooltip win.
        SQL = SQL & " order by ms_sqno"
        MyDT = db.GetDataTable(SQL)
        ' An empty result leaves all markers hidden, but the map image and panel are still shown
        ' below.
        If MyDT.Rows.Count = 0 Then
        Else
            For I = 0 To MyDT.Rows.Count - 1
                strchn = MyDT.Rows(I).Item("ms_camid")
                ' The tooltip is the channel number padded to two digits, then the camera name.
                ' For example, nvrcam 3 with cameraName "Lobby" gives "03:Lobby".
                chname = Format(MyDT.Rows(I).Item("nvrcam"), "00") & ":" & MyDT.Rows(I).Item("cameraName")
                nvrcam = MyDT.Rows(I).Item("nvrcam")
                ' nvrcam chooses which of the 32 fixed marker controls to place. ms_direct becomes
                ' its Top and ms_posindex its Left, in pixels within the marker's parent. A value
                ' outside 1 to 32 matches no case and that row is skipped.
                Select Case nvrcam
                    Case 1
                        Cam1.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam1.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam1, chname)
                        Cam1.Visible = True
                    Case 2
                        Cam2.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam2.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam2, chname)
                        Cam2.Visible = True
                    Case 3
                        Cam3.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam3.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam3, chname)
                        Cam3.Visible = True
                    Case 4
                        Cam4.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam4.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam4, chname)
                        Cam4.Visible = True
                    Case 5
                        Cam5.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam5.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam5, chname)
                        Cam5.Visible = True
                    Case 6
                        Cam6.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam6.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam6, chname)
                        Cam6.Visible = True
                    Case 7
                        Cam7.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam7.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam7, chname)
                        Cam7.Visible = True
                    Case 8
                        Cam8.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam8.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam8, chname)
                        Cam8.Visible = True
                    Case 9
                        Cam9.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam9.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam9, chname)
                        Cam9.Visible = True
                    Case 10
                        Cam10.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam10.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam10, chname)
                        Cam10.Visible = True
                    Case 11
                        Cam11.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam11.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam11, chname)
                        Cam11.Visible = True
                    Case 12
                        Cam12.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam12.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam12, chname)
                        Cam12.Visible = True
                    Case 13
                        Cam13.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam13.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam13, chname)
                        Cam13.Visible = True
                    Case 14
                        Cam14.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam14.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam14, chname)
                        Cam14.Visible = True
                    Case 15
                        Cam15.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam15.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam15, chname)
                        Cam15.Visible = True
                    Case 16
                        Cam16.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam16.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam16, chname)
                        Cam16.Visible = True
                    Case 17
                        Cam17.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam17.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam17, chname)
                        Cam17.Visible = True
                    Case 18
                        Cam18.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam18.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam18, chname)
                        Cam18.Visible = True
                    Case 19
                        Cam19.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam19.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam19, chname)
                        Cam19.Visible = True
                    Case 20
                        Cam20.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam20.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam20, chname)
                        Cam20.Visible = True
                    Case 21
                        Cam21.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam21.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam21, chname)
                        Cam21.Visible = True
                    Case 22
                        Cam22.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam22.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam22, chname)
                        Cam22.Visible = True
                    Case 23
                        Cam23.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam23.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam23, chname)
                        Cam23.Visible = True
                    Case 24
                        Cam24.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam24.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam24, chname)
                        Cam24.Visible = True
                    Case 25
                        Cam25.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam25.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam25, chname)
                        Cam25.Visible = True
                    Case 26
                        Cam26.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam26.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam26, chname)
                        Cam26.Visible = True
                    Case 27
                        Cam27.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam27.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam27, chname)
                        Cam27.Visible = True
                    Case 28
                        Cam28.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam28.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam28, chname)
                        Cam28.Visible = True
                    Case 29
                        Cam29.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam29.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam29, chname)
                        Cam29.Visible = True
                    Case 30
                        Cam30.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam30.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam30, chname)
                        Cam30.Visible = True
                    Case 31
                        Cam31.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam31.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam31, chname)
                        Cam31.Visible = True
                    Case 32
                        Cam32.Top = MyDT.Rows(I).Item("ms_direct")
                        Cam32.Left = MyDT.Rows(I).Item("ms_posindex")
                        ToolTip1.SetToolTip(Cam32, chname)
                        Cam32.Visible = True
                End Select

            Next
        End If

        ' The database is closed before the image is loaded, so a file error below cannot leave
        ' the connection open.
        db.CloseDB()

        ' Without this check Image.FromFile would throw on a missing map file; instead the panel
        ' is left without a background. The previous map's image is released with its file.
        If Panel16.BackgroundImage IsNot Nothing Then Panel16.BackgroundImage.Dispose()
        If My.Computer.FileSystem.FileExists(EMAPPAth) Then
            Panel16.BackgroundImage = System.Drawing.Image.FromFile(EMAPPAth)
        Else
            Panel16.BackgroundImage = Nothing
        End If

        ' This sets where Panel3 sits and how large it is, offset from dtw and dth. For
        ' "resolution1", Panel3 goes to dtw+14, dth+42 at 800 by 600. Any other resolution value
        ' leaves Panel3's previous geometry unchanged.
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
        End Select
        ' The panel is shown and raised on every call, even when no map or camera row was found.
        Panel3.Visible = True
        Panel3.BringToFront()

    End Sub

    ''' <summary>
    ''' Handles an event on channel cid by looking up that channel's settings in the event database.
    ''' It may play the configured alarm sound and switch the display to the configured map.
    ''' </summary>
    Private Sub EventTrigger(ByVal cid As Integer)
        ' Any exception, such as a missing database, a DBNull value in a column or a bad map id,
        ' ends the method with no message and no further action.
        Try
            Dim db As New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")
            Dim MyDT As DataTable
            Dim SQL As String
            SQL = "select * from Cam_Event where el_ch_id=" & cid
            MyDT = db.GetDataTable(SQL)

            ' Only the first Cam_Event row for the channel is used, and any further rows are
            ' ignored.
            If MyDT.Rows.Count > 0 Then
                If MyDT.Rows(0).Item("EnableSound") = True Then
                    If My.Computer.FileSystem.FileExists(MyDT.Rows(0).Item("SoundPath")) Then
                        ' Playback is stopped before the URL changes, so a sound already playing
                        ' is cut off and restarted with this event's file. A missing sound file
                        ' skips the sound without affecting the map jump.
                        AlarmSound.Ctlcontrols.stop()
                        AlarmSound.URL = MyDT.Rows(0).Item("SoundPath")
                        AlarmSound.Ctlcontrols.play()
                    End If
                End If

                ' The map id comes from emap_sqno. JumpMap runs while the event database
                ' connection is still open and closes its own AHERA connection before returning.
                If MyDT.Rows(0).Item("emap") = True Then
                    JumpMap(MyDT.Rows(0).Item("emap_sqno"))
                End If


            End If
            db.CloseDB()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the last event row count to zero for a fresh event list.
    ''' </summary>
    Private Sub InitEventList()
        LastEventRowCount = 0
    End Sub


End Class
