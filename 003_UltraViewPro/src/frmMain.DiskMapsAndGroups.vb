' Windows Forms code for the main form that shows free space on the recording drive, displays an
' electronic map with camera markers, opens the map holding a given camera, and fills the
' camera-group list. All three database routines open the AHERA.mdb file under DBNewPath, run a
' query built as text, and close the connection afterwards. A user whose LoginID is not "admin"
' only sees cameras linked to LoginUserno in usercamera. LinkEMAP looks up the map for one camera
' and hands its id, title and file to LoadMapbyid. LoadMapbyid leaves EMAPSQNO and EMAPPAth
' holding the map that is on screen.
Imports System.Data.OleDb
Imports WMPLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Getdiskinfo()
        'INS: ã¼¬d­ÈHDDŒêÅŸ
        Dim recordDrive As System.IO.DriveInfo
        Dim driveName As String
        ' An empty RecordPath blanks the label and returns before any drive lookup, so no
        ' placeholder text is shown.
        If RecordPath = "" Then
            labDisk.Text = ""
            Exit Sub
        Else
            ' Keeps everything up to and including the first colon, so "D:\Rec\Cam" gives "D:".
            ' A path with no colon uses its root, so "/home/me/rec" gives "/".
            driveName = Mid(RecordPath, 1, InStr(RecordPath, ":"))
            If driveName = "" Then driveName = IO.Path.GetPathRoot(RecordPath)
        End If

        ' Any failure from the drive lookup shows the "??:   GB" placeholder instead of raising.
        Try
            recordDrive = My.Computer.FileSystem.GetDriveInfo(driveName)
            ' TotalFreeSpace is in bytes and is divided three times by 1024 to give gigabytes.
            ' CInt rounds to the nearest whole number and sends halves to the even neighbour, so
            ' 53,687,091,200 bytes gives "D: 50GB" and 2.5 GB shows as 2.
            labDisk.Text = driveName & " " & CInt(recordDrive.TotalFreeSpace / 1024 / 1024 / 1024) & "GB"
        Catch ex As Exception
            labDisk.Text = "??:   GB"
        End Try
    End Sub

    ''' <summary>
    ''' Shows map mapId with its title and background file, places one marker per permitted
    ''' camera, then shows Panel3 on top.
    ''' </summary>
    Private Sub LoadMapbyid(ByVal mapId As Integer, ByVal mapName As String, ByVal mapPath As String)
        ' All 32 markers are hidden first so markers from the previously shown map do not stay on
        ' screen. Only cameras returned by the query below become visible again.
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

        ' Both fields are written before the query and the image load, so they point at the new
        ' map even when its file is missing.
        EMAPSQNO = mapId
        LabEmapname.Text = GL("map_name", "MAP Name") & " : " & mapName

        EMAPPAth = mapPath
        ' A missing map file clears the background instead of failing, so the markers still appear
        ' on a blank panel. The previous map's image is released with its file.
        If Panel16.BackgroundImage IsNot Nothing Then Panel16.BackgroundImage.Dispose()
        If My.Computer.FileSystem.FileExists(EMAPPAth) Then
            ' Image.FromFile keeps the file open until the image is disposed, which is why the old
            ' background is disposed before a new one is loaded.
            Panel16.BackgroundImage = Image.FromFile(EMAPPAth)
        Else
            Panel16.BackgroundImage = Nothing
        End If

        'get camxy
        Dim rs As DataTable
        Dim mySQL As String
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")

        ' The rows are filtered to this map and, for non-admin users, to that user's cameras.
        ' Sorting by ms_sqno fixes the order, so if two rows carry the same nvrcam, the later row
        ' sets that marker's final position and tooltip.
        mySQL = "select * from vEMAPSET where ms_mp_sqno=" & EMAPSQNO & " "
        If LoginID <> "admin" Then
            mySQL = mySQL & " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        mySQL = mySQL & " order by ms_sqno"
        rs = db.GetDataTable(mySQL)
        ' When there are no rows every marker stays hidden, while the title, the background and
        ' Panel3 are still shown.
        If rs.Rows.Count = 0 Then
        Else
            Dim camname As String
            Dim mcamid As String
            For i = 0 To rs.Rows.Count - 1
                mcamid = rs.Rows(i)("ms_camid")
                ' The tooltip text is the two-digit camera number, a colon and the camera name.
                ' For example, nvrcam 3 with cameraName "Lobby" gives "03:Lobby".
                camname = Format(rs.Rows(i)("nvrcam"), "00") & ":" & rs.Rows(i)("cameraName")
                ' nvrcam chooses which of the 32 marker controls to use. A value outside 1 to 32
                ' matches no case, so that row is skipped. In every case ms_direct sets the
                ' marker's Top and ms_posindex sets its Left.
                Select Case CInt(rs.Rows(i)("nvrcam"))
                    Case 1
                        Cam1.Top = rs.Rows(i)("ms_direct")
                        Cam1.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam1, camname)
                        Cam1.Visible = True
                    Case 2
                        Cam2.Top = rs.Rows(i)("ms_direct")
                        Cam2.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam2, camname)
                        Cam2.Visible = True
                    Case 3
                        Cam3.Top = rs.Rows(i)("ms_direct")
                        Cam3.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam3, camname)
                        Cam3.Visible = True
                    Case 4
                        Cam4.Top = rs.Rows(i)("ms_direct")
                        Cam4.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam4, camname)
                        Cam4.Visible = True
                    Case 5
                        Cam5.Top = rs.Rows(i)("ms_direct")
                        Cam5.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam5, camname)
                        Cam5.Visible = True
                    Case 6
                        Cam6.Top = rs.Rows(i)("ms_direct")
                        Cam6.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam6, camname)
                        Cam6.Visible = True
                    Case 7
                        Cam7.Top = rs.Rows(i)("ms_direct")
                        Cam7.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam7, camname)
                        Cam7.Visible = True
                    Case 8
                        Cam8.Top = rs.Rows(i)("ms_direct")
                        Cam8.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam8, camname)
                        Cam8.Visible = True
                    Case 9
                        Cam9.Top = rs.Rows(i)("ms_direct")
                        Cam9.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam9, camname)
                        Cam9.Visible = True
                    Case 10
                        Cam10.Top = rs.Rows(i)("ms_direct")
                        Cam10.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam10, camname)
                        Cam10.Visible = True
                    Case 11
                        Cam11.Top = rs.Rows(i)("ms_direct")
                        Cam11.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam11, camname)
                        Cam11.Visible = True
                    Case 12
                        Cam12.Top = rs.Rows(i)("ms_direct")
                        Cam12.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam12, camname)
                        Cam12.Visible = True
                    Case 13
                        Cam13.Top = rs.Rows(i)("ms_direct")
                        Cam13.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam13, camname)
                        Cam13.Visible = True
                    Case 14
                        Cam14.Top = rs.Rows(i)("ms_direct")
                        Cam14.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam14, camname)
                        Cam14.Visible = True
                    Case 15
                        Cam15.Top = rs.Rows(i)("ms_direct")
                        Cam15.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam15, camname)
                        Cam15.Visible = True
                    Case 16
                        Cam16.Top = rs.Rows(i)("ms_direct")
                        Cam16.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam16, camname)
                        Cam16.Visible = True
                    Case 17
                        Cam17.Top = rs.Rows(i)("ms_direct")
                        Cam17.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam17, camname)
                        Cam17.Visible = True
                    Case 18
                        Cam18.Top = rs.Rows(i)("ms_direct")
                        Cam18.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam18, camname)
                        Cam18.Visible = True
                    Case 19
                        Cam19.Top = rs.Rows(i)("ms_direct")
                        Cam19.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam19, camname)
                        Cam19.Visible = True
                    Case 20
                        Cam20.Top = rs.Rows(i)("ms_direct")
                        Cam20.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam20, camname)
                        Cam20.Visible = True
                    Case 21
                        Cam21.Top = rs.Rows(i)("ms_direct")
                        Cam21.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam21, camname)
                        Cam21.Visible = True
                    Case 22
                        Cam22.Top = rs.Rows(i)("ms_direct")
                        Cam22.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam22, camname)
                        Cam22.Visible = True
                    Case 23
                        Cam23.Top = rs.Rows(i)("ms_direct")
                        Cam23.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam23, camname)
                        Cam23.Visible = True
                    Case 24
                        Cam24.Top = rs.Rows(i)("ms_direct")
                        Cam24.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam24, camname)
                        Cam24.Visible = True
                    Case 25
                        Cam25.Top = rs.Rows(i)("ms_direct")
                        Cam25.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam25, camname)
                        Cam25.Visible = True
                    Case 26
                        Cam26.Top = rs.Rows(i)("ms_direct")
                        Cam26.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam26, camname)
                        Cam26.Visible = True
                    Case 27
                        Cam27.Top = rs.Rows(i)("ms_direct")
                        Cam27.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam27, camname)
                        Cam27.Visible = True
                    Case 28
                        Cam28.Top = rs.Rows(i)("ms_direct")
                        Cam28.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam28, camname)
                        Cam28.Visible = True
                    Case 29
                        Cam29.Top = rs.Rows(i)("ms_direct")
                        Cam29.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam29, camname)
                        Cam29.Visible = True
                    Case 30
                        Cam30.Top = rs.Rows(i)("ms_direct")
                        Cam30.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam30, camname)
                        Cam30.Visible = True
                    Case 31
                        Cam31.Top = rs.Rows(i)("ms_direct")
                        Cam31.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam31, camname)
                        Cam31.Visible = True
                    Case 32
                        Cam32.Top = rs.Rows(i)("ms_direct")
                        Cam32.Left = rs.Rows(i)("ms_posindex")
                        ToolTip1.SetToolTip(Cam32, camname)
                        Cam32.Visible = True
                End Select
            Next
        End If
        ' The connection is only closed on this line, so an exception thrown earlier in the method
        ' leaves it unclosed.
        db.CloseDB()

        ' Panel3's size and its offset from dtw and dth depend on the resolution setting. For
        ' example, "resolution1" with dtw = 0 and dth = 0 gives Left 14, Top 42 and a size of 800
        ' by 600. Any other value leaves Panel3 at its current bounds.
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
        Panel3.Visible = True
        ' Panel3 is brought to the front so the map covers whatever other panels share its area.
        Panel3.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens the map that holds the camera stored at index devIndex of dev_camid. devIndex must be
    ''' within the bounds of dev_camid.
    ''' </summary>
    Private Sub LinkEMAP(ByVal devIndex As Integer)
        ' A zero in dev_camid means no camera is assigned, and the zero is carried into cameraId.
        ' Only a positive id goes on to the database lookup.
        Dim cameraId As Integer = 0

        If dev_camid(devIndex) <> 0 Then
            cameraId = dev_camid(devIndex)
        Else
            cameraId = 0
        End If

        If cameraId > 0 Then
            Dim rs As DataTable
            Dim mySQL As String
            Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
            ' No ORDER BY is given, so when a camera is placed on several maps, the row the
            ' database returns first decides which map opens.
            mySQL = "select * from vemapset where cameraid=" & cameraId
            rs = db.GetDataTable(mySQL)

            ' If no map holds the camera, nothing changes on screen and the current map stays as
            ' it was.
            If rs.Rows.Count > 0 Then
                Dim mapId As Integer = rs.Rows(0).Item("mp_sqno")
                Dim mapName As String = rs.Rows(0).Item("mp_title")
                Dim mapPath As String = rs.Rows(0).Item("mp_file")
                LoadMapbyid(mapId, mapName, mapPath)
            End If

            ' The connection is created and closed only inside the positive-id branch, so a zero
            ' id never opens the database.
            db.CloseDB()
        End If
    End Sub

    Private Sub GetGroupData()  '80 ®Ç± ­Ó­¶
        Dim rs As DataTable
        Dim i As Integer
        Dim mySQL As String
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")

        ' The permission filter in the WHERE clause runs before grouping. Each CameraTotal
        ' therefore counts only the cameras this user may see, and a group with none of them does
        ' not appear at all.
        mySQL = "select Groupid,Groupname,Count(*) as CameraTotal from vGroupcamera "
        If LoginID <> "admin" Then
            mySQL = mySQL & " where cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        mySQL = mySQL & " group by Groupid,Groupname "

        mySQL = mySQL & " order by Groupid"
        rs = db.GetDataTable(mySQL)

        ' Clear removes the columns as well as the items, so the three columns have to be added
        ' again on every call. It also makes Items(i) below line up with row i.
        MenuGroupList.Clear()
        MenuGroupList.View = View.Details
        ' The Groupid column has width 0, which keeps each group's id as the item text without
        ' showing it to the user.
        MenuGroupList.Columns.Add("Groupid", 0, HorizontalAlignment.Center)
        MenuGroupList.Columns.Add(GL("menu_title_group", "Group Name"), 85, HorizontalAlignment.Left)
        MenuGroupList.Columns.Add(GL("menu_title_qty", "Qty"), 50, HorizontalAlignment.Right)
        For i = 0 To rs.Rows.Count - 1
            ' The id becomes the item text, and the name and camera count are added as its two
            ' subitems, matching the column order set up above.
            MenuGroupList.Items.Add(rs.Rows(i)("Groupid"))
            MenuGroupList.Items(i).SubItems.Add(rs.Rows(i)("GroupName"))
            MenuGroupList.Items(i).SubItems.Add(rs.Rows(i)("CameraTotal"))
        Next
        db.CloseDB()
        ' Autofit runs after the rows are loaded and the connection is closed, so it works on the
        ' finished list.
        MyAutoFitListView(MenuGroupList)
    End Sub

End Class
