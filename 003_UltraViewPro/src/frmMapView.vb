''' <summary>
''' Shows a live view of one camera, taken from stored data. On load the form reads the camera's row
''' from vDeviceCamera by ShowCameraID and puts its name on the label. When dm_nvr is "1" or "2", it
''' configures AxUltraCamX1 with the device address, web port and b64encs-processed credentials,
''' then starts playback in a 320x240 window. The control stays hidden while it is configured.
''' Closing the form by any route disposes the control in FormClosing.
''' </summary>
Public Class frmMapView

    Private Sub LoadString()
        Me.Text = GL("emap_live", "Live Monitor")
        cmdClose.Text = GL("close_window", "Close Window")

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmMapView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmMapView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing here rather than in cmdClose_Click releases the camera control whether the
        ' form closes from the button or from the window's own close box.
        AxUltraCamX1.Dispose()
    End Sub

    Private Sub frmMapView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Captions are set first, so the form shows its text even if the lookup below returns no
        ' camera.
        LoadString()

        Dim cn = New AccessDB(DBNewPath & "\AHERA.mdb", "DB_PASSWORD_PLACEHOLDER")
        Dim rs As DataTable
        ' ShowCameraID is concatenated straight into the query and only the first returned row is
        ' read. With no rows, the label and the camera control are left untouched.
        rs = cn.GetDataTable("select * from vDeviceCamera where cameraid=" & ShowCameraID & " order by camerainfo.nvrcam")
        If rs.Rows.Count > 0 Then
            labCamera.Text = GL("camera_name", "Camera Name") & ":" & rs.Rows(0).Item("cameraname")

            Dim LoginInfo As String
            ' dm_nvr is compared against the strings "1" and "2", and both branches configure the
            ' control the same way. Any other value leaves the control unconfigured.
            Select Case rs.Rows(0).Item("dm_nvr")
                Case "2"
                    Try
                        AxUltraCamX1.Visible = False
                        ' Account and password are joined with a colon, so account "admin" and
                        ' password "1234" become "admin:1234" before b64encs is applied.
                        LoginInfo = rs.Rows(0).Item("account") & ":" & rs.Rows(0).Item("passwd")
                        LoginInfo = b64encs(LoginInfo)
                        AxUltraCamX1.Top = 24
                        AxUltraCamX1.Left = 1
                        AxUltraCamX1.Width = 320
                        AxUltraCamX1.Height = 240
                        AxUltraCamX1.RemoteHost = rs.Rows(0).Item("deviceip")
                        AxUltraCamX1.RemotePort = rs.Rows(0).Item("webport")
                        AxUltraCamX1.AccountCode = LoginInfo
                        AxUltraCamX1.SetAutoScale(1)
                        AxUltraCamX1.SetUnavailableMsg(80, RGB(0, 0, 0), RGB(255, 204, 0), 32, "Connecting...")

                        ' The cam_format values 0, 1 and 2 pass through unchanged as the first
                        ' PlayWindow argument, and any other value falls back to 0.
                        Select Case rs.Rows(0).Item("cam_format")
                            Case 0
                                AxUltraCamX1.PlayWindow(0, 320, 240)
                            Case 1
                                AxUltraCamX1.PlayWindow(1, 320, 240)
                            Case 2
                                AxUltraCamX1.PlayWindow(2, 320, 240)
                            Case Else
                                AxUltraCamX1.PlayWindow(0, 320, 240)
                        End Select

                        AxUltraCamX1.Visible = True
                    Catch ex As System.Exception
                        ' Visible is set to True only after every call succeeds, so a failure
                        ' anywhere above leaves the control hidden. The message shows the fixed
                        ' text followed by the exception's own message.
                        MsgBox(GL("dv_msg14", "Setting is worong or network fail, can not connect to the IP Camera!") & ex.Message)
                    End Try
                Case "1"
                    Try
                        AxUltraCamX1.Visible = False
                        LoginInfo = rs.Rows(0).Item("account") & ":" & rs.Rows(0).Item("passwd")
                        LoginInfo = b64encs(LoginInfo)
                        AxUltraCamX1.Top = 24
                        AxUltraCamX1.Left = 1
                        AxUltraCamX1.Width = 320
                        AxUltraCamX1.Height = 240
                        AxUltraCamX1.RemoteHost = rs.Rows(0).Item("deviceip")
                        AxUltraCamX1.RemotePort = rs.Rows(0).Item("webport")
                        AxUltraCamX1.AccountCode = LoginInfo
                        AxUltraCamX1.SetAutoScale(1)
                        AxUltraCamX1.SetUnavailableMsg(80, RGB(0, 0, 0), RGB(255, 204, 0), 32, "Connecting...")
                        Select Case rs.Rows(0).Item("cam_format")
                            Case 0
                                AxUltraCamX1.PlayWindow(0, 320, 240)
                            Case 1
                                AxUltraCamX1.PlayWindow(1, 320, 240)
                            Case 2
                                AxUltraCamX1.PlayWindow(2, 320, 240)
                            Case Else
                                AxUltraCamX1.PlayWindow(0, 320, 240)
                        End Select

                        AxUltraCamX1.Visible = True
                    Catch ex As System.Exception
                        MsgBox(GL("dv_msg14", "Setting is worong or network fail, can not connect to the IP Camera!") & ex.Message)
                    End Try
            End Select
        End If
    End Sub
End Class
