' Wraps one hidden camera viewer control, placed on a host form, behind a single object that
' connects it to a networked camera, sizes and positions it, and starts or stops video, audio,
' talk and snapshots. Each call stores its connection settings in fields, then acts only when
' Model is "2"; other model codes only update the stored fields or return empty or default values.
' A caller must construct the object first, configure it through SetVideo, SetVideo2, PlayVideo1
' or PlayVideo2, and can then move or resize it with PlayVideo, ChangeSize or ChangeSize2.
Imports System.Text
Public Class Video
    ''' <summary>
    ''' Model code that selects the behaviour of nearly every member; only "2" drives the control,
    ''' "3" is matched in the CGI functions but does nothing.
    ''' </summary>
    Dim Model As String
    Dim HostIP As String
    Dim Webport As Integer
    Dim USERID As String
    Dim PASSWD As String
    Dim Channel As Integer
    Dim Framerate As Integer
    Dim StreamType As Integer
    ''' <summary>
    ''' Default viewer size used by SetVideo until a Play or SetVideo2 call replaces it; SetVideo2
    ''' compares against these to decide whether to resize.
    ''' </summary>
    Dim Videowidth As Integer = 320
    Dim Videoheight As Integer = 240
    ''' <summary>
    ''' The single control instance created in the constructor and reused by every later call, so
    ''' New must run before anything else.
    ''' </summary>
    Dim uCamManagerX1 As AxUCamManagerLib.AxUCamManagerX

    ''' <summary>
    ''' Base64 of the UTF-8 bytes of a string, used for the "user:password" account code in the form
    ''' HTTP Basic authentication uses; for example "ab:cd" becomes "YWI6Y2Q=".
    ''' </summary>
    Function b64encs2(ByVal st As String) As String
        Return System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(st))
    End Function

    ''' <summary>
    ''' Creates the control and attaches it to the caller's form, hidden at position 1,1 until a
    ''' later call shows it through Visible.
    ''' </summary>
    Public Sub New(ByVal md As String, sender As Object)
        Model = md
        uCamManagerX1 = New AxUCamManagerLib.AxUCamManagerX
        ' sender is late-bound, so any object passed here must expose a Controls collection or
        ' this line fails at run time.
        sender.Controls.Add(uCamManagerX1)
        uCamManagerX1.Visible = False
        uCamManagerX1.Left = 1
        uCamManagerX1.Top = 1
    End Sub

    ''' <summary>
    ''' Stores every setting and, for model "2", pushes host, port, the current stored size,
    ''' credentials, show rate and auto-scaling to the control without starting playback; Channel is
    ''' stored but never passed to the control.
    ''' </summary>
    Public Sub SetVideo(ByVal md As String, ByVal ip As String, ByVal port As Integer, ByVal uid As String, ByVal pwd As String, ByVal ch As Integer, ByVal fr As Integer)
        Model = md
        HostIP = ip
        Webport = port
        USERID = uid
        PASSWD = pwd
        Channel = ch
        Framerate = fr

        Select Case Model
            Case "2"
                uCamManagerX1.RemoteHost = HostIP
                uCamManagerX1.RemotePort = Webport
                uCamManagerX1.Width = Videowidth
                uCamManagerX1.Height = Videoheight

                uCamManagerX1.AccountCode = b64encs2(USERID & ":" & PASSWD)
                uCamManagerX1.SetShowRate(fr)
                uCamManagerX1.SetAutoScale(1)
        End Select
    End Sub

    ''' <summary>
    ''' Reconfigures an already created viewer while avoiding a reconnect when it can; the model is
    ''' compared first, then the host and port decide between a full restart and a move or resize in
    ''' place.
    ''' </summary>
    Public Sub SetVideo2(ByVal md As String, ByVal ip As String, ByVal port As Integer, ByVal uid As String, ByVal pwd As String, x As Integer, y As Integer, ww As Integer, hh As Integer, ByVal fr As Integer, cformat As String)
        Dim f1, f2 As Integer

        ' A model change stops whatever the control is playing before the new code is adopted, so
        ' the branches below already see the new Model.
        If Model <> md Then
            uCamManagerX1.StopVideo()
            Model = md
        End If
        ' Only a host or port change counts as a new connection; with the same host and port, new
        ' credentials, format or channel are not applied and the else branch just moves the
        ' viewer.
        If Not (HostIP = ip) Or Not (Webport = port) Then
            HostIP = ip
            Webport = port
            USERID = uid
            PASSWD = pwd
            Framerate = fr
            Videowidth = ww
            Videoheight = hh
            ' StreamType is an Integer, so the format string is converted implicitly here, e.g.
            ' "1" becomes 1.
            StreamType = cformat
            Select Case Model
                Case "2"
                    uCamManagerX1.StopVideo()
                    uCamManagerX1.Left = x
                    uCamManagerX1.Top = y
                    uCamManagerX1.Width = ww
                    uCamManagerX1.Height = hh

                    uCamManagerX1.RemoteHost = HostIP
                    uCamManagerX1.RemotePort = Webport
                    uCamManagerX1.AccountCode = b64encs2(USERID & ":" & PASSWD)
                    uCamManagerX1.SetShowRate(fr)

                    ' Picks two numbers for the connecting message from the viewer width: ww = 320
                    ' falls in 265 To 342 and gives f1 = 22, f2 = 50. A width in none of these
                    ' ranges, such as 640 or 360, leaves both at 0.
                    Select Case ww
                        Case 799 To 1024
                            f1 = 56
                            f2 = 240
                        Case 399 To 512
                            f1 = 32
                            f2 = 80
                        Case 265 To 342
                            f1 = 22
                            f2 = 50
                        Case 159 To 256
                            f1 = 18
                            f2 = 30
                        Case 132 To 158
                            f1 = 16
                            f2 = 20
                        Case 113 To 131
                            f1 = 16
                            f2 = 10
                        Case 99 To 112
                            f1 = 12
                            f2 = 10
                    End Select
                    ' Sets the overlay shown while no video is available: the two width-dependent
                    ' numbers, black and an amber RGB(255, 204, 0), and the text "Connecting...".
                    uCamManagerX1.SetUnavailableMsg(f2, RGB(0, 0, 0), RGB(255, 204, 0), f1, "Connecting...")
                    ' The format string picks the PlayWindow mode 0, 1 or 2; any other value
                    ' leaves the control configured but never starts playback.
                    Select Case cformat
                        Case "0"
                            uCamManagerX1.PlayWindow(0, ww, hh)
                        Case "1"
                            uCamManagerX1.PlayWindow(1, ww, hh)
                        Case "2"
                            uCamManagerX1.PlayWindow(2, ww, hh)
                    End Select
            End Select
        Else
            ' Same host and port: the stream keeps running, only position and show rate change,
            ' and the size is pushed only when it differs from the stored one.
            Framerate = fr

            Select Case md
                Case "2"
                    uCamManagerX1.Left = x
                    uCamManagerX1.Top = y

                    uCamManagerX1.SetShowRate(fr)
                    ' Updating the stored size here keeps the next SetVideo2 comparison accurate.
                    If ww <> Videowidth Or hh <> Videoheight Then
                        Videowidth = ww
                        Videoheight = hh
                        uCamManagerX1.Width = ww
                        uCamManagerX1.Height = hh
                    End If
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Full connect-and-play: stores every argument, then for model "2" stops any current stream,
    ''' sets geometry, connection and credentials, and starts PlayWindow in the requested format.
    ''' </summary>
    Public Sub PlayVideo1(ByVal md As String, ByVal ip As String, ByVal port As Integer, ByVal uid As String, ByVal pwd As String, ByVal ch As Integer, ByVal fr As Integer, x As Integer, y As Integer, ww As Integer, hh As Integer, cformat As String)
        Dim f1, f2 As Integer
        Model = md
        HostIP = ip
        Webport = port
        USERID = uid
        PASSWD = pwd
        Channel = ch
        Framerate = fr
        Videowidth = ww
        Videoheight = hh
        StreamType = cformat

        Select Case Model
            Case "2"
                ' Stopping first ensures PlayWindow starts a fresh stream with the new host and
                ' credentials rather than running on top of the old one.
                uCamManagerX1.StopVideo()

                uCamManagerX1.Left = x
                uCamManagerX1.Top = y
                uCamManagerX1.Width = ww
                uCamManagerX1.Height = hh

                uCamManagerX1.RemoteHost = HostIP
                uCamManagerX1.RemotePort = Webport

                uCamManagerX1.AccountCode = b64encs2(USERID & ":" & PASSWD)
                uCamManagerX1.SetShowRate(fr)

                ' Same width table as SetVideo2; for example ww = 120 falls in 113 To 131 and
                ' gives f1 = 16, f2 = 10.
                Select Case ww
                    Case 799 To 1024
                        f1 = 56
                        f2 = 240
                    Case 399 To 512
                        f1 = 32
                        f2 = 80
                    Case 265 To 342
                        f1 = 22
                        f2 = 50
                    Case 159 To 256
                        f1 = 18
                        f2 = 30
                    Case 132 To 158
                        f1 = 16
                        f2 = 20
                    Case 113 To 131
                        f1 = 16
                        f2 = 10
                    Case 99 To 112
                        f1 = 12
                        f2 = 10
                End Select
                uCamManagerX1.SetUnavailableMsg(f2, RGB(0, 0, 0), RGB(255, 204, 0), f1, "Connecting...")
                Select Case cformat
                    Case "0"
                        uCamManagerX1.PlayWindow(0, ww, hh)
                    Case "1"
                        uCamManagerX1.PlayWindow(1, ww, hh)
                    Case "2"
                        uCamManagerX1.PlayWindow(2, ww, hh)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Asks the control to save the current frame to the given file name; any exception is shown to
    ''' the user in a message box and not passed on to the caller.
    ''' </summary>
    Public Sub Snapshot(ByVal f As String)
        Select Case Model
            Case "2"
                Try
                    uCamManagerX1.SnapFileName = f
                    uCamManagerX1.SnapVideo()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' PlayAudio, StopAudio, TalkOn and TalkOff forward to the control only for model "2" and do
    ''' nothing for other codes.
    ''' </summary>
    Public Sub PlayAudio()
        Select Case Model
            Case "2"
                uCamManagerX1.PlayAudio()
        End Select
    End Sub
    Public Sub StopAudio()
        Select Case Model
            Case "2"
                uCamManagerX1.StopAudio()
        End Select
    End Sub

    Public Sub TalkOn()
        Select Case Model
            Case "2"
                uCamManagerX1.TalkOn()
        End Select
    End Sub
    Public Sub TalkOff()
        Select Case Model
            Case "2"
                uCamManagerX1.TalkOff()
        End Select
    End Sub
    ''' <summary>
    ''' The getter returns the stored rate; the setter forwards to the control whatever the model
    ''' is, unlike most members here.
    ''' </summary>
    Property ShowRate() As Integer
        Get
            Return Framerate
        End Get
        Set(value As Integer)
            Framerate = value
            uCamManagerX1.SetShowRate(value)
        End Set
    End Property

    ''' <summary>
    ''' Passes the scale factor straight to the control for model "2".
    ''' </summary>
    Public Sub SetImgScale(s As Double)
        Select Case Model
            Case "2"
                uCamManagerX1.SetImgScale(s)
        End Select
    End Sub

    ''' <summary>
    ''' Connects and plays like PlayVideo1 but does not stop the current stream first and does not
    ''' store fr in Framerate, so ShowRate keeps its previous value.
    ''' </summary>
    Public Sub PlayVideo2(ByVal x As Integer, ByVal y As Integer, ByVal ww As Integer, hh As Integer, ByVal md As String, ByVal ip As String, ByVal port As Integer, ByVal uid As String, ByVal pwd As String, ByVal ch As Integer, ByVal sender As Object, ByVal fr As Integer, cformat As String)
        Dim f1, f2 As Integer

        Model = md
        HostIP = ip
        Webport = port
        USERID = uid
        PASSWD = pwd
        Channel = ch
        Videowidth = ww
        Videoheight = hh

        Select Case Model
            Case "2"
                uCamManagerX1.Left = x
                uCamManagerX1.Top = y

                uCamManagerX1.RemoteHost = ip
                uCamManagerX1.RemotePort = port
                uCamManagerX1.Width = ww
                uCamManagerX1.Height = hh
                uCamManagerX1.AccountCode = b64encs2(uid & ":" & pwd)
                uCamManagerX1.SetShowRate(fr)

                ' This table adds a 513 To 798 band and widens 265 To 342 to 265 To 398, so ww =
                ' 640 gives f1 = 40, f2 = 160 here but leaves both at 0 in the other methods.
                Select Case ww
                    Case 799 To 1024
                        f1 = 56
                        f2 = 240
                    Case 513 To 798
                        f1 = 40
                        f2 = 160
                    Case 399 To 512
                        f1 = 32
                        f2 = 80
                    Case 265 To 398
                        f1 = 22
                        f2 = 50
                    Case 159 To 256
                        f1 = 18
                        f2 = 30
                    Case 132 To 158
                        f1 = 16
                        f2 = 20
                    Case 113 To 131
                        f1 = 16
                        f2 = 10
                    Case 99 To 112
                        f1 = 12
                        f2 = 10
                End Select
                uCamManagerX1.SetUnavailableMsg(f2, RGB(0, 0, 0), RGB(255, 204, 0), f1, "Connecting...")

                Select Case cformat
                    Case "0"
                        uCamManagerX1.PlayWindow(0, ww, hh)
                    Case "1"
                        uCamManagerX1.PlayWindow(1, ww, hh)
                    Case "2"
                        uCamManagerX1.PlayWindow(2, ww, hh)
                End Select

        End Select
    End Sub
    ''' <summary>
    ''' Restarts playback at a new position and size using the connection already stored on the
    ''' control, so a connect call must have run before it.
    ''' </summary>
    Public Sub PlayVideo(ByVal x As Integer, ByVal y As Integer, ByVal ww As Integer, hh As Integer, cformat As String)
        Dim f1, f2 As Integer

        Select Case Model
            Case "2"
                uCamManagerX1.Left = x
                uCamManagerX1.Top = y
                uCamManagerX1.Width = ww
                uCamManagerX1.Height = hh

                Select Case ww
                    Case 799 To 1024
                        f1 = 56
                        f2 = 240
                    Case 399 To 512
                        f1 = 32
                        f2 = 80
                    Case 265 To 342
                        f1 = 22
                        f2 = 50
                    Case 159 To 256
                        f1 = 18
                        f2 = 30
                    Case 132 To 158
                        f1 = 16
                        f2 = 20
                    Case 113 To 131
                        f1 = 16
                        f2 = 10
                    Case 99 To 112
                        f1 = 12
                        f2 = 10
                End Select
                uCamManagerX1.SetUnavailableMsg(f2, RGB(0, 0, 0), RGB(255, 204, 0), f1, "Connecting...")
                Select Case cformat
                    Case "0"
                        uCamManagerX1.PlayWindow(0, ww, hh)
                    Case "1"
                        uCamManagerX1.PlayWindow(1, ww, hh)
                    Case "2"
                        uCamManagerX1.PlayWindow(2, ww, hh)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Performs the same steps as PlayVideo, calling PlayWindow again at the new size.
    ''' </summary>
    Public Sub ChangeSize(ByVal x As Integer, ByVal y As Integer, ByVal ww As Integer, hh As Integer, cformat As String)
        Dim f1, f2 As Integer

        Select Case Model
            Case "2"
                uCamManagerX1.Left = x
                uCamManagerX1.Top = y
                uCamManagerX1.Width = ww
                uCamManagerX1.Height = hh

                Select Case ww
                    Case 799 To 1024
                        f1 = 56
                        f2 = 240
                    Case 399 To 512
                        f1 = 32
                        f2 = 80
                    Case 265 To 342
                        f1 = 22
                        f2 = 50
                    Case 159 To 256
                        f1 = 18
                        f2 = 30
                    Case 132 To 158
                        f1 = 16
                        f2 = 20
                    Case 113 To 131
                        f1 = 16
                        f2 = 10
                    Case 99 To 112
                        f1 = 12
                        f2 = 10
                End Select
                uCamManagerX1.SetUnavailableMsg(f2, RGB(0, 0, 0), RGB(255, 204, 0), f1, "Connecting...")
                Select Case cformat
                    Case "0"
                        uCamManagerX1.PlayWindow(0, ww, hh)
                    Case "1"
                        uCamManagerX1.PlayWindow(1, ww, hh)
                    Case "2"
                        uCamManagerX1.PlayWindow(2, ww, hh)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Moves and resizes the control only, without calling PlayWindow, so the running stream is not
    ''' restarted.
    ''' </summary>
    Public Sub ChangeSize2(ByVal x As Integer, ByVal y As Integer, ByVal ww As Integer, hh As Integer, cformat As String)
        Select Case Model
            Case "2"
                uCamManagerX1.Left = x
                uCamManagerX1.Top = y
                uCamManagerX1.Width = ww
                uCamManagerX1.Height = hh
        End Select
    End Sub

    ''' <summary>
    ''' Reads a camera parameter from group sG and name sN through the control for model "2"; any
    ''' other model, including "3", returns "".
    ''' </summary>
    Public Function CGI_ParamGet(ByVal sG As String, ByVal sN As String) As String
        Dim sRet As String = ""
        Select Case Model
            Case "2"
                sRet = uCamManagerX1.CGI_ParamGet(sG, sN)
            Case "3"
        End Select
        CGI_ParamGet = sRet
    End Function

    ''' <summary>
    ''' Writes value sV for group sG and name sN through the control for model "2" and returns its
    ''' reply; other models return "".
    ''' </summary>
    Public Function CGI_ParamSet(ByVal sG As String, ByVal sN As String, ByVal sV As String) As String
        Dim sRet As String = ""
        Select Case Model
            Case "2"
                sRet = uCamManagerX1.CGI_ParamSet(sG, sN, sV)
            Case "3"
        End Select
        CGI_ParamSet = sRet
    End Function
    ''' <summary>
    ''' StopVideo and Dispose act on the control whatever the model; after Dispose the control
    ''' cannot be used again.
    ''' </summary>
    Public Sub StopVideo()
        uCamManagerX1.StopVideo()
    End Sub
    Public Sub Dispose()
        uCamManagerX1.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the context menu straight through to the control whatever the model.
    ''' </summary>
    Property ContextMenuStrip As Object
        Get
            Return uCamManagerX1.ContextMenuStrip()
        End Get
        Set(ByVal value As Object)
            uCamManagerX1.ContextMenuStrip = value
        End Set
    End Property

    ''' <summary>
    ''' Visible, X, Y, Width and Height forward to the control only for model "2"; for any other
    ''' model the getter reaches End Get without a Return and yields the type default, False or 0,
    ''' and the setter does nothing.
    ''' </summary>
    Property Visible() As Boolean
        Get
            Select Case Model
                Case "2"
                    Return uCamManagerX1.Visible
            End Select
        End Get
        Set(ByVal value As Boolean)
            Select Case Model
                Case "2"
                    uCamManagerX1.Visible = value
            End Select

        End Set
    End Property
    Property Y() As Integer
        Get
            Select Case Model
                Case "2"
                    Return uCamManagerX1.Top
            End Select
        End Get
        Set(ByVal value As Integer)
            Select Case Model
                Case "2"
                    uCamManagerX1.Top = value
            End Select

        End Set
    End Property
    Property X() As Integer
        Get
            Select Case Model
                Case "2"
                    Return uCamManagerX1.Left
            End Select
        End Get
        Set(ByVal value As Integer)
            Select Case Model
                Case "2"
                    uCamManagerX1.Left = value
            End Select

        End Set
    End Property
    Property Width() As Integer
        Get
            Select Case Model
                Case "2"
                    Return uCamManagerX1.Width
            End Select
        End Get
        Set(ByVal value As Integer)
            Select Case Model
                Case "2"
                    uCamManagerX1.Width = value
            End Select

        End Set
    End Property
    Property Height() As Integer
        Get
            Select Case Model
                Case "2"
                    Return uCamManagerX1.Height
            End Select
        End Get
        Set(ByVal value As Integer)
            Select Case Model
                Case "2"
                    uCamManagerX1.Height = value
            End Select
        End Set
    End Property

End Class
