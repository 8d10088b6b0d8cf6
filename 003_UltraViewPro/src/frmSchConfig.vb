Public Class frmSchConfig
    ''' <summary>
    ''' ew_sqno and ew_title of item i of SchList. SchList shows them as "(n)title", numbered by
    ''' position in ew_sqno order, the way frmDevice lists them in its schedule combos.
    ''' </summary>
    Dim SchIds As New List(Of Integer)
    Dim SchTitles As New List(Of String)

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()
        Me.Text = GL("menu_schedule_configure", "Schedule Configure")
        Label1.Text = GL("menu_schedule", "Schedule") & " > " & GL("menu_schedule_configure", "Schedule Configure")

        GroupBox1.Text = GL("sch_list", "Schedule List")
        GroupBox2.Text = GL("sch_info", "Schedule Information")
        Label2.Text = GL("sch_title", "Schedule Name") & ":"
        cmdNew.Text = GL("sch_new", "New")
        cmdSave.Text = GL("sch_save", "Save")
        cmdDelete.Text = GL("sch_remove", "Remove")
        cmdClose.Text = GL("sch_close", "Close")
    End Sub

    ''' <summary>
    ''' Fills SchList from EVENT_WEEKLY and selects the row whose ew_sqno is selid (none for 0).
    ''' </summary>
    Private Sub LoadSchedule(ByVal selid As Integer)
        Dim db As New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        Dim dt As DataTable
        Dim i As Integer

        dt = db.GetDataTable("select ew_sqno,ew_title from EVENT_WEEKLY order by ew_sqno")
        db.CloseDB()

        SchIds.Clear()
        SchTitles.Clear()
        SchList.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            SchIds.Add(dt.Rows(i).Item("ew_sqno"))
            SchTitles.Add("" & dt.Rows(i).Item("ew_title"))
            SchList.Items.Add("(" & i + 1 & ")" & dt.Rows(i).Item("ew_title"))
        Next

        SchList.SelectedIndex = SchIds.IndexOf(selid)
        If SchList.SelectedIndex < 0 Then txtTitle.Text = ""
    End Sub

    Private Sub SchList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchList.SelectedIndexChanged
        If SchList.SelectedIndex >= 0 Then
            txtTitle.Text = SchTitles(SchList.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' With no row selected, Save adds a schedule.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        SchList.ClearSelected()
        txtTitle.Text = ""
        txtTitle.Focus()
    End Sub

    ''' <summary>
    ''' Adds a schedule (no row selected) or renames the selected one.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim db As AccessDB
        Dim sid As Integer

        If Trim(txtTitle.Text) = "" Then
            MsgBox(GL("sch_msg1", "Schedule name can't be empty string."))
            txtTitle.Focus()
            Exit Sub
        End If

        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        If SchList.SelectedIndex >= 0 Then
            sid = SchIds(SchList.SelectedIndex)
            db.Execute("update EVENT_WEEKLY set ew_title=@p0 where ew_sqno=@p1", Trim(txtTitle.Text), sid)
        Else
            db.Execute("insert into EVENT_WEEKLY (ew_title) values (@p0)", Trim(txtTitle.Text))
            sid = db.GetDataTable("select max(ew_sqno) from EVENT_WEEKLY").Rows(0).Item(0)
        End If
        db.CloseDB()

        LoadSchedule(sid)
    End Sub

    ''' <summary>
    ''' Removes the selected schedule. Cameras that used it keep their record type but point at no
    ''' schedule any more (DEV_EW_REL rows removed, deviceinfo.dno back to 0), so frmDevice asks for
    ''' a schedule when such a camera is saved again.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim db As AccessDB
        Dim sid As Integer

        If SchList.SelectedIndex < 0 Then Exit Sub
        If MsgBox(GL("sch_msg2", "Do you want to remove the schedule?"), MsgBoxStyle.YesNo, GL("sch_msg3", "Remove schedule")) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sid = SchIds(SchList.SelectedIndex)
        db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
        db.Execute("delete from DEV_EW_REL where der_ew_sqno=@p0", sid)
        db.Execute("update deviceinfo set dno=0 where dno=@p0", sid)
        db.Execute("delete from EVENT_WEEKLY where ew_sqno=@p0", sid)
        db.CloseDB()

        LoadSchedule(0)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form Load. The owner may be frmMain or frmDevice; both reload the schedules afterwards.
    ''' </summary>
    Private Sub frmSchConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
        LoadSchedule(0)
    End Sub
End Class
