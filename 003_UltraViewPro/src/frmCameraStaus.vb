Public Class frmCameraStaus

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("menu_camera_status", "Camera Status")
        Label1.Text = GL("menu_view", "View") + " > " + GL("menu_camera_status", "Camera Status")

        cmdRefresh.Text = GL("cs_refresh", "Refresh")
        cmdClose.Text = GL("cs_close", "Close")

    End Sub

    ''' <summary>
    ''' Motion, connect, DI and disk flags as the event log shows them: 0 and 9 blank, any other
    ''' value Alarm.
    ''' </summary>
    Private Function FlagText(ByVal v As Object) As String
        Select Case v
            Case 0, 9
                Return ""
            Case Else
                Return GL("cs_status2", "Alarm")
        End Select
    End Function

    ''' <summary>
    ''' Record flag as the device list shows it (0 recording, 1 no record); 2 is Standby as in the
    ''' event log.
    ''' </summary>
    Private Function RecText(ByVal v As Object) As String
        Select Case v
            Case 0
                Return GL("rec_message2", "Recording")
            Case 2
                Return GL("cs_status4", "Standby")
            Case Else
                Return GL("rec_message1", "No Record")
        End Select
    End Function

    ''' <summary>
    ''' One row per camera (el_type 1) of EVENT_LIVE. Users other than admin see only their
    ''' cameras; usercamera is in the main database, so their ids are read there first.
    ''' </summary>
    Private Sub LoadStatusList()
        Dim db As AccessDB
        Dim tb As DataTable
        Dim ids As New List(Of Integer)
        Dim i As Integer
        Dim it As ListViewItem

        StatusList.Clear()
        StatusList.View = View.Details
        StatusList.Columns.Add(GL("rep_evlog_col1", "Channel"), 70, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("rep_evlog_col2", "Camera Name"), 150, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("rep_evlog_col4", "Motion"), 70, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("rep_evlog_col5", "Connect"), 70, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("rep_evlog_col6", "Record"), 90, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("cs_di", "DI"), 60, HorizontalAlignment.Left)
        StatusList.Columns.Add(GL("rep_evlog_col9", "Disk"), 60, HorizontalAlignment.Left)

        If LoginID <> "admin" Then
            db = New AccessDB(DBNewPath & "\AHERA.mdb", "<db-password>")
            tb = db.GetDataTable("select cameraid from usercamera where userno=@p0", LoginUserno)
            For i = 0 To tb.Rows.Count - 1
                ids.Add(CInt(tb.Rows(i)("cameraid")))
            Next
            db.CloseDB()
        End If

        db = New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")
        tb = db.GetDataTable("select * from EVENT_LIVE where el_type=1 order by el_ch_id")
        db.CloseDB()

        For i = 0 To tb.Rows.Count - 1
            If LoginID = "admin" OrElse ids.Contains(CInt(tb.Rows(i)("el_cam_sqno"))) Then
                it = StatusList.Items.Add(CStr(tb.Rows(i)("el_ch_id")))
                it.SubItems.Add(tb.Rows(i)("el_dev_title").ToString())
                it.SubItems.Add(FlagText(tb.Rows(i)("el_motion")))
                it.SubItems.Add(FlagText(tb.Rows(i)("el_connect")))
                it.SubItems.Add(RecText(tb.Rows(i)("el_rec")))
                it.SubItems.Add(FlagText(tb.Rows(i)("el_di1")))
                it.SubItems.Add(FlagText(tb.Rows(i)("el_hd")))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmCameraStaus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
        LoadStatusList()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        LoadStatusList()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
