Public Class frmSystem

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("menu_system_setting", "System Setting")
        Label1.Text = GL("menu_system", "System") + " > " + GL("menu_system_setting", "System Setting")

        Label2.Text = GL("sys_interval", "Auto switch interval (seconds):")
        Label3.Text = GL("sys_port", "Web service port:")
        cmdSave.Text = GL("sys_save", "Save")
        cmdClose.Text = GL("sys_close", "Close")

    End Sub

    ''' <summary>
    ''' Form Load: the values login reads from systeminfo (sysdno, systxt).
    ''' </summary>
    Private Sub frmSystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()

        Dim SD As New AccessDB(DBNewPath + "\" + "AHERA.mdb", "<db-password>")
        Dim tb As DataTable = SD.GetDataTable("select sysdno, systxt from systeminfo")
        SD.CloseDB()
        If tb.Rows.Count > 0 Then
            ' As at login, an interval of 30 seconds or less counts as 30.
            numInterval.Value = Math.Min(Math.Max(CInt(tb.Rows(0)("sysdno")), 30), CInt(numInterval.Maximum))
            txtPort.Text = tb.Rows(0)("systxt").ToString()
        Else
            numInterval.Value = SwitchInterval
            txtPort.Text = Httpport
        End If
    End Sub

    ''' <summary>
    ''' Save Change
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim port As String = Trim(txtPort.Text)

        ' The port is written into webpara.src through CInt(Httpport), so it must be a number.
        If Not IsNumeric(port) OrElse Val(port) < 1 OrElse Val(port) > 65535 Then
            MsgBox(GL("sys_message2", "This is a error prot number!"))
            txtPort.Focus()
            Exit Sub
        End If
        port = CStr(CInt(port))

        cmdSave.Enabled = False
        Dim SD As New AccessDB(DBNewPath + "\" + "AHERA.mdb", "<db-password>")
        SD.Execute("update systeminfo set sysdno=@p0, systxt=@p1", CInt(numInterval.Value), port)
        SD.CloseDB()

        ' Login reads these only once, so they are applied here too.
        SwitchInterval = CInt(numInterval.Value)
        Httpport = port

        MsgBox(GL("sys_msg_save", "System set up success."))
        cmdSave.Enabled = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
