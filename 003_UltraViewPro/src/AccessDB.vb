Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' The program's database files (AHERA.mdb, EVENT.mdb) opened as SQLite databases (templates built
''' from AHERA.sql / EVENT.sql); the password has no meaning for SQLite. The callers' Jet SQL runs
''' unchanged: #date# and quoted date-and-time literals become 'yyyy-MM-dd HH:mm:ss' text (the one layout
''' dates are stored and compared in), True/False become -1/0 as Jet stores them, camerainfo.x and
''' vdeviceinfo.x on a view name the view's column [camerainfo.x], and a database beside AHERA.mdb
''' sees AHERA's tables (usercamera) through ATTACH. New SQL passes values as @p0, @p1, ... bound
''' from args in order. Each call opens and closes its own connection. SQL errors are thrown to the
''' caller, as the Access provider did (callers with a Try rely on it).
''' </summary>
Public Class AccessDB
    Private ReadOnly DbFile As String
    Private Shared ReadOnly JetToken As New Regex("'(?:[^']|'')*'|#[^#']*#|\b(?:True|False)\b|\b(?:camerainfo|vdeviceinfo)\.\w+", RegexOptions.IgnoreCase)
    Private Shared ReadOnly DateText As New Regex("^[#']\s*(\d{4})[/.-](\d{1,2})[/.-](\d{1,2})(?:\s+(\d{1,2})[:.](\d{1,2})(?:[:.](\d{1,2}))?)?\s*[#']$")

    Public Sub New(ByVal path As String, ByVal password As String)
        DbFile = path.Replace("\", "/")
    End Sub

    Public Function GetDataTable(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
        Dim dt As New DataTable
        Run(sql, args, dt)
        Return dt
    End Function

    Public Sub Execute(ByVal sql As String, ByVal ParamArray args() As Object)
        Run(sql, args, Nothing)
    End Sub

    ''' <summary>Nothing stays open between calls.</summary>
    Public Sub CloseDB()
    End Sub

    Private Sub Run(ByVal sql As String, ByVal args() As Object, ByVal dt As DataTable)
        Using cn As New SqliteConnection("Data Source=" & DbFile & ";FailIfMissing=True")
            cn.Open()
            Dim main As String = IO.Path.Combine(IO.Path.GetDirectoryName(DbFile), "AHERA.mdb")
            If Not IO.Path.GetFileName(DbFile).Equals("AHERA.mdb", StringComparison.OrdinalIgnoreCase) AndAlso IO.File.Exists(main) Then
                Using at As New SqliteCommand("ATTACH DATABASE @p0 AS ahera", cn)
                    at.Parameters.AddWithValue("@p0", main)
                    at.ExecuteNonQuery()
                End Using
            End If
            Dim onView As Boolean = Regex.IsMatch(sql, "\bfrom\s+v", RegexOptions.IgnoreCase)
            Using cmd As New SqliteCommand(JetToken.Replace(sql, Function(m) ToSqlite(m.Value, onView)), cn)
                For i As Integer = 0 To args.Length - 1
                    Dim a As Object = args(i)
                    If TypeOf a Is Boolean Then a = CInt(a)
                    If TypeOf a Is Date Then a = CDate(a).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                    cmd.Parameters.AddWithValue("@p" & i, If(a, DBNull.Value))
                Next
                If dt Is Nothing Then
                    cmd.ExecuteNonQuery()
                Else
                    Using da As New SqliteDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End If
            End Using
        End Using
    End Sub

    Private Shared Function ToSqlite(ByVal t As String, ByVal onView As Boolean) As String
        Dim d As Match = DateText.Match(t)
        If d.Success AndAlso (t(0) = "#"c OrElse d.Groups(4).Success) Then
            Dim n() As Object = Enumerable.Range(1, 6).Select(Function(i) CObj(CInt(Val(d.Groups(i).Value)))).ToArray()
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "'{0:0000}-{1:00}-{2:00} {3:00}:{4:00}:{5:00}'", n)
        End If
        If t.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return "-1"
        If t.Equals("False", StringComparison.OrdinalIgnoreCase) Then Return "0"
        If onView AndAlso Char.IsLetter(t(0)) Then Return "[" & t & "]"
        Return t
    End Function
End Class
