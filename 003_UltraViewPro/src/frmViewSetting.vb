''' <summary>
''' Edits the camera groups and electronic maps that the main window lists. LoadCameras fills
''' CameraIds, GroupCameraList and MapCameraGrid in one pass, so the same index means the same
''' camera in all three. LoadGroups and LoadMaps fill their id lists and select an item by id, and
''' selecting an item re-reads its cameras from the database and ticks them by index. Each Save or
''' Remove writes to the database and then reloads the list, reselecting the saved id or nothing.
''' LoadCameras must run before groups and maps load, because their selection handlers look cameras
''' up in CameraIds.
''' </summary>
Public Class frmViewSetting
    ''' <summary>
    ''' Ids behind the lists: GroupIds(i) is the Groupid of GroupList item i, MapIds(i) the mp_sqno
    ''' of MapList item i, CameraIds(i) the cameraid of GroupCameraList item i and of MapCameraGrid
    ''' row i (both list the cameras in the same order).
    ''' </summary>
    Dim GroupIds As New List(Of Integer)
    Dim MapIds As New List(Of Integer)
    Dim CameraIds As New List(Of Integer)

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()
        Me.Text = GL("menu_view_setting", "View Setting")
        Label1.Text = GL("menu_view", "View") & " > " & GL("menu_view_setting", "View Setting")

        TabPage1.Text = GL("vs_group", "Group")
        GroupBox1.Text = GL("vs_group_list", "Group List")
        GroupBox2.Text = GL("vs_group_info", "Group Information")
        Label2.Text = GL("menu_title_group", "Group Name") & ":"
        Label3.Text = GL("vs_cameras", "Cameras") & ":"

        TabPage2.Text = GL("menu_sub_emap", "EMAP")
        GroupBox3.Text = GL("emap_list", "EMAP List")
        GroupBox4.Text = GL("vs_emap_info", "EMAP Information")
        Label4.Text = GL("menu_title_emap", "Map Name") & ":"
        Label5.Text = GL("vs_picture", "Picture") & ":"
        cmdBrowse.Text = GL("vs_browse", "Browse")
        Label6.Text = GL("vs_emap_cameras", "Cameras on the map (X, Y: pixels from the top left):")
        colCamera.HeaderText = GL("vs_camera", "Camera")

        ' The map buttons copy the group buttons' captions, so both tabs share one set of
        ' translation keys.
        cmdNewGroup.Text = GL("vs_new", "New") : cmdNewMap.Text = cmdNewGroup.Text
        cmdSaveGroup.Text = GL("vs_save", "Save") : cmdSaveMap.Text = cmdSaveGroup.Text
        cmdDeleteGroup.Text = GL("vs_remove", "Remove") : cmdDeleteMap.Text = cmdDeleteGroup.Text
        cmdClose.Text = GL("vs_close", "Close")
    End Sub

    ''' <summary>
    ''' Every camera, as "NN:name" in channel order, into both camera lists.
    ''' </summary>
    Private Sub LoadCameras()
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim dt As DataTable
        Dim i As Integer
        Dim title As String

        ' Only cameras with a deviceid above 0 are listed. The nvrcam order fixes the index of
        ' each camera in CameraIds and in both camera controls.
        dt = db.GetDataTable("select cameraid,cameraname,nvrcam from camerainfo where deviceid>0 order by nvrcam")
        db.CloseDB()

        CameraIds.Clear()
        GroupCameraList.Items.Clear()
        MapCameraGrid.Rows.Clear()
        For i = 0 To dt.Rows.Count - 1
            CameraIds.Add(dt.Rows(i).Item("cameraid"))
            ' The "00" format pads the channel number to two digits, so channel 3 named Door shows
            ' as "03:Door".
            title = Format(dt.Rows(i).Item("nvrcam"), "00") & ":" & dt.Rows(i).Item("cameraname")
            GroupCameraList.Items.Add(title)
            ' The grid columns are ticked, title, X and Y. Every row starts unticked at position
            ' 0, 0.
            MapCameraGrid.Rows.Add(False, title, 0, 0)
        Next
    End Sub

#Region "Group"
    ''' <summary>
    ''' Groups as frmMain lists them: a group exists while it has cameras (groupcamera rows that
    ''' carry its id and name). Selects the group selid (none for 0).
    ''' </summary>
    Private Sub LoadGroups(ByVal selid As Integer)
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim dt As DataTable
        Dim i As Integer

        ' groupcamera holds one row per member camera, so grouping collapses those rows into one
        ' entry per group. A group with no rows does not appear at all.
        dt = db.GetDataTable("select Groupid,Groupname from vGroupCamera group by Groupid,Groupname order by Groupid")
        db.CloseDB()

        GroupIds.Clear()
        GroupList.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            GroupIds.Add(dt.Rows(i).Item("Groupid"))
            GroupList.Items.Add(dt.Rows(i).Item("Groupname"))
        Next

        ' IndexOf gives -1 for an id not in the list, including 0, and that clears the selection.
        ' Setting a real index raises SelectedIndexChanged, which fills the editor.
        GroupList.SelectedIndex = GroupIds.IndexOf(selid)
        ' The selection handler exits early on -1, so the editor has to be emptied here.
        If GroupList.SelectedIndex < 0 Then ClearGroup()
    End Sub

    Private Sub ClearGroup()
        Dim i As Integer
        txtGroupName.Text = ""
        ' Unticks every camera, so a group's cameras can be ticked afresh on top of a clean list.
        For i = 0 To GroupCameraList.Items.Count - 1
            GroupCameraList.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub GroupList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupList.SelectedIndexChanged
        Dim db As AccessDB
        Dim dt As DataTable
        Dim i As Integer

        If GroupList.SelectedIndex < 0 Then Exit Sub
        ClearGroup()
        ' The name comes from the list item, which LoadGroups filled from Groupname.
        txtGroupName.Text = GroupList.SelectedItem

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        dt = db.GetDataTable("select cameraid from vGroupCamera where Groupid=@p0", GroupIds(GroupList.SelectedIndex))
        db.CloseDB()
        For i = 0 To dt.Rows.Count - 1
            ' Member cameras that are not in CameraIds, such as those with deviceid 0, are skipped
            ' rather than ticked.
            If CameraIds.IndexOf(dt.Rows(i).Item("cameraid")) >= 0 Then
                GroupCameraList.SetItemChecked(CameraIds.IndexOf(dt.Rows(i).Item("cameraid")), True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' With no group selected, Save adds a group.
    ''' </summary>
    Private Sub cmdNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewGroup.Click
        ' ClearSelected sets the index to -1, where the selection handler does nothing, so the
        ' editor is cleared explicitly.
        GroupList.ClearSelected()
        ClearGroup()
        txtGroupName.Focus()
    End Sub

    ''' <summary>
    ''' Stores the group as one groupcamera row per checked camera; a new group takes the next id.
    ''' </summary>
    Private Sub cmdSaveGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveGroup.Click
        Dim db As AccessDB
        Dim dt As DataTable
        Dim gid As Integer
        Dim i As Integer

        If Trim(txtGroupName.Text) = "" Then
            MsgBox(GL("vs_msg1", "Group name can't be empty string."))
            txtGroupName.Focus()
            Exit Sub
        End If
        ' A group without cameras is not listed anywhere (frmMain counts its cameras).
        If GroupCameraList.CheckedIndices.Count = 0 Then
            MsgBox(GL("vs_msg2", "Please choose the cameras of the group."))
            Exit Sub
        End If

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        If GroupList.SelectedIndex >= 0 Then
            gid = GroupIds(GroupList.SelectedIndex)
        Else
            ' A new group takes the highest existing id plus one, for example 4 gives 5, or 1 when
            ' the table is empty. Because a group exists only as rows, a removed highest id can be
            ' handed out again.
            dt = db.GetDataTable("select max(groupid) from groupcamera")
            If IsDBNull(dt.Rows(0).Item(0)) Then gid = 1 Else gid = dt.Rows(0).Item(0) + 1
        End If

        ' Membership is replaced by deleting every row of the id and then inserting one row per
        ' ticked camera. Every new row carries the edited name, which is also how a rename takes
        ' effect. For a new id the delete removes nothing.
        db.Execute("delete from groupcamera where groupid=@p0", gid)
        For i = 0 To GroupCameraList.Items.Count - 1
            If GroupCameraList.GetItemChecked(i) Then
                ' Index i of the checked list is the same camera as CameraIds(i).
                db.Execute("insert into groupcamera (groupid,Groupname,cameraid) values (@p0,@p1,@p2)", gid, Trim(txtGroupName.Text), CameraIds(i))
            End If
        Next
        db.CloseDB()

        ' Reloading with gid keeps the saved group selected and re-reads its cameras.
        LoadGroups(gid)
    End Sub

    Private Sub cmdDeleteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteGroup.Click
        Dim db As AccessDB

        If GroupList.SelectedIndex < 0 Then Exit Sub
        If MsgBox(GL("vs_msg3", "Do you want to remove the group?"), MsgBoxStyle.YesNo, GL("vs_remove", "Remove")) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        ' Deleting all of the group's rows removes the group, since it has no other record.
        db.Execute("delete from groupcamera where groupid=@p0", GroupIds(GroupList.SelectedIndex))
        db.CloseDB()

        LoadGroups(0)
    End Sub
#End Region

#Region "EMAP"
    ''' <summary>
    ''' Maps in mp_sqno order, as frmMain lists them. Selects the map selid (none for 0).
    ''' </summary>
    Private Sub LoadMaps(ByVal selid As Integer)
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim dt As DataTable
        Dim i As Integer

        dt = db.GetDataTable("select mp_sqno,mp_title from EMAP order by mp_sqno")
        db.CloseDB()

        MapIds.Clear()
        MapList.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            MapIds.Add(dt.Rows(i).Item("mp_sqno"))
            MapList.Items.Add(dt.Rows(i).Item("mp_title"))
        Next

        MapList.SelectedIndex = MapIds.IndexOf(selid)
        If MapList.SelectedIndex < 0 Then ClearMap()
    End Sub

    Private Sub ClearMap()
        Dim i As Integer
        txtMapTitle.Text = ""
        txtMapFile.Text = ""
        For i = 0 To MapCameraGrid.Rows.Count - 1
            ' Resets the tick and the coordinates but keeps each row's camera title in column 1.
            MapCameraGrid.Rows(i).SetValues(False, MapCameraGrid.Rows(i).Cells(1).Value, 0, 0)
        Next
    End Sub

    ''' <summary>
    ''' Shows the map and its markers: ms_posindex is the marker's X (Left), ms_direct its Y (Top)
    ''' on frmMain's map panel.
    ''' </summary>
    Private Sub MapList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapList.SelectedIndexChanged
        Dim db As AccessDB
        Dim dt As DataTable
        Dim i, j As Integer

        If MapList.SelectedIndex < 0 Then Exit Sub
        ClearMap()

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        dt = db.GetDataTable("select mp_title,mp_file from EMAP where mp_sqno=@p0", MapIds(MapList.SelectedIndex))
        If dt.Rows.Count > 0 Then
            txtMapTitle.Text = dt.Rows(0).Item("mp_title")
            txtMapFile.Text = dt.Rows(0).Item("mp_file")
        End If
        ' Markers are read in ms_sqno order. If a camera appears more than once, the later row
        ' overwrites its grid row.
        dt = db.GetDataTable("select ms_camid,ms_direct,ms_posindex from EMAPSET where ms_mp_sqno=@p0 order by ms_sqno", MapIds(MapList.SelectedIndex))
        db.CloseDB()
        For i = 0 To dt.Rows.Count - 1
            j = CameraIds.IndexOf(dt.Rows(i).Item("ms_camid"))
            If j >= 0 Then
                ' ms_posindex goes into the X column (2) and ms_direct into the Y column (3).
                ' cmdSaveMap writes them back the same way.
                MapCameraGrid.Rows(j).SetValues(True, MapCameraGrid.Rows(j).Cells(1).Value, dt.Rows(i).Item("ms_posindex"), dt.Rows(i).Item("ms_direct"))
            End If
        Next
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' Starts the dialog on the current picture path.
        OpenFileDialog1.FileName = txtMapFile.Text
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtMapFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' With no map selected, Save adds a map.
    ''' </summary>
    Private Sub cmdNewMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewMap.Click
        MapList.ClearSelected()
        ClearMap()
        txtMapTitle.Focus()
    End Sub

    ''' <summary>
    ''' Saves the map's title and picture path and replaces its markers by the checked cameras.
    ''' </summary>
    Private Sub cmdSaveMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveMap.Click
        Dim db As AccessDB
        Dim mapId As Integer
        Dim i As Integer

        If Trim(txtMapTitle.Text) = "" Then
            MsgBox(GL("vs_msg4", "Map name can't be empty string."))
            txtMapTitle.Focus()
            Exit Sub
        End If
        ' Commits a cell that is still being edited, so a tick or a number typed without leaving
        ' the cell is read below.
        MapCameraGrid.EndEdit()

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        If MapList.SelectedIndex >= 0 Then
            mapId = MapIds(MapList.SelectedIndex)
            db.Execute("update EMAP set mp_title=@p0,mp_file=@p1 where mp_sqno=@p2", Trim(txtMapTitle.Text), Trim(txtMapFile.Text), mapId)
        Else
            db.Execute("insert into EMAP (mp_title,mp_file) values (@p0,@p1)", Trim(txtMapTitle.Text), Trim(txtMapFile.Text))
            ' Takes the highest mp_sqno as the id of the row just inserted, so its markers and the
            ' reselection use that id.
            mapId = db.GetDataTable("select max(mp_sqno) from EMAP").Rows(0).Item(0)
        End If

        ' Markers are replaced: all rows of the map are deleted, then one row is inserted per
        ' ticked camera.
        db.Execute("delete from EMAPSET where ms_mp_sqno=@p0", mapId)
        For i = 0 To MapCameraGrid.Rows.Count - 1
            If CBool(MapCameraGrid.Rows(i).Cells(0).Value) Then
                ' Y (column 3) is stored as ms_direct and X (column 2) as ms_posindex. Val reads
                ' the leading number of the cell text, so "120px" becomes 120, and an empty or
                ' non-numeric cell becomes 0.
                db.Execute("insert into EMAPSET (ms_mp_sqno,ms_camid,ms_direct,ms_posindex) values (@p0,@p1,@p2,@p3)", mapId, CameraIds(i), CInt(Val(CStr(MapCameraGrid.Rows(i).Cells(3).Value))), CInt(Val(CStr(MapCameraGrid.Rows(i).Cells(2).Value))))
            End If
        Next
        db.CloseDB()

        LoadMaps(mapId)
    End Sub

    ''' <summary>
    ''' Removes the map with its markers; camera events that jumped to it no longer do.
    ''' </summary>
    Private Sub cmdDeleteMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteMap.Click
        Dim db As AccessDB
        Dim mapId As Integer

        If MapList.SelectedIndex < 0 Then Exit Sub
        If MsgBox(GL("vs_msg5", "Do you want to remove the map?"), MsgBoxStyle.YesNo, GL("vs_remove", "Remove")) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        mapId = MapIds(MapList.SelectedIndex)
        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        ' The map's markers are deleted before the map row itself.
        db.Execute("delete from EMAPSET where ms_mp_sqno=@p0", mapId)
        db.Execute("delete from EMAP where mp_sqno=@p0", mapId)
        db.CloseDB()
        ' Camera events live in a second database, EVENT.mdb. Events that pointed at this map get
        ' both emap and emap_sqno set to 0.
        db = New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")
        db.Execute("update Cam_Event set emap=0,emap_sqno=0 where emap_sqno=@p0", mapId)
        db.CloseDB()

        LoadMaps(0)
    End Sub
#End Region

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form Load. frmMain reloads its group and map lists after the dialog closes.
    ''' </summary>
    Private Sub frmViewSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
        ' Fills CameraIds and the camera controls first, because LoadGroups and LoadMaps clear and
        ' tick those controls by index.
        LoadCameras()
        LoadGroups(0)
        LoadMaps(0)
    End Sub
End Class
