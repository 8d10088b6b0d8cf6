''' <summary>
''' Opens a camera's motion-detection view from the values currently typed into the owning frmDevice
''' form rather than from stored data. Load needs an IP address and an account, fills in port 80
''' when none is given, picks a control language from syslang and a stream from the owner's radio
''' buttons. Back stops the video, waits, disposes the control and closes the form.
''' </summary>
Public Class frmMotion

    Private Sub frmMotion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frmSetup As frmDevice
        ' Every camera setting below is read from this owner's fields, so the form must be shown
        ' with a frmDevice as its Owner.
        frmSetup = Owner
        Me.Text = GL("set_motion", "Set Motion")

        cmdMotionBack.Text = GL("motion_back", "Back")
        Try
            ' Only the IP address and the account are required, so an empty password still
            ' attempts a connection.
            If Trim(frmSetup.txtIPAddress.Text) <> "" And Trim(frmSetup.txtConnectAct.Text) <> "" Then

                AxUltraCamX1.RemoteHost = Trim(frmSetup.txtIPAddress.Text) 'IP Address
                Dim LoginInfo As String = Trim(frmSetup.txtConnectAct.Text) & ":" & Trim(frmSetup.txtConnectPwd.Text) 'Camera Username and Password
                LoginInfo = b64encs(LoginInfo)
                If Trim(frmSetup.txtWebport.Text) <> "" Then
                    ' CInt throws on non-numeric text, and the Catch below reports it as a
                    ' connection failure.
                    AxUltraCamX1.RemotePort = CInt(frmSetup.txtWebport.Text)
                Else
                    AxUltraCamX1.RemotePort = 80
                    ' Writing the default back to the owner form keeps its field in step with the
                    ' port actually used.
                    frmSetup.txtWebport.Text = 80
                End If
                AxUltraCamX1.AccountCode = LoginInfo
                AxUltraCamX1.SetAutoScale(1)

                ' syslang values 0, 1 and 2 pass through unchanged, 3 maps to 6, 4 maps to 7, and
                ' anything else falls back to 0.
                If syslang = 0 Then
                    AxUltraCamX1.SetLanguage(0)
                    AxUltraCamX1.MotionDetect()
                ElseIf syslang = 1 Then
                    AxUltraCamX1.SetLanguage(1)
                    AxUltraCamX1.MotionDetect()
                ElseIf syslang = 2 Then
                    AxUltraCamX1.SetLanguage(2)
                    AxUltraCamX1.MotionDetect()
                ElseIf syslang = 3 Then
                    AxUltraCamX1.SetLanguage(6)
                    AxUltraCamX1.MotionDetect()
                ElseIf syslang = 4 Then
                    AxUltraCamX1.SetLanguage(7)
                    AxUltraCamX1.MotionDetect()
                Else
                    AxUltraCamX1.SetLanguage(0)
                    AxUltraCamX1.MotionDetect()
                End If

                ' RBStreamType selects stream 0 and RBStreamType2 selects stream 2. When neither
                ' is checked, stream 1 is used.
                If frmSetup.RBStreamType.Checked = True Then
                    AxUltraCamX1.PlayVideo(0)
                ElseIf frmSetup.RBStreamType2.Checked = True Then
                    AxUltraCamX1.PlayVideo(2)
                Else
                    AxUltraCamX1.PlayVideo(1)
                End If

                AxUltraCamX1.Visible = True
                Me.BringToFront()
            Else
                MsgBox(GL("dv_msg24", "Please setup the device information!"))
                Exit Sub
            End If
        Catch ex As System.Exception
            MsgBox(GL("dv_msg25", "Setting is worong or network fail, can not connect to the IP Camera!") & ex.Message)
        End Try

    End Sub

    Private Sub cmdMotionBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMotionBack.Click
        AxUltraCamX1.StopVideo()
        ' The two-second pause between StopVideo and Dispose blocks the UI thread for that whole
        ' time.
        Sleep(2000)
        AxUltraCamX1.Dispose()
        Me.Close()
    End Sub
End Class
