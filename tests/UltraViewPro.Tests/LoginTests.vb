''' <summary>
''' Drives the login form on fresh data with a given user and password, collects the message boxes
''' OK raises, then checks whether the main window opened and what the user log holds. LoginWith
''' closes any main window it finds and stops the stream server that window started, so each test
''' leaves nothing open.
''' </summary>
Public Class LoginTests

    Private Function LoginWith(ByVal user As String, ByVal password As String, ByRef main As frmMain) As List(Of String)
        TestEnv.FreshData()
        Dim f As New frmLogin
        f.Show()
        TestEnv.Raise(f, "frmLogin_Activated")
        f.txtUserID.Text = user
        f.txtPwd.Text = password
        Dim texts = TestEnv.AnswerMessageBoxes(Sub() TestEnv.Raise(f, "OK_Click"))
        ' A successful login leaves the main window among the open forms. Nothing means the login
        ' was refused.
        main = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
        ' The main window starts the stream server stand-in.
        If main IsNot Nothing Then main.Hide() : main.Dispose() : TestEnv.StopServer()
        f.Dispose()
        Return texts
    End Function

    <Fact>
    Public Sub AdminWithTemplatePasswordOpensMainWindowAndLogsIn()
        Dim main As frmMain = Nothing
        Dim texts = LoginWith("admin", "admin", main)
        Assert.DoesNotContain("Error user id or password,please input again!", texts)
        Assert.NotNull(main)
        Dim log = TestEnv.Query("AHERA.mdb", "select user_id, program_id from userlog")
        Assert.Equal(1, log.Rows.Count)
        Assert.Equal("admin", log.Rows(0)("user_id"))
        Assert.Equal("Login", log.Rows(0)("program_id"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedWithTheProgramsMessage()
        Dim main As frmMain = Nothing
        Dim texts = LoginWith("admin", "wrong", main)
        Assert.Equal({"Error user id or password,please input again!"}, texts)
        Assert.Null(main)
        ' A refused login writes nothing to the user log.
        Assert.Equal(0, TestEnv.Query("AHERA.mdb", "select * from userlog").Rows.Count)
    End Sub
End Class
