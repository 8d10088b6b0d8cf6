<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Run the tests with tests/run (see there); dotnet test runs them outside the program's folder.

''' <summary>
''' Shared set-up for the tests: a fresh data folder where the program keeps its databases, the
''' globals a login leaves behind, and a way to answer the message boxes a job shows.
''' </summary>
Public Module TestEnv

    ''' <summary>
    ''' Lays down a fresh data folder at the place the program computes (MyDocuments\UltraView Pro),
    ''' with the databases copied from the templates, and returns its real path.
    ''' </summary>
    Public Function FreshData() As String
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Assert.StartsWith("/tmp/", home)
        Module1.DBNewPath = home & "\UltraView Pro"
        Dim dir As String = Path.Combine(home, "UltraView Pro")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(Application.StartupPath, "AHERA.mdc"), Path.Combine(dir, "AHERA.mdb"))
        File.Copy(Path.Combine(Application.StartupPath, "EVENT.mdc"), Path.Combine(dir, "EVENT.mdb"))
        Return dir
    End Function

    ''' <summary>Fresh data and the globals of an admin login (frmLogin.OK_Click).</summary>
    Public Function LoginAdmin() As String
        Dim dir As String = FreshData()
        Module1.LoginID = "admin" : Module1.LoginGroup = 1 : Module1.LoginUserno = 0 : Module1.LoginSplit = 1
        Module1.resolution = "resolution1" : Module1.syslang = 0
        Module1.SwitchInterval = 30 : Module1.Httpport = "80" : Module1.nvrver = "0" : Module1.TotalRecChannel = 32
        Module1.HostName = Net.Dns.GetHostName()
        Return dir
    End Function

    Public Function Query(ByVal file As String, ByVal sql As String, ParamArray args() As Object) As DataTable
        Dim db As New AccessDB(Module1.DBNewPath & "\" & file, "")
        Try
            Return db.GetDataTable(sql, args)
        Finally
            db.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Runs action and answers every message box it shows with answer; returns their texts.
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        WhileTicking(action, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                         Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         texts.Add(CStr(fi.GetValue(f)))
                                         f.DialogResult = answer
                                     End If
                                 Next
                             End Sub)
        Return texts
    End Function

    ''' <summary>Runs action; meanwhile tick runs every 50 ms, to answer the modal dialogs action shows.</summary>
    Public Sub WhileTicking(ByVal action As Action, ByVal tick As Action)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub() tick()
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Calls a form's private handler the way its control's event would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        m.Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Lets the program run (timers, input) until cond holds or ms have passed.</summary>
    Public Sub Pump(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000)
        Dim sw = Stopwatch.StartNew()
        While Not cond() AndAlso sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(cond())
    End Sub

    ''' <summary>Runs action, answering the folder dialog (FolderBrowserDialog) it shows with OK.</summary>
    Public Sub AnswerFolderDialog(ByVal action As Action)
        WhileTicking(action, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.GetType().Name = "DialogForm" AndAlso f.Visible Then f.DialogResult = DialogResult.OK
                                 Next
                             End Sub)
    End Sub

    ''' <summary>
    ''' Stops the stream server stand-in the program started: waits up to 5 s for its window, then
    ''' sends it (10,10), the program's own stop message.
    ''' </summary>
    Public Sub StopServer()
        For i As Integer = 1 To 50
            If Module1.FindWindow(Nothing, "NVR Stream Server Pro") <> IntPtr.Zero Then Module1.SendMSG(10, 10) : Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub
End Module
