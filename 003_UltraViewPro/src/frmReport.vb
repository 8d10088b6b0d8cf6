''' <summary>
''' Report screen: it edits the report title and lets staff search, delete or export the system,
''' playback and event logs. Titles and event logs live in EVENT.mdb; accounts, programs, cameras,
''' system and playback logs live in AHERA.mdb.
''' </summary>
Public Class frmReport
    ''' <summary>
    ''' Last title loaded from or saved to the reporttitle table. Cancel restores the text box from
    ''' it, and each CSV export writes it as its first line. It stays unassigned (Nothing) when the
    ''' table has no rows, and string concatenation treats that as an empty string.
    ''' </summary>
    Dim ReportTitle As String

    ''' <summary>
    ''' Sets every caption on the form before any data loads; each text comes from Gl with a key and
    ''' an English text. Several keys, such as search_condition, rep_search, camera and the date and
    ''' time keys, are reused across tabs, and the tab keys return as group box titles and CSV
    ''' headers.
    ''' </summary>
    Private Sub LoadString()
        Me.Text = Gl("menu_system_report", "Report")
        Label20.Text = Gl("menu_system", "System") + " > " + Gl("menu_system_report", "Report")

        ' TabPage29, TabPage30, TabPage31 and TabPage3 are, in that order, the setting, system
        ' log, playback log and event log tabs. rep_tab2 to rep_tab4 are also used as the second
        ' line of each CSV export.
        TabPage29.Text = Gl("rep_tab1", "Setting")
        TabPage30.Text = Gl("rep_tab2", "System Log")
        TabPage31.Text = Gl("rep_tab3", "Playback Log")
        TabPage3.Text = Gl("rep_tab4", "Event Log")

        'tab1
        Label74.Text = Gl("rep_title", "Report Title") + ":"
        Button44.Text = Gl("rep_save", "Save")
        Button45.Text = Gl("rep_cancel", "Cancel")

        'tab2
        GroupBox14.Text = Gl("search_condition", "Search Condition")
        Label75.Text = Gl("rep_acc", "Account") + ":" 'Account
        Label76.Text = Gl("rep_func", "Function") + ":" 'Function
        Label77.Text = Gl("begin_date", "Begin Date") + ":" 'Begin Date
        Label78.Text = Gl("begin_time", "Begin Time") + ":" 'Begin Time
        Label80.Text = Gl("end_date", "End Date") + ":" 'End Date
        Label79.Text = Gl("end_time", "End Time") + ":" 'End Time
        cmdSearchSysLog.Text = Gl("rep_search", "Search") 'Search
        GroupBox15.Text = Gl("rep_tab2", "System Log") 'System Log
        cmdDelSysLog.Text = Gl("delete_log", "Delete Log")
        cmdExportSysLog.Text = Gl("export_csv", "Export CSV")
        ' The default help texts name the same files that the export handlers write into the
        ' chosen folder: SysLog.csv, PlaybackLog.csv and EventLog.csv.
        Label88.Text = "--> " + Gl("rep_help1", "Export filename is SysLog.csv")

        'tab3
        GroupBox17.Text = Gl("search_condition", "Search Condition")
        Label86.Text = Gl("camera", "Camera") + ":" 'Camera
        Label85.Text = Gl("rep_acc", "Account") + ":" 'Account
        Label84.Text = Gl("begin_date", "Begin Date") + ":" 'Begin Date
        Label83.Text = Gl("begin_time", "Begin Time") + ":" 'Begin Time
        Label82.Text = Gl("end_date", "End Date") + ":" 'End Date
        Label81.Text = Gl("end_time", "End Time") + ":" 'End Time
        cmdSearchPBLog.Text = Gl("rep_search", "Search") 'Search
        GroupBox16.Text = Gl("rep_tab3", "Playback Log") 'Playback Log
        cmdDelPBLog.Text = Gl("delete_log", "Delete Log")
        cmdExportPBLog.Text = Gl("export_csv", "Export CSV")
        Label89.Text = "--> " + Gl("rep_help2", "Export filename is PlaybackLog.csv")

        'tab4
        GroupBox20.Text = Gl("search_condition", "Search Condition")
        Label97.Text = Gl("camera", "Camera") + ":" 'Camera
        Label96.Text = Gl("event_type", "Event Type") + ":" 'Event type
        Label95.Text = Gl("begin_date", "Begin Date") + ":" 'Begin Date
        Label94.Text = Gl("begin_time", "Begin Time") + ":" 'Begin Time
        Label93.Text = Gl("end_date", "End Date") + ":" 'End Date
        Label92.Text = Gl("end_time", "End Time") + ":" 'End Time
        cmdSearchEventLog.Text = Gl("rep_search", "Search") 'Search
        GroupBox19.Text = Gl("rep_tab4", "Event Log") 'Event Log
        cmdDelEventLog.Text = Gl("delete_log", "Delete Log")
        cmdExportEventLog.Text = Gl("export_csv", "Export CSV")
        Label90.Text = "--> " + Gl("rep_help3", "Export filename is EventLog.csv")
    End Sub

    ''' <summary>
    ''' Fills the title box and the ReportTitle field from the first row of reporttitle in
    ''' EVENT.mdb; any further rows are ignored. A null column gives an empty title. An empty table
    ''' shows the rep_title caption in the box but leaves the field unassigned, so Cancel then
    ''' clears the box instead of restoring that caption.
    ''' </summary>
    Private Sub LoadReportTitle()
        Dim Db As New AccessDB(DBNewPath + "\EVENT.mdb", "<DB_PASSWORD>")
        Dim dt As DataTable

        dt = Db.GetDataTable("select * from reporttitle")
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0)("reporttitle")) Then
                txtReport.Text = ""
                ReportTitle = ""
            Else
                txtReport.Text = dt.Rows(0)("reporttitle")
                ReportTitle = dt.Rows(0)("reporttitle")
            End If
        Else
            txtReport.Text = Gl("rep_title", "Report Title")

        End If
    End Sub

    ''' <summary>
    ''' Prepares the system log tab: the function combo from program IDs, both account combos from
    ''' carduser (cboAccount for the system log, cboAccount1 for the playback log), the time pickers
    ''' and the grid captions. Each combo gets an empty first item, and the handlers skip any filter
    ''' whose trimmed text is empty, so that item means no filter.
    ''' </summary>
    Private Sub LoadReportData()
        Dim Db As New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")
        Dim dt As DataTable
        Dim SQL As String
        Dim i As Integer
        Dim entry As String

        ' Programs are listed by program_group and then program_order, not by name.
        SQL = "select program_id from program order by program_group,program_order"
        dt = Db.GetDataTable(SQL)
        cboProgram.Items.Clear()
        cboProgram.Items.Add("")

        For i = 0 To dt.Rows.Count - 1
            entry = dt.Rows(i)("program_id")
            cboProgram.Items.Add(entry)
        Next

        cboAccount.Items.Clear()
        cboAccount1.Items.Clear()
        cboAccount.Items.Add("")
        cboAccount1.Items.Add("")
        ' A non-admin login sees only its own user ID in both account lists. The quote is doubled
        ' so the ID stays one SQL string literal. For admin there is no WHERE: admin is added by
        ' hand first, and every carduser ID follows, sorted.
        SQL = "select Userid from carduser "
        If LoginID <> "admin" Then
            SQL = SQL + " where userid ='" + Replace(LoginID, "'", "''") + "' "
        Else
            cboAccount.Items.Add("admin")
            cboAccount1.Items.Add("admin")
        End If
        SQL = SQL + " order by userid"
        dt = Db.GetDataTable(SQL)

        For i = 0 To dt.Rows.Count - 1
            entry = dt.Rows(i)("userid")
            cboAccount.Items.Add(entry)
            cboAccount1.Items.Add(entry)
        Next

        ' Only the time pickers are reset to now; the date pickers DTP_BD1 and DTP_ED1 keep the
        ' values they already hold.
        DTP_BT1.Value = Now
        DTP_ET1.Value = Now

        ' The system log search adds cells by position, so these four columns must stay in the
        ' order user, function, time, host. Their captions use the same rep_syslog keys as the CSV
        ' header.
        User_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        User_id.HeaderText = Gl("rep_syslog_col1", "User ID")
        User_id.Name = "User_id"
        User_id.ReadOnly = True
        User_id.Width = 70

        Program_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Program_id.HeaderText = Gl("rep_syslog_col2", "Program ID")
        ' The column's Name is Function, not Program_id, so any lookup of a cell by column name
        ' must use Function.
        Program_id.Name = "Function"
        Program_id.ReadOnly = True
        Program_id.Width = 130

        Logtime.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Logtime.HeaderText = Gl("rep_syslog_col3", "Log Time")
        Logtime.Name = "Logtime"
        Logtime.ReadOnly = True
        Logtime.Width = 160

        Host.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Host.HeaderText = Gl("rep_syslog_col4", "Host")
        Host.Name = "Host"
        Host.ReadOnly = True
        Host.Width = 100

    End Sub

    ''' <summary>
    ''' Prepares the playback log tab: the camera combo from vDeviceCamera, the time pickers and the
    ''' grid captions. A non-admin login gets only the cameras linked to its LoginUserno in
    ''' usercamera, the same rule the playback search, delete and export add to their own queries.
    ''' </summary>
    Private Sub LoadPBLogData()
        Dim Db As New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")
        Dim dt As DataTable
        Dim SQL As String
        Dim i As Integer
        Dim entry As String

        SQL = "select * from vDeviceCamera "
        If LoginID <> "admin" Then
            SQL = SQL + " where cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        ' The view exposes the column under the qualified name camerainfo.nvrcam, and the loop
        ' below reads it from each row under that same name.
        SQL = SQL + " order by camerainfo.nvrcam"
        dt = Db.GetDataTable(SQL)

        cboCameraL1.Items.Clear()
        cboCameraL1.Items.Add("")
        For i = 0 To dt.Rows.Count - 1
            ' Each item reads nvrcam:DeviceName(Deviceip)-Cameraid, for example 3:Gate(ip)-12. The
            ' handlers keep only the text before the first colon, so the number they filter on is
            ' the nvrcam value (3 here), not the trailing Cameraid (12).
            entry = dt.Rows(i)("camerainfo.nvrcam") & ":" & dt.Rows(i)("DeviceName") & "(" & dt.Rows(i)("Deviceip") & ")-" & dt.Rows(i)("Cameraid")
            cboCameraL1.Items.Add(entry)
        Next

        ' As on the system log tab, only the times are reset; the date pickers keep their values.
        DTP_BT2.Value = Now
        DTP_ET2.Value = Now

        Camera.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Camera.HeaderText = Gl("rep_pblog_col1", "Camera #")
        Camera.Name = "Channel"
        Camera.ReadOnly = True
        Camera.Width = 65

        Startdate.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Startdate.HeaderText = Gl("rep_pblog_col2", "Start Date")
        Startdate.Name = "Startdate"
        Startdate.ReadOnly = True
        Startdate.Width = 97

        Enddate.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Enddate.HeaderText = Gl("rep_pblog_col3", "End Date")
        Enddate.Name = "Enddate"
        Enddate.ReadOnly = True
        Enddate.Width = 97

        Account.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Account.HeaderText = Gl("rep_pblog_col4", "Account")
        Account.Name = "Account"
        Account.ReadOnly = True
        Account.Width = 81

    End Sub

    ''' <summary>
    ''' Prepares the event log tab like the playback tab, filling cboCameraL2 with the same item
    ''' format so the same before-the-colon parsing applies. It also builds the event type list. The
    ''' handlers read the type through SelectedIndex, so the order is fixed: 0 is the blank
    ''' no-filter item, 1 is Record and 2 is Server.
    ''' </summary>
    Private Sub LoadEventLogData()
        Dim Db As New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")
        Dim dt As DataTable
        Dim SQL As String
        Dim i As Integer
        Dim entry As String

        SQL = "select * from vDeviceCamera "
        If LoginID <> "admin" Then
            SQL = SQL + " where cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        SQL = SQL + " order by camerainfo.nvrcam"
        dt = Db.GetDataTable(SQL)

        cboCameraL2.Items.Clear()
        cboCameraL2.Items.Add("")
        For i = 0 To dt.Rows.Count - 1
            entry = dt.Rows(i)("camerainfo.nvrcam") & ":" & dt.Rows(i)("DeviceName") & "(" & dt.Rows(i)("Deviceip") & ")-" & dt.Rows(i)("Cameraid")
            cboCameraL2.Items.Add(entry)
        Next

        DTP_BT3.Value = Now
        DTP_ET3.Value = Now

        cboEventtype.Items.Clear()
        cboEventtype.Items.Add("")
        cboEventtype.Items.Add(Gl("rep_event_type1", "Record"))
        cboEventtype.Items.Add(Gl("rep_event_type2", "Server"))

        ' The event search adds cells by position, so these ten columns must stay in this order:
        ' channel, camera name, type, the six status flags, then event time.
        el_ch_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_ch_id.HeaderText = Gl("rep_evlog_col1", "Channel")
        el_ch_id.Name = "el_ch_id"
        el_ch_id.ReadOnly = True
        el_ch_id.Width = 80

        el_dev_title.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_dev_title.HeaderText = Gl("rep_evlog_col2", "Camera Name")
        el_dev_title.Name = "el_dev_title"
        el_dev_title.ReadOnly = True
        el_dev_title.Width = 116

        el_type.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_type.HeaderText = Gl("rep_evlog_col3", "Event Type")
        el_type.Name = "el_type"
        el_type.ReadOnly = True
        el_type.Width = 97

        el_motion.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_motion.HeaderText = Gl("rep_evlog_col4", "Motion")
        el_motion.Name = "el_motion"
        el_motion.ReadOnly = True
        el_motion.Width = 72

        el_connect.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_connect.HeaderText = Gl("rep_evlog_col5", "Connect")
        el_connect.Name = "el_connect"
        el_connect.ReadOnly = True
        el_connect.Width = 81

        el_rec.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_rec.HeaderText = Gl("rep_evlog_col6", "Record")
        el_rec.Name = "el_rec"
        el_rec.ReadOnly = True
        el_rec.Width = 74

        el_ftp.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_ftp.HeaderText = Gl("rep_evlog_col7", "FTP")
        el_ftp.Name = "el_ftp"
        el_ftp.ReadOnly = True
        el_ftp.Width = 57

        el_smtp.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_smtp.HeaderText = Gl("rep_evlog_col8", "SMTP")
        el_smtp.Name = "el_smtp"
        el_smtp.ReadOnly = True
        el_smtp.Width = 69

        el_hd.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_hd.HeaderText = Gl("rep_evlog_col9", "Disk")
        el_hd.Name = "el_hd"
        el_hd.ReadOnly = True
        el_hd.Width = 59

        el_upd_date.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        el_upd_date.HeaderText = Gl("rep_evlog_col10", "Event Time")
        el_upd_date.Name = "el_upd_date"
        el_upd_date.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Records the visit as Report Setting before any data loads, then runs the loaders in order:
    ''' the title from EVENT.mdb, then the lists for the three log tabs from AHERA.mdb. Each loader
    ''' opens its own AccessDB.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
        ' PreFun must take the old NowFun value before NowFun is overwritten, so these two lines
        ' cannot swap.
        PreFun = NowFun
        NowFun = "Report Setting"
        SaveSystemLog("Report Setting")
        LoadReportTitle()
        LoadReportData()

        LoadPBLogData()
        LoadEventLogData()
        ' LoginGroup 0 gets a read-only screen: the title box, Save and the three delete buttons
        ' are disabled, while search, export and Cancel stay usable. Any other group value enables
        ' them all.
        If LoginGroup = 0 Then
            txtReport.Enabled = False

            Button44.Enabled = False
            cmdDelSysLog.Enabled = False
            cmdDelPBLog.Enabled = False
            cmdDelEventLog.Enabled = False

        Else
            txtReport.Enabled = True

            Button44.Enabled = True
            cmdDelSysLog.Enabled = True
            cmdDelPBLog.Enabled = True
            cmdDelEventLog.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Saves the trimmed title into ReportTitle in EVENT.mdb, with the current time in Upddate as
    ''' yyyy-MM-dd HH:mm:ss. A title that is empty or only spaces is refused, and focus returns to
    ''' the box.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim title As String

        If Trim(txtReport.Text) <> "" Then
            Db = New AccessDB(DBNewPath + "\EVENT.mdb", "<DB_PASSWORD>")
            title = Trim(txtReport.Text)
            ' Each single quote is doubled so the title stays one SQL string literal. Gate 'A'
            ' goes into the SQL as Gate ''A'' and is stored as Gate 'A'.
            title = Replace(title, "'", "''")
            ' The update has no WHERE clause, so it rewrites every row of the table and adds none;
            ' with an empty table it stores nothing.
            SQL = "update ReportTitle set ReportTitle='" & title & "',Upddate='" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Db.Execute(SQL)
            MsgBox(Gl("rep_msg1", "Report title information setup finish."))
            ' The field keeps the trimmed text without the doubled quotes, so Cancel and the CSV
            ' exports use the title as typed.
            ReportTitle = Trim(txtReport.Text)
        Else
            MsgBox(Gl("rep_msg2", "Report title can not be an empty string."))
            txtReport.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Drops unsaved edits by restoring the last title loaded or saved; nothing is written to the
    ''' database.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        txtReport.Text = ReportTitle
    End Sub

    ''' <summary>
    ''' Shows system log rows from vUserLog in AHERA.mdb that match the function, account and time
    ''' filters, newest first. Delete and export build the same WHERE clause from the same controls,
    ''' so a change to the filters must be made in all three handlers.
    ''' </summary>
    Private Sub cmdSearchSysLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchSysLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Integer
        Dim beginTime As String, endTime As String
        ' Begin and end are each built from a date picker and a time picker, keeping hours and
        ' minutes only. The fields run from year down to minute, fixed-width and zero-padded, so
        ' comparing the strings as text orders them as times. On the same day, begin 09:30 and end
        ' 08:00 give the larger begin string, and the search stops.
        beginTime = Format(DTP_BD1.Value, "yyyy/MM/dd") + " " + Format(DTP_BT1.Value, "HH:mm")
        endTime = Format(DTP_ED1.Value, "yyyy/MM/dd") + " " + Format(DTP_ET1.Value, "HH:mm")
        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If

        Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")

        ' The user_id<>'' condition gives the WHERE clause a first term, so each later filter can
        ' start with and. Rows whose user_id is empty are left out.
        SQL = "select User_id,Program_id,Logtime,IP_addr as Host from vUserLog where user_id<>'' "
        If Trim(cboProgram.Text) <> "" Then
            SQL += " and Program_id ='" & Replace(Trim(cboProgram.Text), "'", "''") & "'"
        End If

        If Trim(cboAccount.Text) <> "" Then
            SQL += " and User_id ='" & Replace(Trim(cboAccount.Text), "'", "''") & "'"
        End If
        ' Anyone other than admin sees only their own rows, as in the account list.
        If LoginID <> "admin" Then
            ' Only this branch puts @p0 into the text, but LoginID is handed to GetDataTable along
            ' with the query in every case.
            SQL += " and User_id = @p0"
        End If

        ' The # delimiters make Access read the strings as date literals. Seconds are not part of
        ' the bounds, so the end is the start of the chosen minute: with end 08:00, a row logged
        ' at 08:00:30 falls outside.
        SQL += " and logtime >=#" & beginTime & "#"
        SQL += " and logtime <= #" & endTime & "#"
        SQL += " order by logtime desc"

        Try
            dt = Db.GetDataTable(SQL, LoginID)
            ' The grid is cleared only after the query returns, so if GetDataTable throws, the
            ' rows from the previous search stay on screen.
            SysLogDGridView.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                ' Values go in by position in the grid's column order. The Host key works because
                ' the query aliases IP_addr as Host.
                SysLogDGridView.Rows.Add(New Object() {dt.Rows(i)("User_id"), dt.Rows(i)("Program_id"), dt.Rows(i)("Logtime"), dt.Rows(i)("Host")})
            Next
            ' An empty result has already cleared the grid, so the delete button refuses to run
            ' until a later search finds rows.
            If dt.Rows.Count = 0 Then
                MsgBox(Gl("rep_msg3", "Can't find any data."))
            End If

        Catch ex As Exception
            MsgBox(Gl("rep_msg4", "Can't find the system log record.") + "error:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows from the UserLog table after a Yes answer. It needs rows in the grid, which
    ''' means a search that found something, but the rows removed are chosen by the filters as they
    ''' stand now, not by what the grid shows. Changing a filter after searching changes what is
    ''' deleted.
    ''' </summary>
    Private Sub cmdDelSysLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelSysLog.Click
        'Function name:Delete System Log
        Dim Db As AccessDB
        Dim SQL As String
        Dim answer As Integer
        Dim beginTime As String, endTime As String


        If SysLogDGridView.RowCount > 0 Then
            ' MsgBox returns the button pressed; any answer other than Yes leaves the log
            ' untouched. The time check runs after this question, so a bad range is reported only
            ' once the user has confirmed.
            answer = MsgBox(Gl("rep_msg5", "Are you sure?"), vbYesNo, Gl("rep_msg6", "Delete system log"))
            If answer = vbYes Then
                beginTime = Format(DTP_BD1.Value, "yyyy/MM/dd") + " " + Format(DTP_BT1.Value, "HH:mm")
                endTime = Format(DTP_ED1.Value, "yyyy/MM/dd") + " " + Format(DTP_ET1.Value, "HH:mm")
                If beginTime > endTime Then
                    MsgBox("The end date time is earily then begin date time")
                    Exit Sub
                End If

                Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")
                ' Deletion targets the UserLog table, while search and export read vUserLog.
                ' Otherwise the WHERE clause is built exactly as in the search, without the order
                ' by.
                SQL = "delete from UserLog where user_id<>'' "

                If Trim(cboProgram.Text) <> "" Then
                    SQL += " and Program_id ='" & Replace(Trim(cboProgram.Text), "'", "''") & "'"
                End If

                If Trim(cboAccount.Text) <> "" Then
                    SQL += " and User_id ='" & Replace(Trim(cboAccount.Text), "'", "''") & "'"
                End If
                If LoginID <> "admin" Then
                    SQL += " and User_id = @p0"
                End If

                SQL += " and logtime >=#" & beginTime & "#"
                SQL += " and logtime <= #" & endTime & "#"

                Try
                    Db.Execute(SQL, LoginID)
                    MsgBox(Gl("rep_msg7", "System log delete finish."))
                    ' The grid is cleared after a successful delete, so another delete needs a new
                    ' search first.
                    SysLogDGridView.Rows.Clear()
                Catch ex As Exception
                    MsgBox(Gl("rep_msg8", "Can't find the system log record.") + "error:" + ex.Message)
                End Try

            End If
        Else
            MsgBox(Gl("rep_msg9", "Please choose system log data first."))
        End If

    End Sub

    ''' <summary>
    ''' Exports the system log to SysLog.csv in a folder the user picks. It runs its own query on
    ''' the current filters instead of reading the grid, so no search is needed beforehand. The
    ''' search-first message appears only when this query finds no rows.
    ''' </summary>
    Private Sub cmdExportSysLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSysLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Long
        Dim beginTime As String, endTime As String
        Dim csvPath As String
        beginTime = Format(DTP_BD1.Value, "yyyy/MM/dd") + " " + Format(DTP_BT1.Value, "HH:mm")
        endTime = Format(DTP_ED1.Value, "yyyy/MM/dd") + " " + Format(DTP_ET1.Value, "HH:mm")
        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If

        Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")

        SQL = "select User_id,Program_id,Logtime,IP_addr as Host from vUserLog where user_id<>'' "

        If Trim(cboProgram.Text) <> "" Then
            SQL += " and Program_id ='" & Replace(Trim(cboProgram.Text), "'", "''") & "'"
        End If

        If Trim(cboAccount.Text) <> "" Then
            SQL += " and User_id ='" & Replace(Trim(cboAccount.Text), "'", "''") & "'"
        End If
        If LoginID <> "admin" Then
            SQL += " and User_id = @p0"
        End If

        SQL += " and logtime >=#" & beginTime & "#"
        SQL += " and logtime <= #" & endTime & "#"
        SQL += " order by logtime desc"

        dt = Db.GetDataTable(SQL, LoginID)

        If dt.Rows.Count > 0 Then
            Dim csvText As String = ""
            ' The folder dialog opens only when rows exist. Cancelling it, or ending with no path,
            ' leaves the handler silently with nothing written.
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FolderBrowserDialog1.SelectedPath <> "" Then
                csvPath = FolderBrowserDialog1.SelectedPath + "\SysLog.csv"
                ' The file starts with three lines: the saved report title, the tab caption and
                ' the column captions. One line per row follows, newest first.
                csvText = csvText + ReportTitle + vbCrLf
                csvText = csvText + Gl("rep_tab2", "System Log") + vbCrLf
                csvText = csvText + Gl("rep_syslog_col1", "User ID") + "," + Gl("rep_syslog_col2", "Program ID") + "," + Gl("rep_syslog_col3", "Log Time") + "," + Gl("rep_syslog_col4", "Host") + vbCrLf

                For i = 0 To dt.Rows.Count - 1
                    ' Each row is joined with commas in the query's column order; & turns Logtime
                    ' and any other non-string value into text.
                    csvText += dt.Rows(i)("User_id") & "," & dt.Rows(i)("Program_id") & "," & dt.Rows(i)("Logtime") & "," & dt.Rows(i)("Host") & vbCrLf
                Next

                Try
                    ' False means overwrite: an existing SysLog.csv in that folder is replaced,
                    ' not appended to.
                    My.Computer.FileSystem.WriteAllText(csvPath, csvText, False)
                    MsgBox(Gl("rep_msg10", "System log data export finish!"))

                Catch ex As Exception
                    MsgBox(Gl("rep_msg11", "Export system log file fail.") + " error:" + ex.Message)

                End Try

            End If

        Else
            MsgBox(Gl("rep_msg12", "Please search data first!"))

        End If

    End Sub


    ''' <summary>
    ''' Shows playback log rows with deviceid 0 from AHERA.mdb, filtered by camera, account and time
    ''' and sorted by camera, then start time. Delete and export repeat this WHERE clause, and all
    ''' three read cboCameraL1 and cboAccount1.
    ''' </summary>
    Private Sub cmdSearchPBLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchPBLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Integer
        Dim beginTime As String, endTime As String


        beginTime = Format(DTP_BD2.Value, "yyyy/MM/dd") + " " + Format(DTP_BT2.Value, "HH:mm")
        endTime = Format(DTP_ED2.Value, "yyyy/MM/dd") + " " + Format(DTP_ET2.Value, "HH:mm")

        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If

        Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")

        SQL = "select Cameraid as Camera,Startdate,Enddate,INP_USER as Account from playback_log where deviceid=0 "
        If LoginID <> "admin" Then
            ' A non-admin login sees only the cameras tied to its LoginUserno in usercamera, the
            ' same set its camera combo was filled from.
            SQL = SQL + " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If

        If Trim(cboCameraL1.Text) <> "" Then
            Dim cameraNo As String
            Dim cameraItem As String
            cameraItem = cboCameraL1.Text
            ' The camera item text starts with the part before its first colon, and that part is
            ' the value compared with Cameraid. IndexOf is zero-based and Mid is one-based, so the
            ' length taken is exactly the prefix. For "12:Gate(...)-5", IndexOf gives 2 and Mid(cameraItem,
            ' 1, 2) gives "12". The empty first item never gets here because of the Trim check.
            cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

            ' The prefix goes in unquoted, so Cameraid is compared as a number; the item
            ' 12:Gate(...)-5 gives and Cameraid =12.
            SQL += " and Cameraid =" & cameraNo & ""

        End If

        If Trim(cboAccount1.Text) <> "" Then
            SQL += " and INP_USER ='" & Replace(Trim(cboAccount1.Text), "'", "''") & "'"
        End If

        ' A session counts only if it lies wholly inside the range. With begin 09:00 and end
        ' 10:00, a session from 08:50 to 09:10 is left out because it started before the begin
        ' time.
        SQL += " and Startdate >=#" & beginTime & "#"
        SQL += " and Enddate <= #" & endTime & "#"
        SQL += " order by Cameraid,Startdate"

        Try
            ' The query runs inside the Try, so a failure shows the playback message and the grid
            ' keeps its previous rows.
            dt = Db.GetDataTable(SQL)
            PBLogDGridView.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                ' Camera and Account are the aliases from the select; the four values fill the
                ' grid columns in their order.
                PBLogDGridView.Rows.Add(New Object() {dt.Rows(i)("Camera"), dt.Rows(i)("Startdate"), dt.Rows(i)("Enddate"), dt.Rows(i)("Account")})
            Next

            If dt.Rows.Count = 0 Then
                MsgBox(Gl("rep_msg13", "Can't find any data."))
            End If

        Catch ex As Exception
            MsgBox(Gl("rep_msg14", "Can't find the playback log record.") + "error:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes playback rows matching the current playback filters after a Yes answer. As with the
    ''' system log, it needs a non-empty grid but never reads the grid rows, and the time check runs
    ''' only after confirmation.
    ''' </summary>
    Private Sub cmdDelPBLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelPBLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim answer As Integer
        Dim beginTime As String, endTime As String

        If PBLogDGridView.RowCount > 0 Then
            answer = MsgBox(Gl("rep_msg15", "Are you sure?"), vbYesNo, Gl("rep_msg16", "Delete playback log"))
            If answer = vbYes Then
                beginTime = Format(DTP_BD2.Value, "yyyy/MM/dd") + " " + Format(DTP_BT2.Value, "HH:mm")
                endTime = Format(DTP_ED2.Value, "yyyy/MM/dd") + " " + Format(DTP_ET2.Value, "HH:mm")

                If beginTime > endTime Then
                    MsgBox("The end date time is earily then begin date time")
                    Exit Sub
                End If
                Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")
                ' Same deviceid, permission, camera, account and time conditions as the search,
                ' without ordering.
                SQL = "delete from playback_log where deviceid=0 "
                If LoginID <> "admin" Then
                    SQL = SQL + " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
                End If

                If Trim(cboCameraL1.Text) <> "" Then
                    Dim cameraItem As String
                    Dim cameraNo As String
                    cameraItem = cboCameraL1.Text
                    cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

                    SQL += " and Cameraid =" & cameraNo & ""

                End If
                If Trim(cboAccount1.Text) <> "" Then
                    SQL += " and INP_USER ='" & Replace(Trim(cboAccount1.Text), "'", "''") & "'"
                End If

                SQL += " and Startdate >=#" & beginTime & "#"
                SQL += " and Enddate <= #" & endTime & "#"

                Try
                    Db.Execute(SQL)
                    MsgBox(Gl("rep_msg17", "Playback log delete finish."))
                    ' Clearing the grid after success means the next delete requires a fresh
                    ' search.
                    PBLogDGridView.Rows.Clear()

                Catch ex As Exception
                    MsgBox(Gl("rep_msg18", "Can't find the playback log record.") + "error:" + ex.Message)
                End Try

            End If

        Else
            MsgBox(Gl("rep_msg19", "Please choose playback log data first."))
        End If

    End Sub

    ''' <summary>
    ''' Writes PlaybackLog.csv with the same three header lines as the system log export, using the
    ''' playback column captions, then one line per session in camera and start order. The query is
    ''' rebuilt from the current filters, independent of the grid.
    ''' </summary>
    Private Sub cmdExportPBLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportPBLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Long
        Dim beginTime As String, endTime As String
        Dim csvPath As String
        beginTime = Format(DTP_BD2.Value, "yyyy/MM/dd") + " " + Format(DTP_BT2.Value, "HH:mm")
        endTime = Format(DTP_ED2.Value, "yyyy/MM/dd") + " " + Format(DTP_ET2.Value, "HH:mm")
        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If


        Db = New AccessDB(DBNewPath + "\AHERA.mdb", "<DB_PASSWORD>")

        SQL = "select Cameraid as Camera,Startdate,Enddate,INP_USER as Account from playback_log where deviceid=0 "
        If LoginID <> "admin" Then
            SQL = SQL + " and cameraid in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If

        If Trim(cboCameraL1.Text) <> "" Then
            Dim cameraItem As String
            Dim cameraNo As String
            cameraItem = cboCameraL1.Text
            cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))
            SQL += " and Cameraid =" & cameraNo & ""

        End If
        If Trim(cboAccount1.Text) <> "" Then
            SQL += " and INP_USER ='" & Replace(Trim(cboAccount1.Text), "'", "''") & "'"
        End If

        SQL += " and Startdate >=#" & beginTime & "#"
        SQL += " and Enddate <= #" & endTime & "#"
        SQL += " order by Cameraid,Startdate"

        dt = Db.GetDataTable(SQL)

        If dt.Rows.Count > 0 Then
            Dim csvText As String = ""
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FolderBrowserDialog1.SelectedPath <> "" Then
                ' The file name is fixed, and WriteAllText is called with append set to False, so
                ' exporting to the same folder again replaces the earlier file.
                csvPath = FolderBrowserDialog1.SelectedPath + "\PlaybackLog.csv"
                csvText = csvText + ReportTitle + vbCrLf
                csvText = csvText + Gl("rep_tab3", "Playback Log") + vbCrLf
                csvText = csvText + Gl("rep_pblog_col1", "Camera ID") + "," + Gl("rep_pblog_col2", "Start Date") + "," + Gl("rep_pblog_col3", "End Date") + "," + Gl("rep_pblog_col4", "Account") + vbCrLf

                For i = 0 To dt.Rows.Count - 1
                    csvText += dt.Rows(i)("Camera") & "," & dt.Rows(i)("Startdate") & "," & dt.Rows(i)("Enddate") & "," & dt.Rows(i)("Account") & vbCrLf

                Next

                Try
                    My.Computer.FileSystem.WriteAllText(csvPath, csvText, False)
                    MsgBox(Gl("rep_msg20", "Playback log data export finish!"))

                Catch ex As Exception
                    MsgBox(Gl("rep_msg21", "Export playback log file fail.") + " error:" + ex.Message)

                End Try

            End If

        Else
            MsgBox(Gl("rep_msg22", "Please search data first!"))

        End If

    End Sub

    ''' <summary>
    ''' Shows rows from EVENT_LOG in EVENT.mdb, oldest first, turning each status code into a
    ''' caption. Delete and export apply the same type, camera, permission and time filters.
    ''' </summary>
    Private Sub cmdSearchEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchEventLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Integer
        Dim beginTime As String, endTime As String
        beginTime = Format(DTP_BD3.Value, "yyyy/MM/dd") + " " + Format(DTP_BT3.Value, "HH:mm")
        endTime = Format(DTP_ED3.Value, "yyyy/MM/dd") + " " + Format(DTP_ET3.Value, "HH:mm")
        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If

        Db = New AccessDB(DBNewPath + "\EVENT.mdb", "<DB_PASSWORD>")
        SQL = "select el_ch_id,el_dev_title,el_type,el_motion,el_connect,el_rec,el_ftp,el_smtp,el_hd,el_upd_date from EVENT_LOG where el_type>0 "
        If LoginID <> "admin" Then
            ' Non-admin rows are limited by el_cam_sqno, matched against the cameraid values in
            ' usercamera for this LoginUserno.
            SQL = SQL + " and el_cam_sqno in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If

        ' The type list index decides the filter. Index 1 (Record) adds el_type=1 and then applies
        ' the camera choice. Index 2 (Server) adds el_type>1 and ignores the camera choice. A
        ' blank type applies only the camera choice. Text matching no item gives SelectedIndex -1,
        ' so neither a type nor a camera filter is added.
        If Trim(cboEventtype.Text) <> "" Then

            Select Case cboEventtype.SelectedIndex
                Case 1

                    SQL += " and el_type=1 "
                    If Trim(cboCameraL2.Text) <> "" Then
                        Dim cameraNo As String
                        Dim cameraItem As String
                        cameraItem = cboCameraL2.Text
                        cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

                        ' The camera number goes unquoted into el_ch_id; the item 3:Gate(...)-12
                        ' gives and el_ch_id=3.
                        SQL += " and el_ch_id=" & cameraNo & ""

                    End If
                Case 2
                    SQL += " and el_type>1 "

            End Select

        Else
            If Trim(cboCameraL2.Text) <> "" Then
                Dim cameraNo As String
                Dim cameraItem As String
                cameraItem = cboCameraL2.Text
                cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

                SQL += " and el_ch_id=" & cameraNo & ""

            End If

        End If

        SQL += " and el_upd_date >=#" & beginTime & "#"
        SQL += " and el_upd_date <= #" & endTime & "#"
        ' Sorted ascending by event time, unlike the system log, which lists newest first.
        SQL += " order by el_upd_date"

        ' These hold the display texts for one row. Every Select below has a Case Else, so each
        ' variable is set again on every row and nothing carries over from the previous one.
        Dim s_m, s_c, s_r, s_f, s_s, s_h, s_type As String

        Try
            dt = Db.GetDataTable(SQL)
            EventLogDGridView.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1

                ' The query already keeps el_type above 0. Codes 2 and 3 show Server; 1 and any
                ' other code show Record, so el_type 4 appears as Record.
                Select Case dt.Rows(i)("el_type")
                    Case 1
                        s_type = Gl("rep_event_type1", "Record")
                    Case 2
                        s_type = Gl("rep_event_type2", "Server")
                    Case 3
                        s_type = Gl("rep_event_type2", "Server")

                    Case Else
                        s_type = Gl("rep_event_type1", "Record")
                End Select

                ' For the status flags, 0 and 9 give an empty cell and every other code gives
                ' Alarm. The listed cases 1 and 2 give the same text as Case Else, so el_motion 5
                ' also shows Alarm.
                Select Case dt.Rows(i)("el_motion")
                    Case 0
                        s_m = ""
                    Case 1
                        s_m = Gl("cs_status2", "Alarm")
                    Case 2
                        s_m = Gl("cs_status2", "Alarm")

                    Case 9
                        s_m = ""

                    Case Else
                        s_m = Gl("cs_status2", "Alarm")

                End Select

                Select Case dt.Rows(i)("el_connect")
                    Case 0
                        s_c = ""
                    Case 1
                        s_c = Gl("cs_status2", "Alarm")

                    Case 9
                        s_c = ""

                    Case Else
                        s_c = Gl("cs_status2", "Alarm")

                End Select

                ' el_rec is the only flag with a third text: 2 shows Standby, 0 and 9 are empty,
                ' and the rest show Alarm.
                Select Case dt.Rows(i)("el_rec")
                    Case 0
                        s_r = ""
                    Case 1
                        s_r = Gl("cs_status2", "Alarm")
                    Case 2
                        s_r = Gl("cs_status4", "Standby")

                    Case 9
                        s_r = ""

                    Case Else
                        s_r = Gl("cs_status2", "Alarm")

                End Select

                Select Case dt.Rows(i)("el_ftp")
                    Case 0
                        s_f = ""
                    Case 1
                        s_f = Gl("cs_status2", "Alarm")

                    Case 9
                        s_f = ""

                    Case Else
                        s_f = Gl("cs_status2", "Alarm")

                End Select

                Select Case dt.Rows(i)("el_smtp")
                    Case 0
                        s_s = ""
                    Case 1
                        s_s = Gl("cs_status2", "Alarm")

                    Case 9
                        s_s = ""

                    Case Else
                        s_s = Gl("cs_status2", "Alarm")

                End Select

                Select Case dt.Rows(i)("el_hd")
                    Case 0
                        s_h = ""
                    Case 1
                        s_h = Gl("cs_status2", "Alarm")

                    Case 9
                        s_h = ""

                    Case Else
                        s_h = Gl("cs_status2", "Alarm")

                End Select

                ' Ten values in grid column order: the raw channel and camera name, the seven
                ' derived texts, then the raw event time.
                EventLogDGridView.Rows.Add(New Object() {dt.Rows(i)("el_ch_id"), dt.Rows(i)("el_dev_title"), s_type, s_m, s_c, s_r, s_f, s_s, s_h, dt.Rows(i)("el_upd_date")})

            Next

            If dt.Rows.Count = 0 Then
                MsgBox(Gl("rep_msg23", "Can't find any data."))
            End If

        Catch ex As Exception
            MsgBox(Gl("rep_msg24", "Can't find the event log data.") + " error:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes EVENT_LOG rows in EVENT.mdb after a Yes answer, using the same type, camera,
    ''' permission and time rules as the event search. It needs rows in the grid but removes
    ''' whatever matches the current filters.
    ''' </summary>
    Private Sub cmdDelEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelEventLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim answer As Integer
        Dim beginTime As String, endTime As String

        If EventLogDGridView.RowCount > 0 Then
            answer = MsgBox(Gl("rep_msg25", "Are you sure?"), vbYesNo, Gl("rep_msg26", "Delete event log"))
            If answer = vbYes Then
                beginTime = Format(DTP_BD3.Value, "yyyy/MM/dd") + " " + Format(DTP_BT3.Value, "HH:mm")
                endTime = Format(DTP_ED3.Value, "yyyy/MM/dd") + " " + Format(DTP_ET3.Value, "HH:mm")
                If beginTime > endTime Then
                    MsgBox("The end date time is earily then begin date time")
                    Exit Sub
                End If

                Db = New AccessDB(DBNewPath + "\EVENT.mdb", "<DB_PASSWORD>")
                SQL = "delete from EVENT_LOG where el_type>0 "
                If LoginID <> "admin" Then
                    SQL = SQL + " and el_cam_sqno in (select cameraid from usercamera where userno=" & LoginUserno & ") "
                End If
                ' Same index rules as the search: the camera counts only for Record or a blank
                ' type, and Server removes every row with el_type above 1 in the range.
                If Trim(cboEventtype.Text) <> "" Then
                    Select Case cboEventtype.SelectedIndex
                        Case 1

                            SQL += " and el_type=1 "
                            If Trim(cboCameraL2.Text) <> "" Then
                                Dim cameraNo As String
                                Dim cameraItem As String
                                cameraItem = cboCameraL2.Text
                                cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

                                SQL += " and el_ch_id=" & cameraNo & ""

                            End If
                        Case 2
                            SQL += " and el_type>1 "

                    End Select

                Else
                    If Trim(cboCameraL2.Text) <> "" Then
                        Dim cameraNo As String
                        Dim cameraItem As String
                        cameraItem = cboCameraL2.Text
                        cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))

                        SQL += " and el_ch_id=" & cameraNo & ""

                    End If

                End If

                SQL += " and el_upd_date >=#" & beginTime & "#"
                SQL += " and el_upd_date <= #" & endTime & "#"
                Try
                    Db.Execute(SQL)
                    MsgBox(Gl("rep_msg27", "Event log delete finish."))
                    EventLogDGridView.Rows.Clear()

                Catch ex As Exception
                    MsgBox(Gl("rep_msg28", "Can't find the event log data.") + " error:" + ex.Message)
                End Try

            End If
        Else
            MsgBox(Gl("rep_msg29", "Please choose event log data first."))
        End If

    End Sub

    ''' <summary>
    ''' Exports EventLog.csv from its own query on the current filters. Its columns differ from the
    ''' grid: camera name, channel, event time, type, and one description field listing only the
    ''' raised flags.
    ''' </summary>
    Private Sub cmdExportEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportEventLog.Click
        Dim Db As AccessDB
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Long
        Dim beginTime As String, endTime As String
        Dim csvPath As String, description As String
        Dim event_type As String
        beginTime = Format(DTP_BD3.Value, "yyyy/MM/dd") + " " + Format(DTP_BT3.Value, "HH:mm")
        endTime = Format(DTP_ED3.Value, "yyyy/MM/dd") + " " + Format(DTP_ET3.Value, "HH:mm")
        If beginTime > endTime Then
            MsgBox("The end date time is earily then begin date time")
            Exit Sub
        End If

        Db = New AccessDB(DBNewPath + "\EVENT.mdb", "<DB_PASSWORD>")
        SQL = "select el_ch_id,el_dev_title,el_type,el_motion,el_connect,el_rec,el_ftp,el_smtp,el_hd,el_upd_date from EVENT_LOG where el_type>0 "
        If LoginID <> "admin" Then
            SQL = SQL + " and el_cam_sqno in (select cameraid from usercamera where userno=" & LoginUserno & ") "
        End If
        If Trim(cboEventtype.Text) <> "" Then
            Select Case cboEventtype.SelectedIndex
                Case 1

                    SQL += " and el_type=1 "
                    If Trim(cboCameraL2.Text) <> "" Then
                        Dim cameraNo As String
                        Dim cameraItem As String
                        cameraItem = cboCameraL2.Text
                        cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))
                        SQL += " and el_ch_id=" & cameraNo & ""
                    End If
                Case 2
                    SQL += " and el_type>1 "

            End Select

        Else
            If Trim(cboCameraL2.Text) <> "" Then
                Dim cameraNo As String
                Dim cameraItem As String
                cameraItem = cboCameraL2.Text
                cameraNo = Mid(cameraItem, 1, cameraItem.IndexOf(":"))
                SQL += " and el_ch_id=" & cameraNo & ""
            End If
        End If


        SQL += " and el_upd_date >=#" & beginTime & "#"
        SQL += " and el_upd_date <= #" & endTime & "#"
        SQL += " order by el_upd_date"
        dt = Db.GetDataTable(SQL)

        If dt.Rows.Count > 0 Then
            Dim csvText As String = ""
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FolderBrowserDialog1.SelectedPath <> "" Then
                csvPath = FolderBrowserDialog1.SelectedPath + "\EventLog.csv"
                csvText = csvText + ReportTitle + vbCrLf
                csvText = csvText + Gl("rep_tab4", "Event Log") + vbCrLf
                ' The header keys follow the CSV column order, which puts the camera name before
                ' the channel; rep_evlog_col11 is used only here.
                csvText = csvText + Gl("rep_evlog_col2", "Camera Name") + "," + Gl("rep_evlog_col1", "Channel") + "," + Gl("rep_evlog_col10", "Event Time") + "," + Gl("rep_evlog_col3", "Event Type") + "," + Gl("rep_evlog_col11", "Descript") + vbCrLf

                For i = 0 To dt.Rows.Count - 1
                    description = ""
                    ' Only code 1 counts as raised, plus 2 for motion, so codes the grid shows as
                    ' Alarm, such as el_rec 3, and the Standby code add nothing here. Each raised
                    ' flag appends its caption joined directly to the Alarm text, then a space.
                    ' Motion 2 with disk 1 gives the motion caption plus Alarm, a space, the disk
                    ' caption plus Alarm, and a trailing space.
                    If dt.Rows(i)("el_motion") = 1 Or dt.Rows(i)("el_motion") = 2 Then
                        description = description + Gl("rep_evlog_col4", "Motion") + Gl("cs_status2", "Alarm") + " "
                    End If
                    If dt.Rows(i)("el_connect") = 1 Then
                        description = description + Gl("rep_evlog_col5", "Connect") + Gl("cs_status2", "Alarm") + " "
                    End If
                    If dt.Rows(i)("el_rec") = 1 Then
                        description = description + Gl("rep_evlog_col6", "Record") + Gl("cs_status2", "Alarm") + " "
                    End If
                    If dt.Rows(i)("el_ftp") = 1 Then
                        description = description + Gl("rep_evlog_col7", "FTP") + Gl("cs_status2", "Alarm") + " "
                    End If
                    If dt.Rows(i)("el_smtp") = 1 Then
                        description = description + Gl("rep_evlog_col8", "SMTP") + Gl("cs_status2", "Alarm") + " "
                    End If
                    If dt.Rows(i)("el_hd") = 1 Then
                        description = description + Gl("rep_evlog_col9", "Disk") + Gl("cs_status2", "Alarm") + " "

                    End If

                    ' Same type mapping as the search grid: 2 and 3 give Server, and every other
                    ' code gives Record.
                    Select Case dt.Rows(i)("el_type")
                        Case 1
                            event_type = Gl("rep_event_type1", "Record")
                        Case 2
                            event_type = Gl("rep_event_type2", "Server")
                        Case 3
                            event_type = Gl("rep_event_type2", "Server")

                        Case Else
                            event_type = Gl("rep_event_type1", "Record")
                    End Select
                    ' Row fields in CSV order. The description comes last and is empty when no
                    ' flag is raised.
                    csvText += dt.Rows(i)("el_dev_title") & "," & dt.Rows(i)("el_ch_id") & "," & dt.Rows(i)("el_upd_date") & "," & event_type & "," & description & vbCrLf

                Next

                Try
                    ' Any EventLog.csv already in the chosen folder is overwritten; a write error
                    ' is reported with its message.
                    My.Computer.FileSystem.WriteAllText(csvPath, csvText, False)
                    MsgBox(Gl("rep_msg30", "Event log data export finish!"))

                Catch ex As Exception
                    MsgBox(Gl("rep_msg31", "Export event log file fail.") + " error:" + ex.Message)

                End Try

            End If

        Else
            MsgBox(Gl("rep_msg32", "Please search data first!"))

        End If
    End Sub


End Class
