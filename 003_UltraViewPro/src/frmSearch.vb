' Runs a network device scan through a native library, parses the text file that the scan leaves
' behind, and lists the devices it found so one can be copied into the owning device form. The
' Search button and form load fill the same five-column list with the same parsing loop. Load only
' reads the file left by an earlier scan, while Search first calls ScanIP and reads the file only
' when it returns 1. The column order is shared state: the add handler reads the IP from the item
' text and the port, name and model from sub-items 1, 2 and 4. Adding a device requires the form's
' Owner to be a frmDevice.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class frmSearch

    ' 呼叫 IPFinderDLL 的掃描程式
    Private Declare Function ScanIP Lib "IPFinderDLL.dll" (ByVal strIP As String, ByVal strMac As String, ByVal strModelName As String, ByVal strName As String) As Integer

    ' Dialog 設定UI的位置與大小
    Private Sub UILayout()
        ' Places the title label at a fixed spot and size and sets the scaling base the layout is
        ' measured against.
        Label1.Location = New Point(16, 9)
        Label1.Size = New System.Drawing.Size(145, 31)
        AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    End Sub

    ' 更新 UI 語系
    Private Sub LoadString()
        Me.Text = GL("device_search", "Device Search")
        Me.Label1.Text = GL("device_search", "Device Search")
        Me.cmdAddDevice.Text = GL("ds_add", "Add")
        Me.Button1.Text = GL("ds_search", "Search")
        Me.Button2.Text = GL("ds_close", "Close")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' All three buttons stay disabled while the blocking scan runs, so the list cannot be
        ' rebuilt or read halfway. They are re-enabled after the Try block on both success and
        ' error.
        Button1.Enabled = False
        Button2.Enabled = False
        cmdAddDevice.Enabled = False
        ' Clear removes the columns as well as the items, so all five columns have to be added
        ' again before any rows go in.
        DeviceList.Clear()
        DeviceList.View = View.Details
        ' 設定欄位
        DeviceList.Columns.Add(GL("ds_col1", "IP Address"), 150, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col2", "Http"), 60, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col3", "Device Name"), 200, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col4", "MAC Address"), 165, HorizontalAlignment.Left)
        ' A width of 0 hides the model name from view. It is still stored as sub-item 4, which
        ' cmdAddDevice_Click passes back to the device form.
        DeviceList.Columns.Add(GL("ds_col5", "Model Name"), 0, HorizontalAlignment.Left)
        Try
            Dim retdata As String = ""
            Dim ip As String = ""
            Dim mac As String = ""
            Dim ModelName As String = ""
            Dim name As String = ""
            Dim count As Integer
            Dim counter As Integer
            ' 執行掃描
            Dim scanResult As Integer = ScanIP(ip, mac, ModelName, name)
            ' 讀取結果
            If scanResult = 1 Then
                ' The file is read only when ScanIP returns 1. Any other value leaves retdata
                ' empty, so the list stays empty but "Search complete." is still shown.
                retdata = My.Computer.FileSystem.ReadAllText(DBNewPath & "\ipfinder.txt", Encoding.Default)
            Else
                retdata = ""
            End If
            ' 處理掃描結果
            Dim DeviceString As String = Trim(retdata)
            If DeviceString <> "" Then
                ' 搜尋找到的個數
                Dim countstring As String = DeviceString.Substring(0, DeviceString.IndexOfAny("^.^y"))
                ' An empty count leaves count at 0, so the records are not parsed at all.
                If countstring <> "" Then count = CInt(countstring)
                If count > 0 Then
                    counter = count
                    If DeviceString.Length > 0 Then ' 刪掉第一個LABEL
                        DeviceString = Mid(DeviceString, InStr(retdata, "^.^y") + 4)
                    End If
                    Dim i2 As Integer = 0
                    ' The loop runs until all the text has been consumed, however many records the
                    ' leading count announced.
                    Do While DeviceString <> ""
                        ' 取出每一台的資料
                        Const mk As String = "*_*"
                        ' Each record holds the IP, MAC, model name and device name, each followed
                        ' by "*_*", and then the HTTP port, which ends with "^.^y". Every field is
                        ' cut from the front, so each Substring starts at index 0 of what remains.
                        Dim myip As String = DeviceString.Substring(0, DeviceString.IndexOfAny(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim mymac As String = DeviceString.Substring(0, DeviceString.IndexOfAny(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myModelName As String = DeviceString.Substring(0, DeviceString.IndexOf(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myname As String = DeviceString.Substring(0, DeviceString.IndexOf(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myhttp As String
                        ' If nothing follows the name, the port defaults to "80". If a port is
                        ' present but has no "^.^y" after it, IndexOf returns -1 and Substring
                        ' throws, which the Catch reports as a search error.
                        If DeviceString.Length > 0 Then
                            myhttp = DeviceString.Substring(0, DeviceString.IndexOf("^.^y"))
                        Else
                            myhttp = "80"
                        End If
                        If DeviceString.Length > 0 Then
                            DeviceString = Mid$(DeviceString, InStr(DeviceString, "^.^y") + 4)
                        End If
                        count = count - 1
                        ' 顯示掃描搜尋到的結果
                        DeviceList.Items.Add(myip)         ' 顯示 IP
                        ' The sub-items must be added in column order, because cmdAddDevice_Click
                        ' reads them by position.
                        DeviceList.Items.Item(i2).SubItems.Add(myhttp) ' 顯示 http
                        DeviceList.Items.Item(i2).SubItems.Add(myname) ' 顯示 name
                        DeviceList.Items.Item(i2).SubItems.Add(mymac)        ' 顯示 MAC 
                        DeviceList.Items.Item(i2).SubItems.Add(myModelName)  ' 顯示 Model Name 
                        i2 += 1
                    Loop
                End If
            End If
            ' The list is auto-fitted even when no devices were added.
            MyAutoFitListView(DeviceList)
            ' 完成搜尋
            MsgBox(GL("ds_msg1", "Search complete."))
        Catch ex As Exception
            ' Any failure, whether from the native call, the file read or the parsing, ends up
            ' here with the exception text. Rows added before the failure stay in the list.
            MsgBox(GL("ds_msg2", "Search error:") & ex.Message)
        End Try
        Button2.Enabled = True
        cmdAddDevice.Enabled = True
        Button1.Enabled = True
    End Sub

    Private Sub DeviceList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceList.MouseDoubleClick
        ' A double-click only forwards to the add handler, which still acts only when exactly one
        ' row is selected.
        If DeviceList.Items.Count > 0 Then
            cmdAddDevice_Click(sender, e)
        End If
    End Sub

    Private Sub cmdAddDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDevice.Click
        ' The Owner is cast to frmDevice without a check, so this form has to be shown with a
        ' frmDevice as its owner.
        Dim myForm As frmDevice = Me.Owner
        ' With no row selected, or several, nothing happens and the form stays open.
        If DeviceList.SelectedItems.Count = 1 Then
            Dim myip As String = Trim(DeviceList.SelectedItems.Item(0).Text)
            Dim myhttp As String = Trim(DeviceList.SelectedItems.Item(0).SubItems.Item(1).Text)
            Dim myname As String = Trim(DeviceList.SelectedItems.Item(0).SubItems.Item(2).Text)
            Dim myModelname As String = Trim(DeviceList.SelectedItems.Item(0).SubItems.Item(4).Text)
            ' 將所選的資料傳回 frmDevice
            myForm.txtIPAddress.Text = myip
            myForm.txtWebport.Text = myhttp
            myForm.txtCameraTitle.Text = myname
            myForm.txtModelName.Text = myModelname
            ' The IP and web port came from the scan, so they are locked on the device form. The
            ' name and model stay editable.
            myForm.txtIPAddress.Enabled = False
            myForm.txtWebport.Enabled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loading shows the results of the last scan saved in ipfinder.txt without starting a new
    ''' scan. This parsing runs outside any Try, so malformed file contents raise an exception out
    ''' of Load.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UILayout()
        LoadString()
        ' 讀取搜尋結果
        DeviceList.Clear()
        DeviceList.View = View.Details
        ' 設定欄位
        DeviceList.Columns.Add(GL("ds_col1", "IP Address"), 150, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col2", "Http"), 60, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col3", "Device Name"), 200, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col4", "MAC Address"), 165, HorizontalAlignment.Left)
        DeviceList.Columns.Add(GL("ds_col5", "Model Name"), 0, HorizontalAlignment.Left)
        Dim count As Integer
        Dim counter As Integer
        ' 讀取文字檔
        If My.Computer.FileSystem.FileExists(DBNewPath & "\ipfinder.txt") Then
            Dim fileText As String = My.Computer.FileSystem.ReadAllText(DBNewPath & "\ipfinder.txt", Encoding.Default)
            ' 處理掃描結果
            Dim DeviceString As String = Trim(fileText)
            If DeviceString <> "" Then
                ' 搜尋找到的個數
                Dim countstring As String = DeviceString.Substring(0, DeviceString.IndexOfAny("^.^y"))
                If countstring <> "" Then count = CInt(countstring)
                If count > 0 Then
                    counter = count
                    If DeviceString.Length > 0 Then ' 刪掉第一個LABEL
                        DeviceString = Mid$(DeviceString, InStr(fileText, "^.^y") + 4)
                    End If
                    Dim i2 As Integer = 0
                    ' This is the same record layout and parsing as in Button1_Click: IP, MAC,
                    ' model and name separated by "*_*", then the port ending in "^.^y".
                    Do While DeviceString <> ""
                        ' 取出每一台的資料
                        Const mk As String = "*_*"
                        Dim myip As String = DeviceString.Substring(0, DeviceString.IndexOfAny(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim mymac As String = DeviceString.Substring(0, DeviceString.IndexOfAny(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myModelName As String = DeviceString.Substring(0, DeviceString.IndexOf(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myname As String = DeviceString.Substring(0, DeviceString.IndexOf(mk))
                        DeviceString = Mid$(DeviceString, InStr(DeviceString, mk) + Len(mk))
                        Dim myhttp As String
                        If DeviceString.Length > 0 Then
                            myhttp = DeviceString.Substring(0, DeviceString.IndexOf("^.^y"))
                        Else
                            myhttp = "80"
                        End If
                        If DeviceString.Length > 0 Then
                            DeviceString = Mid$(DeviceString, InStr(DeviceString, "^.^y") + 4)
                        End If
                        count = count - 1
                        ' 顯示掃描搜尋到的結果
                        DeviceList.Items.Add(myip)
                        DeviceList.Items.Item(i2).SubItems.Add(myhttp)
                        DeviceList.Items.Item(i2).SubItems.Add(myname)
                        DeviceList.Items.Item(i2).SubItems.Add(mymac)
                        DeviceList.Items.Item(i2).SubItems.Add(myModelName)
                        i2 += 1
                    Loop
                End If
            End If
        End If
        ' The columns are fitted to their contents after loading, whether or not any rows were
        ' added.
        MyAutoFitListView(DeviceList)
    End Sub
End Class
