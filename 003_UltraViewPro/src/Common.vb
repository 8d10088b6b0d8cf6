Imports System.Net
Imports System.Text

''' <summary>
''' HTTP requests to the cameras' CGI pages. The user and password go out as HTTP Basic
''' credentials with the first request. On any failure an empty string is returned; nothing throws.
''' </summary>
Public Class Common

    ''' <summary>
    ''' Used for both the wait for the response and each read or write on the streams, in
    ''' milliseconds, so a camera that stays silent for 5 seconds ends in the Catch and the caller
    ''' gets "".
    ''' </summary>
    Private Const TimeoutMs As Integer = 5000

    Private Shared Function Send(ByVal url As String, ByVal formData As String, ByVal user As String, ByVal password As String) As String
        Try
            Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            req.Timeout = TimeoutMs
            req.ReadWriteTimeout = TimeoutMs
            ' The header is set directly rather than through Credentials, so no 401 challenge is
            ' needed first; for example user "a" and password "b" encode "a:b" as "YTpi".
            req.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & password))
            ' A Nothing formData leaves the default GET method, while an empty string still sends
            ' a POST with a zero-length body.
            If formData IsNot Nothing Then
                ' ASCII encoding replaces any non-ASCII character with "?", so callers must
                ' URL-encode the form values beforehand.
                Dim body As Byte() = Encoding.ASCII.GetBytes(formData)
                req.Method = "POST"
                req.ContentType = "application/x-www-form-urlencoded"
                req.ContentLength = body.Length
                Using rs As IO.Stream = req.GetRequestStream()
                    rs.Write(body, 0, body.Length)
                End Using
            End If
            Using resp As WebResponse = req.GetResponse(), sr As New IO.StreamReader(resp.GetResponseStream())
                Return sr.ReadToEnd()
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function GetWebPage(ByVal url As String, ByVal user As String, ByVal password As String, ByVal options As String) As String
        Return Send(url, Nothing, user, password)
    End Function

    Public Shared Function PerformPost(ByVal url As String, ByVal formData As String, ByVal user As String, ByVal password As String) As String
        Return Send(url, formData, user, password)
    End Function
End Class
