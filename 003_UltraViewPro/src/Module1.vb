' Holds the program's session state (login details, paths, language row, screen sizes) as public
' fields that any part of the program reads and writes, together with shared helpers. SendMSG
' passes a channel number and an action to another process's window as a WM_COPYDATA message, and
' starts that process instead when its window isn't found. GL looks up UI text in the "lang" table
' of myDS, so myDS must be loaded and syslang set before translations appear; until then callers
' get their own defaults. SaveSystemLog and Ins_ALST build SQL text and run it against the Access
' database under DBNewPath, so that path must be set first. The remaining helpers fit ListView
' columns, measure label text and pin strings for native calls.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Data
Imports System.Data.Odbc
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Module Module1

    Public APRun As Boolean
    Public LoginID As String
    Public LoginName As String
    Public LoginPwd As String
    Public LoginUserno As Integer
    Public LoginGroup As Integer
    Public SwitchInterval As Integer
    Public TotalRecChannel As Integer
    Public Httpport As String
    Public DatabaseAct As String
    Public DBNewPath As String
    Public nvrver As String
    Public HostIP As String
    Public HostName As String
    Public EMAPSQNO As Integer
    Public EMAPPAth As String
    Public ShowCameraID As String

    Public NowFun As String
    Public PreFun As String

    Public SnapshotPath As String
    Public RecordPath As String

    Public loginsw As Integer
    Public loginsh As Integer

    Public resolution As String
    Public sqno_index As Integer
    Public syslang As Integer
    Public syslangtext As String
    Public LoginSplit As Integer
    Public DeviceChangeMode As String

    ''' <summary>
    ''' These values sit in the WM_APP range (&amp;H8000 and up), which Windows leaves for messages
    ''' that applications define among themselves.
    ''' </summary>
    Public Const WM_APPCONNECTED As Integer = &H8001
    Public Const WM_APPFINISH As Integer = &H8002
    Public Const WM_APPCLIENTNOTIFY As Integer = &H8004
    ''' <summary>
    ''' The only message SendMSG sends; its lParam must point to a COPYDATASTRUCT.
    ''' </summary>
    Public Const WM_COPYDATA As Integer = &H4A
    Public Const WM_DESTROY As Integer = &H2
    Public Const WM_CLOSE As Integer = &H10

    Public myDS As New DataSet

    ''' <summary>
    ''' SendMessage does not return until the receiving window has handled the message. This is why
    ''' SendMSG can free its buffers straight after the call.
    ''' </summary>
    Public Declare Unicode Function SendMessage Lib "user32.dll" Alias "SendMessageW" (ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ' LPWStr: a Nothing class name reaches native code as a null pointer (Mono's default VB string marshalling throws for it).
    Public Declare Unicode Function FindWindow Lib "user32.dll" Alias "FindWindowW" (<MarshalAs(UnmanagedType.LPWStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpWindowName As String) As IntPtr
    Public Declare Unicode Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundW" (ByVal lpszSoundName As String, ByVal uFlags As Long) As IntPtr

    ''' <summary>
    ''' Mirrors the Win32 COPYDATASTRUCT field for field and in order, so the receiver reads dwData,
    ''' then the byte count, then the data pointer.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure COPYDATASTRUCT
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure Task
        Public nChID As Integer
        Public nAction As Integer
    End Structure

    ''' <summary>
    ''' Returns True only when the window is found and its handler returns nonzero. When the window
    ''' is missing, the server executable is started and False is returned without sending anything,
    ''' so a caller that needs the action must call again once the window exists.
    ''' </summary>
    Function SendMSG(ByVal chid As Integer, ByVal act As Integer) As Boolean
        Dim hWnd As IntPtr
        Dim SendTask As Task = Nothing
        hWnd = FindWindow(Nothing, "NVR Stream Server Pro")
        If hWnd <> IntPtr.Zero Then
            SendTask.nChID = chid
            SendTask.nAction = act
            Dim ptrcds As IntPtr
            Dim taskPtr As IntPtr
            Dim cds As COPYDATASTRUCT
            ' The Task is copied into unmanaged memory because WM_COPYDATA carries a pointer, and
            ' the receiver copies the bytes from there.
            taskPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(Task)))
            Marshal.StructureToPtr(SendTask, taskPtr, True)
            cds = New COPYDATASTRUCT
            ' dwData is the tag the receiver sees alongside the data; this code always sends 1.
            cds.dwData = CType(1, IntPtr)
            cds.cbData = Marshal.SizeOf(GetType(Task))
            cds.lpData = taskPtr
            Dim iReturn As IntPtr = Nothing
            ptrcds = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(COPYDATASTRUCT)))
            Marshal.StructureToPtr(cds, ptrcds, True)
            iReturn = SendMessage(hWnd, WM_COPYDATA, IntPtr.Zero, ptrcds)
            Marshal.FreeHGlobal(ptrcds)
            Marshal.FreeHGlobal(taskPtr)
            Return (iReturn.ToInt32 <> 0)

        Else

            Process.Start(Application.StartupPath & "\NVR Stream Server Pro.exe")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns 1 on the first call, then 2, 3 and so on. The counter lives in sqno_index for the
    ''' life of the process, and a zero or negative value restarts it at 1.
    ''' </summary>
    Public Function Getsqno() As Integer
        If sqno_index > 0 Then
            sqno_index = sqno_index + 1
        Else
            sqno_index = 1
        End If
        Return sqno_index
    End Function

    ''' <summary>
    ''' Returns the column named langKey from row syslang of the "lang" table, where syslang is a
    ''' zero-based row index. Returns defaultText when no tables are loaded, when the row is out of
    ''' range, or when the lookup throws, such as for an unknown column or a DBNull cell.
    ''' </summary>
    Public Function GL(ByVal langKey As String, ByVal defaultText As String) As String
        If myDS.Tables.Count > 0 Then
            If myDS.Tables("lang").Rows.Count() > syslang Then
                Try

                    Return myDS.Tables("lang").Rows(syslang)(langKey)
                Catch ex As Exception
                    Return defaultText
                End Try

            Else
                Return defaultText
            End If
        Else
            Return defaultText
        End If


    End Function

    ''' <summary>
    ''' The process name is lowercased before the Like test, so pattern must be lowercase.
    ''' It may use wildcards, e.g. "nvr*".
    ''' </summary>
    Public Function FindProc(ByVal pattern As String) As Boolean
        Dim procs() As Process
        FindProc = False
        procs = System.Diagnostics.Process.GetProcesses()
        For Each proc As Process In procs
            If ProcName(proc) Like pattern Then
                FindProc = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' The lowercased name of a process, or "" for one that has exited since the list was taken.
    ''' </summary>
    Public Function ProcName(ByVal proc As Process) As String
        Try
            Return LCase(proc.ProcessName)
        Catch ex As InvalidOperationException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encodes the string as UTF-8 and then as Base64, e.g. "ab" gives bytes 61 62 and the text
    ''' "YWI=".
    ''' </summary>
    Public Function b64encs(ByVal st As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(st))
    End Function

    ''' <summary>
    ''' Adds one userlog row with the login ID, Fun, the current local time as 24-hour "yyyy-MM-dd
    ''' HH:mm:ss" text, and HostName in the IP_addr column. Errors from Execute are not caught here.
    ''' </summary>
    Public Sub SaveSystemLog(ByVal Fun As String)
        Dim sql As String
        Dim db As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        sql = "Insert into userlog"
        ' Each single quote is doubled so it stays inside its SQL literal, e.g. O'Neil becomes
        ' 'O''Neil'.
        sql = sql & "(user_id,program_id,logtime,IP_addr) values ('" & Replace(Module1.LoginID, "'", "''") & "','" & Replace(Fun, "'", "''") & "','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Replace(Module1.HostName, "'", "''") & "')"
        db.Execute(sql)
    End Sub
    ''' <summary>
    ''' Returns cl_sqno as text once the insert runs, or "0" if Execute throws, so a cl_sqno of 0
    ''' can't be told apart from a failure. pflag and suno go into the SQL without quotes, so they
    ''' must already hold text that is valid as a bare SQL value.
    ''' </summary>
    Public Function Ins_ALST(ByVal cl_sqno As Integer, ByVal tbname As String, ByVal pflag As String, ByVal us_ip As String, ByVal cl_no As Integer, ByVal suno As String) As String
        Dim myacc As New AccessDB(Module1.DBNewPath & "\AHERA.mdb", "YOUR_DB_PASSWORD")
        Dim sql As String
        Dim rtstr As String = ""
        sql = "INSERT INTO CMD_ALST(cl_sqno,cl_tbname,cl_priority,cl_us_ip,cl_no,cl_crt_date,cl_crt_su,cl_upd_date,cl_upd_su) VALUES("
        sql = sql & cl_sqno & ","
        sql = sql & "'" + Replace(tbname, "'", "''") + "'"
        sql = sql & "," & pflag
        sql = sql & ",'" & Replace(us_ip, "'", "''") + "'"
        sql = sql & "," & cl_no
        ' Now is read separately for the creation and update dates, so the two values can differ
        ' when a second ticks over between them.
        sql = sql & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sql = sql & "," & suno & ""
        sql = sql & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sql = sql & "," & suno + ")"
        Try
            myacc.Execute(sql)
            rtstr = cl_sqno
        Catch ex As Exception
            rtstr = "0"
        End Try
        Return rtstr
    End Function
    ''' <summary>
    ''' Blocks the calling thread for n milliseconds; called on the UI thread, the window stops
    ''' responding for that long.
    ''' </summary>
    Public Sub Sleep(ByVal n As Integer)
        System.Threading.Thread.Sleep(n)
    End Sub

    ''' <summary>
    ''' Treats zero-width columns as hidden and skips them. Every visible column is sized to its
    ''' header, and the spare width is then shared out evenly. Returns False when no column is
    ''' visible, otherwise True.
    ''' </summary>
    Function MyAutoFitListView(ByVal lv As ListView)
        Dim i As Integer
        Dim last As Integer = -1
        Dim first As Integer = -1
        Dim totalcolumnswidth As Integer = 0
        Dim totalavailablecolumns As Integer
        Dim eachcolumnadditionalwidth As Integer

        'Setting last and first columns width automatically
        totalavailablecolumns = 0
        For i = 0 To lv.Columns.Count - 1
            If lv.Columns(i).Width <> 0 Then
                lv.AutoResizeColumn(i, ColumnHeaderAutoResizeStyle.HeaderSize)
                totalavailablecolumns += 1
                last = i
                If first = -1 Then
                    first = i
                End If
                totalcolumnswidth += lv.Columns(i).Width
            End If
        Next
        If first = -1 Or last = -1 Then
            MyAutoFitListView = False
            Exit Function
        End If

        ' When the last visible column is the final one, a zero-width "Reserve" column is added
        ' after it. On later calls that zero-width column is the final one, so no second Reserve
        ' is added.
        If last = lv.Columns.Count - 1 Then
            lv.Columns.Add("Reserve", 0, HorizontalAlignment.Center)

            totalavailablecolumns = 0
            totalcolumnswidth = 0
            For i = 0 To lv.Columns.Count - 1
                If lv.Columns(i).Width <> 0 Then
                    lv.AutoResizeColumn(i, ColumnHeaderAutoResizeStyle.HeaderSize)
                    totalavailablecolumns += 1
                    last = i
                    If first = -1 Then
                        first = i
                    End If
                    totalcolumnswidth += lv.Columns(i).Width
                End If
            Next
        End If

        ' Spare width is the control width minus the column total and 25 pixels, split across
        ' visible columns. Integer assignment rounds it, e.g. width 500, total 300, 3 columns:
        ' 175/3 = 58.33, so each column gains 58.
        eachcolumnadditionalwidth = lv.Width - totalcolumnswidth
        eachcolumnadditionalwidth -= 25
        eachcolumnadditionalwidth /= totalavailablecolumns
        ' If the columns already fill the control, their header-sized widths are kept unchanged.
        If eachcolumnadditionalwidth > 0 Then
            For i = 0 To lv.Columns.Count - 1
                If lv.Columns(i).Width <> 0 Then
                    lv.Columns(i).Width += eachcolumnadditionalwidth
                End If
            Next
        End If

        lv.ShowItemToolTips = True
        MyAutoFitListView = True
    End Function
    Function GetLabelTextPixel(ByVal label As Label)

        ' The Graphics comes from the label's own window handle, so the measurement uses that
        ' control's device context.
        Dim myGraphic As Graphics = Graphics.FromHwnd(label.Handle)
        Dim labelSize As SizeF = New SizeF()
        labelSize = myGraphic.MeasureString(label.Text, label.Font)
        myGraphic.Dispose()
        ' Rounds the measured float width to the nearest whole pixel.
        Return Convert.ToInt32(labelSize.Width)

    End Function
    ''' <summary>
    ''' The address of str's characters, for a native call that writes into them. str stays pinned,
    ''' so the address stays valid, until the next call.
    ''' </summary>
    Private StrPin As Runtime.InteropServices.GCHandle
    Public Function StrPtr(ByVal str As String) As Long

        ' Releasing the previous handle unpins the string passed last time, so only one string is
        ' pinned at a time.
        If StrPin.IsAllocated Then StrPin.Free()
        StrPin = Runtime.InteropServices.GCHandle.Alloc(str, Runtime.InteropServices.GCHandleType.Pinned)
        Return StrPin.AddrOfPinnedObject.ToInt64()

    End Function
End Module
