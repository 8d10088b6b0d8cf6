' Wraps one SQL Server connection, built from the constructor's arguments, for reading tables and
' running commands. GetDataTable and ExecuteCmd share that connection, and both report errors in a
' critical message box instead of throwing.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.DataTable

Public Class DbAccess

    Private conn As SqlConnection
    Private _ErrorMessage As String
    Public Property ErrorMessage() As String
        Set(ByVal value As String)
            _ErrorMessage = value
        End Set
        Get
            Return _ErrorMessage
        End Get
    End Property
    Public Sub New(ByVal SqlIP As String, ByVal UID As String, ByVal PWD As String, ByVal DBName As String)
        ' The connection string selects TCP/IP with "dbmssocn" and uses SQL Server authentication
        ' with the given user and password.
        conn = New SqlConnection("Network Library=dbmssocn;Data Source=" & SqlIP & ";User ID=" & UID & ";Password=" & PWD & ";Database=" & DBName & ";Trusted_Connection=false;")
    End Sub
    Public Function GetDataTable(ByVal SQL As String) As DataTable
        Try
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter(SQL, conn)
            ' Fill opens the connection only if it is closed and then restores that state, so it
            ' stays open after an ExecuteCmd call.
            da.Fill(dt)
            GetDataTable = dt
        Catch ex As Exception
            MsgBox("讀取資料時發生錯誤(" & SQL & ") " & vbCrLf & "錯誤訊息:" & ex.Message, MsgBoxStyle.Critical)
            ' On failure the dialog shows the SQL text and the exception message, and the function
            ' returns Nothing, so callers must check for it.
            GetDataTable = Nothing
        End Try
    End Function

    Public Function ExecuteCmd(ByVal SQL As String) As Integer
        ' Passing Nothing means no parameters are copied onto the command.
        Return ExecuteCmd(SQL, Nothing)
    End Function

    Public Function ExecuteCmd(ByVal SQL As String, ByVal parameters As SqlParameterCollection) As Integer
        Try
            ' The connection is opened here on first use and is not closed afterwards, so later
            ' calls reuse it.
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            Dim comm As New SqlCommand(SQL, conn)
            If parameters IsNot Nothing Then
                comm.Parameters.Clear()
                For Each p As SqlParameter In parameters
                    ' Only each parameter's name and value are copied, so AddWithValue infers the
                    ' SQL type from the value.
                    comm.Parameters.AddWithValue(p.ParameterName, p.Value)
                Next
            End If
            Return comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("執行命令時發生錯誤(" & SQL & ") " & vbCrLf & "錯誤訊息:" & ex.Message, MsgBoxStyle.Critical)
            ' A failure returns 0, which is the same result as a command that affected no rows.
            Return 0
        End Try
    End Function
End Class
