' Sends pan-tilt, zoom, focus and preset commands to the camera on the current page, and lays out
' the video tiles in the main panel. Each command method first stops Timer4. It then loads
' CameraIP, CameraPort, CameraAct and CameraPwd from the dev_ arrays at index Page - 1 and sends
' one HTTP request. The GET-based methods choose an endpoint from the PT and RS485 hardware flags
' and the platform type that dd(Page - 1) reports, while the methods ending in 3 post form fields
' to pantiltcontrol.cgi. DisplayVideo2 starts each visible tile's stream and ChangeViewSize later
' recomputes the tile bounds, and both share colCh, colPage, Page and nowCh.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Declare Variables"

#End Region

	''' <summary>
	''' Moves the current page's camera to a named preset. On PT hardware act is passed to
	''' ptctrl.cgi unchanged. On RS485 hardware Position1 to Position8 are translated first. If
	''' neither flag is "1", no request is sent, but the Timer4 handling at the end still runs.
	''' </summary>
	Private Sub GoPreset(ByVal act As String)
		' Timer4 is stopped before the request and turned back on afterwards only when
		' LabSwitch.Text is non-empty, so an empty label leaves it off even if it was running
		' before.
		Timer4.Enabled = False
		
		CameraIP = dev_ip(Page - 1)
		CameraPort = dev_port(Page - 1)
		CameraAct = dev_uid(Page - 1)
		CameraPwd = dev_pwd(Page - 1)
        Dim html, url As String
        ' PT is tested before RS485, so a device reporting both flags as "1" gets the ptctrl.cgi
        ' form.
        If dd(Page - 1).CGI_ParamGet("Hardware", "PT") = "1" Then
            url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=move&Cmd=" & act
            html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
        ElseIf dd(Page - 1).CGI_ParamGet("Hardware", "RS485") = "1" Then
            If dd(Page - 1).CGI_ParamGet("System.Info", "PlatformType") = "2" Then
                ' Platform type 2 takes the bare preset digit with action=goto. For example,
                ' Position3 becomes Cmd=3. Names outside Position1 to Position8 pass through
                ' unchanged.
                If act = "Position1" Then
                    act = "1"
                ElseIf act = "Position2" Then
                    act = "2"
                ElseIf act = "Position3" Then
                    act = "3"
                ElseIf act = "Position4" Then
                    act = "4"
                ElseIf act = "Position5" Then
                    act = "5"
                ElseIf act = "Position6" Then
                    act = "6"
                ElseIf act = "Position7" Then
                    act = "7"
                ElseIf act = "Position8" Then
                    act = "8"
                End If
                url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=goto&Cmd=" & act
            Else
                ' Other platforms take a p-prefixed preset with action=move and Speed=6. For
                ' example, Position3 becomes Cmd=p3.
                If act = "Position1" Then
                    act = "p1"
                ElseIf act = "Position2" Then
                    act = "p2"
                ElseIf act = "Position3" Then
                    act = "p3"
                ElseIf act = "Position4" Then
                    act = "p4"
                ElseIf act = "Position5" Then
                    act = "p5"
                ElseIf act = "Position6" Then
                    act = "p6"
                ElseIf act = "Position7" Then
                    act = "p7"
                ElseIf act = "Position8" Then
                    act = "p8"
                End If
                url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Speed=6&Cmd=" & act
            End If
            html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
        End If


        If LabSwitch.Text = "" Then
			Timer4.Enabled = False
		Else
			Timer4.Enabled = True

		End If
	End Sub

	''' <summary>
	''' Moves to a preset by posting PanTiltPresetPositionMove=pos as form data. pos is sent exactly
	''' as given, and no hardware flags are checked, unlike GoPreset.
	''' </summary>
	Private Sub GoPreset3(ByVal pos As String)
		Timer4.Enabled = False
        CameraIP = dev_ip(Page - 1)
        CameraPort = dev_port(Page - 1)
        CameraAct = dev_uid(Page - 1)
        CameraPwd = dev_pwd(Page - 1)
        Dim url, paramstring, html As String

        url = "http://" & CameraIP & ":" & CameraPort & "/pantiltcontrol.cgi"
        paramstring = "PanTiltPresetPositionMove=" & pos
        html = Common.PerformPost(url, paramstring, CameraAct, CameraPwd)

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

	''' <summary>
	''' Sends one PTZ command for the current page's camera. Lens and patrol commands try RS485
	''' before PT, while all other commands, such as directions and home, try PT before RS485. When
	''' neither branch matches, no request is sent, but the Timer4 handling at the end still runs.
	''' </summary>
	Private Sub PTZAction(ByVal act As String)
		Timer4.Enabled = False
		CameraIP = dev_ip(Page - 1)
		CameraPort = dev_port(Page - 1)
		CameraAct = dev_uid(Page - 1)
		CameraPwd = dev_pwd(Page - 1)
		Dim html, url As String
        ' This is the lens and patrol group. Of these ten names, PT hardware handles only
        ' stoppatrol, autopatrol, zoomin and zoomout, so focus and iris commands on a PT-only
        ' device send nothing.
        If act = "stoppatrol" Or act = "autopatrol" Or act = "zoomin" Or act = "zoomout" Or act = "focusfar" Or act = "focusnear" Or act = "irisopen" Or act = "irisclose" Or act = "autofocus" Or act = "focusmanual" Then
            If dd(Page - 1).CGI_ParamGet("Hardware", "RS485") = "1" Then
                ' Platform type 2 switches autofocus on or off with Set=on and Set=off, turns
                ' stoppatrol into Cmd=stop, and passes any other name as Cmd with no speed.
                If dd(Page - 1).CGI_ParamGet("System.Info", "PlatformType") = "2" Then
                    If act = "autofocus" Then
                        url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=autofocus&Set=on"
                        html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                    ElseIf act = "focusmanual" Then
                        url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=autofocus&Set=off"
                        html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                    Else
                        If act = "stoppatrol" Then
                            url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=stop"
                            html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                        Else
                            url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=" & act
                            html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                        End If
                    End If
                Else
                    ' On other platforms the two focus-mode commands go to /admin/rs485ctrl.cgi
                    ' with lowercase speed and cmd parameters. The rest go to rs485ctl.cgi at
                    ' Speed=6, so stoppatrol is sent as Cmd=stoppatrol here.
                    If act = "autofocus" Or act = "focusmanual" Then
                        url = "http://" & CameraIP & ":" & CameraPort & "/admin/rs485ctrl.cgi?speed=6&cmd=" & act
                        html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                    Else
                        url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Speed=6&Cmd=" & act
                        html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                    End If
                End If
            ElseIf dd(Page - 1).CGI_ParamGet("Hardware", "PT") = "1" Then
                ' PT uses a separate zoom action. For example, zoomin becomes action=zoom&Cmd=in,
                ' and stoppatrol becomes Cmd=stop.
                If act = "stoppatrol" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=move&Cmd=stop"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                ElseIf act = "autopatrol" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=move&Cmd=autopatrol"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                ElseIf act = "zoomin" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=zoom&Cmd=in"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                ElseIf act = "zoomout" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=zoom&Cmd=out"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                End If
            End If
        ElseIf dd(Page - 1).CGI_ParamGet("Hardware", "PT") = "1" Then
            ' Movement names are passed straight through. For example, act = "left" gives
            ' ptctrl.cgi?action=move&Cmd=left.
            url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/ptctrl.cgi?action=move&Cmd=" & act
            html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
        ElseIf dd(Page - 1).CGI_ParamGet("Hardware", "RS485") = "1" Then
            If dd(Page - 1).CGI_ParamGet("System.Info", "PlatformType") = "2" Then
                ' On platform type 2, home is sent as goto preset 9. The four directions carry
                ' Set=step, and any other name is sent as Cmd with no speed.
                If act = "home" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=goto&Cmd=" & "9"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                ElseIf act = "left" Or act = "right" Or act = "up" Or act = "down" Then
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=" & act & "&Set=step"
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                Else
                    url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Cmd=" & act
                    html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
                End If
            Else
                ' Platforms other than type 2 take every movement name unchanged at Speed=6.
                url = "http://" & CameraIP & ":" & CameraPort & "/cgi/admin/rs485ctl.cgi?action=move&Speed=6&Cmd=" & act
                html = Common.GetWebPage(url, CameraAct, CameraPwd, "")
            End If
        End If
		If LabSwitch.Text = "" Then
			Timer4.Enabled = False
		Else
			Timer4.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Posts one pan-tilt command. Up, Left, Home, Right and Down map to PanTiltSingleMove codes 1,
	''' 3, 4, 5 and 7, and Patrol and Stop map to PanTiltSwingMode 2 and 0.
	''' </summary>
	Private Sub PTZAction3(ByVal act As String)
		Timer4.Enabled = False

		CameraIP = dev_ip(Page - 1)
		CameraPort = dev_port(Page - 1)
		CameraAct = dev_uid(Page - 1)
		CameraPwd = dev_pwd(Page - 1)

        Dim paramstring, url, html As String

        url = "http://" & CameraIP & ":" & CameraPort & "/pantiltcontrol.cgi"
        ' A name matching no Case leaves paramstring empty, and the post is still sent with an
        ' empty body.
        paramstring = ""

        Select Case act
            Case "Up"
                paramstring = "PanTiltSingleMove=1"
            Case "Left"
                paramstring = "PanTiltSingleMove=3"
            Case "Home"
                paramstring = "PanTiltSingleMove=4"
            Case "Right"
                paramstring = "PanTiltSingleMove=5"
            Case "Down"
                paramstring = "PanTiltSingleMove=7"
            Case "Patrol"
                paramstring = "PanTiltSwingMode=2"
            Case "Stop"
                paramstring = "PanTiltSwingMode=0"
        End Select
        html = Common.PerformPost(url, paramstring, CameraAct, CameraPwd)

        If LabSwitch.Text = "" Then
            Timer4.Enabled = False
        Else
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the bounds of the tiles on the current page for nowSplit, then passes them to
    ''' each device's ChangeSize2 with that channel's format, and no connection details or frame
    ''' rate. Where icons are moved, each icon pp(ch) goes to its tile's top-right corner. Splits 12
    ''' and 16 place the channels around a larger centre view, d13. Any other split value changes
    ''' nothing.
    ''' </summary>
    Private Sub ChangeViewSize()
        Dim i, perPage, ch As Integer

        Dim tileLeft, tileWidth As Integer
        Dim tileTop, tileHeight As Integer

        ' Splits 1 to 8 are square grids of nowSplit × nowSplit tiles. Page Page shows channels
        ' (Page - 1) * perPage through Page * perPage - 1, and slots at or beyond nowCh are skipped.
        If nowSplit >= 1 And nowSplit <= 8 Then
            perPage = nowSplit * nowSplit
            colCh = nowSplit
            colPage = Page

            For i = 0 To perPage - 1
                ch = (Page - 1) * perPage + i
                If ch < nowCh Then
                    ' Integer division places the tiles. For example, with a 1001-pixel panel and
                    ' colCh = 3, slot i = 4 is in column 1 and row 1, so tileLeft = 333 + 1 = 334.
                    tileLeft = (i Mod colCh) * (Panel1.Width \ colCh) + 1
                    tileTop = (i \ colCh) * (Panel1.Height \ colCh) + 1
                    tileWidth = Panel1.Width \ colCh
                    tileHeight = Panel1.Height \ colCh
                    ' Tile sizes are rounded down to even. A 1001-pixel panel split 3 ways gives
                    ' 333, sent as 332, while tileLeft still steps by 333.
                    If tileWidth Mod 2 = 1 Then
                        tileWidth -= 1
                    End If
                    If tileHeight Mod 2 = 1 Then
                        tileHeight -= 1
                    End If
                    dd(ch).ChangeSize2(tileLeft, tileTop, tileWidth, tileHeight, dev_format(ch))
                    ' For splits 5 to 8 the icons are not moved. DisplayVideo2 shows them only
                    ' when nowSplit is 4 or less.
                    If nowSplit <> 5 And nowSplit <> 6 And nowSplit <> 7 And nowSplit <> 8 Then
                        pp(ch).Left = tileLeft + tileWidth - pp(ch).Width
                        pp(ch).Top = tileTop
                    End If
                End If
            Next
        End If
        ' The 12-way layout uses a 4 × 4 grid. The channels fill the 12 border cells and the inner
        ' 2 × 2 block is left for d13.
        If nowSplit = 12 Then
            perPage = 12
            colCh = 4
            colPage = Page
            For i = 0 To perPage - 1
                ch = (Page - 1) * perPage + i
                If ch < nowCh Then
                    tileLeft = (i Mod colCh) * (Panel1.Width \ colCh) + 1
                    tileTop = (i \ colCh) * (Panel1.Height \ colCh) + 1
                    tileWidth = Panel1.Width \ colCh
                    tileHeight = Panel1.Height \ colCh
                    If tileWidth Mod 2 = 1 Then
                        tileWidth -= 1
                    End If
                    If tileHeight Mod 2 = 1 Then
                        tileHeight -= 1
                    End If
                    ' Each slot's cell is fixed here, replacing the positions computed above.
                    ' Slots 0 to 3 are the top row, slots 4 to 7 alternate left and right edge
                    ' down rows 1 and 2, and slots 8 to 11 are the bottom row.
                    Select Case i
                        Case 0
                            tileLeft = 1
                            tileTop = 1
                        Case 1
                            ' Tiles step by the even-rounded size plus one pixel, so with tileWidth = 250
                            ' the second column starts at 252.
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1
                        Case 2
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1
                        Case 3
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1
                        Case 4
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 5
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 6
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 7
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 8
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 9
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 10
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 11
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 3
                    End Select
                    dd(ch).ChangeSize2(tileLeft, tileTop, tileWidth, tileHeight, dev_format(ch))
                    pp(ch).Left = tileLeft + tileWidth - pp(ch).Width
                    pp(ch).Top = tileTop
                End If
            Next
            ' After the loop ch is the page's last slot. It is clamped to the last channel so
            ' dev_format(ch) stays in range, and d13 uses that channel's format.
            If ch >= nowCh Then
                ch = nowCh - 1
            End If
            ' d13 starts at the second column and second row, which is the inner block's top-left
            ' cell.
            tileLeft = 1 + (tileWidth + 1) * 1
            tileTop = 1 + (tileHeight + 1) * 1
            ' d13 spans two tiles plus the gap between them: with tileWidth = 250 it is 502 wide and
            ' starts at 252.
            tileWidth = (tileWidth + 1) * 2
            tileHeight = (tileHeight + 1) * 2
            If tileWidth Mod 2 = 1 Then
                tileWidth -= 1
            End If
            If tileHeight Mod 2 = 1 Then
                tileHeight -= 1
            End If
            d13.ChangeSize2(tileLeft, tileTop, tileWidth, tileHeight, dev_format(ch))
        End If
        ' The 16-way layout uses a 5 × 5 grid, so each tile is a fifth of the panel. The 16
        ' channels fill the border cells and the inner 3 × 3 block goes to d13.
        If nowSplit = 16 Then
            perPage = 16 : colCh = 5 : colPage = Page
            Dim nowHk As Integer = 3
            For i = 0 To perPage - 1
                ch = (Page - 1) * perPage + i
                If ch < nowCh Then
                    nowHk = 3
                    tileLeft = (i Mod colCh) * (Panel1.Width \ colCh) + 1
                    tileTop = (i \ colCh) * (Panel1.Height \ colCh) + 1
                    tileWidth = Panel1.Width \ colCh
                    tileHeight = Panel1.Height \ colCh
                    If tileWidth Mod 2 = 1 Then
                        tileWidth -= 1
                    End If
                    If tileHeight Mod 2 = 1 Then
                        tileHeight -= 1
                    End If
                    ' Slots 0 to 4 are the top row, slots 5 to 10 alternate left and right edge
                    ' down rows 1 to 3, and slots 11 to 15 are the bottom row.
                    Select Case i
                        Case 0
                            tileLeft = 1
                            tileTop = 1
                        Case 1
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1
                        Case 2
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1
                        Case 3
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1
                        Case 4
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1
                        Case 5
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 6
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 1
                        Case 7
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 8
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 2
                        Case 9
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 10
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 3
                        Case 11
                            tileLeft = 1
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 12
                            tileLeft = 1 + (tileWidth + 1) * 1
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 13
                            tileLeft = 1 + (tileWidth + 1) * 2
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 14
                            tileLeft = 1 + (tileWidth + 1) * 3
                            tileTop = 1 + (tileHeight + 1) * 4
                        Case 15
                            tileLeft = 1 + (tileWidth + 1) * 4
                            tileTop = 1 + (tileHeight + 1) * 4
                    End Select
                    dd(ch).ChangeSize2(tileLeft, tileTop, tileWidth, tileHeight, dev_format(ch))
                    pp(ch).Left = tileLeft + tileWidth - pp(ch).Width
                    pp(ch).Top = tileTop
                End If
            Next
            ' This clamps ch to the last channel, as in the 12-way layout, so d13 takes a valid
            ' format index.
            If ch >= nowCh Then
                ch = nowCh - 1
            End If
            tileLeft = 1 + (tileWidth + 1) * 1
            tileTop = 1 + (tileHeight + 1) * 1
            ' Three tiles plus gaps: with tileWidth = 200 the centre view is 603, rounded down to 602.
            tileWidth = (tileWidth + 1) * 3
            tileHeight = (tileHeight + 1) * 3
            If tileWidth Mod 2 = 1 Then
                tileWidth -= 1
            End If
            If tileHeight Mod 2 = 1 Then
                tileHeight -= 1
            End If
            d13.ChangeSize2(tileLeft, tileTop, tileWidth, tileHeight, dev_format(ch))
        End If

    End Sub

    ''' <summary>
    ''' Starts the video grid for the current page, treating split as the number of tiles per row.
    ''' All totalCh icons and devices are hidden first, and only the channels in this page's slots
    ''' are started with SetVideo2 and shown again. sender supplies the area size and is read
    ''' late-bound, so it must expose Width and Height. Nothing changes when nowCh is zero or
    ''' negative.
    ''' </summary>
    Private Sub DisplayVideo2(ByVal sender As Object, ByVal split As Integer)
        If nowCh <= 0 Then Exit Sub
        For i As Integer = 0 To totalCh - 1
            pp(i).Visible = False
        Next
        For i As Integer = 0 To totalCh - 1
            ' ShowRate is reset and every device hidden, including those on other pages, so only
            ' this page's tiles end up visible.
            dd(i).ShowRate = 1
            dd(i).Visible = False
        Next

        ' Only the 12-way and 16-way layouts use d13, so it is stopped and hidden when the layout
        ' being replaced was one of them. This relies on oldSplit still holding that earlier
        ' split.
        If oldSplit = 12 Or oldSplit = 16 Then
            d13.StopVideo()
            d13.Visible = False
        End If

        Dim perPage, ch, frameRate As Integer
        Dim tileLeft, tileTop, tileWidth, tileHeight As Integer
        perPage = split * split
        colCh = split
        colPage = Page
        ' The frame rate passed to SetVideo2 falls as tiles get smaller: 30 for one or two per row, 15
        ' for 3, 8 for 4, 3 for 5, and 1 for 6 to 8. Any other split keeps 5.
        frameRate = 5
        ' frameRate depends only on split, so setting it inside the loop gives every tile on the
        ' page the same rate.
        For i As Integer = 0 To perPage - 1
            ch = (Page - 1) * perPage + i
            If ch < nowCh Then
                Select Case split
                    Case 1
                        frameRate = 30
                    Case 2
                        frameRate = 30
                    Case 3
                        frameRate = 15
                    Case 4
                        frameRate = 8
                    Case 5
                        frameRate = 3
                    Case 6
                        frameRate = 1
                    Case 7
                        frameRate = 1
                    Case 8
                        frameRate = 1
                End Select
                ' The geometry matches the square branch of ChangeViewSize but takes its size from
                ' sender. The two agree only when sender has the same size as Panel1.
                tileLeft = (i Mod colCh) * (sender.Width \ colCh) + 1
                tileTop = (i \ colCh) * (sender.Height \ colCh) + 1

                tileWidth = sender.Width \ colCh
                tileHeight = sender.Height \ colCh
                If tileWidth Mod 2 = 1 Then
                    tileWidth -= 1
                End If
                If tileHeight Mod 2 = 1 Then
                    tileHeight -= 1
                End If

                dd(ch).SetVideo2(dev_dm(ch), dev_ip(ch), dev_port(ch), dev_uid(ch), dev_pwd(ch), tileLeft, tileTop, tileWidth, tileHeight, frameRate, dev_format(ch))
                dd(ch).Visible = True

                ' This test reads nowSplit rather than the split argument, so icons appear only if
                ' nowSplit already holds a value of 4 or less.
                If nowSplit <= 4 Then
                    pp(ch).Load(imgPath & "ball_i2.png")
                    pp(ch).Visible = True
                    ' AutoSize is set before Left is computed, so pp(ch).Width is the loaded
                    ' image's width and the icon's right edge lines up with the tile's right edge.
                    pp(ch).SizeMode = PictureBoxSizeMode.AutoSize
                    pp(ch).Left = tileLeft + tileWidth - pp(ch).Width
                    pp(ch).Top = tileTop
                    ' Tag holds the channel index ch for this icon.
                    pp(ch).Tag = ch
                    ' The tooltip shows the localized camera-name label with the title, IP and
                    ' port on separate lines.
                    ToolTip1.SetToolTip(pp(ch), Module1.GL("camera_name", "Camera Name") & ": " & dev_title(ch) & vbCrLf & "IP: " & dev_ip(ch) & vbCrLf & "Port: " & CStr(dev_port(ch)))
                    pp(ch).BringToFront()
                End If
            End If
        Next
    End Sub

End Class
